' Stand-in for CRCnxMgr80, the maker's connection registry: the data source and user of the session.
Namespace CRCnxMgr80

    Public Class CRRegConexao
        Public Property FonteDados As String = ""
        Public Property UserID As String = ""
        Public Property UserPWD As String = ""
    End Class

End Namespace
