Option Strict Off
Option Explicit On

''' <summary>The periodic exams (every lcpPeriodicidade months) each job of a lotação calls for (SAU_LOT_CRG_EXAME_PER).</summary>
Friend Class o76SauLotCrgExmPer
    Inherits o76SauLotacao

    Protected Overrides ReadOnly Property Tabela() As String
        Get
            Return "SAU_LOT_CRG_EXAME_PER"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColEmpresa() As String
        Get
            Return "lcpCodEmpresa"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColLotacao() As String
        Get
            Return "lcpCodLotacao"
        End Get
    End Property

    Protected Overrides ReadOnly Property ColChave() As String()
        Get
            Return New String() {"lcpCodCargo", "lcpCodExame"}
        End Get
    End Property

    ''' <summary>Opens the rows of CodEmpresa (of CodLotacao only, with TotalSet False).</summary>
    Public Sub MontaSet()
        sMontaSet(Nothing, Nothing)
    End Sub

End Class
