Imports System.Windows.Forms

''' <summary>
''' Every test follows the same order: Prepara rebuilds the data, AbreLotacoes opens the register
''' through its menu entry, and a Finally calls Fecha so a failing assertion still unloads the form
''' before the next test. The helpers are Friend Shared, so other test classes in the assembly can
''' reuse them.
''' </summary>
Public Class LotacaoTests

    ''' <summary>
    ''' The registers the lotação jobs start from: a code of two levels (2 + 3 positions, masked
    ''' 99.999), the edit masks of the lotação and cost-centre codes, and nothing else; then the
    ''' main window with company 1 picked. pOpcoes are module options (module, option, value).
    ''' </summary>
    Friend Shared Sub Prepara(ParamArray pOpcoes As String())
        ' The session is connected before any Sql call, and the company is picked only at the end,
        ' once the tables and options are in place.
        Sessao.Conecta()
        ' The lotação table is emptied together with every link, cost, team, goal, area and health
        ' table tied to it, so no row from an earlier test survives. AUDITORIA is emptied too, so
        ' the audit count at the end of the first test covers only that test's own actions.
        For Each lTabela As String In {"LOTACAO", "PESSOA_FUNC", "MAPA_CUSTO", "MAPA_CUSTOALT", "CENTRO_CUSTO", "LOTACAO_MDO", "MAOOBRA",
                                       "LOTACAO_TIME", "PROJETO_TIME", "WEB_LOTACAO_META", "CAD_AREA", "CAD_AREA_LOTACAO", "AUDITORIA",
                                       "SAU_LOT_CRG_EXAME", "SAU_LOT_CRG_EXAME_PER", "SAU_MAPA_RISCO", "SAU_MAPA_RISCO_EQP", "SAU_LOTACAO_LOCAL"}
            Sessao.Sql("DELETE FROM " & lTabela)
        Next
        ' The levels are written in the table's column order, read as (level, first position,
        ' number of positions, name). Level 1 takes positions 1 to 2 and level 2 takes positions 3
        ' to 5, so code 01001 splits into 01 and 001 and is shown as 01.001.
        Sessao.Sql("DELETE FROM ESTRUTURA_LOTACAO")
        Sessao.Sql("INSERT INTO ESTRUTURA_LOTACAO VALUES (1, 1, 2, 'Diretoria'), (2, 3, 3, 'Departamento')")
        Sessao.Sql("DELETE FROM MASCARA_EDICAO")
        ' Field 9 is the lotação code and field 10 is the cost-centre code. The first test's print
        ' request carries the lotação's print mask 'XX.XXX', and the grids show codes such as
        ' 01.001.
        Sessao.Sql("INSERT INTO MASCARA_EDICAO (masNroCampo, masCampoDesemp, masDenominacaoCampo, masEdicao, masEdicaoFormat, masEdicaoMask) VALUES " &
                   "(9, 'global', 'Cód. Lotação', 'DD\.DDD', '@@\.@@@', '##\.###'), (10, 'global', 'Cód. Centro de Custo', 'DDDD', '@@@@', '####')")
        ' Only the option rows a test can pass in are deleted first: module 1 options 0, 3 and 4,
        ' and module 6 option 13. The inserts below therefore never meet a leftover row, and a
        ' test that passes nothing runs with none of these options set.
        Sessao.Sql("DELETE FROM OPCAO_MODULO WHERE (NroModulo = 1 AND NroOpcao IN (0, 3, 4)) OR (NroModulo = 6 AND NroOpcao = 13)")
        ' pOpcoes is read in triples, so its length must be a multiple of three or the loop reads
        ' past the end. Prepara("1", "3", "2") inserts the single row (1, 3, '2').
        For i As Integer = 0 To pOpcoes.Length - 1 Step 3
            ' There is no column list, so the values follow the table's column order. The module
            ' and option numbers go in unquoted and the value goes in as quoted text.
            Sessao.Sql("INSERT INTO OPCAO_MODULO VALUES (" & pOpcoes(i) & ", " & pOpcoes(i + 1) & ", '" & pOpcoes(i + 2) & "')")
        Next
        Sessao.AbreEmpresa()
    End Sub

    ''' <summary>Cadastros > Lotações, as its menu entry opens it.</summary>
    Friend Shared Function AbreLotacoes() As f77LotacaoCadastro
        ' Opening by the menu key runs the same path as the menu item, so the form starts as a
        ' user would see it. DoEvents lets its loading finish before the test reads the grid.
        Dim lForm As f77LotacaoCadastro = Sessao.AbreMenu(Of f77LotacaoCadastro)("mnuCadOpc_010")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>Closes the form, saying no to saving and to the hierarchical structuring it may offer.</summary>
    Friend Shared Sub Fecha(ByVal f As Form)
        ' Returns at once when the form was never opened or has already closed. That lets the
        ' tests that set f inside the Try, and open it there, still call Fecha from their Finally.
        If f Is Nothing OrElse f.IsDisposed Then Return
        ' Both answers are queued before the unload, because the questions come up while it runs.
        ' The first test shows that lotChaveAcesso is still rebuilt on closing even with both
        ' questions answered No.
        Sessao.Responder(DialogResult.No, DialogResult.No)
        VBLibrary.VB6Methods.Unload6(f)
        ' Lets the messages posted during the unload be handled before the test goes on to query
        ' the database.
        Application.DoEvents()
    End Sub

    ''' <summary>The next pick list that opens is closed without a pick, as Esc does.</summary>
    Friend Shared Sub FechaALista()
        ' Declared as Nothing first so the lambda can name its own delegate and remove it.
        Dim lHandler As CRPLst80.PLLista.AbertaEventHandler = Nothing
        lHandler = Sub(l)
                       ' The handler removes itself on its first call, so only the next list is
                       ' cancelled. Pick lists opened later in the same test behave normally
                       ' again.
                       RemoveHandler CRPLst80.PLLista.Aberta, lHandler
                       l.Cancela()
                   End Sub
        ' Has to be called before the click that opens the list, as the labour-type test does
        ' before cmdPLst(0).
        AddHandler CRPLst80.PLLista.Aberta, lHandler
    End Sub

    ''' <summary>
    ''' pLinhaPai is the row to pick in the parent list opened by cmdPlist(0). With -1 no parent is
    ''' picked. In the first test, row 0 is lotação 01, so 01001 is saved with lotNodoPai '01'.
    ''' </summary>
    Private Shared Sub Inclui(ByVal f As f77LotacaoCadastro, ByVal pCodigo As String, ByVal pNome As String, Optional ByVal pLinhaPai As Integer = -1)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        ' The code is typed without the mask's dots: "01001" is stored as is and shown as 01.001.
        f.txCodLotacao.Text = pCodigo
        f.txDenominacao.Text = pNome
        If pLinhaPai >= 0 Then
            ' The pick is queued before the click, so it is used as soon as the list opens.
            Sessao.EscolheNaLista(pLinhaPai)
            f.cmdPlist(0).PerformClick()
        End If
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    ''' <summary>
    ''' Trims the cell, so a padded display such as the parent column's "01." compares as written.
    ''' </summary>
    Private Shared Function Texto(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pLinha As Integer, ByVal pColuna As Integer) As String
        Return Trim(Celula(pGrade, pLinha, pColuna))
    End Function

    <Fact>
    Public Sub Lotacoes_IncludeUnderTheMask_EditDeletePrint()
        Prepara()
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        Try
            ' First a level-1 code with no parent, then a level-2 code under row 0 of the parent
            ' list, which is 01.
            Inclui(f, "01", "Diretoria Geral")
            Inclui(f, "01001", "Departamento Pessoal", 0)
            Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO WHERE lotCodEmpresa = '1'")))
            Assert.Equal("01", Sessao.Valor("SELECT lotNodoPai FROM LOTACAO WHERE lotCodLotacao = '01001'"))
            ' The grid shows the codes under the structure's format.
            Assert.Equal("01.001", Texto(f.grCot, 2, 0))
            Assert.Equal("Departamento Pessoal", Texto(f.grCot, 2, 1))
            ' Column 2 shows the parent's code in the level format, so 01 appears with its
            ' trailing dot.
            Assert.Equal("01.", Texto(f.grCot, 2, 2))

            Sessao.ClicaGrade(f.grCot, 2)
            Sessao.Clica(f.CRTBAR1, "EDITA")
            Assert.Equal("Departamento Pessoal", f.txDenominacao.Text)
            f.txDenominacao.Text = "Departamento de Pessoal"
            ' Tipo option 1 is saved as lotTipoLotacao 1, and the grid's column 3 then shows "S".
            f.optTipo(1).Value = True
            Sessao.Clica(f.CRTBAR1, "SALVA")
            Assert.Equal("Departamento de Pessoal", Sessao.Valor("SELECT lotDenominacao FROM LOTACAO WHERE lotCodLotacao = '01001'"))
            Assert.Equal(1, CInt(Sessao.Valor("SELECT lotTipoLotacao FROM LOTACAO WHERE lotCodLotacao = '01001'")))
            Assert.Equal("S", Texto(f.grCot, 2, 3))

            ' Row 1 is the parent 01. Deleting it leaves the child: one row remains, and 01.001
            ' moves up to grid row 1, so having a child does not block the delete or cascade it.
            Sessao.ClicaGrade(f.grCot, 1)
            Sessao.Responder(DialogResult.Yes)
            Sessao.Clica(f.CRTBAR1, "EXCLUI")
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO")))
            Assert.Equal("01.001", Texto(f.grCot, 1, 0))

            ' The print window has its own toolbar, and its IMPRIME builds the report request. The
            ' request is checked for the report name, the company-1 selection formula and the
            ' lotação mask.
            Sessao.Clica(f.CRTBAR1, "IMPRIME")
            Dim lImp As f77LotacaoImprime = Global.CadGer.My.MyProject.Forms.f77LotacaoImprime
            Assert.True(lImp.Visible)
            Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
            Dim lPedido As String = Sessao.UltimoRelatorio()
            Assert.Contains("rpLota", lPedido)
            Assert.Contains("{LOTACAO.lotCodEmpresa} = '1'", lPedido)
            Assert.Contains("maskImpLot= 'XX.XXX'", lPedido)
            VBLibrary.VB6Methods.Unload6(lImp)
        Finally
            Fecha(f)
        End Try
        ' Closing rebuilt the access keys of the tree.
        Assert.Equal("01001", Sessao.Valor("SELECT lotChaveAcesso FROM LOTACAO WHERE lotCodLotacao = '01001'"))
        ' Prepara emptied AUDITORIA, so the four 'Cad. Lotações/' lines counted here come from
        ' this test's actions alone.
        Assert.Equal(4L, CLng(Sessao.Valor("SELECT COUNT(*) FROM AUDITORIA WHERE Texto LIKE 'Cad. Lotações/%'")))
    End Sub

    <Fact>
    Public Sub Lotacoes_EmptyNameIsRefused_AndNothingWritten()
        Prepara()
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        Try
            ' Messages from this first save are cleared, so the assertion below sees only those
            ' raised by the second save.
            Inclui(f, "02", "x")
            Sessao.Mensagens.Clear()
            Sessao.Clica(f.CRTBAR1, "INCLUI")
            f.txCodLotacao.Text = "03"
            f.txDenominacao.Text = "y"
            ' The name is typed and then erased, so the field's change handling runs and the field
            ' ends up empty rather than never touched.
            f.txDenominacao.Text = ""
            Sessao.Clica(f.CRTBAR1, "SALVA")
            Assert.Contains("Mensagem 14", Sessao.Mensagens)
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO WHERE lotCodLotacao = '03'")))
            ' The edit stays open for the name.
            Assert.True(f.frEdicao.Visible)
        Finally
            ' Cancel runs while an edit is still open, so a No is queued for any question it asks
            ' before Fecha closes the form.
            Sessao.Responder(DialogResult.No)
            Sessao.Clica(f.CRTBAR1, "CANCELA")
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub Lotacoes_DeleteIsRefused_WhileAPersonWorksThere()
        Prepara()
        ' A top-level row is seeded with its own code as parent, as in every seeded test below.
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '01', 'Diretoria Geral', '01')")
        ' Person 7 working in lotação 01 is what makes the delete refused. The message names the
        ' register that uses the code, and the row stays.
        Sessao.Sql("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao) VALUES (7, '01')")
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        Try
            Sessao.ClicaGrade(f.grCot, 1)
            Sessao.Clica(f.CRTBAR1, "EXCLUI")
            Assert.Contains("Exclusão não permitida! O código está sendo utilizado em: Colaborador", Sessao.Mensagens)
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO")))
        Finally
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub CodeStructure_LevelIncludedAndEdited_AndHierarchyNamesTheLevels()
        Prepara()
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES " &
                   "('1', '01', 'Diretoria Geral', '01'), ('1', '01001', 'Departamento Pessoal', '01')")
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        Try
            ' Tab 1 holds the structure grid. DoEvents lets the tab switch take effect before the
            ' grid is read.
            f.SSTab1.Tab = 1
            Application.DoEvents()
            Assert.Equal("Diretoria", Texto(f.grEstrut, 1, 3))
            Sessao.Clica(f.CRTBAR1, "INCLUI")
            ' Level 3 starts at position 6 and takes 2 positions, just after the 5 positions of
            ' levels 1 and 2.
            f.txNroParam.Text = "3"
            f.txPosInic.Text = "6"
            f.txQtdePos.Text = "2"
            f.txDenom.Text = "Secao"
            Sessao.Clica(f.CRTBAR1, "SALVA")
            Assert.Equal(3L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESTRUTURA_LOTACAO")))
            Assert.Equal("Secao", Texto(f.grEstrut, 3, 3))
            ' A click on a level opens it for editing.
            Sessao.ClicaGrade(f.grEstrut, 3)
            Assert.Equal("3", f.txNroParam.Text)
            f.txDenom.Text = "Seção"
            Sessao.Clica(f.CRTBAR1, "SALVA")
            Assert.Equal("Seção", Sessao.Valor("SELECT eslDenominacao FROM ESTRUTURA_LOTACAO WHERE eslNroSeql = 3"))
            ' Three levels of 2, 3 and 2 positions give the format 99.999.99.
            Assert.Equal("99.999.99", f.lblFormato.Caption)

            ' The levels above each lotação get their names: codes kept with their own positions only.
            Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '0100101', 'Seção de Folha', '01001')")
            ' This row was inserted behind the open form. Switching back to tab 0 reloads the
            ' grid, which then shows it as 01.001.01.
            f.SSTab1.Tab = 0
            Application.DoEvents()
            Assert.Equal("01.001.01", Texto(f.grCot, 3, 0))
            f.SSTab1.Tab = 1
            Application.DoEvents()
            ' Yes answers the confirmation asked by cmdEstrutHierarq.
            Sessao.Responder(DialogResult.Yes)
            f.cmdEstrutHierarq.PerformClick()
            ' Each level's name comes from the lotação whose code is that level's prefix: 01 gives
            ' Diretoria Geral, 01001 gives Departamento Pessoal, and 0100101 itself gives Seção de
            ' Folha. lotNroPosSubDv2 is 5, the positions through level 2 (2 + 3).
            Dim lRs = Sessao.Sql("SELECT lotDenomSubDv1, lotDenomSubDv2, lotDenomSubDv3, lotNroPosSubDv2 FROM LOTACAO WHERE lotCodLotacao = '0100101'")
            Assert.Equal("Diretoria Geral", lRs.Fields(0).Value)
            Assert.Equal("Departamento Pessoal", lRs.Fields(1).Value)
            Assert.Equal("Seção de Folha", lRs.Fields(2).Value)
            Assert.Equal(5, CInt(lRs.Fields(3).Value))
        Finally
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub TwinLotacao_CopiesTheHealthRegisters_UnderTheDateTyped()
        Prepara()
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '01', 'Diretoria Geral', '01')")
        ' The health tables are filled without column lists, so the values follow each table's
        ' column order.
        Sessao.Sql("INSERT INTO SAU_LOT_CRG_EXAME VALUES ('1', '01', 'C1', '1', 'AUD'), ('1', '01', 'C1', '1', 'ECG')")
        Sessao.Sql("INSERT INTO SAU_LOT_CRG_EXAME_PER VALUES ('1', '01', 'C1', 'AUD', 12)")
        Sessao.Sql("INSERT INTO SAU_MAPA_RISCO VALUES ('1', '01', '2024-03-01', '1', 'RUI', 'Ruído')")
        Sessao.Sql("INSERT INTO SAU_MAPA_RISCO_EQP VALUES ('1', '01', '2024-03-01', 'PROT')")
        Sessao.Sql("INSERT INTO SAU_LOTACAO_LOCAL VALUES ('1', '01', 'L1')")
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        Try
            Sessao.Clica(f.CRTBAR1, "INCLUI")
            f.txCodLotacao.Text = "02"
            f.txDenominacao.Text = "Diretoria Industrial"
            ' Marking the twin box and then picking row 0 of the list behind cmdPlist(1), which is
            ' lotação 01, makes 01 the source of the copied health registers.
            f.chkLotGemea.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
            Sessao.EscolheNaLista(0)
            f.cmdPlist(1).PerformClick()
            ' The date is typed as bare digits, day, month and year: "01022025" becomes 1 February
            ' 2025.
            f.txeDataRegistro.Text = "01022025"
            Sessao.Clica(f.CRTBAR1, "SALVA")
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO WHERE lotCodLotacao = '02'")))
            ' Both exam rows are copied, along with periodicity 12. The risk map and its equipment
            ' are copied with the typed date in place of the source's 2024-03-01.
            Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_LOT_CRG_EXAME WHERE lceCodLotacao = '02'")))
            Assert.Equal(12, CInt(Sessao.Valor("SELECT lcpPeriodicidade FROM SAU_LOT_CRG_EXAME_PER WHERE lcpCodLotacao = '02'")))
            Assert.Equal(New Date(2025, 2, 1), CDate(Sessao.Valor("SELECT mprDataRegistro FROM SAU_MAPA_RISCO WHERE mprCodLotacao = '02'")))
            Assert.Equal("Ruído", Sessao.Valor("SELECT mprDescricao FROM SAU_MAPA_RISCO WHERE mprCodLotacao = '02'"))
            Assert.Equal(New Date(2025, 2, 1), CDate(Sessao.Valor("SELECT mreDataRegistro FROM SAU_MAPA_RISCO_EQP WHERE mreCodLotacao = '02'")))
            Assert.Equal("L1", Sessao.Valor("SELECT sllCodLocal FROM SAU_LOTACAO_LOCAL WHERE sllCodLotacao = '02'"))
            ' The twin keeps its own.
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM SAU_MAPA_RISCO WHERE mprCodLotacao = '01'")))
        Finally
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub CostCentres_TwoLinkedWithShares_CloseRefusedUntil100_ThenRemoved()
        Prepara()
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '01', 'Diretoria Geral', '01')")
        Sessao.Sql("INSERT INTO CENTRO_CUSTO (ccuCodEmpresa, ccuCodCentroCusto, ccuDenominacao) VALUES ('1', '1000', 'Administração'), ('1', '2000', 'Produção')")
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        ' Values read inside the window are held here and asserted only after NaJanela returns.
        Dim lVinculados As Long, lParticipacao As Object = Nothing, lRecusas As Integer
        Try
            Sessao.ClicaGrade(f.grCot, 1)
            ' The first lambda opens the link window for the lotação selected in the grid, and the
            ' second drives that window.
            NaJanela(Of f77LotacaoVinculoCCusto)(Sub() f.cmdVcCCusto.PerformClick(),
                Sub(v)
                    Sessao.Clica(v.CRTBAR1, "INCLUI")
                    Sessao.EscolheNaLista(0)
                    v.cmdPList.PerformClick()
                    v.txParticipacao.Text = "60"
                    Sessao.Clica(v.CRTBAR1, "SALVA")
                    ' 60% alone: closing is refused until the shares make 100%.
                    Sessao.Clica(v.CRTBAR1, "SAI")
                    lRecusas = Sessao.Mensagens.Where(Function(m) m = "Mensagem 209").Count()
                    Sessao.Clica(v.CRTBAR1, "INCLUI")
                    Sessao.EscolheNaLista(1)
                    v.cmdPList.PerformClick()
                    v.txParticipacao.Text = "40"
                    Sessao.Clica(v.CRTBAR1, "SALVA")
                    Assert.Equal("Produção", Texto(v.grCot, 2, 1))
                    ' The share is shown with two decimals and a comma separator.
                    Assert.Equal("40,00", Texto(v.grCot, 2, 2))
                    lVinculados = CLng(Sessao.Valor("SELECT COUNT(*) FROM MAPA_CUSTO WHERE mapCodEmpresa = '1' AND mapCodLotacao = '01'"))
                    lParticipacao = Sessao.Valor("SELECT mapParticipacao FROM MAPA_CUSTO WHERE mapCodCentroCusto = '1000'")
                    ' Each link removed again.
                    For i As Integer = 1 To 2
                        Sessao.ClicaGrade(v.grCot, 1)
                        Sessao.Responder(DialogResult.Yes)
                        Sessao.Clica(v.CRTBAR1, "EXCLUI")
                    Next
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Assert.Equal(1, lRecusas)
            Assert.Equal(2L, lVinculados)
            Assert.Equal(60D, CDec(lParticipacao))
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MAPA_CUSTO")))
        Finally
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub CostCentres_ShareEdited_KeepsTheStoredReserve_AndANewLinkHasNone()
        Prepara()
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '01', 'Diretoria Geral', '01')")
        Sessao.Sql("INSERT INTO CENTRO_CUSTO (ccuCodEmpresa, ccuCodCentroCusto, ccuDenominacao) VALUES ('1', '1000', 'Administração'), ('1', '2000', 'Produção')")
        ' Seeded with a share of 60 and 'RES' in the reserve column.
        Sessao.Sql("INSERT INTO MAPA_CUSTO VALUES ('1', '01', '1000', 60, 'RES')")
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        Try
            Sessao.ClicaGrade(f.grCot, 1)
            NaJanela(Of f77LotacaoVinculoCCusto)(Sub() f.cmdVcCCusto.PerformClick(),
                Sub(v)
                    Sessao.ClicaGrade(v.grCot, 1)
                    Sessao.Clica(v.CRTBAR1, "EDITA")
                    ' Edited to 70 and joined by a new 30 for 2000, so the shares total 100 and
                    ' SAI is accepted. The edit keeps 'RES', and the new link gets an empty
                    ' reserve.
                    v.txParticipacao.Text = "70"
                    Sessao.Clica(v.CRTBAR1, "SALVA")
                    Sessao.Clica(v.CRTBAR1, "INCLUI")
                    Sessao.EscolheNaLista(1)
                    v.cmdPList.PerformClick()
                    v.txParticipacao.Text = "30"
                    Sessao.Clica(v.CRTBAR1, "SALVA")
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Assert.Equal(70D, CDec(Sessao.Valor("SELECT mapParticipacao FROM MAPA_CUSTO WHERE mapCodCentroCusto = '1000'")))
            Assert.Equal("RES", Sessao.Valor("SELECT mapReserva FROM MAPA_CUSTO WHERE mapCodCentroCusto = '1000'"))
            Assert.Equal("", Sessao.Valor("SELECT mapReserva FROM MAPA_CUSTO WHERE mapCodCentroCusto = '2000'"))
        Finally
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub AlternativeCostCentres_LinkedWithShares_ThenRemoved()
        Prepara()
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '01', 'Diretoria Geral', '01')")
        Sessao.Sql("INSERT INTO CENTRO_CUSTO (ccuCodEmpresa, ccuCodCentroCusto, ccuDenominacao) VALUES ('1', '1000', 'Administração'), ('1', '2000', 'Produção')")
        ' CustomID is shared state, so it is saved here and restored in Finally. CST0003 is what
        ' makes cmdVcCCustoAlt visible.
        Dim lCustom As String = CR77LibLogin.HSIS.CustomID
        CR77LibLogin.HSIS.CustomID = "CST0003"
        ' Set to Nothing before the Try, so Fecha in Finally can be reached even if opening the
        ' form fails.
        Dim f As f77LotacaoCadastro = Nothing
        Dim lShares As New List(Of Decimal)
        Try
            f = AbreLotacoes()
            Assert.True(f.cmdVcCCustoAlt.Visible)
            Sessao.ClicaGrade(f.grCot, 1)
            NaJanela(Of f77LotacaoVinculoCCustoAlt)(Sub() f.cmdVcCCustoAlt.PerformClick(),
                Sub(v)
                    For i As Integer = 0 To 1
                        Sessao.Clica(v.CRTBAR1, "INCLUI")
                        Sessao.EscolheNaLista(i)
                        v.cmdPList.PerformClick()
                        v.txParticipacao.Text = If(i = 0, "75", "25")
                        Sessao.Clica(v.CRTBAR1, "SALVA")
                    Next
                    ' Ordered by centre code, so the shares read back as 1000 then 2000: 75 and
                    ' 25.
                    Dim lRs = Sessao.Sql("SELECT mapParticipacao FROM MAPA_CUSTOALT WHERE mapCodLotacao = '01' ORDER BY mapCodCentroCusto")
                    Do While Not lRs.EOF
                        lShares.Add(CDec(lRs.Fields(0).Value))
                        lRs.MoveNext()
                    Loop
                    For i As Integer = 1 To 2
                        Sessao.ClicaGrade(v.grCot, 1)
                        Sessao.Responder(DialogResult.Yes)
                        Sessao.Clica(v.CRTBAR1, "EXCLUI")
                    Next
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Assert.Equal(New Decimal() {75D, 25D}, lShares.ToArray())
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM MAPA_CUSTOALT")))
        Finally
            CR77LibLogin.HSIS.CustomID = lCustom
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub LabourType_LinkedByPickList_ThenRemoved()
        Prepara()
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '01', 'Diretoria Geral', '01')")
        Sessao.Sql("INSERT INTO MAOOBRA VALUES ('D', 'Direta'), ('I', 'Indireta')")
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        Try
            Sessao.ClicaGrade(f.grCot, 1)
            NaJanela(Of f77LotacaoVinculoMDO)(Sub() f.cmdVincMDO.PerformClick(),
                Sub(v)
                    ' The link window lists the selected lotação with its code in the level
                    ' format.
                    Assert.Equal("01.", Texto(v.grCot, 1, 0))
                    Sessao.ClicaGrade(v.grCot, 1)
                    ' The labour list is seeded D then I, so row 1 is Indireta.
                    Sessao.EscolheNaLista(1)
                    v.cmdPLst(0).PerformClick()
                    Assert.Equal("Indireta", v.lblMDODenominacao.Caption)
                    Sessao.Clica(v.CRTBAR1, "SALVA")
                    ' Back on the list, which shows what was saved.
                    Assert.Equal("Indireta", Texto(v.grCot, 1, 3))
                    ' After saving, the edit frame is disabled and the grid shows the saved type.
                    Assert.False(v.frManut.Enabled)
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Assert.Equal("I", Sessao.Valor("SELECT lmoCodMaoObra FROM LOTACAO_MDO WHERE lmoCodEmpresa = '1' AND lmoCodLotacao = '01'"))
            NaJanela(Of f77LotacaoVinculoMDO)(Sub() f.cmdVincMDO.PerformClick(),
                Sub(v)
                    Assert.Equal("Indireta", Texto(v.grCot, 1, 3))
                    Sessao.ClicaGrade(v.grCot, 1)
                    ' The pick list closed without a pick empties the labour type: the link goes.
                    FechaALista()
                    v.cmdPLst(0).PerformClick()
                    Sessao.Clica(v.CRTBAR1, "SALVA")
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO_MDO")))
        Finally
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub LabourTypes_Multi_MarkedAndUnmarked()
        ' Module 1 option 3 set to '2' makes cmdVincMDO open the multi-pick window, where the
        ' previous test, with no options, got the single one.
        Prepara("1", "3", "2")
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '01', 'Diretoria Geral', '01')")
        Sessao.Sql("INSERT INTO MAOOBRA VALUES ('D', 'Direta'), ('I', 'Indireta')")
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        Try
            Sessao.ClicaGrade(f.grCot, 1)
            NaJanela(Of f77LotacaoVinculoMDOMulti)(Sub() f.cmdVincMDO.PerformClick(),
                Sub(v)
                    ' Each click on a row toggles that labour type. Two clicks mark both, and SAI
                    ' saves two links. On the second visit "X" shows them marked, and the same
                    ' clicks unmark both.
                    Sessao.ClicaGrade(v.grCot, 1)
                    Sessao.ClicaGrade(v.grCot, 2)
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO_MDO WHERE lmoCodLotacao = '01'")))
            NaJanela(Of f77LotacaoVinculoMDOMulti)(Sub() f.cmdVincMDO.PerformClick(),
                Sub(v)
                    Assert.Equal("X", Texto(v.grCot, 2, 2))
                    Sessao.ClicaGrade(v.grCot, 1)
                    Sessao.ClicaGrade(v.grCot, 2)
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO_MDO")))
        Finally
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub Team_Linked_ThenRemoved()
        ' Module 6 option 13 set to '1' is what makes cmdVincTime visible.
        Prepara("6", "13", "1")
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '01', 'Diretoria Geral', '01')")
        ' T1 has Habilitado 0 and T2 has 1. With chkTimesAtivos checked only T1 is listed, so row
        ' 2 is empty. Unchecking lists T2 too, with "Não" in column 2.
        Sessao.Sql("INSERT INTO PROJETO_TIME (CodTime, Denominacao, Habilitado) VALUES ('T1', 'Time de Implantação', 0), ('T2', 'Time Antigo', 1)")
        Dim f As f77LotacaoCadastro = AbreLotacoes()
        Try
            Assert.True(f.cmdVincTime.Visible)
            Sessao.ClicaGrade(f.grCot, 1)
            NaJanela(Of f77LotacaoVinculoTimeMulti)(Sub() f.cmdVincTime.PerformClick(),
                Sub(v)
                    ' Only the enabled teams, until asked for all.
                    Assert.Equal("", Texto(v.grCot, 2, 0))
                    v.chkTimesAtivos.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                    Assert.Equal("Não", Texto(v.grCot, 2, 2))
                    Sessao.ClicaGrade(v.grCot, 1)
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Assert.Equal("T1", Sessao.Valor("SELECT ltmCodTime FROM LOTACAO_TIME WHERE ltmCodEmpresa = '1' AND ltmCodLotacao = '01'"))
            NaJanela(Of f77LotacaoVinculoTimeMulti)(Sub() f.cmdVincTime.PerformClick(),
                Sub(v)
                    ' "X" in column 3 marks T1 as linked, and clicking it again removes the link.
                    Assert.Equal("X", Texto(v.grCot, 1, 3))
                    Sessao.ClicaGrade(v.grCot, 1)
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM LOTACAO_TIME")))
        Finally
            Fecha(f)
        End Try
    End Sub

    <Fact>
    Public Sub Goals_SavedForTheLotacao()
        Prepara()
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES ('1', '01', 'Diretoria Geral', '01')")
        Dim lCustom As String = CR77LibLogin.HSIS.CustomID
        ' CST0086 makes cmdCst86MetasLotacao available, and the original CustomID is restored in
        ' Finally.
        CR77LibLogin.HSIS.CustomID = "CST0086"
        Dim f As f77LotacaoCadastro = Nothing
        Dim lTitulo As String = ""
        Try
            f = AbreLotacoes()
            Sessao.ClicaGrade(f.grCot, 1)
            NaJanela(Of f77WLotacaoMetas)(Sub() f.cmdCst86MetasLotacao.PerformClick(),
                Sub(v)
                    lTitulo = v.lblLotacao.Caption
                    v.txMetas.Text = "Reduzir as horas extras em 10%."
                    Sessao.Clica(v.CRTBAR1, "SALVA")
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            ' The title joins the unformatted code and the name with a hyphen.
            Assert.Equal("01-Diretoria Geral", lTitulo)
            Assert.Equal("Reduzir as horas extras em 10%.", Sessao.Valor("SELECT Meta1 FROM WEB_LOTACAO_META WHERE CodEmpresa = '1' AND CodLotacao = '01'"))
        Finally
            CR77LibLogin.HSIS.CustomID = lCustom
            Fecha(f)
        End Try
    End Sub

End Class
