Option Strict Off
Option Explicit On

''' <summary>
''' The exams each job (cargo) of a lotação calls for (SAU_LOT_CRG_EXAME); the exam codes come from
''' the medicine register of the company in lceCodEmpExMed.
''' </summary>
Friend Class o76SauLotCrgExm
    Inherits o76SauLotacao

    Protected Overrides ReadOnly Property Tabela() As String
        Get
            Return "SAU_LOT_CRG_EXAME"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColEmpresa() As String
        Get
            Return "lceCodEmpresa"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColLotacao() As String
        Get
            Return "lceCodLotacao"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColEmpExMed() As String
        Get
            Return "lceCodEmpExMed"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColChave() As String()
        Get
            Return New String() {"lceCodCargo", "lceCodEmpExMed", "lceCodExame"}
        End Get
    End Property

    ''' <summary>1 reads only the rows of CodLotacao.</summary>
    Public WriteOnly Property HablLotacSql() As Short
        Set(ByVal Value As Short)
            mHablLotacao = Value
        End Set
    End Property

    ''' <summary>Opens the rows whose lotação is in the register of pEmpLotac and whose exams are of pEmpExMed.</summary>
    Public Sub MontaSet(ByVal pEmpLotac As String, ByVal pEmpExMed As String)
        sMontaSet(pEmpLotac, pEmpExMed)
    End Sub

End Class
