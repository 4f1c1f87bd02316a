' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6):
' FileListBox and DirListBox, list boxes that show the files / the folders of a directory.

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Lists the files of Path that match Pattern (several patterns separated by ";").</summary>
    Public Class FileListBox
        Inherits ListBox

        Private _path As String = Directory.GetCurrentDirectory()
        Private _pattern As String = "*.*"

        Public Sub New()
            Refill()
        End Sub

        Public Property Path() As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                _path = value
                Refill()
            End Set
        End Property

        Public Property Pattern() As String
            Get
                Return _pattern
            End Get
            Set(ByVal value As String)
                _pattern = value
                Refill()
            End Set
        End Property

        Private Sub Refill()
            Items.Clear()
            If Not Directory.Exists(_path) Then Return
            Dim names As New SortedSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each p As String In _pattern.Split(";"c)
                For Each f As String In Directory.GetFiles(_path, p.Trim())
                    names.Add(System.IO.Path.GetFileName(f))
                Next
            Next
            For Each n As String In names
                Items.Add(n)
            Next
        End Sub
    End Class

    ''' <summary>Lists the sub-folders of Path.</summary>
    Public Class DirListBox
        Inherits ListBox

        Private _path As String = Directory.GetCurrentDirectory()

        Public Sub New()
            Refill()
        End Sub

        Public Property Path() As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                _path = value
                Refill()
            End Set
        End Property

        ''' <summary>
        ''' This stub lists only the names of the sub-folders. The library's DirListBox also shows
        ''' the folders above Path, from the drive's root down to Path itself.
        ''' </summary>
        Private Sub Refill()
            Items.Clear()
            If Not Directory.Exists(_path) Then Return
            Dim names As New List(Of String)(Directory.GetDirectories(_path))
            names.Sort(StringComparer.OrdinalIgnoreCase)
            For Each d As String In names
                Items.Add(System.IO.Path.GetFileName(d))
            Next
        End Sub
    End Class

End Namespace
