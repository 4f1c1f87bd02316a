' Replaces the ActiveX control ProgressBar of the Windows common controls and its interop wrapper
' (AxComctlLib.AxProgressBar): a Windows Forms progress bar with the Single Min, Max and Value.
Imports System.ComponentModel

Namespace AxComctlLib

    Public Class AxProgressBar
        Inherits ProgressBar
        Implements ISupportInitialize

        Private Const Steps As Integer = 1000
        Private _min As Single = 0
        Private _max As Single = 100
        Private _value As Single = 0

        Public Sub New()
            MyBase.Minimum = 0
            MyBase.Maximum = Steps
        End Sub

        ''' <summary>Design-time state of the ActiveX control; accepted and not read.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Min As Single
            Get
                Return _min
            End Get
            Set(ByVal value As Single)
                If value >= _max Then Err.Raise(380, , "Invalid property value")
                _min = value
                If _value < value Then _value = value
                ShowValue()
            End Set
        End Property

        Public Property Max As Single
            Get
                Return _max
            End Get
            Set(ByVal value As Single)
                If value <= _min Then Err.Raise(380, , "Invalid property value")
                _max = value
                If _value > value Then _value = value
                ShowValue()
            End Set
        End Property

        ''' <summary>Position between Min and Max.</summary>
        Public Shadows Property Value As Single
            Get
                Return _value
            End Get
            Set(ByVal value As Single)
                If value < _min OrElse value > _max Then Err.Raise(380, , "Invalid property value")
                _value = value
                ShowValue()
            End Set
        End Property

        Private Sub ShowValue()
            MyBase.Value = CInt((_value - _min) / (_max - _min) * Steps)
        End Sub
    End Class

End Namespace
