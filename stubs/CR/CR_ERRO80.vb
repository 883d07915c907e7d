' Stand-in for CR_ERRO80 (and CRErro80), the maker's error and message service: shows the
' program's errors and numbered messages in a message box and answers with the user's choice.
Namespace CR_ERRO80

    Public Class crError
        ''' <summary>Shows an error; returns the message-box answer (4 retry, 5 ignore ...).</summary>
        Public Function CR_ExibeErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 16,
                                      Optional ByVal pOnde As String = "", Optional ByVal pTipo As Integer = 0) As Short
            Return CShort(MsgBox("Erro " & pCodErro & ": " & pDescricao, CType(pEstilo, MsgBoxStyle), pOnde))
        End Function

        Public Function CR_TrataErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 0,
                                      Optional ByVal pOnde As String = "") As Short
            Return CR_ExibeErros(pCodErro, pDescricao, If(pEstilo = 0, 16, pEstilo), pOnde)
        End Function
    End Class

End Namespace
