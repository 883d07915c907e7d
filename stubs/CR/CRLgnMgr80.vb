' Stand-in for CRLgnMgr80, the maker's sign-in service (not rebuilt): there is no password store;
' the user is the one the command line or the settings name; after the idle lock it asks the user's name.
Imports System.Windows.Forms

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

        Private mPerguntando As Boolean

        ''' <summary>
        ''' Signs in again after the idle lock: asks the user's name. The session's user gets the session's
        ''' profile; another user, one the security manager gives profiles to (SEG_USUARIO_PERFIL), gets a
        ''' user's level (1: with no password store, never the global administrator's 0) and its first profile.
        ''' Cancel, or a name nobody knows, gives Nothing.
        ''' </summary>
        Public Function CR_LoginInternoFlexivel(ByVal pUsuario As String) As CRPerfil
            ' The lock timer ticks on while the question is open: those ticks get no second question.
            If mPerguntando Then Return Nothing
            mPerguntando = True
            Try
                Dim lNome As String = UCase(Trim(PerguntaUsuario(pUsuario)))
                If lNome = "" Then Return Nothing
                If String.Equals(lNome, mPerfil.CR_UserID, StringComparison.OrdinalIgnoreCase) Then Return mPerfil
                Dim lUsuario As New CRSegMgr80.Usuario With {.Codigo = lNome}
                lUsuario.BuscaPerfil(False)
                If lUsuario.Retorno <> 0 Then Return Nothing
                Return New CRPerfil With {.CR_UserID = lNome, .CR_UserNivel = 1, .CR_UserNomeNivel = lUsuario.CodPerfil}
            Finally
                mPerguntando = False
            End Try
        End Function

        ''' <summary>The name typed in the sign-in window ("" when cancelled).</summary>
        Private Shared Function PerguntaUsuario(ByVal pUsuario As String) As String
            Dim lRotulo As New Label With {.Text = "Usuário:", .Bounds = New Drawing.Rectangle(10, 13, 60, 20)}
            Dim lNome As New TextBox With {.Text = pUsuario, .Bounds = New Drawing.Rectangle(75, 10, 175, 20)}
            Dim lOK As New Button With {.Text = "&OK", .DialogResult = DialogResult.OK, .Bounds = New Drawing.Rectangle(10, 40, 115, 25)}
            Dim lCancela As New Button With {.Text = "&Cancelar", .DialogResult = DialogResult.Cancel, .Bounds = New Drawing.Rectangle(135, 40, 115, 25)}
            Using lForm As New Form With {.Text = "Login - Usuário", .AcceptButton = lOK, .CancelButton = lCancela, .ClientSize = New Drawing.Size(260, 75),
                                          .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen, .TopMost = True}
                lForm.Controls.AddRange(New Control() {lRotulo, lNome, lOK, lCancela})
                Return If(lForm.ShowDialog() = DialogResult.OK, lNome.Text, "")
            End Using
        End Function

        ''' <summary>With no password store there is nothing to change: the request is taken.</summary>
        Public Function CR_TrocaSenha(ByVal pUsuario As String) As Boolean
            Return String.Equals(pUsuario, mPerfil.CR_UserID, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

End Namespace
