' Provide compatibility for VB6 UpgradeSupport
Module UpgradeSupport
    ''' <summary>
    ''' One shared DAO engine, created when the module is first used.
    ''' </summary>
    Friend DAODBEngine_definst As DAO.DBEngine = New DAO.DBEngine()
End Module
