''' <summary>
''' Lotações > Centros de Custo: the screen of the alternative cost centres (f77LotacaoVinculoCCustoAlt)
''' over the lotação's own cost-centre links (o76MapaCusto).
''' </summary>
Friend Class f77LotacaoVinculoCCusto
    Inherits f77LotacaoVinculoCCustoAlt

    Public Sub New()
        oMapCusAlt = New o76MapaCusto
        Name = "f77LotacaoVinculoCCusto"
        Label4.Text = "Vinculação com Centros de Custos"
    End Sub

End Class
