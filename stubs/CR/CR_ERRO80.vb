' Stand-in for CR_ERRO80 and CRErro80, the maker's error and message service: shows the program's
' errors and numbered messages in a message box (the number, the caller's text and title; the
' maker's message catalogue is not to be had) and answers with the button pressed.
Namespace CR_ERRO80

    Public Class crError
        ''' <summary>Shows an error; returns the button pressed (vbRetry 4, vbIgnore 5 ...).</summary>
        Public Function CR_ExibeErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 16,
                                      Optional ByVal pOnde As String = "", Optional ByVal pTipo As Integer = 0) As Short
            Return CShort(MsgBox("Erro " & pCodErro & If(pDescricao <> "", ": " & pDescricao, ""), CType(pEstilo, MsgBoxStyle), pOnde))
        End Function

        Public Function CR_TrataErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 0,
                                      Optional ByVal pOnde As String = "") As Short
            Return CR_ExibeErros(pCodErro, pDescricao, If(pEstilo = 0, 16, pEstilo), pOnde)
        End Function

        ''' <summary>Shows message number pNroMsg with the given style and title; returns the button pressed (vbYes 6 ...).</summary>
        Public Function CR_Msg(ByVal pNroMsg As Integer, Optional ByVal pEstilo As Integer = 0, Optional ByVal pTitulo As String = "") As Short
            Return CShort(MsgBox("Mensagem " & pNroMsg, CType(pEstilo, MsgBoxStyle), pTitulo))
        End Function

        ''' <summary>Hides the waiting message shown by the program (none is kept open here).</summary>
        Public Sub CR_HideStaticMsg(ByVal pTexto As String)
        End Sub
    End Class

End Namespace

Namespace CRErro80

    Public Enum crEnumTipoErro
        crErro = 16
    End Enum

    Public Class CRGerenciadorDeErros
    End Class

End Namespace

''' <summary>The error library's codes, styles and titles that the program uses unqualified.</summary>
Public Module CRErroConstantes
    Public Const CR1002_MsgConex As Integer = 1002
    Public Const CR1019_MsgTraduz As Integer = 1019
    Public Const CR1020_MsgTipoClasse As Integer = 1020
    Public Const CR0_VB As Integer = 0
    Public Const CR0_RDO As Integer = 0
    Public Const CR1_Sistema As Integer = 1
    Public Const ErrCrit As String = "Crítica"
    Public Const ErrExc As String = "Exclusão"

    Public Enum crEnumMsgs
        crMSG_ERRO = 16
    End Enum

    Public Enum VbTipErr76
        vbTipErrSalva = 16
    End Enum

    ''' <summary>Enabled (0) or disabled (1), as the registers store it.</summary>
    Public Enum CR_STATUS As Short
        HABILITADO = 0
        DESABILITADO = 1
    End Enum

    Public Class Mensagens
        Public Const msgOperacao As String = "Operação"
    End Class
End Module
