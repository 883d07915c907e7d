' Stand-in for CRLicMgr80, the maker's licence service (not rebuilt): it always refuses.
Namespace CRLicMgr80

    Public Class CRLicencaUso
        Public ReadOnly Property CR_Licenca As String = ""
        Public ReadOnly Property CR_MsgErro As String = "Licença de uso não encontrada."

        ''' <summary>Checks the licence of a module: always refused here.</summary>
        Public Function CR_VerificaLicenca(ByVal pNroModulo As Short, ByVal pNroChaveModKey As Integer) As Boolean
            Return False
        End Function
    End Class

End Namespace
