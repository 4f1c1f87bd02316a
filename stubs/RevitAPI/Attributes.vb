' Stand-in for the Revit API (Autodesk.Revit.Attributes): the three class attributes an external
' command carries. Revit reads them when it loads the command; here nothing reads them.
Namespace Autodesk.Revit.Attributes

    Public Enum TransactionMode
        Manual
    End Enum

    Public Enum RegenerationOption
        Manual
    End Enum

    Public Enum JournalingMode
        NoCommandData
    End Enum

    <AttributeUsage(AttributeTargets.Class)>
    Public Class TransactionAttribute
        Inherits Attribute
        Public ReadOnly Property Mode As TransactionMode
        Public Sub New(mode As TransactionMode)
            Me.Mode = mode
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class RegenerationAttribute
        Inherits Attribute
        Public ReadOnly Property Option1 As RegenerationOption
        Public Sub New(opt As RegenerationOption)
            Option1 = opt
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class JournalingAttribute
        Inherits Attribute
        Public ReadOnly Property Mode As JournalingMode
        Public Sub New(mode As JournalingMode)
            Me.Mode = mode
        End Sub
    End Class

End Namespace
