' Stand-in for CRLgnMgr80, the maker's sign-in service (not rebuilt): there is no password store;
' the user is the one the command line or the settings name.
Namespace CRLgnMgr80

    Public Class CRPerfil
        Public Property CR_UserID As String = ""
        Public Property CR_UserNivel As Short
        Public Property CR_UserNomeNivel As String = ""
        Public Property CR_UserPrivilegioNivel As String = ""
    End Class

    Public Class CRGerenciadorLogin
        Private mPerfil As New CRPerfil

        ''' <summary>Signs the named user in at the given level.</summary>
        Public Function CR_Login(ByVal pUsuario As String, ByVal pNivel As Short) As CRPerfil
            mPerfil = New CRPerfil With {.CR_UserID = pUsuario, .CR_UserNivel = pNivel}
            Return mPerfil
        End Function

        ''' <summary>Signs the same user in again (to unlock the module).</summary>
        Public Function CR_LoginInterno(ByVal pUsuario As String) As CRPerfil
            If Not String.Equals(pUsuario, mPerfil.CR_UserID, StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Return mPerfil
        End Function

        ''' <summary>Signs in again after the idle lock: the user of the session.</summary>
        Public Function CR_LoginInternoFlexivel(ByVal pUsuario As String) As CRPerfil
            Return mPerfil
        End Function

        ''' <summary>With no password store there is nothing to change: the request is taken.</summary>
        Public Function CR_TrocaSenha(ByVal pUsuario As String) As Boolean
            Return String.Equals(pUsuario, mPerfil.CR_UserID, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

End Namespace
