' Replaces the COM classes Scripting.FileSystemObject and Scripting.Drive (Windows Script Runtime):
' the drive of a path, its volume serial number and its size, read through System.IO.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Scripting

    Public Class FileSystemObject

        ''' <summary>The drive letter and colon a path begins with ("C:"), or "" when it has none.</summary>
        Public Function GetDriveName(ByVal path As String) As String
            If path IsNot Nothing AndAlso path.Length >= 2 AndAlso path(1) = ":"c Then Return path.Substring(0, 2)
            Return ""
        End Function

        ''' <summary>The drive named "C:", "C:\" or, where there are no drive letters, by its mount point.</summary>
        Public Function GetDrive(ByVal driveSpec As String) As Drive
            Dim spec As String = driveSpec.TrimEnd("\"c)
            For Each d As DriveInfo In DriveInfo.GetDrives()
                If String.Equals(d.Name.TrimEnd("\"c), spec, StringComparison.OrdinalIgnoreCase) OrElse d.Name = driveSpec Then Return New Drive(d)
            Next
            Err.Raise(68, , "Device unavailable")
            Return Nothing
        End Function
    End Class

    Public Class Drive
        Private ReadOnly _info As DriveInfo

        Friend Sub New(ByVal info As DriveInfo)
            _info = info
        End Sub

        Public ReadOnly Property TotalSize As Double
            Get
                Return _info.TotalSize
            End Get
        End Property

        ''' <summary>The volume serial number on Windows; elsewhere, where volumes carry none, the
        ''' first 32 bits of the machine id (/etc/machine-id), or 0 when there is none.</summary>
        Public ReadOnly Property SerialNumber As Integer
            Get
                Dim serial As UInteger = 0
                If Path.DirectorySeparatorChar = "\"c Then
                    GetVolumeInformation(_info.RootDirectory.FullName, Nothing, 0, serial, 0, 0, Nothing, 0)
                ElseIf File.Exists("/etc/machine-id") Then
                    Dim id As String = File.ReadAllText("/etc/machine-id").Trim()
                    If id.Length >= 8 Then serial = Convert.ToUInt32(id.Substring(0, 8), 16)
                End If
                Return BitConverter.ToInt32(BitConverter.GetBytes(serial), 0)
            End Get
        End Property

        Private Declare Unicode Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationW" (ByVal rootPathName As String,
            ByVal volumeName As StringBuilder, ByVal volumeNameSize As Integer, ByRef serialNumber As UInteger, ByRef maxComponentLength As UInteger,
            ByRef fileSystemFlags As UInteger, ByVal fileSystemName As StringBuilder, ByVal fileSystemNameSize As Integer) As Boolean
    End Class

End Namespace
