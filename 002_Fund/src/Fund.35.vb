' Part of the Fund form that passes a selected group of stored rows to the Fom form and fills
' Fom's fields from them. Button5_Click runs in one of two phases chosen by b_button5. When it is
' False, it checks the chosen type against the current settings, disables this form and shows Fom.
' When it is True, it finds the first row whose Module1.sname matches the selected one and copies
' values from that row and the four after it out of Module1.f into Fom's text boxes, options and
' grid dg1. If Fom's RadioButton4 is checked, conv_to_kH then rescales those displayed values by a
' fixed factor; the rest of the code widens a combo box while its list is open and declares
' Windows storage query structure layouts.
Option Strict Off
Option explicit On

Imports System.Management
Imports VB = Microsoft.VisualBasic
Imports VB6=Microsoft.VisualBasic.Compatibility.VB6
Imports System.Runtime.InteropServices.Marshal


Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' First phase: Fom has not been filled yet, so a Command11 value of 12 is rejected here in
        ' three configurations before Fom is opened.
        If Not b_button5 Then
            If _selectedIndex > 0 Then
                ' Refuses to turn an existing mark into type 12 when the selected row's column 37
                ' is not 11 and the name field still equals the stored name; only this check also
                ' sets inagr to 1 before leaving.
                If CShort(Module1.f(_selectedIndex, 37)) <> 11 And Val(Command11.Text) = 12 And Text1(0).Text = Module1.sname(_selectedIndex) Then
                    MsgBox("Не допускается изменение другого типа соооружения на фундамент оборудования. Необходимо создать новую марку.", MsgBoxStyle.Critical, "Сообщение")
                    inagr = 1
                    Exit Sub
                End If
            End If
            If Command16.Text = "R задано" And Val(Command11.Text) = 12 Then
                MsgBox("Для фундаментов оборудования расчет выполняется только по скважине.", MsgBoxStyle.Critical, "Сообщение")
                Exit Sub
            End If
            If Not My.Forms.os.Check2.Checked And Val(Command11.Text) = 12 Then
                MsgBox("Для фундаментов оборудования для расчета значения амплитуды колебаний необходимо включить расчет осадки.", MsgBoxStyle.Critical, "Сообщение")
                Exit Sub
            End If
            ' This form stays disabled while Fom is shown, and Module1.b_fom_close is raised at
            ' the same time; nothing in this handler enables the form again.
            Me.Enabled = False
            My.Forms.Fom.Show()
            Module1.b_fom_close = True
        End If
        If _selectedIndex > 0 And b_button5 Then
            Dim b, c, d, f As Short
            ' Walks back to the first row of the group with the selected name. Example: selected
            ' 7, rows 5 to 7 share the name and row 4 differs, so the loop stops at b = 4 and the
            ' next line gives 5. If every earlier row matches, or the selection is 1, b ends at 0
            ' and becomes 1.
            For b = _selectedIndex - 1 To 1 Step -1
                If Module1.sname(_selectedIndex) <> Module1.sname(b) Then Exit For
            Next
            b = b + 1
            My.Forms.Fom._Text1_5.Text = Format(Module1.f(b, 5), "0.0##")
            My.Forms.Fom._Text1_6.Text = Format(Module1.f(b, 6), "0.0##")
            My.Forms.Fom._Text1_7.Text = Format(Module1.f(b, 7), "0.0##")
            My.Forms.Fom._Text1_8.Text = Format(Module1.f(b, 8), "0.0##")
            My.Forms.Fom._Text1_9.Text = Format(Module1.f(b, 9), "0.0##")
            My.Forms.Fom.TextBox9.Text = Format(Module1.f(b, 85), "0.00##")
            ' Column 135 is applied to ComboBox1 only when it is non-negative; otherwise the
            ' current selection is left unchanged.
            If CShort(Module1.f(b, 135)) >= 0 Then My.Forms.Fom.ComboBox1.SelectedIndex = CShort(Module1.f(b, 135))
            My.Forms.Fom.TextBox6.Text = Format(Module1.f(b, 136), "0")
            My.Forms.Fom.TextBox7.Text = Format(Module1.f(b, 137), "0.0##")
            My.Forms.Fom.TextBox8.Text = Format(Module1.f(b, 138), "0.0##")
            ' Column 139 equal to 1 clears RadioButton5, and any other value, including 0, checks
            ' it; column 140 drives RadioButton6 the same way.
            If CShort(Module1.f(b, 139)) = 1 Then
                My.Forms.Fom.RadioButton5.Checked = False
            Else
                My.Forms.Fom.RadioButton5.Checked = True
            End If
            If CShort(Module1.f(b, 140)) = 1 Then
                My.Forms.Fom.RadioButton6.Checked = False
            Else
                My.Forms.Fom.RadioButton6.Checked = True
            End If
            ' Grid columns 0 to 3 are read four per row from consecutive Module1.f columns
            ' starting at 141, so row c, column f comes from 141 + 4c + f (row 2, column 3 reads
            ' 152). A stored zero is shown as a single space.
            d = 141
            My.Forms.Fom.dg1.RowCount = Module1.con_dg1rowcount
            For c = 0 To Module1.con_dg1rowcount - 1
                For f = 0 To 3
                    If Module1.f(b, d) <> 0 Then
                        My.Forms.Fom.dg1(f, c).Value = Format(Module1.f(b, d), "0.0###")
                    Else
                        My.Forms.Fom.dg1(f, c).Value = " "
                    End If
                    d = d + 1
                Next
            Next
            ' Grid column 4 takes one value per row from consecutive columns starting at 161.
            d = 161
            My.Forms.Fom.dg1.RowCount = Module1.con_dg1rowcount
            For c = 0 To Module1.con_dg1rowcount - 1
                If Module1.f(b, d) <> 0 Then
                    My.Forms.Fom.dg1(4, c).Value = Format(Module1.f(b, d), "0.0###")
                Else
                    My.Forms.Fom.dg1(4, c).Value = " "
                End If
                d = d + 1
            Next
            ' The second row of the group fills TextBox1 to TextBox5 with the same five columns, 5
            ' to 9, as the first row.
            b = b + 1
            My.Forms.Fom.TextBox1.Text = Format(Module1.f(b, 5), "0.0##")
            My.Forms.Fom.TextBox2.Text = Format(Module1.f(b, 6), "0.0##")
            My.Forms.Fom.TextBox3.Text = Format(Module1.f(b, 7), "0.0##")
            My.Forms.Fom.TextBox4.Text = Format(Module1.f(b, 8), "0.0##")
            My.Forms.Fom.TextBox5.Text = Format(Module1.f(b, 9), "0.0##")
            b = b + 1
            My.Forms.Fom.TextBox10.Text = Format(Module1.f(b, 5), "0.0##")
            My.Forms.Fom.TextBox11.Text = Format(Module1.f(b, 6), "0.0##")
            My.Forms.Fom.TextBox12.Text = Format(Module1.f(b, 7), "0.0##")
            My.Forms.Fom.TextBox13.Text = Format(Module1.f(b, 8), "0.0##")
            My.Forms.Fom.TextBox14.Text = Format(Module1.f(b, 9), "0.0##")
            ' TextBox20 to TextBox24 show the fourth row minus the first (b - 3). Example: first
            ' row column 5 is 2.0 and fourth is 3.5, so TextBox20 shows 1.5.
            b = b + 1
            My.Forms.Fom.TextBox20.Text = Format(Module1.f(b, 5) - Module1.f(b - 3, 5), "0.0##")
            My.Forms.Fom.TextBox21.Text = Format(Module1.f(b, 6) - Module1.f(b - 3, 6), "0.0##")
            My.Forms.Fom.TextBox22.Text = Format(Module1.f(b, 7) - Module1.f(b - 3, 7), "0.0##")
            My.Forms.Fom.TextBox23.Text = Format(Module1.f(b, 8) - Module1.f(b - 3, 8), "0.0##")
            My.Forms.Fom.TextBox24.Text = Format(Module1.f(b, 9) - Module1.f(b - 3, 9), "0.0##")
            ' The fifth row is shown as its difference from the first (b - 4), and it also
            ' supplies the five values from columns 85, 86, 127, 87 and 128.
            b = b + 1
            My.Forms.Fom.TextBox15.Text = Format(Module1.f(b, 5) - Module1.f(b - 4, 5), "0.0##")
            My.Forms.Fom.TextBox16.Text = Format(Module1.f(b, 6) - Module1.f(b - 4, 6), "0.0##")
            My.Forms.Fom.TextBox17.Text = Format(Module1.f(b, 7) - Module1.f(b - 4, 7), "0.0##")
            My.Forms.Fom.TextBox18.Text = Format(Module1.f(b, 8) - Module1.f(b - 4, 8), "0.0##")
            My.Forms.Fom.TextBox19.Text = Format(Module1.f(b, 9) - Module1.f(b - 4, 9), "0.0##")
            My.Forms.Fom.TextBox25.Text = Format(Module1.f(b, 85), "0.00##")
            My.Forms.Fom.TextBox26.Text = Format(Module1.f(b, 86), "0.00##")
            My.Forms.Fom.TextBox27.Text = Format(Module1.f(b, 127), "0.00##")
            My.Forms.Fom.TextBox28.Text = Format(Module1.f(b, 87), "0.00##")
            My.Forms.Fom.TextBox29.Text = Format(Module1.f(b, 128), "0.00##")
            ' The conversion reads the text just written, so it has to stay after every field
            ' above is filled.
            If My.Forms.Fom.RadioButton4.Checked Then conv_to_kH()
        End If
    End Sub

    ''' <summary>
    ''' Rescales the displayed values of all 25 text boxes filled from columns 5 to 9, and grid
    ''' columns 0 and 4, in place. TextBox9, TextBox6 to TextBox8, TextBox25 to TextBox29 and grid
    ''' columns 1 to 3 are left as they are.
    ''' </summary>
    Private Sub conv_to_kH()
        Dim b As String
        Dim c As Short
        For c = 1 To 25
            If c = 1 Then b = My.Forms.Fom._Text1_5.Text
            If c = 2 Then b = My.Forms.Fom._Text1_6.Text
            If c = 3 Then b = My.Forms.Fom._Text1_7.Text
            If c = 4 Then b = My.Forms.Fom._Text1_8.Text
            If c = 5 Then b = My.Forms.Fom._Text1_9.Text
            If c = 6 Then b = My.Forms.Fom.TextBox1.Text
            If c = 7 Then b = My.Forms.Fom.TextBox2.Text
            If c = 8 Then b = My.Forms.Fom.TextBox3.Text
            If c = 9 Then b = My.Forms.Fom.TextBox4.Text
            If c = 10 Then b = My.Forms.Fom.TextBox5.Text
            If c = 11 Then b = My.Forms.Fom.TextBox10.Text
            If c = 12 Then b = My.Forms.Fom.TextBox11.Text
            If c = 13 Then b = My.Forms.Fom.TextBox12.Text
            If c = 14 Then b = My.Forms.Fom.TextBox13.Text
            If c = 15 Then b = My.Forms.Fom.TextBox14.Text
            If c = 16 Then b = My.Forms.Fom.TextBox20.Text
            If c = 17 Then b = My.Forms.Fom.TextBox21.Text
            If c = 18 Then b = My.Forms.Fom.TextBox22.Text
            If c = 19 Then b = My.Forms.Fom.TextBox23.Text
            If c = 20 Then b = My.Forms.Fom.TextBox24.Text
            If c = 21 Then b = My.Forms.Fom.TextBox15.Text
            If c = 22 Then b = My.Forms.Fom.TextBox16.Text
            If c = 23 Then b = My.Forms.Fom.TextBox17.Text
            If c = 24 Then b = My.Forms.Fom.TextBox18.Text
            If c = 25 Then b = My.Forms.Fom.TextBox19.Text
            ' Commas become dots first because Val reads only a dot as the decimal point. Example:
            ' "1,5" becomes 1.5, times 9.806652 is 14.709978, and "0.0#" formats it as 14.71.
            b = Format(Val(Replace(b, ",", ".")) * 9.806652, "0.0#")
            If c = 1 Then My.Forms.Fom._Text1_5.Text = b
            If c = 2 Then My.Forms.Fom._Text1_6.Text = b
            If c = 3 Then My.Forms.Fom._Text1_7.Text = b
            If c = 4 Then My.Forms.Fom._Text1_8.Text = b
            If c = 5 Then My.Forms.Fom._Text1_9.Text = b
            If c = 6 Then My.Forms.Fom.TextBox1.Text = b
            If c = 7 Then My.Forms.Fom.TextBox2.Text = b
            If c = 8 Then My.Forms.Fom.TextBox3.Text = b
            If c = 9 Then My.Forms.Fom.TextBox4.Text = b
            If c = 10 Then My.Forms.Fom.TextBox5.Text = b
            If c = 11 Then My.Forms.Fom.TextBox10.Text = b
            If c = 12 Then My.Forms.Fom.TextBox11.Text = b
            If c = 13 Then My.Forms.Fom.TextBox12.Text = b
            If c = 14 Then My.Forms.Fom.TextBox13.Text = b
            If c = 15 Then My.Forms.Fom.TextBox14.Text = b
            If c = 16 Then My.Forms.Fom.TextBox20.Text = b
            If c = 17 Then My.Forms.Fom.TextBox21.Text = b
            If c = 18 Then My.Forms.Fom.TextBox22.Text = b
            If c = 19 Then My.Forms.Fom.TextBox23.Text = b
            If c = 20 Then My.Forms.Fom.TextBox24.Text = b
            If c = 21 Then My.Forms.Fom.TextBox15.Text = b
            If c = 22 Then My.Forms.Fom.TextBox16.Text = b
            If c = 23 Then My.Forms.Fom.TextBox17.Text = b
            If c = 24 Then My.Forms.Fom.TextBox18.Text = b
            If c = 25 Then My.Forms.Fom.TextBox19.Text = b
        Next
        ' A grid cell holding the blank " " gives Val 0, so it comes back as 0.0 rather than
        ' staying blank.
        For c = 0 To Module1.con_dg1rowcount - 1
            b = Replace(CStr(My.Forms.Fom.dg1(0, c).Value), ",", ".")
            b = Format(Val(b) * 9.806652, "0.0#")
            ' Format may write the locale's comma, so grid cells are switched back to dots after
            ' formatting; the text boxes above keep whatever Format produced.
            b = Replace(b, ",", ".")
            My.Forms.Fom.dg1(0, c).Value = b
            b = Replace(CStr(My.Forms.Fom.dg1(4, c).Value), ",", ".")
            b = Format(Val(b) * 9.806652, "0.0#")
            b = Replace(b, ",", ".")
            My.Forms.Fom.dg1(4, c).Value = b
        Next
    End Sub

    Private Sub _Combo1_0_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Combo1_0.DropDown
        ' The width is doubled while the list is open, and the matching DropDownClosed handler
        ' halves it. Any width doubled this way is even, so halving restores it exactly, for
        ' example 150 to 300 to 150.
        _Combo1_0.Width = _Combo1_0.Width * 2
    End Sub

    Private Sub _Combo1_0_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Combo1_0.DropDownClosed
        _Combo1_0.Width = CInt(_Combo1_0.Width / 2)
    End Sub

    ''' <summary>
    ''' Matches the Windows VOLUME_DISK_EXTENTS layout; Padding_Renamed keeps the extents on an
    ''' 8-byte boundary after the 4-byte count.
    ''' </summary>
    Private Structure VOLUME_DISK_EXTENTS
        Public NumberOfDiskExtents As Integer
        Public Padding_Renamed As Integer
        <VBFixedArray(255)> Public Extents() As DISK_EXTENT
        ''' <summary>
        ''' Extents stays Nothing until this is called; ReDim gives it the 256 elements, 0 to 255,
        ''' that the attribute declares.
        ''' </summary>
        Public Sub Initialize()
            ReDim Extents(255)
        End Sub
    End Structure

    Private Structure STORAGE_PROPERTY_QUERY
        Public PropertyId As Integer
        Public QueryType As Integer
        <VBFixedArray(3)> Public Dat() As Byte
        ''' <summary>
        ''' Dat stays Nothing until this is called; ReDim gives it 4 bytes, 0 to 3.
        ''' </summary>
        Public Sub Initialize()
            ReDim Dat(3)
        End Sub
    End Structure

    ''' <summary>
    ''' Padding_Renamed fills the 4 bytes between DiskNumber and the 8-byte offset fields.
    ''' </summary>
    Private Structure DISK_EXTENT
        Public DiskNumber As Integer
        Public Padding_Renamed As Integer
        Public StartingOffset As LARGE_INTEGER
        Public ExtentLength As LARGE_INTEGER
    End Structure

    ''' <summary>
    ''' Holds a 64-bit value as two 32-bit halves: the value is highpart times 2^32 plus lowpart
    ''' read as unsigned.
    ''' </summary>
    Private Structure LARGE_INTEGER
        Public lowpart As Integer
        Public highpart As Integer
    End Structure

    Private Structure STORAGE_DESCRIPTOR_HEADER
        Public Version As Integer
        Public Size_Renamed As Integer
    End Structure

    ''' <summary>
    ''' The four Offset fields are byte positions measured from the start of the returned descriptor
    ''' buffer, not from this structure's fields.
    ''' </summary>
    Private Structure STORAGE_DEVICE_DESCRIPTOR
        Public desc As STORAGE_DESCRIPTOR_HEADER
        Public DeviceType As Byte
        Public DeviceTypeModifier As Byte
        Public RemovableMedia As Byte
        Public CommandQueueing As Byte
        Public VendorIdOffset As Integer
        Public ProductIdOffset As Integer
        Public ProductRevOffset As Integer
        Public SerialNumberOffset As Integer
        Public BusType As Integer
        Public RawPropertiesLength As Integer
    End Structure
End Class
