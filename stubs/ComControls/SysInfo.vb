' Replaces the ActiveX control SysInfo and its interop wrapper (AxSysInfoLib.AxSysInfo): the forms
' only place it; like the original it is not shown at run time.
Imports System.ComponentModel

Namespace AxSysInfoLib

    Public Class AxSysInfo
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            Visible = False
        End Sub

        ''' <summary>Design-time state of the ActiveX control; accepted and not read.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
