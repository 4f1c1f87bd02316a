''' <summary>
''' State shared by NextSampleCommand and its forms zast and zast1: istatus is 0 while a form is
''' waited on, 1 after its OK button and -1 after Отмена; b_view is True while zast1 is waited on.
''' list holds the project's material names (the grid's combo list) and list1 their colours.
''' </summary>
Module Module1
    Public istatus As Integer
    Public b_view As Boolean
    Public list As New System.Collections.Generic.List(Of String)
    Public list1 As New System.Collections.Generic.List(Of Autodesk.Revit.DB.Color)
End Module
