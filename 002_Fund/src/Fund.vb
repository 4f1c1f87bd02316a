' Declares the state of a Windows Forms window that designs a foundation: the controls it owns, a
' large set of instance fields that hold geometry, loads, pressures, reinforcement and report
' text, Russian report phrases for the slab shear and moment check, and Win32 declarations for a
' named mutex, the registry, drive listing and storage device queries. Every field is an instance
' member of one form, so any code in the class reads and overwrites the same values. A result
' therefore stays in place between user events until the next calculation replaces it. With Option
' Strict Off, assignments between these numeric types convert silently.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility
Imports System.Management
Imports System.Drawing.Imaging
Imports Microsoft.Win32.RegistryKey
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A dialog's FileName is meaningful only after ShowDialog returns DialogResult.OK; on Cancel
    ''' it keeps whatever it held before, so callers must test the result first.
    ''' </summary>
    Public getfileOpen As OpenFileDialog
    Public getfileSave As SaveFileDialog
    ''' <summary>
    ''' Because these controls are declared WithEvents, any handler written with a Handles clause
    ''' attaches when the field is assigned and detaches from the old object when the field is
    ''' replaced.
    ''' </summary>
    Friend WithEvents ererw As ToolStripMenuItem
    Friend WithEvents egtre As ToolStripSeparator
    Friend WithEvents deoppw As ToolStripSeparator
    Friend WithEvents DrawPanel As PictureBox
    Friend WithEvents P2Picture As PictureBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents m_vect As ToolStripMenuItem
    Friend WithEvents R_otch As RichTextBox
    Friend WithEvents MainPictureBox As PictureBox
    Friend WithEvents Timer14 As Timer
    Friend WithEvents Button1 As Button
    Friend WithEvents FirstComboBox As ComboBox
    Friend WithEvents SecondPanelButton As Button
    Friend WithEvents Timer15 As Timer
    Friend WithEvents m_armir As ToolStripMenuItem
    Friend WithEvents Timer16 As Timer
    Friend WithEvents ResultsListMenuItem As ToolStripMenuItem
    Friend WithEvents m_vestf As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents m_geot_kat_soor As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents MarksTableMenuItem As ToolStripMenuItem
    Friend WithEvents Timer19 As Timer
    Friend WithEvents Timer20 As Timer
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents m_torev19 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents m_opti As ToolStripMenuItem
    Friend WithEvents IconMenuItem As ToolStripMenuItem
    Friend WithEvents m_unblock As ToolStripMenuItem
    ''' <summary>
    ''' Setting Value outside the Minimum to Maximum range throws ArgumentOutOfRangeException, so
    ''' any progress value must be clamped to that range before it is assigned.
    ''' </summary>
    Friend WithEvents ProgressIndicator As ProgressBar
    Friend WithEvents m_sloi As ToolStripMenuItem
    Friend WithEvents m_stupen_h1 As ToolStripMenuItem
    Friend WithEvents RsuMenuItem As ToolStripMenuItem
#End Region
    Private b_table_pocaz As Boolean
    Private s_prototip As String
    ''' <summary>
    ''' Option Strict Off lets a Double go into a Short field without a cast, and that conversion
    ''' rounds half to even: 2.5 stores 2 and 3.5 stores 4. A value outside -32768 to 32767 raises
    ''' OverflowException instead of wrapping.
    ''' </summary>
    Private ib_prototip As Short
    Private b_text1 As Boolean
    Private b_norm_vid As Boolean
    Private s_status As String
    Private s_yc As String
    Private b_ndm_prod_fill As Boolean
    Private b_fom_plus As Boolean
    Private b_crash_ndm As Boolean
    Private b_m_color_Click As Boolean
    Private b_color_inetrface As Boolean
    Private b_correct_fom_er1 As Boolean
    Private b_correct_fom_er2 As Boolean
    Private AkFactor As Single
    Private b_button5 As Boolean
    Private k_contr_fom As Short
    Private b_fom As Boolean
    Private _selectedBackupFile As String
    Private irezerv As Short
    Private i_ank As Short
    Private nrb_129 As Single
    Private nrb_130 As Single
    Private nrb_131 As Single
    Private nrb_132 As Single
    Private nrb_133 As Single
    Private nrb_134 As Single
    Private ngsr_lc As Single
    Private i_tutu As Short
    Private ExtraWidth As Single
    Private nl_sa As Single
    Private np_koleb As Single
    Private b_isvs As Boolean
    Private i_status As Short
    Private ipris1 As Short
    Private i_isvs As Short
    Private iok_ As Short
    Private ReportStage As Short
    ''' <summary>
    ''' Dynamic arrays like this one are Nothing until a ReDim sizes them, so indexing before that
    ''' throws NullReferenceException. ReDim x(n) gives n+1 slots, starting at 0.
    ''' </summary>
    Private s_zas() As String
    Private nraz As Single
    Private nraz1 As Single
    Private nrazd As Single
    Private nrazd1 As Single
    Private nrazr As Single
    Private nraz1r As Single
    Private nrazdr As Single
    Private nrazd1r As Single
    Private qe1r As Single
    Private qe2r As Single
    Private bms1v As Boolean
    Private serr As String
    Private s_sv_res As String
    Private s_sv_res_k As String
    Private qgb2p As Single
    Private qga2p As Single
    Private b_opti As Boolean
    Private qg2p As Single
    Private _wrapPending As Boolean
    Private ia1_pr As Short
    Private ib1_pr As Short
    Private ia2_pr As Short
    Private ib2_pr As Short
    Private ia3_pr As Short
    Private ib3_pr As Short
    Private i_slu As Short
    Private nm_slu1 As Single
    Private nm_slu2 As Single
    Private nq_slu1 As Single
    Private nq_slu2 As Single
    Private qp_slu As Single
    Private _momentAtSectionA As Single
    Private MomentVsB As Single
    Private _shearAtSectionA As Single
    Private ShearVsB As Single
    Private _p2Enabled As Boolean
    Private icmd1 As Short
    Private _selectedIndex As Short
    Private _command3Flag As Short
    Private _recalcFromCode As Short
    Private i_err_cli As Short
    Private icmd6 As Short
    Private IsInitializing As Boolean
    Private i_fill As Short
    Private i_fill2 As Short
    Private b_data1 As Boolean
    ''' <summary>
    ''' Pens, fonts and brushes hold GDI+ handles, so replacing one of these fields should dispose
    ''' the old object first; otherwise the handle stays open until finalization.
    ''' </summary>
    Private LinePen As System.Drawing.Pen
    Private drawFont1 As System.Drawing.Font
    Private drawFont As System.Drawing.Font
    Private i_zw As Short
    Private _baseY As Short
    Private _flipVertical As Short
    Private s_R1_FileName As String
    Private _flipSign As Short
    Private _fillBrush As System.Drawing.SolidBrush
    Private clr2 As System.Drawing.SolidBrush
    Private i_uu1 As Short
    Private i_ch_3 As Short
    Private istop1 As Short
    Private icdrinx As Short
    Private icdrinx1 As Short
    Private nhmin_ As Single
    Private i_trans As Short
    Private dsro_trans As Double
    Private LabelStyle As Short
    Private XStep As Integer
    Private YBase As Integer
    ''' <summary>
    ''' Two-dimensional tables, empty until ReDim. ReDim t(3, 5) gives 4 by 6 = 24 cells, and a
    ''' plain ReDim without Preserve clears every earlier entry.
    ''' </summary>
    Private _bearingNgamma(,) As Single
    Private _bearingNq(,) As Single
    Private _bearingNc(,) As Single
    Private qyyy As Single
    Private qexr1 As Single
    Private qsss1 As Single
    Private qyyyd As Single
    Private qexr1d As Single
    Private qsss1d As Single
    Private qyyyr As Single
    Private qexr1r As Single
    Private qsss1r As Single
    Private nerr(,) As Single
    Private fcor19 As Single
    Private fcor20 As Single
    Private nkkp As Single
    Private snkkp As String
    Private sdl_40 As String
    Private isotx As Short
    Private qm1all_tr As Single
    Private qm2all_tr As Single
    Private qc2 As Single
    Private qe2 As Single
    Private qe1 As Single
    Private qc1 As Single
    Private qe2d As Single
    Private qc1r As Single
    Private qc2r As Single
    Private sr11 As String
    Private ims5 As Short
    Private qyp As Single
    Private i_ndm_otch As Short
    Private i_start As Short
    Private i_startx As Short
    Private qpmaxcos As Single
    ''' <summary>
    ''' The initializer runs when the form is constructed, before any event code, so this value
    ''' starts as 1 rather than the 0 the other Single fields get.
    ''' </summary>
    Private qfn22 As Single = 1
    Private sfn2 As String
    Private nkir5 As Single
    Private f_i64 As Single
    Private f_i62 As Single
    Private f_i73 As Single
    Private f_i59 As Single
    Private f_i57 As Single
    Private f_i58 As Single
    Private f_i60 As Single
    Private f_i61 As Single
    Private f_i63 As Single
    Private f_i69 As Single
    Private f_i101 As Single
    Private f_i102 As Single
    Private f_i103 As Single
    Private f_i104 As Single
    Private f_i105 As Single
    Private f_i106 As Single
    Private f_i107 As Single
    Private f_i88 As Single
    Private f_i89 As Single
    Private f_i86 As Single
    Private f_i83 As Single
    Private f_i80 As Single
    Private f_i30 As Single
    Private f_i77 As Single
    Private f_i75 As Single
    Private f_i74 As Single
    Private f_i76 As Single
    Private f_i78 As Single
    Private f_i79 As Single
    Private f_i84 As Single
    Private f_i85 As Single
    Private f_i87 As Single
    Private f_i91 As Single
    Private f_i95 As Single
    Private f_i96 As Single
    Private f_i97 As Single
    Private f_i98 As Single
    Private f_i108 As Single
    Private f_i109 As Single
    Private f_i110 As Single
    Private f_i111 As Single
    Private f_i112 As Single
    Private f_i113 As Single
    Private f_i114 As Single
    Private f_i115 As Single
    Private f_i116 As Single
    Private f_i117 As Single
    Private f_i118 As Single
    Private f_i129 As Single
    Private f_i130 As Single
    Private f_i131 As Single
    Private f_i132 As Single
    Private f_i133 As Single
    Private f_i134 As Single
    Private _momentRb As Single
    Private nta_r As Single
    Private nmin_r As Single
    Private nmax_r As Single
    Private ntb_r As Single
    Private _momentRa As Single
    Private nfs1_ As Single
    Private ipodb As Integer
    Private ipodb_s As Integer
    Private ipoda_s As Integer
    Private ipoda As Integer
    Private ipodh As Integer
    Private sipodh As String
    Private qga1rp As Single
    Private qp_tr As Single
    Private qgb1rp As Single
    Private qgb2rp As Single
    Private qga2rp As Single
    Private _gridClickPending As Short
    Private nkipq_x As Single
    Private nkipm_x As Single
    Private nkiom_x As Single
    Private qkitr_x As Single
    Private qkitrp1_x As Single
    Private qkitro_x As Single
    Private nkion_x As Single
    Private nkios_x As Single
    Private qkitro1_x As Single
    Private qkitrp_x As Single
    Private qkitr1_x As Single
    Private nkioq_x As Single
    Private nkipmb_x As Single
    Private nkipp_x As Single
    Private fkt As Single
    Private fktb As Single
    Private fkp As Single
    Private fkk1 As Single
    Private fkk2 As Single
    Private fkk As Single
    Private fkm As Single
    Private fkmb As Single
    Private fkq As Single
    Private _otvCode As Short
    Private _otvRow As Short
    Private fosf34 As Single
    Private fosf33 As Single
    Private fosf32 As Single
    Private fosf31 As Single
    Private fosf31_ As Single
    Private fosf32_ As Single
    Private fosf33_ As Single
    Private fosf34_ As Single
    Private slastname As String
    Private flast_a As Single
    Private flast_b As Single
    Private ivi2_ As Short
    Private ivi1_ As Short
    Private ivi_ As Short
    Private qrdn_ As Single
    Private qrkn_ As Single
    Private isllsl_1 As Short
    Private isllsl_2 As Short
    Private isllsl_1x As Short
    Private isllsl_2x As Short
    Private nfso5 As Single
    Private nfso3 As Single
    Private nfso1 As Single
    Private nfsoa As Single
    Private nfsob As Single
    Private nfso2 As Single
    Private nfso4 As Single
    Private nfso6 As Single
    Private nkia5x As Single
    Private nkia3x As Single
    Private nkia1x As Single
    Private nkia_1bx As Single
    Private nkia_1ax As Single
    Private nkia_2ax As Single
    Private nkia_2bx As Single
    Private nkia2x As Single
    Private nkia4x As Single
    Private nkia6x As Single
    Private nkia5 As Single
    Private nkia3 As Single
    Private nkia1 As Single
    Private nkia_1b As Single
    Private nkia_1a As Single
    Private nkia_2a As Single
    Private nkia_2b As Single
    Private nkia2 As Single
    Private nkia4 As Single
    Private nkia6 As Single
    Private i_combo2 As Short
    Private if11_gp As Short
    Private if21_gp As Short
    Private if22_gp As Short
    Private if12_gp As Short
    Private k_trans As Short
    Private fhc As Single
    Private fhc_ As Single
    Private s_rabin As String
    Private qga1p As Single
    Private qg1p As Single
    Private qgb1p As Single
    Private qgsredp As Single
    Private qpdn1_trans As Single
    Private qg1 As Single
    Private qgsred As Single
    Private qgsred1_tr As Single
    Private qg2_tr As Single
    Private qg1_tr As Single
    Private qs1_tr As Single
    Private qe0x As Single
    Private qa_tr As Single
    Private qb_tr As Single
    Private qe0y As Single
    Private qe0x_p As Single
    Private qe0y_p As Single
    Private qe0x_f As Single
    Private qe0y_f As Single
    Private qh1_tr As Single
    Private qh_tr As Single
    Private qy_tr As Single
    Private fe(,) As Single
    Private s_pol_uchet As String
    Private LeftEdgeRight As Single
    Private LeftEdgeLeft As Single
    Private StepBUpperLength As Single
    Private LowerEdge As Single
    Private fndop_lr As Single
    Private fndop_ud As Single
    Private MomentLongTermFactor As Single
    Private ShearLongTermFactor As Single
    Private sicheck1_ As String
    Private iplitacor As Short
    Private iprovprod As Short
    Private nfsmaxogol_a As Single
    Private nfsmaxogol_b As Single
    Private sr11_ As String
    Private _statusMessage As String
    Private sr3_ As String
    Private sr2_ As String
    Private kotv_trans As Short
    Private qm2_i As Single
    Private qp_i As Single
    Private qm1_i As Single
    Private qt1_i As Single
    ''' <summary>
    ''' Unlike the Single fields around it, this one is a Short, so any fractional value stored here
    ''' loses its fraction by round-half-to-even: 1.5 becomes 2 and 0.5 becomes 0.
    ''' </summary>
    Private qt2_i As Short
    Private ipovtpol1 As Short
    Private ipovtpol2 As Short
    Private qh_dop As Single
    Private inewkombi As Short
    Private kotv1 As Short
    Private kotv2 As Short
    Private notn As Single
    Private _verticalForceDn As Single
    Private ioss_ms As Short
    Private sgru_er As String
    Private inagr As Short
    Private irisog As Short
    Private srez1 As String
    Private srez2 As String
    Private SectionIndex As Short
    Private iproc As Short
    Private iprodvl As Short
    Private ichecking1 As Short
    Private _currentBoreholeIndex As Short
    Private kskvaj1 As Short
    Private snamer As String
    Private snamer1 As String
    Private iprover As Short
    Private s44a As String
    Private s44b As String
    Private frazogad As Single
    Private frazoga As Single
    Private frazogb As Single
    Private frazogbd As Single
    Private ichsoob As Short
    Private ichsoob1 As Short
    Private ichsoob2 As Short
    Private khh As Short
    Private _zenmetroOsEnabled As Short
    Private _zenmetroFdEnabled As Short
    Private qpdsvn As Single
    Private sspl3 As String
    Private sspl4 As String
    Private ichch As Short
    Private iframe6 As Short
    Private irgrunta As Short
    Private f1() As Single
    Private f2() As Single
    Private f3() As Single
    Private sbuf() As String
    Private fqhh As Single
    Private qgb11 As Single
    Private qgb1d As Single
    Private qgb1r As Single
    Private qga1r As Single
    Private qgb2r As Single
    Private qga2r As Single
    Private qga1 As Single
    Private qgb1 As Single
    Private qgb2 As Single
    Private qga2 As Single
    Private nkir55 As Single
    Private ksme As Short
    Private fs() As Single
    Private fkr() As Single
    Private fn() As Single
    Private fa(,) As Single
    Private qgsr As Single
    Private fqa As Single
    Private fqb As Single
    Private fqn As Single
    Private fqam As Single
    Private fqbm As Single
    Private fqn_ As Single
    Private fqamq As Single
    Private fqbmq As Single
    Private qrzch1 As Single
    Private qrzch2 As Single
    Private nzm(,) As Single
    Private qh1rg As Single
    Private qarg As Single
    Private qbrg As Single
    Private qrrg As Single
    Private qh2rg As Single
    Private sgru As String
    Private sgrup As String
    Private _stiffnessVn As Single
    Private ReinforcementArea1 As Single
    Private ReinforcementArea2 As Single
    Private inapr As Short
    Private srezr As String
    Private MeterLoad1 As Single
    Private MeterLoad2 As Single
    Private MeterLoadVs1 As Single
    Private MeterLoadVs2 As Single
    ''' <summary>
    ''' These two are Double while their siblings are Single. An expression that mixes them is
    ''' evaluated in Double, and the result is narrowed again only if it is stored back into a
    ''' Single field.
    ''' </summary>
    Private MeterLoad3 As Double
    Private MeterLoadVs3 As Double
    Private qeh0(,) As Single
    Private qrkv As Single
    Private qrkn As Single
    Private qrdn As Single
    Private qrdv As Single
    Private qrdna As Single
    Private qrdnb As Single
    Private srastre As String
    Private kpaptr As Short
    Private idlks As Short
    Private sCommand As String
    Private sreg(,) As String
    Private _sectionHeight As Single
    Private qbx As Single
    Private SaveFilePath As String
    Private sf2 As String
    Private qr_trans As Single
    Private qkitr As Single
    Private _slabCrackWidth As Single
    Private qkitro As Single
    Private qkitro1 As Single
    Private _slabShortCrackWidth As Single
    Private qkitr1 As Single
    Private szsl As String
    Private krkf As Short
    Private kr1 As Short
    Private _checkIndex As Short
    Private _scrollIndex As Short
    ''' <summary>
    ''' Starts at 3 at construction instead of the default 0 for Short.
    ''' </summary>
    Private kmnu As Short = 3
    Private _printStep As Short
    Private krkf1 As Short
    Private kr_temp As Short
    Private iraschet As Short
    Private iris As Short
    Private iris1 As Short
    Private ifix As Short
    Private nm1 As Single
    Private nma As Single
    Private nmb As Single
    Private kprint As Short
    Private lraz As Integer
    Private lymin As Integer
    Private lxmin As Integer
    Private lxmax As Integer
    Private lymax As Integer
    Private irno As Short
    Private irno_vs As Short
    Private lbr As Integer
    Private lrazk As Integer
    Private _loadTable(,) As Single
    Private GemPrices(,) As Single
    Private qggp(,) As Single
    Private _capHeight As Single
    Private kch As Short
    Private _rowIndex As Short
    Private _displayMode As Short
    Private kuso As Short
    Private _displaySubMode As Short
    Private _maxSideSize As Single
    Private _lastTwipsY As Single
    Private _minSideSize As Single
    Private qt11 As Single
    Private qm11 As Single
    Private qpp As Single
    Private qm22 As Single
    Private qt22 As Single
    Private ikoa As Short
    Private ikob As Short
    Private _maxPressure As Single
    Private _pressureB As Single
    Private _momentBScaled As Single
    Private _momentBInitial As Single
    Private qmas As Single
    Private _eccentricityA As Single
    Private _eccentricityB As Single
    Private _sideMomentB As Single
    Private _normalLoad As Single
    Private _momentAInitial As Single
    Private _momentAScaled As Single
    Private _pressureA As Single
    Private _minPressure As Single
    Private _edgeOffsetBValue As Single
    Private _halfWidthB As Single
    Private qbtrans As Single
    Private _edgeOffsetB As Single
    Private _hollowRatioB As Single
    Private _hollowRatioA As Single
    Private _scaleFactorA As Single
    Private _moment2Saved As Single
    Private _shearTb As Single
    Private _maxNormal As Single
    Private _minNormal As Single
    Private _shearTa As Single
    Private _moment1Saved As Single
    Private _scaleFactorB As Single
    Private _scaleFactorC As Single
    Private _edgeOffsetA As Single
    Private qatrans As Single
    Private _halfWidthA As Single
    Private _edgeOffsetAValue As Single
    Private dmas As Single
    Private ltip() As Integer
    Private _reportText As String
    Private sot_1 As String
    Private ReductionFactor As Single
    Private EffectiveHeight As Single
    Private FoundationWidth As Single
    Private _effectiveDepth As Single
    Private nh0_vs As Single
    Private StressAt100 As Single
    Private ShearAt1010 As Single
    Private ShearAt111 As Single
    Private Moment As Single
    Private ngmax11 As Single
    Private nl As Single
    Private Span As Single
    Private DesignMode As Single
    Private DesignSubMode As Single
    Private ngmin11 As Single
    Private ngmin111 As Single
    Private MomentAt111 As Single
    Private MomentAt1010 As Single
    Private DistanceAt1112 As Single
    Private _shearQ As Single
    Private TotalDepth As Single
    Private BaseWidth As Single
    Private AreaOfSteel As Single
    Private nam_vs As Single
    Private ReinforcementRatio As Single
    Private DownStepM As Single
    Private DownStepQ As Single
    Private StepA As Single
    Private StepB As Single
    Private PedestalIndex As Short
    Private ipic() As Short
    Private nsh11 As Single
    Private nsh1 As Single
    Private nsh12 As Single
    Private _horizontalForce2 As Single
    Private _horizontalForce1 As Single
    Private _moment1 As Single
    Private _moment2 As Single
    Private _verticalForce As Single
    Private SavedRow As Short
    Private _layerHeight2 As Single
    Private _rebarOffset13 As Single
    Private _rebarOffset11 As Single
    Private _rebarOffset3 As Single
    Private _rebarOffset1 As Single
    Private nsva12 As Single
    Private nsva3 As Single
    Private nsva1 As Single
    Private nsva2 As Single
    Private nsva11 As Single
    Private nsva13 As Single
    Private _rebarOffset2 As Single
    Private ReinforcementArea As Single
    Private _rebarOffset12 As Single
    Private _layerHeight1 As Single
    Private _layerHeight3 As Single
    Private OffsetB3 As Single
    Private OffsetB2 As Single
    Private OffsetB1 As Single
    Private OffsetA3 As Single
    Private OffsetA2 As Single
    Private OffsetA1 As Single
    Private OffsetA1Inner As Single
    Private OffsetA2Inner As Single
    Private OffsetA3Inner As Single
    Private OffsetB1Inner As Single
    Private OffsetB2Inner As Single
    Private OffsetB3Inner As Single
    Private qkta As Single
    Private qkma As Single
    Private qkn As Single
    Private qkmb As Single
    Private qktb As Single
    Private iprod As Short
    Private iprod1 As Short
    Private nkipp As Single
    Private nkipm1 As Single
    Private _slabReverseMomentRatio As Single
    Private _pedestalShearRatio As Single
    Private nkion As Single
    Private nkios As Single
    Private nkiom As Single
    Private _slabMomentRatio As Single
    Private nkipmb1 As Single
    Private _slabShearRatio As Single
    Private nkir As Single
    Private nkipq_sp63 As Single
    Private nkipq_a1 As Single
    Private nkipq_a2 As Single
    Private nkipq_a3 As Single
    Private nkipq_b1 As Single
    Private nkipq_b2 As Single
    Private nkipq_b3 As Single
    Private LabelX As Double
    Private LabelY As Double
    Private _centerX As Double
    Private _centerY As Double
    Private i_pp1 As Short
    ''' <summary>
    ''' Fixed report phrases in Russian. Those ending in "= " are headings that expect a computed
    ''' number appended after them, so the value must be formatted and concatenated by the caller.
    ''' </summary>
    Private Const scon1 As String = "Таблица. Геометрия плитной части фундамента"
    Private Const scon2 As String = "{ Расчет на поперечную силу и момент }"
    ''' <summary>
    ''' The three compressed-zone width headings differ only by the deductions they list: B alone, B
    ''' minus Lb1 and Lb1', and B minus Lb1, Lb1', Lb2 and Lb2'. Which one is printed must match the
    ''' deductions actually made.
    ''' </summary>
    Private Const scon3 As String = "Ширина сжатой зоны Всз = В = "
    Private Const scon4 As String = "Ширина сжатой зоны Всз = В-Lb1-Lb1'= "
    Private Const scon5 As String = "Ширина сжатой зоны Всз = В-Lb1-Lb1'-Lb2-Lb2'= "
    ''' <summary>
    ''' The report shows this check and the next ones as formula text with Qр, Rbt, Вр and h0. Each
    ''' heading is followed by either the met phrase or one of the not-met phrases.
    ''' </summary>
    Private Const scon6 As String = "Проверяем по формуле 8.57 условие Qр < 2.5*Rbt*Вр*h0 = "
    Private Const scon7 As String = "Условие не выполняется (поперечное армирование по расчету)"
    Private Const scon8 As String = "Условие выполняется"
    Private Const scon9 As String = "Проверяем условие  Gср,Lc <= Rbt/6 = "
    Private Const scon10 As String = "Проверяем по формуле 8.57 условие Qр < 0.5*Rbt*Bр*h0+3*h0*Gср,Lc*Bр= "
    Private Const scon11 As String = "Условие не выполняется"
    Private Const scon12 As String = "Проверяем условие  Qр <= корень(6*Rbt*Bр*h0*h0*Gср,Lc*Bр)= "
    Private Const scon13 As String = "Определяем требуемую площадь As,треб сечения арматуры (нижняя сетка):"
    ''' <summary>
    ''' In the printed formula the root argument 1-2*Am is real only when Am is at most 0.5. For Am
    ''' = 0.1 the factor is 1-sqrt(0.8), about 0.106.
    ''' </summary>
    Private Const scon14 As String = "As,треб = Rb*Всз*h0*(1-корень(1-2*Am))/Rs = "
    Private Const scon15 As String = "Окончательно принимаем площадь As,треб (нижняя сетка) = "
    Private Const scon16 As String = "Шаг арматуры S = "
    Private Const scon17 As String = "Количество стержней К = "
    ''' <summary>
    ''' Warning text for a required bar diameter above 40 mm.
    ''' </summary>
    Private Const scon18 As String = "Требуемый диаметр стержня превышает 40мм !!! "
    Private Const scon19 As String = "Неравенство не выполняется"
    ''' <summary>
    ''' 770 is the Windows WM_PASTE message (&amp;H302). Sent through SendMessage, it asks an edit
    ''' control to insert clipboard text at its caret.
    ''' </summary>
    Private Const WM_PASTE As Short = 770
    ''' <summary>
    ''' An unassigned Date field holds Date.MinValue, midnight of 1 January of year 1, so
    ''' elapsed-time arithmetic against it is meaningless until it is set.
    ''' </summary>
    Private ttime1 As Date
    ''' <summary>
    ''' A late-bound COM Scripting Runtime object; it is Nothing until created, and Drive objects
    ''' obtained from it come from that same runtime.
    ''' </summary>
    Private _fileSystem As Scripting.FileSystemObject
    Private SelectedDrive As Scripting.Drive
    Private dsys77 As Double
    Private dsys55 As Double
    Private dsys44 As Double
    Private dsys66 As Double
    Private dsysss As Double
    Private sys999 As String
    Private _keyNumber As String
    Private _systemPart4 As String
    Private _systemPart2 As String
    Private _systemPart1 As String
    Private _systemPart3 As String
    Private syscheck As String
    Private _pendingInput As String
    Private mutexvalue As Integer
    ''' <summary>
    ''' Fixed text tag kept as a constant so every use of the name spells it the same way.
    ''' </summary>
    Private Const AppVer As String = "fund_2_0"
    ''' <summary>
    ''' Windows reports 183 through the last error code when CreateMutex opens a named mutex that
    ''' already exists. The call still returns a valid handle in that case, so the handle alone does
    ''' not distinguish new from existing.
    ''' </summary>
    Private Const ERROR_ALREADY_EXISTS As Short = 183
    Private kaktiv As Short
    ''' <summary>
    ''' These hex literals have the top bit set and no suffix, so VB stores them as negative
    ''' Integers: &amp;H80000001 is -2147483647. That signed value is the predefined root key handle
    ''' the registry API expects.
    ''' </summary>
    Private Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Private Const HKEY_CURRENT_CONFIG As Integer = &H80000005
    Private Const HKEY_CURRENT_USER As Integer = &H80000001
    Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Private Const HKEY_USERS As Integer = &H80000003
    ''' <summary>
    ''' The registry functions return their status code directly rather than through the last error,
    ''' and 0 means success; any other value is a Windows error code.
    ''' </summary>
    Private Const ERROR_SUCCESS As Short = 0
    ''' <summary>
    ''' Access mask bits that combine with Or into the samDesired argument of RegOpenKeyEx; the S
    ''' suffix below marks Short literals.
    ''' </summary>
    Private Const STANDARD_RIGHTS_ALL As Integer = &H1F0000
    Private Const KEY_QUERY_VALUE As Short = &H1S
    Private Const KEY_SET_VALUE As Short = &H2S
    Private Const KEY_CREATE_SUB_KEY As Short = &H4S
    Private Const KEY_ENUMERATE_SUB_KEYS As Short = &H8S
    Private Const KEY_NOTIFY As Short = &H10S
    Private Const KEY_CREATE_LINK As Short = &H20S
    Private Const SYNCHRONIZE As Integer = &H100000
    Private Const KEY_ALL_ACCESS As Boolean = True
    ''' <summary>
    ''' Sharing flags let other handles keep reading and writing the same device while it is open
    ''' here.
    ''' </summary>
    Private Const FILE_SHARE_READ As Integer = &H1
    Private Const FILE_SHARE_WRITE As Integer = &H2
    ''' <summary>
    ''' With this disposition CreateFile fails rather than creating anything when the path does not
    ''' exist.
    ''' </summary>
    Private Const OPEN_EXISTING As Integer = 3
    ''' <summary>
    ''' Control codes for DeviceIoControl: the first maps a volume handle to the physical disk
    ''' extents it lies on, the second queries a storage descriptor.
    ''' </summary>
    Private Const IOCTL_VOLUME_GET_VOLUME_DISK_EXTENTS As Integer = &H560000
    Private Const IOCTL_STORAGE_QUERY_PROPERTY As Integer = &H2D1400
    ''' <summary>
    ''' Both zero values fill a STORAGE_PROPERTY_QUERY: they request the device descriptor as a
    ''' standard query, as opposed to an existence test.
    ''' </summary>
    Private Const StorageDeviceProperty As Integer = 0
    Private Const PropertyStandardQuery As Integer = 0
    ''' <summary>
    ''' Declared with the ANSI entry point, so string arguments are marshaled as single-byte text in
    ''' the system code page.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As String) As Integer
    ''' <summary>
    ''' Passing 0 for the attributes gives default security; a nonzero bInitialOwner makes the
    ''' calling thread own the mutex at once. The returned handle must eventually go to CloseHandle.
    ''' </summary>
    Private Declare Function CreateMutex Lib "kernel32" Alias "CreateMutexA" (ByVal lpMutexAttributes As Integer, ByVal bInitialOwner As Integer, ByVal lpName As String) As Integer
    ''' <summary>
    ''' Only the thread that owns the mutex can release it; from any other thread the call fails and
    ''' returns False.
    ''' </summary>
    Private Declare Function ReleaseMutex Lib "kernel32" (ByVal hMutex As Integer) As Boolean
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    ''' <summary>
    ''' On ERROR_SUCCESS, phkResult receives an open key handle that must be closed with
    ''' RegCloseKey; on failure no handle is returned.
    ''' </summary>
    Private Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByRef lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    ''' <summary>
    ''' All pointer-like arguments here are passed ByVal as numbers, so the caller is responsible
    ''' for supplying raw addresses of the name, type, data and size buffers.
    ''' </summary>
    Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Long, ByRef lpValueName As String, ByVal lpReserved As Long, ByVal lpType As Long, ByVal lpData As Long, ByVal lpcbData As Long) As Long
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
    ''' <summary>
    ''' Fills the buffer with drive roots, each followed by a null and the whole list ended by an
    ''' extra null. With drives C and D it writes "C:\", null, "D:\", null, null and returns 8. If
    ''' the buffer is too small, it returns the required size instead.
    ''' </summary>
    Private Declare Function GetLogicalDriveStrings Lib "kernel32" Alias "GetLogicalDriveStringsW" (ByVal nBufferLength As Integer, ByVal lpBuffer As Integer) As Integer
    ''' <summary>
    ''' Returns nonzero on success and writes the byte count actually produced into lpBytesReturned.
    ''' The output buffer must be large enough for the requested structure or the call fails.
    ''' </summary>
    Private Declare Function DeviceIoControl Lib "kernel32" (ByVal hDevice As Integer, ByVal dwIoControlCode As Integer, ByRef lpInBuffer As Long, ByVal nInBufferSize As Integer, ByRef lpOutBuffer As Long, ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByRef lpOverlapped As Long) As Integer
    ''' <summary>
    ''' The wide entry point takes the file name as the Integer address of a null-terminated UTF-16
    ''' string, so a 32-bit address is assumed. Failure returns -1, not 0.
    ''' </summary>
    Private Declare Function CreateFile Lib "kernel32" Alias "CreateFileW" (ByVal lpFileName As Integer, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As Long, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    ''' <summary>
    ''' Copies Length bytes from Source to Destination and handles overlapping ranges. ByRef Long
    ''' passes the address of the first element, so Length must not exceed the bytes owned at either
    ''' end.
    ''' </summary>
    Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Long, ByRef Source As Long, ByVal Length As Integer)
End Class
