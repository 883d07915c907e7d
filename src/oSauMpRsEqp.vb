Option Strict Off
Option Explicit On

''' <summary>The protective equipment the risk map of a lotação calls for on each registration date (SAU_MAPA_RISCO_EQP).</summary>
Friend Class oSauMpRsEqp
    Inherits o76SauLotacao

    Protected Overrides ReadOnly Property Tabela() As String
        Get
            Return "SAU_MAPA_RISCO_EQP"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColEmpresa() As String
        Get
            Return "mreCodEmpresa"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColLotacao() As String
        Get
            Return "mreCodLotacao"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColDataRegistro() As String
        Get
            Return "mreDataRegistro"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColChave() As String()
        Get
            Return New String() {"mreCodEquipamento"}
        End Get
    End Property

    ''' <summary>1 reads only the rows of CodLotacao.</summary>
    Public WriteOnly Property HablLotSql() As Short
        Set(ByVal Value As Short)
            mHablLotacao = Value
        End Set
    End Property

    ''' <summary>The registration date (dd/MM/yyyy) that rows written again take; no date keeps theirs.</summary>
    Public WriteOnly Property DataRegistro() As String
        Set(ByVal Value As String)
            mDataRegistro = Value
        End Set
    End Property

    ''' <summary>Opens the rows of CodEmpresa (of CodLotacao only, with HablLotSql 1).</summary>
    Public Sub MontaSet()
        sMontaSet(Nothing, Nothing)
    End Sub

End Class
