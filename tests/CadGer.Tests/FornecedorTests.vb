Imports System.Windows.Forms

Public Class FornecedorTests

    ''' <summary>
    ''' Opens company 1, empties the supplier table and the tables tied to it, and seeds the lookups
    ''' that the edit window picks from. It then opens the list form through its menu entry and
    ''' returns it ready for use.
    ''' </summary>
    Private Function AbreFornecedores() As f77FornecedorCadastro
        Sessao.AbreEmpresa()
        For Each lTabela As String In {"PRESTADOR_BENEFICIO", "PRESTADOR_VINC_BNF_GRP_RUB", "PRESTADOR_LINHA_DEPARA", "PRESTADOR_VINC_LOCAL",
                                       "PRESTADOR_VINC_LOCAL_CAD_EFL", "PRESTADOR_VINC_LOCAL_EFL", "BENEFICIO", "LINHA", "TPFORNEC", "ESTADO", "MASCARA_EDICAO"}
            Sessao.Sql("DELETE FROM " & lTabela)
        Next
        ' The test picks these by list row: its asserts expect state row 0 to give RJ, state row 1
        ' SP, type row 0 ALIM and type row 1 TRANSP.
        Sessao.Sql("INSERT INTO ESTADO VALUES ('RJ', 'Rio de Janeiro'), ('SP', 'São Paulo')")
        Sessao.Sql("INSERT INTO TPFORNEC VALUES ('ALIM', 'Alimentação'), ('TRANSP', 'Transporte')")
        ' Edit masks for field numbers 4 to 8, reseeded after the delete so that only these exist.
        Sessao.Sql("INSERT INTO MASCARA_EDICAO (masNroCampo, masCampoDesemp, masEdicaoMask) VALUES " &
                   "(4, 'global', '##.###.###/####-##'), (5, 'global', '##.###.#####/##'), (6, 'global', '###.###.###-##'), " &
                   "(7, 'global', '###.###.###.###'), (8, 'global', '#########')")
        ' As the menu entry (Cadastros > Fornecedores) opens it.
        Dim lForm As f77FornecedorCadastro = Sessao.AbreMenu(Of f77FornecedorCadastro)("mnuCadOpc_007")
        ' DoEvents runs the pending window messages, so the form's load work is done before the
        ' caller uses it.
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>Clicks the toolbar button that opens the modal supplier window, and works in that window
    ''' (pAcao) while it is open; the click returns once the window has closed.</summary>
    Private Sub ClicaNaEdicao(ByVal f As f77FornecedorCadastro, ByVal pChave As String, ByVal pAcao As Action(Of f77FornecedorEdita))
        NaJanela(Of f77FornecedorEdita)(Sub() Sessao.Clica(f.CRTBAR1, pChave),
                                        Sub(e)
                                            ' If the work inside the window fails, the window is
                                            ' closed before the exception goes on. A No is queued
                                            ' for any question on leaving, as the
                                            ' leave-without-saving path below also answers, and
                                            ' then the window is unloaded. Without this the modal
                                            ' window would stay open and the click that opened it
                                            ' would not return. Throw rethrows the original
                                            ' exception, so the test reports the real failure.
                                            Try
                                                pAcao(e)
                                            Catch
                                                Sessao.Responder(DialogResult.No)
                                                VBLibrary.VB6Methods.Unload6(e)
                                                Throw
                                            End Try
                                        End Sub)
    End Sub

    ''' <summary>A click on a supplier of the tree, by code.</summary>
    Private Sub ClicaNo(ByVal f As f77FornecedorCadastro, ByVal pCodigo As String)
        ' Tree node keys are "P" plus the supplier code, e.g. "PF002"; EnsureVisible expands and
        ' scrolls to the node before it is clicked.
        f.TVPrest.Nodes("P" & pCodigo).EnsureVisible()
        Sessao.ClicaNo(f.TVPrest, "P" & pCodigo)
    End Sub

    Private Function Fornecedores(ByVal f As f77FornecedorCadastro) As String
        ' Joins the text of the nodes directly under "Root", in tree order, e.g. "F001-<name> |
        ' F002-<name>"; a disabled supplier's text ends in " - (Fornecedor Desabilitado)".
        Return String.Join(" | ", f.TVPrest.Nodes("Root").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
    End Function

    Private Sub SemErros()
        ' Fails the test if any message recorded so far begins with "Erro", so an error reported
        ' by the form is caught even when the data checks pass.
        Assert.Empty(Sessao.Mensagens.Where(Function(m) m.StartsWith("Erro")))
    End Sub

    <Fact>
    Public Sub Fornecedores_IncludeEditDeletePrint()
        Dim f As f77FornecedorCadastro = AbreFornecedores()
        Assert.True(f.Visible)

        ' A company (CNPJ) that provides meals, in São Paulo.
        ClicaNaEdicao(f, "INCLUI", Sub(e)
                                       ' Code, name and company document, then supplier type row 0
                                       ' through cmdPlist(1); on the address tab, the city and
                                       ' then state row 1 through cmdPlist(0).
                                       e.txCodFornec.Text = "F001"
                                       e.txRazaoSocial.Text = "RESTAURANTE BOM PRATO LTDA"
                                       e.txeCGC.Text = "11222333000181"
                                       ' The type pick is queued before the click that opens the
                                       ' list.
                                       Sessao.EscolheNaLista(0)
                                       e.cmdPlist(1).PerformClick()
                                       e.SSTab1.Tab = 1
                                       e.txEndCidade.Text = "SAO PAULO"
                                       Sessao.EscolheNaLista(1)
                                       e.cmdPlist(0).PerformClick()
                                       Sessao.Clica(e.CRTBAR1, "SALVA")
                                   End Sub)
        ' A person (CPF) who drives the transport, in Rio.
        ClicaNaEdicao(f, "INCLUI", Sub(e)
                                       e.txCodFornec.Text = "F002"
                                       e.txRazaoSocial.Text = "JOSE DA SILVA"
                                       ' Option 2 switches the supplier to the kind with a CPF.
                                       ' The stored prsTipoEmpresa becomes 3, while the first
                                       ' supplier, left on the default option, stores 1.
                                       e.opTpEmp(2).Value = True
                                       e.txeCPF.Text = "12345678909"
                                       Sessao.EscolheNaLista(1)
                                       e.cmdPlist(1).PerformClick()
                                       e.SSTab1.Tab = 1
                                       Sessao.EscolheNaLista(0)
                                       e.cmdPlist(0).PerformClick()
                                       Sessao.Clica(e.CRTBAR1, "SALVA")
                                   End Sub)
        ' Both rows belong to company 1, the one AbreEmpresa opens.
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PRESTADOR_BENEFICIO WHERE prsCodEmpresa = '1'")))
        Assert.Equal(1, CInt(Sessao.Valor("SELECT prsTipoEmpresa FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F001'")))
        Assert.Equal("11222333000181", Sessao.Valor("SELECT prsCGCCompleto FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F001'"))
        Assert.Equal("ALIM", Sessao.Valor("SELECT prsTipoFornecedor FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F001'"))
        Assert.Equal("SP", Sessao.Valor("SELECT prsEndEstado FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F001'"))
        Assert.Equal(3, CInt(Sessao.Valor("SELECT prsTipoEmpresa FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F002'")))
        Assert.Equal("12345678909", Sessao.Valor("SELECT prsCPFNumeroDigito FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F002'"))
        Assert.Equal("TRANSP", Sessao.Valor("SELECT prsTipoFornecedor FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F002'"))
        Assert.Equal("RJ", Sessao.Valor("SELECT prsEndEstado FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F002'"))
        Assert.Equal("F001-RESTAURANTE BOM PRATO LTDA | F002-JOSE DA SILVA", Fornecedores(f))

        ' Edit: the stored supplier comes back on the screen; its name changes, and it is disabled.
        ClicaNo(f, "F002")
        ' The values seen in the window are kept in locals because the window is already closed
        ' when ClicaNaEdicao returns, and the asserts run after that.
        Dim lNomeVisto As String = "", lCpfVisto As String = "", lTipoVisto As String = ""
        ClicaNaEdicao(f, "EDITA", Sub(e)
                                      lNomeVisto = e.txRazaoSocial.Text
                                      lCpfVisto = e.txeCPF.Text
                                      ' The label shows the type's name, Transporte, for the
                                      ' stored code TRANSP.
                                      lTipoVisto = e.lblTipoFornecedorDenominacao.Caption
                                      e.txRazaoSocial.Text = "JOSE DA SILVA TRANSPORTES"
                                      ' Checking chkHabilitado stores prsHabilitado 1, and the
                                      ' tree then marks the supplier as disabled, as the asserts
                                      ' below show.
                                      e.chkHabilitado.Value = 1
                                      Sessao.Clica(e.CRTBAR1, "SALVA")
                                  End Sub)
        Assert.Equal("JOSE DA SILVA", lNomeVisto)
        Assert.Equal("12345678909", lCpfVisto)
        Assert.Equal("Transporte", lTipoVisto)
        Assert.Equal("JOSE DA SILVA TRANSPORTES", Sessao.Valor("SELECT prsRazaoSocial FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F002'"))
        Assert.Equal(1, CInt(Sessao.Valor("SELECT prsHabilitado FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F002'")))
        Assert.Equal("F001-RESTAURANTE BOM PRATO LTDA | F002-JOSE DA SILVA TRANSPORTES - (Fornecedor Desabilitado)", Fornecedores(f))

        ClicaNo(f, "F001")
        ' Yes is queued first to answer the delete's confirmation.
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F001'")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PRESTADOR_BENEFICIO")))
        Assert.Equal("F002-JOSE DA SILVA TRANSPORTES - (Fornecedor Desabilitado)", Fornecedores(f))

        ' Print the supplier picked in the list.
        ClicaNo(f, "F002")
        ' With a supplier picked in the tree, the print window enables option 1, which restricts
        ' the report to that supplier.
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        ' The print window is reached through its default form instance in My.Forms, since the
        ' click does not return it.
        Dim p As f77FornecedorImprime = Global.CadGer.My.MyProject.Forms.f77FornecedorImprime
        Assert.True(p.Visible)
        Assert.True(p.optOpc(1).Enabled)
        p.optOpc(1).Value = True
        Sessao.Clica(p.CRTBAR1, "IMPRIME")
        ' UltimoRelatorio gives the last report request as text. The asserts check the report
        ' name, the selection formula on company and supplier codes, and the company name passed
        ' as NomEmpr.
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpcfor", lPedido)
        Assert.Contains("{PRESTADOR_BENEFICIO.prsCodEmpresa} = '1' AND {PRESTADOR_BENEFICIO.prsCodPrestador} = 'F002'", lPedido)
        Assert.Contains("NomEmpr= 'Matriz Teste'", lPedido)
        ' The general listing drops the supplier filter.
        p.optOpc(0).Value = True
        Sessao.Clica(p.CRTBAR1, "IMPRIME")
        lPedido = Sessao.UltimoRelatorio()
        ' Option 0 keeps only the company filter.
        Assert.Contains("{PRESTADOR_BENEFICIO.prsCodEmpresa} = '1'", lPedido)
        Assert.DoesNotContain("prsCodPrestador", lPedido)
        Sessao.Clica(p.CRTBAR1, "SAI")

        SemErros()
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Fornecedores_DeleteRefusedWhileABenefitUsesIt()
        Dim f As f77FornecedorCadastro = AbreFornecedores()
        ' These rows are inserted after the form has opened, so SAI closes it and its default
        ' instance is shown again to reload the tree with F001.
        Sessao.Sql("INSERT INTO PRESTADOR_BENEFICIO (prsCodEmpresa, prsCodPrestador, prsRazaoSocial, prsTipoEmpresa, prsHabilitado) VALUES ('1', 'F001', 'RESTAURANTE BOM PRATO LTDA', 1, 0)")
        ' A benefit of company 1 that points at F001, which blocks the deletion.
        Sessao.Sql("INSERT INTO BENEFICIO (bnfCodEmpresa, bnfCodPrestador) VALUES ('1', 'F001')")
        Sessao.Clica(f.CRTBAR1, "SAI")
        f = Global.CadGer.My.MyProject.Forms.f77FornecedorCadastro
        f.Show()
        Application.DoEvents()

        ClicaNo(f, "F001")
        ' No answer is queued: the delete is expected to stop at a refusal that names the
        ' benefits, leaving F001 in place.
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Contains(Sessao.Mensagens, Function(m) m.Contains("Exclusão não permitida") AndAlso m.Contains("Benefícios"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PRESTADOR_BENEFICIO WHERE prsCodPrestador = 'F001'")))
        SemErros()
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Fornecedores_EmptyNameIsRefused_AndNothingWritten()
        Dim f As f77FornecedorCadastro = AbreFornecedores()
        ClicaNaEdicao(f, "INCLUI", Sub(e)
                                       ' Only the code and trade name are filled, with no
                                       ' corporate name.
                                       e.txCodFornec.Text = "F009"
                                       e.txNomeFantasia.Text = "SEM RAZAO"
                                       Sessao.Clica(e.CRTBAR1, "SALVA")
                                       ' A refused save leaves the window open.
                                       Assert.True(e.Visible)
                                       ' Leaving without saving.
                                       Sessao.Responder(DialogResult.No)
                                       Sessao.Clica(e.CRTBAR1, "SAI")
                                   End Sub)
        ' The refusal message is recorded during the save inside the window, and it is checked
        ' after the window closes.
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PRESTADOR_BENEFICIO")))
        SemErros()
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
