Imports System.Windows.Forms

Public Class CentroCustoTests

    ''' <summary>Behind the gate, with the cost-centre code mask DD.DDD and no cost centres.</summary>
    Private Sub PreparaBase()
        ' Clears the links, result centres, cost centres, code structure, people and edit masks.
        ' It then installs a single mask row for field 10, so the forms read the DD.DDD code mask.
        Sessao.AbreEmpresa()
        Sessao.Sql("DELETE FROM VINC_CENTRO_RESULTADO")
        Sessao.Sql("DELETE FROM CENTRO_RESULTADO")
        Sessao.Sql("DELETE FROM CENTRO_CUSTO")
        Sessao.Sql("DELETE FROM ESTRUTURA_CCUSTO")
        Sessao.Sql("DELETE FROM PESSOA_FUNC")
        Sessao.Sql("DELETE FROM MASCARA_EDICAO")
        Sessao.Sql("INSERT INTO MASCARA_EDICAO (masNroCampo, masCampoDesemp, masDenominacaoCampo, masEdicao, masEdicaoFormat, masEdicaoMask) VALUES (10, 'global', 'Código Centro de Custo', 'DD\.DDD', '@@\.@@@', '##\.###')")
    End Sub

    Private Function AbreCentrosCusto() As f77CentroCustoCadastro
        ' The base is prepared before the form opens, so the form loads the mask and an empty
        ' list.
        PreparaBase()
        ' As the menu entry (Cadastros > Centros de Custo) opens it.
        Dim lForm As f77CentroCustoCadastro = Sessao.AbreMenu(Of f77CentroCustoCadastro)("mnuCadOpc_004")
        ' DoEvents lets the form finish loading before the test drives its toolbar.
        Application.DoEvents()
        Return lForm
    End Function

    Private Sub IncluiCCusto(ByVal f As f77CentroCustoCadastro, ByVal pCodigo As String, ByVal pNome As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodCentroCusto.Text = pCodigo
        ' The name is typed as "x" and then replaced, so the field has been edited even when pNome
        ' is empty, as in the empty-name test.
        f.txDenomCentroCusto.Text = "x"
        f.txDenomCentroCusto.Text = pNome
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub CentrosCusto_IncludeEditDeletePrint_UnderTheCodeMask()
        Dim f As f77CentroCustoCadastro = AbreCentrosCusto()
        ' Codes are stored as five digits without the dot; the grid renders them through the mask,
        ' so "01001" shows as "01.001".
        IncluiCCusto(f, "01001", "Administração")
        IncluiCCusto(f, "02001", "Produção")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CENTRO_CUSTO WHERE ccuCodEmpresa = '1'")))
        Assert.Equal("Produção", Sessao.Valor("SELECT ccuDenominacao FROM CENTRO_CUSTO WHERE ccuCodCentroCusto = '02001'"))
        ' The grid shows the codes through the mask.
        Assert.Equal("01.001", Celula(f.grCot, 1, 0))
        Assert.Equal("02.001", Celula(f.grCot, 2, 0))

        ' Row 2 holds 02001. EDITA loads the raw code without the mask and disables the code
        ' field, so only the name can change.
        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal("02001", f.txCodCentroCusto.Text)
        Assert.False(f.txCodCentroCusto.Enabled)
        f.txDenomCentroCusto.Text = "Produção Fabril"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Produção Fabril", Sessao.Valor("SELECT ccuDenominacao FROM CENTRO_CUSTO WHERE ccuCodCentroCusto = '02001'"))
        Assert.Equal("Produção Fabril", Celula(f.grCot, 2, 1))

        ' Deleting row 1 after queuing Yes removes 01001. The remaining centre moves up to row 1,
        ' still shown masked.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CENTRO_CUSTO WHERE ccuCodCentroCusto = '01001'")))
        Assert.Equal("02.001", Celula(f.grCot, 1, 0))

        ' The print request carries the mask in its print form, 'XX.XXX', and filters by company
        ' '1', under which the centres were saved.
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpccus", lPedido)
        Assert.Contains("maskImpCCu= 'XX.XXX'", lPedido)
        Assert.Contains("{CENTRO_CUSTO.ccuCodEmpresa} = '1'", lPedido)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub CentrosCusto_DeleteIsRefused_WhileAPersonUsesTheCenter()
        Dim f As f77CentroCustoCadastro = AbreCentrosCusto()
        IncluiCCusto(f, "01001", "Administração")
        ' A person row pointing at 01001 marks the centre as in use.
        Sessao.Sql("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodCentroCusto) VALUES (1, '01001')")
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        ' The refusal message mentions the collaborator, and the centre stays both in the table
        ' and in the grid.
        Assert.Contains(Sessao.Mensagens, Function(m) m.Contains("Colaborador"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CENTRO_CUSTO")))
        Assert.Equal("01.001", Celula(f.grCot, 1, 0))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub CentrosCusto_EmptyNameIsRefused_AndNothingWritten()
        Dim f As f77CentroCustoCadastro = AbreCentrosCusto()
        ' The empty name reaches SALVA through IncluiCCusto, and message 14 is expected with
        ' nothing written.
        IncluiCCusto(f, "01001", "")
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CENTRO_CUSTO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub CentrosCusto_CodeStructure_IncludeEditDelete()
        Dim f As f77CentroCustoCadastro = AbreCentrosCusto()
        ' Tab 1 is the code-structure tab. DoEvents lets the tab change settle before INCLUI, so
        ' the toolbar then works on structure levels.
        f.SSTab1.Tab = 1
        Application.DoEvents()
        ' Each array holds level number, start position, number of positions and name. Level 1
        ' takes positions 1 to 2 and level 2 takes positions 3 to 5, which together cover the five
        ' digits of DD.DDD.
        For Each lNivel In {New String() {"1", "1", "2", "Diretoria"}, New String() {"2", "3", "3", "Departamento"}}
            Sessao.Clica(f.CRTBAR1, "INCLUI")
            f.txNroParam.Text = lNivel(0)
            f.txPosInic.Text = lNivel(1)
            f.txQtdePos.Text = lNivel(2)
            f.txDenom.Text = lNivel(3)
            Sessao.Clica(f.CRTBAR1, "SALVA")
        Next
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESTRUTURA_CCUSTO")))
        ' escNroSeql 2 is the second level, saved with start position 3.
        Assert.Equal(3L, CLng(Sessao.Valor("SELECT escPosInic FROM ESTRUTURA_CCUSTO WHERE escNroSeql = 2")))
        Assert.Equal("Departamento", Celula(f.grEstrut, 2, 3))

        ' Editing row 2 loads its position count "3" before the name is changed.
        Sessao.ClicaGrade(f.grEstrut, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal("3", f.txQtdePos.Text)
        f.txDenom.Text = "Seção"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Seção", Sessao.Valor("SELECT escDenominacao FROM ESTRUTURA_CCUSTO WHERE escNroSeql = 2"))

        ' Deleting level 1 leaves the renamed level in row 1, column 3.
        Sessao.ClicaGrade(f.grEstrut, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESTRUTURA_CCUSTO")))
        Assert.Equal("Seção", Celula(f.grEstrut, 1, 3))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    Private Function AbreCentrosResultado() As f77CentroResultadoCadastro
        ' On top of the base, three cost centres are seeded under company '1'; the link screen
        ' lists them, masked.
        PreparaBase()
        Sessao.Sql("INSERT INTO CENTRO_CUSTO (ccuCodEmpresa, ccuCodCentroCusto, ccuDenominacao) VALUES ('1', '01001', 'Administração'), ('1', '02001', 'Produção'), ('1', '03001', 'Vendas')")
        ' As the menu entry (Cadastros > Centros de Resultados) opens it.
        Dim lForm As f77CentroResultadoCadastro = Sessao.AbreMenu(Of f77CentroResultadoCadastro)("mnuCadOpc_005")
        Application.DoEvents()
        Return lForm
    End Function

    Private Sub IncluiCResultado(ByVal f As f77CentroResultadoCadastro, ByVal pCodigo As String, ByVal pNome As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodCentroResultado.Text = pCodigo
        f.txDenominacao.Text = pNome
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    ''' <summary>Prints from the print screen that IMPRIME opens, with option pOpcao chosen.</summary>
    Private Function ImprimeCResultado(ByVal f As f77CentroResultadoCadastro, ByVal pOpcao As Integer) As String
        ' The print screen is found among the open forms, and Single fails the test unless exactly
        ' one is open. Its own SAI closes it before the report text is read.
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lImp As f77CentroResultadoImprime = Application.OpenForms.OfType(Of f77CentroResultadoImprime)().Single()
        lImp.optOpc(pOpcao).Value = True
        Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
        Sessao.Clica(lImp.CRTBAR1, "SAI")
        Return Sessao.UltimoRelatorio()
    End Function

    <Fact>
    Public Sub CentrosResultado_IncludeEditDeletePrint()
        Dim f As f77CentroResultadoCadastro = AbreCentrosResultado()
        ' Both result centres are saved under company '1' and appear in rows 1 and 2 in the order
        ' they were included.
        IncluiCResultado(f, "CR1", "Comercial")
        IncluiCResultado(f, "CR2", "Industrial")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CENTRO_RESULTADO WHERE crsCodEmpresa = '1'")))
        Assert.Equal("Industrial", Celula(f.grCot, 2, 1))

        ' Editing row 2 loads its name, and after SALVA the new name is read back from
        ' CENTRO_RESULTADO.
        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal("Industrial", f.txDenominacao.Text)
        f.txDenominacao.Text = "Industrial Sul"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Industrial Sul", Sessao.Valor("SELECT crsDenominacao FROM CENTRO_RESULTADO WHERE crsCodCentroResultado = 'CR2'"))

        ' After CR1 is deleted, CR2 moves up to grid row 1.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CENTRO_RESULTADO WHERE crsCodCentroResultado = 'CR1'")))
        Assert.Equal("CR2", Celula(f.grCot, 1, 0))

        ' Option 0 prints report rpcres with the company parameter '1'.
        Dim lPedido As String = ImprimeCResultado(f, 0)
        Assert.Contains("rpcres", lPedido)
        Assert.Contains("P_EmpCCusto= '1'", lPedido)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>Opens the link screen of the result centre in grid row pLinha (modal) and runs pAcao in it, then closes it.</summary>
    Private Sub Vincula(ByVal f As f77CentroResultadoCadastro, ByVal pLinha As Integer, ByVal pAcao As Action(Of f77CentroResultadoVincula))
        ' The result centre's row is selected before the link button, which opens links for the
        ' selected centre. The window is closed through its own SAI button.
        Sessao.ClicaGrade(f.grCot, pLinha)
        NaJanela(Of f77CentroResultadoVincula)(Sub() f.cmdVincCRes.PerformClick(),
                                               Sub(v)
                                                   pAcao(v)
                                                   Sessao.Clica(v.CRTBAR1, "SAI")
                                               End Sub)
    End Sub

    <Fact>
    Public Sub CentrosResultado_LinkTwoCostCenters_RemoveOne_PrintLinks()
        Dim f As f77CentroResultadoCadastro = AbreCentrosResultado()
        IncluiCResultado(f, "CR1", "Comercial")
        IncluiCResultado(f, "CR2", "Industrial")

        Vincula(f, 2, Sub(v)
                          ' Status panel 1 shows the chosen result centre's code. The cost centres
                          ' are listed masked, with row 2 being 02.001.
                          Assert.Equal("CR2", v.StatusBar1.Panels(1).Text)
                          Assert.Equal("02.001", Celula(v.grCot, 2, 0))
                          ' Clicking rows 1 and 2 ticks 01001 and 02001, giving the two links
                          ' counted after the window closes.
                          Sessao.ClicaGrade(v.grCot, 1)
                          Sessao.ClicaGrade(v.grCot, 2)
                      End Sub)
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM VINC_CENTRO_RESULTADO WHERE vccCodEmpresa = '1' AND vccCodCentroResultado = 'CR2'")))

        ' Reopened, the links show ticked; unticking one removes it at once.
        Vincula(f, 2, Sub(v)
                          ' Column 2 shows "X" for linked centres, and row 3 (03001) is unticked.
                          ' Clicking row 1 again unticks 01001.
                          Assert.Equal("X", Celula(v.grCot, 1, 2))
                          Assert.Equal("X", Celula(v.grCot, 2, 2))
                          Assert.Equal("", Celula(v.grCot, 3, 2))
                          Sessao.ClicaGrade(v.grCot, 1)
                      End Sub)
        ' string_agg joins the remaining link codes with commas, and a single "02001" means one
        ' link is left.
        Assert.Equal("02001", Sessao.Valor("SELECT string_agg(vccCodCentroCusto, ',') FROM VINC_CENTRO_RESULTADO WHERE vccCodCentroResultado = 'CR2'"))

        ' A result centre with links can't be deleted.
        Sessao.ClicaGrade(f.grCot, 2)
        ' CR2 still has a link, so deleting it is refused with a message about the link, and both
        ' centres remain.
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Contains(Sessao.Mensagens, Function(m) m.Contains("Vinculação"))
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CENTRO_RESULTADO")))

        ' Option 1 prints report rpcrcc, filtered by a company list that holds '1' and an empty
        ' code.
        Dim lPedido As String = ImprimeCResultado(f, 1)
        Assert.Contains("rpcrcc", lPedido)
        Assert.Contains("{CENTRO_CUSTO.ccuCodEmpresa} in ['1','']", lPedido)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
