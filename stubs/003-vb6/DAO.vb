' Stand-in for DAO.DBEngine (the COM database engine): UpgradeSupport.vb declares one and nothing
' uses it, so an empty class is all it takes.
Namespace DAO
    Public Class DBEngine
    End Class
End Namespace
