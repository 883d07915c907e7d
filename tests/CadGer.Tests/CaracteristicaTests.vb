Imports System.Windows.Forms

Public Class CaracteristicaTests

    ''' <summary>
    ''' Empties the item tables and CARACTERISTICA_DETALHE, seeds the FGTS, RAIS and CAGED
    ''' catalogues, opens the header form from its menu entry, and runs DoEvents so the form
    ''' finishes loading before the tests read its grid.
    ''' </summary>
    Private Function AbreCaracteristicas() As f77CACadastroHeader
        Sessao.AbreEmpresa()
        For Each lTabela As String In {"MAOOBRA", "CAUSARES", "FGCAURES", "RACAURES", "CAGEDRES", "CARACTERISTICA_DETALHE"}
            Sessao.Sql("DELETE FROM " & lTabela)
        Next
        ' The catalogues that the termination causes pick their FGTS, RAIS and CAGED codes from.
        Sessao.Sql("INSERT INTO FGCAURES VALUES ('01', 'Despedida sem justa causa'), ('02', 'Pedido de demissão')")
        ' RACAURES rows carry three values, while FGCAURES and CAGEDRES rows carry two.
        Sessao.Sql("INSERT INTO RACAURES VALUES ('11', 'Sem justa causa', '11'), ('21', 'A pedido', '21')")
        Sessao.Sql("INSERT INTO CAGEDRES VALUES ('31', 'Dispensa sem justa causa'), ('40', 'Desligamento a pedido')")
        ' As the menu entry (Cadastros > Características Auxiliares) opens it.
        Dim lForm As f77CACadastroHeader = Sessao.AbreMenu(Of f77CACadastroHeader)("mnuCadOpc_019")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>The grid row whose first column holds pCodigo (0 when none).</summary>
    Private Shared Function Linha(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pCodigo As String) As Integer
        ' Starts at 1 because row 0 is the grid header. Each step moves Row and Col, so the grid's
        ' current cell is left on the last row checked. Callers pass codes the list holds, because
        ' 0 names the header row.
        For i As Integer = 1 To pGrade.Rows - 1
            pGrade.Row = i : pGrade.Col = 0
            If pGrade.Text = pCodigo Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Picks the table pCodigo in the list and presses Características, which opens its items modally;
    ''' pAcao runs on that window, which is then closed.
    ''' </summary>
    Private Shared Sub NosItens(ByVal h As f77CACadastroHeader, ByVal pCodigo As String, ByVal pAcao As Action(Of f77CACadastroDetalhe))
        ' The table's row is selected first, because the Características button opens the items of
        ' the selected table.
        Sessao.ClicaGrade(h.grCot, Linha(h.grCot, pCodigo))
        ' The first action opens the modal items window and the second works on it. The Finally
        ' unloads that window even when an assertion inside pAcao throws, so a failing test leaves
        ' no modal open.
        NaJanela(Of f77CACadastroDetalhe)(Sub() h.cmdCaract.PerformClick(),
                                          Sub(d)
                                              Try
                                                  pAcao(d)
                                              Finally
                                                  VBLibrary.VB6Methods.Unload6(d)
                                              End Try
                                          End Sub)
    End Sub

    ''' <summary>
    ''' Only starts the inclusion and fills code and name. Callers decide whether and how to save,
    ''' so the empty-name test can reuse it.
    ''' </summary>
    Private Shared Sub Inclui(ByVal d As f77CACadastroDetalhe, ByVal pCodigo As String, ByVal pDenominacao As String)
        Sessao.Clica(d.CRTBAR1, "INCLUI")
        d.txCodCaract.Text = pCodigo
        d.txDenom.Text = pDenominacao
    End Sub

    <Fact>
    Public Sub Caracteristicas_ListsTheTables_AndPrintsTheChosenOne()
        Dim h As f77CACadastroHeader = AbreCaracteristicas()
        ' The two items are inserted after the form opened; further down they are expected as two
        ' CARACTERISTICA_DETALHE rows under MAOOBRA, which the report reads.
        Sessao.Sql("INSERT INTO MAOOBRA VALUES ('1', 'Direta'), ('2', 'Indireta')")
        Assert.True(h.Visible)
        ' By code: the seeded tables, with their maintenance flag.
        Assert.Equal("CAGEDRES", Celula(h.grCot, 1, 0))
        ' The row is found by code rather than by a fixed index, because its position depends on
        ' the sort order and on every table the list holds.
        Dim lMaoObra As Integer = Linha(h.grCot, "MAOOBRA")
        Assert.Equal("Tipos de Mão de Obra", Celula(h.grCot, lMaoObra, 1))
        ' Column 2 holds the maintenance flag: MAOOBRA reads "Sim" and TPFORNEC reads "Não".
        Assert.Equal("Sim", Celula(h.grCot, lMaoObra, 2))
        Assert.Equal("Não", Celula(h.grCot, Linha(h.grCot, "TPFORNEC"), 2))
        ' By name.
        h.optOrdem(1).Value = True
        Assert.Equal("Categoria do Trabalhador", Celula(h.grCot, 1, 1))

        ' With the list sorted by name, the MAOOBRA row is looked up again before printing, since
        ' its index changed.
        Sessao.ClicaGrade(h.grCot, Linha(h.grCot, "MAOOBRA"))
        Sessao.Clica(h.CRTBAR1, "IMPRIME")
        ' Printing must raise no message at all.
        Assert.Empty(Sessao.Mensagens)
        ' UltimoRelatorio gives the last print request as text; the checks cover the report name,
        ' the selection formula for the chosen table and the company-name parameter.
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpCara", lPedido)
        Assert.Contains("{CARACTERISTICA_HEADER.cahCodAssunto} = 'MAOOBRA'", lPedido)
        Assert.Contains("NomEmpr= 'Matriz Teste'", lPedido)
        ' The report reads the chosen table's items from CARACTERISTICA_DETALHE.
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CARACTERISTICA_DETALHE WHERE cadCodAssunto = 'MAOOBRA'")))
        Assert.Equal("Indireta", Sessao.Valor("SELECT cadDenominacao FROM CARACTERISTICA_DETALHE WHERE cadCodDetAssunto = '2'"))
        VBLibrary.VB6Methods.Unload6(h)
    End Sub

    <Fact>
    Public Sub Caracteristicas_PrintAfterTheStreetTypes_ReadsOnlyThePrintedTablesColumns()
        Dim h As f77CACadastroHeader = AbreCaracteristicas()
        Sessao.Sql("INSERT INTO MAOOBRA VALUES ('1', 'Direta')")
        ' The street types switch on their eSocial code; the next table printed has no such column.
        NosItens(h, "TPLOGRAD", Sub(d) Assert.Equal("Cód.eSocial", Celula(d.grCot, 0, 2)))
        ' Printing MAOOBRA right after the TPLOGRAD items window changed its detail grid to an
        ' eSocial column must still raise no message and count only MAOOBRA's one item.
        Sessao.ClicaGrade(h.grCot, Linha(h.grCot, "MAOOBRA"))
        Sessao.Clica(h.CRTBAR1, "IMPRIME")
        Assert.Empty(Sessao.Mensagens)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CARACTERISTICA_DETALHE WHERE cadCodAssunto = 'MAOOBRA'")))
        VBLibrary.VB6Methods.Unload6(h)
    End Sub

    <Fact>
    Public Sub Caracteristicas_ItemsOfAPlainTable_IncludedEditedDeleted()
        Dim h As f77CACadastroHeader = AbreCaracteristicas()
        ' Filled inside the modal window, because NosItens unloads that window and its grid before
        ' the assertions run.
        Dim lGrade As String = ""
        NosItens(h, "MAOOBRA", Sub(d)
                                   Inclui(d, "1", "Direta")
                                   Sessao.Clica(d.CRTBAR1, "SALVA")
                                   Inclui(d, "2", "Indireta")
                                   Sessao.Clica(d.CRTBAR1, "SALVA")
                                   ' Each SALVA after Inclui writes one row, so two inclusions
                                   ' give two rows in MAOOBRA.
                                   Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MAOOBRA")))

                                   ' Row 2 is the item saved second (code 2). EDITA loads its name
                                   ' into txDenom before the name is changed.
                                   Sessao.ClicaGrade(d.grCot, 2)
                                   Sessao.Clica(d.CRTBAR1, "EDITA")
                                   Assert.Equal("Indireta", d.txDenom.Text)
                                   d.txDenom.Text = "Indireta Administrativa"
                                   Sessao.Clica(d.CRTBAR1, "SALVA")

                                   ' Row 1 (code 1) is deleted after the Yes answer has been
                                   ' queued. The remaining item moves up to row 1, whose code and
                                   ' name are then captured.
                                   Sessao.ClicaGrade(d.grCot, 1)
                                   Sessao.Responder(DialogResult.Yes)
                                   Sessao.Clica(d.CRTBAR1, "EXCLUI")
                                   lGrade = Celula(d.grCot, 1, 0) & "|" & Celula(d.grCot, 1, 1)
                               End Sub)
        ' Message 310 is tolerated. Any other message fails the test.
        Assert.Empty(Sessao.Mensagens.Where(Function(m) m <> "Mensagem 310"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MAOOBRA")))
        Assert.Equal("Indireta Administrativa", Sessao.Valor("SELECT cadDenominacao FROM MAOOBRA WHERE cadCodDetAssunto = '2'"))
        Assert.Equal("2|Indireta Administrativa", lGrade)
        VBLibrary.VB6Methods.Unload6(h)
    End Sub

    <Fact>
    Public Sub Caracteristicas_TerminationCauses_SaveAndReadBackTheirFgtsRaisCagedCodes()
        Dim h As f77CACadastroHeader = AbreCaracteristicas()
        Dim lLido As String = ""
        Dim lGrade As String = ""
        NosItens(h, "CAUSARES", Sub(d)
                                    ' Each cause is paired with the pick-list row used for all
                                    ' three of its catalogue pickers: row 0 for cause 01 and row 1
                                    ' for cause 02.
                                    For Each lCausa In {New With {.Cod = "01", .Nome = "Sem justa causa", .Linha = 0},
                                                        New With {.Cod = "02", .Nome = "Pedido de demissão", .Linha = 1}}
                                        Inclui(d, lCausa.Cod, lCausa.Nome)
                                        ' The codes are picked from their catalogues.
                                        For lLista As Short = 1 To 3
                                            ' Buttons 1 to 3 of cmdPlstPr pick FGTS, RAIS and
                                            ' CAGED in that order. For cause 02, row 1 gives 02,
                                            ' 21 and 40, as the read-back "02|21|40" shows.
                                            Sessao.EscolheNaLista(lCausa.Linha)
                                            d.cmdPlstPr(lLista).PerformClick()
                                        Next
                                        Sessao.Clica(d.CRTBAR1, "SALVA")
                                    Next

                                    Sessao.ClicaGrade(d.grCot, 2)
                                    Sessao.Clica(d.CRTBAR1, "EDITA")
                                    ' Read while cause 02 is in edit mode, so the fields show its
                                    ' saved codes and the label shows the CAGED description.
                                    lLido = d.txCodFGTS.Text & "|" & d.txCodRsRAIS.Text & "|" & d.txCodCAGED.Text & "|" & d.lblCAGED.Caption
                                    ' Picking row 0 for CAGED changes only that code from 40 to
                                    ' 31. The grid then shows 02|21|31 in columns 2 to 4.
                                    Sessao.EscolheNaLista(0)
                                    d.cmdPlstPr(3).PerformClick()
                                    Sessao.Clica(d.CRTBAR1, "SALVA")
                                    lGrade = Celula(d.grCot, 2, 2) & "|" & Celula(d.grCot, 2, 3) & "|" & Celula(d.grCot, 2, 4)

                                    ' Deleting row 1 removes cause 01, so CAUSARES keeps only
                                    ' cause 02.
                                    Sessao.ClicaGrade(d.grCot, 1)
                                    Sessao.Responder(DialogResult.Yes)
                                    Sessao.Clica(d.CRTBAR1, "EXCLUI")
                                End Sub)
        Assert.Equal("02|21|40|Desligamento a pedido", lLido)
        Assert.Equal("02|21|31", lGrade)
        ' The first record must be cause 02 with codes 02, 21 and 31; reaching EOF after one
        ' MoveNext proves it is the only row.
        Dim lRs = Sessao.Sql("SELECT * FROM CAUSARES")
        Assert.Equal("02", lRs.Fields("cadCodDetAssunto").Value)
        Assert.Equal({"02", "21", "31"}, {lRs.Fields("cadCodRsFGTS").Value, lRs.Fields("cadCodRsRAIS").Value, lRs.Fields("cadCodRsCAGED").Value})
        lRs.MoveNext()
        Assert.True(lRs.EOF)
        VBLibrary.VB6Methods.Unload6(h)
    End Sub

    <Fact>
    Public Sub Caracteristicas_EmptyDescriptionIsRefused_AndNothingWritten()
        Dim h As f77CACadastroHeader = AbreCaracteristicas()
        NosItens(h, "MAOOBRA", Sub(d)
                                   ' The name is left empty. The save is expected to be refused,
                                   ' and CANCELA leaves the inclusion before NosItens unloads the
                                   ' window.
                                   Inclui(d, "9", "")
                                   Sessao.Clica(d.CRTBAR1, "SALVA")
                                   ' Back to the list, not saving.
                                   Sessao.Clica(d.CRTBAR1, "CANCELA")
                               End Sub)
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MAOOBRA")))
        VBLibrary.VB6Methods.Unload6(h)
    End Sub

End Class
