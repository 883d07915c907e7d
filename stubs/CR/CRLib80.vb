' Stand-in for CRLib80, the maker's general library: text and value helpers (CRBiblioteca), the
' module's shared objects (CRModObj) and the module-option reader (CRFAD).
Namespace CRLib80

    Public Class CRBiblioteca
        ''' <summary>Prepares text for a quoted SQL literal: apostrophes doubled.</summary>
        Public Function CR_fCheckTexto(ByVal pTexto As Object) As String
            Return Replace(CStr(pTexto & ""), "'", "''")
        End Function
    End Class

    Public Class CRModObj
        Public Property CR_BDConexao As ADODB.Connection
        Public Property CR_BDClasse As Short
        Public Property CR_NroWSAtual As String = ""
        Public Property CR_CodEmpresa As String = ""
        Public Property CR_TipoRestricao As Short
    End Class

    Public Class CRFAD
        Public Property CR_BDConexao As ADODB.Connection

        ''' <summary>Reads option pNroOpcao of module pNroModulo into pValor ("" when unset); 0 on success.</summary>
        Public Function CR_fGetOpcaoModulo(ByVal pNroModulo As Short, ByVal pNroOpcao As Short, ByRef pValor As String) As Short
            pValor = CROpcMgr80.OpcaoModulo.Valor(CR_BDConexao, pNroModulo, pNroOpcao)
            Return 0
        End Function
    End Class

End Namespace
