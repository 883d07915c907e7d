Option Strict Off
Option Explicit On

''' <summary>The work places (locais) of a lotação (SAU_LOTACAO_LOCAL).</summary>
Friend Class oSauLotacLocal
    Inherits o76SauLotacao

    Protected Overrides ReadOnly Property Tabela() As String
        Get
            Return "SAU_LOTACAO_LOCAL"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColEmpresa() As String
        Get
            Return "sllCodEmpresa"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColLotacao() As String
        Get
            Return "sllCodLotacao"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColChave() As String()
        Get
            Return New String() {"sllCodLocal"}
        End Get
    End Property

    ''' <summary>1 reads only the rows of CodLotacao.</summary>
    Public WriteOnly Property HablLotSql() As Short
        Set(ByVal Value As Short)
            mHablLotacao = Value
        End Set
    End Property

    ''' <summary>Opens the rows whose lotação is in the register of pEmpLotac.</summary>
    Public Sub MontaSet(ByVal pEmpLotac As String)
        sMontaSet(pEmpLotac, Nothing)
    End Sub

End Class
