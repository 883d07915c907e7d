Option Strict Off
Option Explicit On

''' <summary>
''' The risk map of a lotação (SAU_MAPA_RISCO): the risks found there on each registration date; the
''' risk codes come from the medicine register of the company in mprCodEmpExMed.
''' </summary>
Friend Class o76SauMapaRisco
    Inherits o76SauLotacao

    Protected Overrides ReadOnly Property Tabela() As String
        Get
            Return "SAU_MAPA_RISCO"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColEmpresa() As String
        Get
            Return "mprCodEmpresa"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColLotacao() As String
        Get
            Return "mprCodLotacao"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColDataRegistro() As String
        Get
            Return "mprDataRegistro"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColEmpExMed() As String
        Get
            Return "mprCodEmpExMed"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColChave() As String()
        Get
            Return New String() {"mprCodEmpExMed", "mprCodRisco"}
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

    ''' <summary>Opens the rows whose lotação is in the register of pEmpLotac and whose risks are of pEmpExMed.</summary>
    Public Sub MontaSet(ByVal pEmpLotac As String, ByVal pEmpExMed As String)
        sMontaSet(pEmpLotac, pEmpExMed)
    End Sub

End Class
