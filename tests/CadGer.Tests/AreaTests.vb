Imports System.Windows.Forms

''' <summary>
''' Drives the Áreas da Empresa register through its toolbar, grids and text boxes as a user would,
''' then reads the tables back to check what was written. AbreAreas sets up the lotações, runs any
''' extra SQL a test passes, and opens the form through its menu entry; Inclui fills code and name
''' between INCLUI and SALVA. One test walks the whole cycle of including, editing, linking
''' lotações, deleting and printing. The other two check that a delete is refused while a lotação is
''' linked, and that an empty name is refused.
''' </summary>
Public Class AreaTests

    ''' <summary>Cadastros > Áreas da Empresa, as its menu entry opens it, over three lotações of company 1 (and pSql run first).</summary>
    Private Function AbreAreas(ParamArray pSql As String()) As f77AreaCadastro
        LotacaoTests.Prepara()
        ' pSql runs after LotacaoTests.Prepara, so a test's own rows go in on top of that setup
        ' and before the form loads them.
        For Each lSql As String In pSql
            Sessao.Sql(lSql)
        Next
        ' Two top-level lotações, '01' and '02', are each their own lotNodoPai, and '01001' hangs
        ' under '01'. The link screen lists these three rows.
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotNodoPai) VALUES " &
                   "('1', '01', 'Diretoria Geral', '01'), ('1', '01001', 'Departamento Pessoal', '01'), ('1', '02', 'Diretoria Industrial', '02')")
        Dim lForm As f77AreaCadastro = Sessao.AbreMenu(Of f77AreaCadastro)("mnuCadOpc_011")
        ' Lets the form's pending messages run before the test reads or clicks its controls.
        Application.DoEvents()
        Return lForm
    End Function

    Private Sub Inclui(ByVal f As f77AreaCadastro, ByVal pCodigo As String, ByVal pNome As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodArea.Text = pCodigo
        f.txDenominacao.Text = pNome
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    Private Shared Function Texto(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pLinha As Integer, ByVal pColuna As Integer) As String
        Return Trim(Celula(pGrade, pLinha, pColuna))
    End Function

    <Fact>
    Public Sub Areas_IncludeEditLinkTwoLotacoesDeletePrint()
        Dim f As f77AreaCadastro = AbreAreas()
        Try
            Inclui(f, "ADM", "Administrativa")
            Inclui(f, "IND", "Industrial")
            Inclui(f, "TMP", "Temporária")
            Assert.Equal(3L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_AREA")))
            ' The grid's rows start at 1 in the order ADM, IND, TMP, so row 2 column 1 holds the
            ' second name.
            Assert.Equal("Industrial", Texto(f.grCot, 2, 1))

            Sessao.ClicaGrade(f.grCot, 1)
            Sessao.Clica(f.CRTBAR1, "EDITA")
            Assert.Equal("Administrativa", f.txDenominacao.Text)
            f.txDenominacao.Text = "Administração"
            Sessao.Clica(f.CRTBAR1, "SALVA")
            Assert.Equal("Administração", Sessao.Valor("SELECT Denominacao FROM CAD_AREA WHERE CodArea = 'ADM'"))

            ' The area's lotações: the link screen lists the company's lotações and saves the marked ones.
            Sessao.ClicaGrade(f.grCot, 1)
            ' The checks inside the second action run against the link window that cmdVincLotac
            ' opens for the area picked just before.
            NaJanela(Of f77LotacaoVinculoArea)(Sub() f.cmdVincLotac.PerformClick(),
                Sub(v)
                    Assert.Equal("ADM", v.txCodArea.Text)
                    Assert.Equal("Administração", v.txDenominacao.Text)
                    Assert.Equal("01.001", Texto(v.grCot, 2, 0))
                    ' Marking rows 1 and 2 picks '01' and '01001' and leaves '02'. The query below
                    ' therefore expects exactly those two codes, in order, and then EOF.
                    Sessao.ClicaGrade(v.grCot, 1)
                    Sessao.ClicaGrade(v.grCot, 2)
                    Sessao.Clica(v.CRTBAR1, "SAI")
                End Sub)
            Dim lRs = Sessao.Sql("SELECT CodLotacao FROM CAD_AREA_LOTACAO WHERE CodEmpresa = '1' AND CodArea = 'ADM' ORDER BY CodLotacao")
            Assert.Equal("01", lRs.Fields(0).Value)
            lRs.MoveNext()
            Assert.Equal("01001", lRs.Fields(0).Value)
            lRs.MoveNext()
            Assert.True(lRs.EOF)

            Sessao.ClicaGrade(f.grCot, 3)
            ' The Yes answer is given before EXCLUI, so it is already waiting when the delete asks
            ' for confirmation.
            Sessao.Responder(DialogResult.Yes)
            Sessao.Clica(f.CRTBAR1, "EXCLUI")
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_AREA WHERE CodArea = 'TMP'")))
            ' Row 3 reads empty after the delete, which shows the grid was reloaded with only the
            ' two remaining areas.
            Assert.Equal("", Texto(f.grCot, 3, 0))

            Sessao.Clica(f.CRTBAR1, "IMPRIME")
            Dim lImp As f77AreaImprime = Global.CadGer.My.MyProject.Forms.f77AreaImprime
            lImp.optOpc(1).Value = True
            Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
            Dim lPedido As String = Sessao.UltimoRelatorio()
            Assert.Contains("rpvclt", lPedido)
            Assert.Contains("P_EmpLotac= '1'", lPedido)
            Assert.Contains("maskImpLot= 'XX.XXX'", lPedido)
            VBLibrary.VB6Methods.Unload6(lImp)
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
        ' This count sits after Finally, so it runs only once the form has been unloaded and the
        ' whole test body has passed.
        Assert.Equal(5L, CLng(Sessao.Valor("SELECT COUNT(*) FROM AUDITORIA WHERE Texto LIKE 'Áreas da Empresa/%'")))
    End Sub

    <Fact>
    Public Sub Areas_DeleteIsRefused_WhileLotacoesAreLinked()
        ' ADM is inserted already linked to lotação '01' of company 1, which is what must block
        ' its deletion.
        Dim f As f77AreaCadastro = AbreAreas("INSERT INTO CAD_AREA VALUES ('ADM', 'Administrativa')",
                                             "INSERT INTO CAD_AREA_LOTACAO VALUES ('1', 'ADM', '01')")
        Try
            Sessao.ClicaGrade(f.grCot, 1)
            Sessao.Clica(f.CRTBAR1, "EXCLUI")
            Assert.Contains("Exclusão não permitida! O código está sendo utilizado em: Vinculação Lotações", Sessao.Mensagens)
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_AREA")))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub Areas_EmptyNameIsRefused_AndNothingWritten()
        Dim f As f77AreaCadastro = AbreAreas()
        Try
            Sessao.Clica(f.CRTBAR1, "INCLUI")
            f.txCodArea.Text = "ADM"
            f.txDenominacao.Text = "x"
            ' The name is typed and then cleared, so the field goes through a change down to
            ' empty. SALVA must then show message 14 and write no row.
            f.txDenominacao.Text = ""
            Sessao.Clica(f.CRTBAR1, "SALVA")
            Assert.Contains("Mensagem 14", Sessao.Mensagens)
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_AREA")))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

End Class
