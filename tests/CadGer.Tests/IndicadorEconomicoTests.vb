Imports System.Windows.Forms

Public Class IndicadorEconomicoTests

    ''' <summary>
    ''' Opens company 1 and clears the compositions, quotes and indicators, children first. It then
    ''' seeds one indicator per code given and opens the form from its menu; with no codes the form
    ''' starts on an empty table.
    ''' </summary>
    Private Function AbreIndicadores(ParamArray pIndicadores As String()) As f77IndicEconCadastro
        Sessao.AbreEmpresa()
        Sessao.Sql("DELETE FROM COMPOSICAO_CEDULAR")
        Sessao.Sql("DELETE FROM INDICE_FATOR")
        Sessao.Sql("DELETE FROM INDIC_ECONOMICO")
        ' Seeded indicators: code, name, type 3 (Fator), with note composition.
        For Each lCodigo In pIndicadores
            ' Each code serves as both code and symbol, and its name is "Moeda " plus the code,
            ' e.g. "Moeda USD", which the composition label shows below.
            Sessao.Sql("INSERT INTO INDIC_ECONOMICO (iecCodIndicEconomico, iecSimboloIndicEconom, iecDenominacao, iecTipoIndicEconom, iecMoeda) VALUES ('" & lCodigo & "', '" & lCodigo & "', 'Moeda " & lCodigo & "', 3, 1)")
        Next
        ' As the menu entry (Cadastros > Indicadores Econômicos) opens it.
        Dim lForm As f77IndicEconCadastro = Sessao.AbreMenu(Of f77IndicEconCadastro)("mnuCadOpc_009")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>
    ''' pTipo is the index of the type option and pMoeda the checkbox value. The asserts show that
    ''' the stored type is the index plus 1, so option 2 stores 3 and option 1 stores 2. The grid's
    ''' type column reads Índice Mensal, Índice Acumulado or Fator for options 0, 1 and 2.
    ''' </summary>
    Private Sub IncluiIndicador(ByVal f As f77IndicEconCadastro, ByVal pCodigo As String, ByVal pNome As String, ByVal pTipo As Integer, ByVal pMoeda As Short)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodIndic.Text = pCodigo
        f.txSimbolo.Text = pCodigo
        f.txDenom.Text = pNome
        f.opTpInd(pTipo).Value = True
        f.ckMoeda.Value = pMoeda
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    ''' <summary>Picks the indicator in grid row pLinha and opens tab pAba.</summary>
    Private Sub AbreAba(ByVal f As f77IndicEconCadastro, ByVal pLinha As Integer, ByVal pAba As Integer)
        Sessao.ClicaGrade(f.grIE, pLinha)
        ' Tab 2 holds the quotes grid grCot and tab 1 the note composition grid grComp, each
        ' working on the indicator picked in the row.
        f.SSTab1.Tab = pAba
        ' DoEvents lets the tab switch finish before the test reads that tab's controls.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Indicadores_IncludeEditDelete()
        Dim f As f77IndicEconCadastro = AbreIndicadores()
        ' The edit frame is hidden before and after the two inclusions, and it is shown after
        ' EDITA, as asserted below.
        Assert.False(f.frEdIndicador.Visible)
        IncluiIndicador(f, "IPCA", "Índice de Preços", 0, 0)
        IncluiIndicador(f, "USD", "Dólar", 2, 1)
        Assert.False(f.frEdIndicador.Visible)
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM INDIC_ECONOMICO")))
        Assert.Equal(3, CInt(Sessao.Valor("SELECT iecTipoIndicEconom FROM INDIC_ECONOMICO WHERE iecCodIndicEconomico = 'USD'")))
        Assert.Equal(1, CInt(Sessao.Valor("SELECT iecMoeda FROM INDIC_ECONOMICO WHERE iecCodIndicEconomico = 'USD'")))
        ' Row 1 is IPCA and row 2 is USD. Column 3 holds the type, and column 4 shows Sim for an
        ' indicator whose iecMoeda is 1.
        Assert.Equal("Índice Mensal", Celula(f.grIE, 1, 3))
        Assert.Equal("Fator", Celula(f.grIE, 2, 3))
        Assert.Equal("Sim", Celula(f.grIE, 2, 4))

        Sessao.ClicaGrade(f.grIE, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.True(f.frEdIndicador.Visible)
        Assert.Equal("Índice de Preços", f.txDenom.Text)
        ' EDITA leaves the code field disabled, so the key of the row cannot change.
        Assert.False(f.txCodIndic.Enabled)
        f.txDenom.Text = "IPCA Amplo"
        ' Option 1 stores type 2, and the grid shows Índice Acumulado.
        f.opTpInd(1).Value = True
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("IPCA Amplo", Sessao.Valor("SELECT iecDenominacao FROM INDIC_ECONOMICO WHERE iecCodIndicEconomico = 'IPCA'"))
        Assert.Equal(2, CInt(Sessao.Valor("SELECT iecTipoIndicEconom FROM INDIC_ECONOMICO WHERE iecCodIndicEconomico = 'IPCA'")))
        Assert.Equal("Índice Acumulado", Celula(f.grIE, 1, 3))

        Sessao.ClicaGrade(f.grIE, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM INDIC_ECONOMICO WHERE iecCodIndicEconomico = 'USD'")))
        ' With USD deleted, IPCA stays in row 1 and row 2 is empty.
        Assert.Equal("IPCA", Celula(f.grIE, 1, 0))
        Assert.Equal("", Celula(f.grIE, 2, 0))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Indicadores_EmptyNameIsRefused_AndNothingWritten()
        Dim f As f77IndicEconCadastro = AbreIndicadores()
        ' An empty name is refused with Mensagem 14, and no row is written.
        IncluiIndicador(f, "IGPM", "", 0, 0)
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM INDIC_ECONOMICO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Cotacoes_IncludeEditDelete()
        Dim f As f77IndicEconCadastro = AbreIndicadores("USD")
        AbreAba(f, 1, 2)
        ' Each quote is a day/month/year date and a comma-decimal value, both typed as text;
        ' txIndFtMult gets 1 on each.
        For Each lCotacao In {New String() {"15/01/2024", "4,91"}, New String() {"15/02/2024", "4,97"}, New String() {"15/03/2024", "5,02"}}
            Sessao.Clica(f.CRTBAR1, "INCLUI")
            f.txIndData.Text = lCotacao(0)
            f.txIndValor.Text = lCotacao(1)
            f.txIndFtMult.Text = "1"
            Sessao.Clica(f.CRTBAR1, "SALVA")
        Next
        Assert.Equal(3L, CLng(Sessao.Valor("SELECT COUNT(*) FROM INDICE_FATOR WHERE ifaCodIndicEconomico = 'USD'")))
        ' The value typed as "4,97" is stored as the decimal 4.97, and the stored date is queried
        ' in ISO form.
        Assert.Equal(4.97D, CDec(Sessao.Valor("SELECT ifaValorIndice FROM INDICE_FATOR WHERE ifaDtInicVigencia = '2024-02-15'")))
        ' Newest first.
        Assert.Equal("15/03/2024", Celula(f.grCot, 1, 0))
        ' Row 2 holds the middle quote, shown back with a comma as "4,97".
        Assert.Equal("4,97", Celula(f.grCot, 2, 1))

        ' Row 2 is the middle quote. On EDITA its value comes back and the date field is disabled,
        ' since the date identifies the quote.
        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal("4,97", f.txIndValor.Text)
        Assert.False(f.txIndData.Enabled)
        f.txIndValor.Text = "4,99"
        ' The divisor typed here is stored in ifaFatorDivisao as 2.
        f.txIndFtDiv.Text = "2"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal(4.99D, CDec(Sessao.Valor("SELECT ifaValorIndice FROM INDICE_FATOR WHERE ifaDtInicVigencia = '2024-02-15'")))
        Assert.Equal(2D, CDec(Sessao.Valor("SELECT ifaFatorDivisao FROM INDICE_FATOR WHERE ifaDtInicVigencia = '2024-02-15'")))

        ' Row 1 is the newest quote. After its deletion the middle quote moves up to row 1 with
        ' its edited value, 4,99.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM INDICE_FATOR WHERE ifaDtInicVigencia = '2024-03-15'")))
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM INDICE_FATOR")))
        Assert.Equal("15/02/2024", Celula(f.grCot, 1, 0))
        Assert.Equal("4,99", Celula(f.grCot, 1, 1))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>USD quoted on the 15th of December 2023 and of January, February and March 2024.</summary>
    Private Function AbreCotacoes() As f77IndicEconCadastro
        Dim f As f77IndicEconCadastro = AbreIndicadores("USD")
        ' The four quotes are written straight to the table before the tab is opened, so the grid
        ' loads them. Newest first, the oldest sits in row 4.
        Sessao.Sql("INSERT INTO INDICE_FATOR (ifaCodIndicEconomico, ifaDtInicVigencia, ifaValorIndice) VALUES ('USD', '2023-12-15', 4.85), ('USD', '2024-01-15', 4.91), ('USD', '2024-02-15', 4.97), ('USD', '2024-03-15', 5.02)")
        AbreAba(f, 1, 2)
        Return f
    End Function

    <Fact>
    Public Sub Cotacoes_OnADateRange_OnlyThoseInIt()
        Dim f As f77IndicEconCadastro = AbreCotacoes()
        Assert.Equal("15/12/2023", Celula(f.grCot, 4, 0))

        ' The range keeps only the quotes inside it: two of the four here, in rows 1 and 2, with
        ' row 3 left empty.
        f.txeDataInicio.Text = "01/02/2024"
        f.txeDataFinal.Text = "31/03/2024"
        f.cmdMostra.PerformClick()
        Assert.Equal("15/03/2024", Celula(f.grCot, 1, 0))
        Assert.Equal("15/02/2024", Celula(f.grCot, 2, 0))
        Assert.Equal("", Celula(f.grCot, 3, 0))

        ' A range with no end date is refused and the grid keeps what it showed.
        f.txeDataFinal.Text = ""
        f.cmdMostra.PerformClick()
        Assert.Contains("Data inválida!", Sessao.Mensagens)
        Assert.Equal("15/02/2024", Celula(f.grCot, 2, 0))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Cotacoes_Print_WithTheDatesChosen()
        Dim f As f77IndicEconCadastro = AbreCotacoes()
        f.txeDataInicio.Text = "01/02/2024"
        f.txeDataFinal.Text = "31/03/2024"
        f.cmdMostra.PerformClick()

        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        ' The print window is found among the open forms; Single fails the test if none, or more
        ' than one, is open.
        Dim lImp As f77IndicEconCotacaoImprime = Application.OpenForms.OfType(Of f77IndicEconCotacaoImprime)().Single()
        lImp.optOpc(1).Value = True
        Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpIdft", lPedido)
        ' The formula combines the indicator code with the date range, each typed date turned into
        ' a Date(year,month,day) term. The spacing is matched verbatim, so any change in how the
        ' formula is built fails this assert.
        Assert.Contains("{INDICE_FATOR.ifaCodIndicEconomico} = 'USD'and {INDICE_FATOR.ifaDtInicVigencia} in Date(2024,2,1) to  Date(2024,3,31)", lPedido)
        Sessao.Clica(lImp.CRTBAR1, "SAI")
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>USD and EUR with note composition; EUR already has a 500 note.</summary>
    Private Function AbreComposicao() As f77IndicEconCadastro
        Dim f As f77IndicEconCadastro = AbreIndicadores("EUR", "USD")
        ' The EUR note belongs to the other indicator and must not show in the USD grid.
        Sessao.Sql("INSERT INTO COMPOSICAO_CEDULAR (cceCodIndicEconomico, cceValorFacial) VALUES ('EUR', 500)")
        ' Grid row 2 is USD, as the label asserted below shows; tab 1 is the composition.
        AbreAba(f, 2, 1)
        Return f
    End Function

    <Fact>
    Public Sub ComposicaoCedular_SavedForTheIndicator_AndOneRemoved()
        Dim f As f77IndicEconCadastro = AbreComposicao()
        Assert.Equal("USD-Moeda USD", f.lblIEComposicao.Caption)
        ' The notes are entered out of order: 100, 50, 1.
        For Each lValor In {"100", "50", "1"}
            Sessao.Clica(f.CRTBAR1, "INCLUI")
            f.txValorFacial.Text = lValor
            Sessao.Clica(f.CRTBAR1, "SALVA")
        Next
        ' string_agg with ORDER BY gives the face values as one ordered list, and the double cast
        ' drops the decimals so that 100.00 reads "100".
        Assert.Equal("1,50,100", Sessao.Valor("SELECT string_agg(CAST(CAST(cceValorFacial AS INTEGER) AS VARCHAR), ',' ORDER BY cceValorFacial) FROM COMPOSICAO_CEDULAR WHERE cceCodIndicEconomico = 'USD'"))
        ' The grid lists the notes of this indicator only, smallest first.
        Assert.Equal("1,00", Celula(f.grComp, 1, 0))
        Assert.Equal("100,00", Celula(f.grComp, 3, 0))
        Assert.Equal("", Celula(f.grComp, 4, 0))

        ' Row 2 is the 50 note; the delete removes only it and leaves EUR's note untouched.
        Sessao.ClicaGrade(f.grComp, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal("1,100", Sessao.Valor("SELECT string_agg(CAST(CAST(cceValorFacial AS INTEGER) AS VARCHAR), ',' ORDER BY cceValorFacial) FROM COMPOSICAO_CEDULAR WHERE cceCodIndicEconomico = 'USD'"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM COMPOSICAO_CEDULAR WHERE cceCodIndicEconomico = 'EUR'")))
        Assert.Equal("100,00", Celula(f.grComp, 2, 0))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub ComposicaoCedular_Print_OfTheCurrentIndicator()
        Dim f As f77IndicEconCadastro = AbreComposicao()
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lImp As f77IndicEconCompCedularImprime = Application.OpenForms.OfType(Of f77IndicEconCompCedularImprime)().Single()
        ' Option 1 restricts the report to the indicator open in the composition tab, USD.
        lImp.optOpc(1).Value = True
        Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpcpce", lPedido)
        Assert.Contains("{COMPOSICAO_CEDULAR.cceCodIndicEconomico} = 'USD'", lPedido)
        Sessao.Clica(lImp.CRTBAR1, "SAI")
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
