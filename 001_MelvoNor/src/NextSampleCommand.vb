' Declares the state of a Revit external command: length-conversion constants, two form instances,
' integer and single geometry values, level data, a mirroring plane and point, and 72 rebar bar
' type slots. The attributes make the command open and commit its own transactions, regenerate the
' model only when asked, and keep command data out of the journal. Because the class is Partial,
' every field here is shared by all declarations of the class that make it up.
Imports Autodesk.Revit.UI
Imports Autodesk.Revit.UI.Selection
Imports Autodesk.Revit.ApplicationServices
Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Architecture
Imports Autodesk.Revit.DB.Mechanical
Imports Autodesk.Revit.DB.Plumbing
Imports Autodesk.Revit.DB.Electrical
Imports Autodesk.Revit.DB.Structure
Imports System.Windows.Forms
Imports System


<Transaction(TransactionMode.Manual)>
<Regeneration(RegenerationOption.Manual)>
<Journaling(JournalingMode.NoCommandData)>
Partial Public Class NextSampleCommand
	Implements IExternalCommand
	''' <summary>
	''' The F suffix makes 25.4 a Single literal that is then widened to Double, so this constant
	''' and the two derived from it carry Single precision instead of exactly 25.4.
	''' </summary>
	Private Const _inch_to_mm As Double = 25.4F
	''' <summary>
	''' Revit keeps lengths in feet internally, so multiplying by this gives millimetres, for
	''' example 2 ft × 12 × 25.4 = 609.6 mm.
	''' </summary>
	Private Const _foot_to_mm As Double = 12.0 * _inch_to_mm
	''' <summary>
	''' The same chain divided by 1000, so 1 ft gives about 0.3048 m.
	''' </summary>
	Private Const _foot_to_m As Double = 12.0 * _inch_to_mm / 1000
	Private app As Autodesk.Revit.ApplicationServices.Application
	Private doc As Document
	''' <summary>
	''' Both forms are constructed together with the command object, before any of its methods run.
	''' </summary>
	Private dllForm As New zast()
	Private dllForm1 As New zast1()
	''' <summary>
	''' Fields without an initializer, such as this one, stay Nothing until assigned, so calling a
	''' String member on them before that throws.
	''' </summary>
	Private sf As String
	Private s_zerkalo As String = ""
	Private ix, iy, iz, il, ib, ih, i_count, ixbt, iybt As Integer
	Private nug As Single
	Private ix1, iy1, iz1, ix2, iy2, iz2, ix3, iy3, iz3, izh, dxgr, dygr As Integer
	Private id As Short
	Private skod As String = ""
	Private skod1 As String = ""
	Private srsm As String = ""
	Private srsm1 As String = ""
	Private stempdir As String = ""
	Private level1 As Level
	Private level_count As Integer
	Private delev As Double
	Private delev1 As Short = 0
	Private dxgipro, dygipro As Double
	Private imarka As Short = 0
	Private lsvai As Integer
	Private rShape1 As RebarShape
	Private objId As ElementId
	Private vb_f, vb_podg, vb_podb, vb_sv, vb_podl As Single
	Private ikol, ikol1 As Integer
	''' <summary>
	''' The Plane and XYZ have no initializer, so both are Nothing until assigned.
	''' </summary>
	Private p_zerkalo As Plane, c_zerkalo As XYZ
	Private six, six_, sixs, sixs_ As String
	''' <summary>
	''' Each of the four groups has eighteen slots, one per suffix from 3 through 40. The groups
	''' differ only by name prefix and underscore. Every slot starts as Nothing and must be assigned
	''' before it is used.
	''' </summary>
	Private rebarType3 As RebarBarType
	Private rebarType4 As RebarBarType
	Private rebarType5 As RebarBarType
	Private rebarType6 As RebarBarType
	Private rebarType7 As RebarBarType
	Private rebarType8 As RebarBarType
	Private rebarType10 As RebarBarType
	Private rebarType12 As RebarBarType
	Private rebarType14 As RebarBarType
	Private rebarType16 As RebarBarType
	Private rebarType18 As RebarBarType
	Private rebarType20 As RebarBarType
	Private rebarType22 As RebarBarType
	Private rebarType25 As RebarBarType
	Private rebarType28 As RebarBarType
	Private rebarType32 As RebarBarType
	Private rebarType36 As RebarBarType
	Private rebarType40 As RebarBarType
	Private rebarType_3 As RebarBarType
	Private rebarType_4 As RebarBarType
	Private rebarType_5 As RebarBarType
	Private rebarType_6 As RebarBarType
	Private rebarType_7 As RebarBarType
	Private rebarType_8 As RebarBarType
	Private rebarType_10 As RebarBarType
	Private rebarType_12 As RebarBarType
	Private rebarType_14 As RebarBarType
	Private rebarType_16 As RebarBarType
	Private rebarType_18 As RebarBarType
	Private rebarType_20 As RebarBarType
	Private rebarType_22 As RebarBarType
	Private rebarType_25 As RebarBarType
	Private rebarType_28 As RebarBarType
	Private rebarType_32 As RebarBarType
	Private rebarType_36 As RebarBarType
	Private rebarType_40 As RebarBarType
	Private rebarTypes3 As RebarBarType
	Private rebarTypes4 As RebarBarType
	Private rebarTypes5 As RebarBarType
	Private rebarTypes6 As RebarBarType
	Private rebarTypes7 As RebarBarType
	Private rebarTypes8 As RebarBarType
	Private rebarTypes10 As RebarBarType
	Private rebarTypes12 As RebarBarType
	Private rebarTypes14 As RebarBarType
	Private rebarTypes16 As RebarBarType
	Private rebarTypes18 As RebarBarType
	Private rebarTypes20 As RebarBarType
	Private rebarTypes22 As RebarBarType
	Private rebarTypes25 As RebarBarType
	Private rebarTypes28 As RebarBarType
	Private rebarTypes32 As RebarBarType
	Private rebarTypes36 As RebarBarType
	Private rebarTypes40 As RebarBarType
	Private rebarTypes_3 As RebarBarType
	Private rebarTypes_4 As RebarBarType
	Private rebarTypes_5 As RebarBarType
	Private rebarTypes_6 As RebarBarType
	Private rebarTypes_7 As RebarBarType
	Private rebarTypes_8 As RebarBarType
	Private rebarTypes_10 As RebarBarType
	Private rebarTypes_12 As RebarBarType
	Private rebarTypes_14 As RebarBarType
	Private rebarTypes_16 As RebarBarType
	Private rebarTypes_18 As RebarBarType
	Private rebarTypes_20 As RebarBarType
	Private rebarTypes_22 As RebarBarType
	Private rebarTypes_25 As RebarBarType
	Private rebarTypes_28 As RebarBarType
	Private rebarTypes_32 As RebarBarType
	Private rebarTypes_36 As RebarBarType
	Private rebarTypes_40 As RebarBarType
	Private stip As String
	''' <summary>
	''' The array starts as Nothing, so its Length cannot be read until an array is assigned.
	''' </summary>
	Private sfiles1 As String()
	Private s_six As String

End Class
