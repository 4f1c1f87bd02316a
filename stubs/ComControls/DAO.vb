' Replaces the COM class DAO.DBEngine (Data Access Objects): the program only creates it.
Namespace DAO

    Public Class DBEngine
    End Class

End Namespace
