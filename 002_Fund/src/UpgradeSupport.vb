''' <summary>
''' Holds one shared DAO database engine instance for the program.
''' </summary>
Module UpgradeSupport
    Friend DAODBEngine_definst As New DAO.DBEngine
End Module
