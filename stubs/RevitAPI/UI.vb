' Stand-in for the Revit API (Autodesk.Revit.UI and Autodesk.Revit.ApplicationServices): what Revit
' hands an external command. The host (here the example program or a test) builds the application,
' makes a document active and calls Execute; TaskDialog shows a plain message box.
Namespace Autodesk.Revit.UI

    Public Enum Result
        Succeeded
    End Enum

    Public Interface IExternalCommand
        Function Execute(commandData As ExternalCommandData, ByRef message As String, elements As DB.ElementSet) As Result
    End Interface

    Public Class ExternalCommandData
        Public Property Application As UIApplication
    End Class

    Public Class UIApplication
        Public ReadOnly Property Application As ApplicationServices.Application
        Public Property ActiveUIDocument As UIDocument
        Public Sub New(app As ApplicationServices.Application)
            Application = app
        End Sub
    End Class

    Public Class UIDocument
        Public ReadOnly Property Document As DB.Document
        Public Sub New(doc As DB.Document)
            Document = doc
        End Sub
    End Class

    Public Class TaskDialog
        Public Shared Sub Show(title As String, mainInstruction As String)
            System.Windows.Forms.MessageBox.Show(mainInstruction, title)
        End Sub
    End Class

End Namespace

Namespace Autodesk.Revit.ApplicationServices

    Public Class Application
        ''' <summary>Opens a family document from a family file (see Document for the file's lines).</summary>
        Public Function OpenDocumentFile(fileName As String) As DB.Document
            Return New DB.Document(fileName)
        End Function
    End Class

End Namespace
