Imports System.Windows.Forms

''' <summary>
''' Exercises the bank and agency register and its group windows by clicking toolbar buttons and
''' grid rows, then reads the tables back. AbreBancos empties the bank tables, seeds two states and
''' two edit masks, adds the agencies a test asks for, and opens the form through its menu entry.
''' Inclui fills one agency and picks its state from the list. AbreGruposDaAgencia puts a grid row
''' into edit mode and returns the group-link window through its project default instance; Posicao
''' finds a group in that window's list by ItemData. Most tests end with SemErros and with CANCELA
''' before Unload6.
''' </summary>
Public Class BancoTests

    ''' <summary>The register as its menu entry opens it, over the agencies (type 1, bank) given.</summary>
    Private Function AbreBancos(ByVal ParamArray pAgencias As String()) As f77BancoCadastro
        Sessao.AbreEmpresa()
        ' Each test starts with empty link, group and agency tables, so the exact counts asserted
        ' below hold.
        Sessao.Sql("DELETE FROM BANCO_GRUPO")
        Sessao.Sql("DELETE FROM BANCO_AGRUPAMENTO")
        Sessao.Sql("DELETE FROM BANCO_AGENCIA")
        Sessao.Sql("DELETE FROM ESTADO")
        Sessao.Sql("INSERT INTO ESTADO VALUES ('RJ', 'Rio de Janeiro'), ('SP', 'São Paulo')")
        Sessao.Sql("DELETE FROM MASCARA_EDICAO")
        ' Field 1, the bank, takes three digits. Field 2, the agency, takes four digits plus a
        ' check digit, shown as '####-#', yet is stored as the plain digits, e.g. '05678'.
        Sessao.Sql("INSERT INTO MASCARA_EDICAO (masNroCampo, masCampoDesemp, masDenominacaoCampo, masEdicao, masEdicaoFormat, masEdicaoMask) VALUES " &
                   "(1, 'global', 'Banco', 'DDD', '@@@', '###'), (2, 'global', 'Agência Bancária', 'DDDD\-D', '@@@@\-@', '####-#')")
        For Each lCod As String In pAgencias
            ' Seeded agencies are type 1 (bank), bank '001', named 'BANCO ' plus their code, with
            ' bcoHabilitado 0.
            Sessao.Sql("INSERT INTO BANCO_AGENCIA (bcoCodBancoAgencia, bcoCodBanco, bcoNomeBanco, bcoNroAgenciaDigito, bcoTipoBancoAgencia, bcoHabilitado) " &
                       "VALUES ('" & lCod & "', '001', 'BANCO " & lCod & "', '12345', 1, 0)")
        Next
        ' As the menu entry (Cadastros > Bancos) opens it.
        Dim lForm As f77BancoCadastro = Sessao.AbreMenu(Of f77BancoCadastro)("mnuCadOpc_001")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>No error message was shown on the way.</summary>
    Private Sub SemErros()
        ' Only messages beginning with "Erro" fail here; expected ones such as "Mensagem 14" pass.
        Assert.Empty(Sessao.Mensagens.Where(Function(m) m.StartsWith("Erro")))
    End Sub

    Private Sub Inclui(ByVal f As f77BancoCadastro, ByVal pCodigo As String, ByVal pNome As String, ByVal pBanco As String, ByVal pAgencia As String, ByVal pLinhaEstado As Integer)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodBcoAg.Text = pCodigo
        f.txNomeBco.Text = pNome
        f.txeCodBco.Text = pBanco
        f.txeNroAg.Text = pAgencia
        f.txNomeAg.Text = "CENTRO"
        f.txEndCidade.Text = "CAPITAL"
        ' The list row is given before cmdPList(0) is clicked, so the choice is ready when the
        ' state list opens.
        Sessao.EscolheNaLista(pLinhaEstado)
        f.cmdPList(0).PerformClick()
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Bancos_IncludeEditDeletePrint()
        Dim f As f77BancoCadastro = AbreBancos()
        Assert.True(f.Visible)

        Inclui(f, "0001", "BANCO DO BRASIL", "001", "12345", 1)
        Inclui(f, "0002", "BANCO ITAU", "341", "05678", 0)
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_AGENCIA")))
        Assert.Equal("SP", Sessao.Valor("SELECT bcoEndEstado FROM BANCO_AGENCIA WHERE bcoCodBancoAgencia = '0001'"))
        Assert.Equal("RJ", Sessao.Valor("SELECT bcoEndEstado FROM BANCO_AGENCIA WHERE bcoCodBancoAgencia = '0002'"))
        Assert.Equal("341", Sessao.Valor("SELECT bcoCodBanco FROM BANCO_AGENCIA WHERE bcoCodBancoAgencia = '0002'"))
        Assert.Equal("05678", Sessao.Valor("SELECT bcoNroAgenciaDigito FROM BANCO_AGENCIA WHERE bcoCodBancoAgencia = '0002'"))
        ' An agency included through the form is stored as type 1.
        Assert.Equal(1, CInt(Sessao.Valor("SELECT bcoTipoBancoAgencia FROM BANCO_AGENCIA WHERE bcoCodBancoAgencia = '0002'")))
        f.grGrid.Row = 2 : f.grGrid.Col = 1
        ' Column 1 joins the bank name and the agency name with a slash.
        Assert.Equal("BANCO ITAU/CENTRO", f.grGrid.Text)

        ' Edit: the record comes back on the screen, then becomes a company cash account.
        Sessao.ClicaGrade(f.grGrid, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal("BANCO ITAU", f.txNomeBco.Text)
        Assert.Equal("RJ", f.txEndEstado.Text)
        Assert.Equal("341", f.txeCodBco.Text)
        f.txNomeBco.Text = "CAIXA MATRIZ"
        f.opTpBanco(1).Value = True
        Assert.False(f.frBanco.Enabled)
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("CAIXA MATRIZ", Sessao.Valor("SELECT bcoNomeBanco FROM BANCO_AGENCIA WHERE bcoCodBancoAgencia = '0002'"))
        Assert.Equal(2, CInt(Sessao.Valor("SELECT bcoTipoBancoAgencia FROM BANCO_AGENCIA WHERE bcoCodBancoAgencia = '0002'")))
        Assert.Equal("05678", Sessao.Valor("SELECT bcoNroAgenciaDigito FROM BANCO_AGENCIA WHERE bcoCodBancoAgencia = '0002'"))

        Sessao.ClicaGrade(f.grGrid, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_AGENCIA WHERE bcoCodBancoAgencia = '0001'")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_AGENCIA")))
        f.grGrid.Row = 1 : f.grGrid.Col = 0
        Assert.Equal("0002", f.grGrid.Text)

        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpcbco", lPedido)
        ' The report request carries the name of the open company as NomEmpr.
        Assert.Contains("NomEmpr= 'Matriz Teste'", lPedido)
        SemErros()
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Bancos_EmptyNameIsRefused_AndNothingWritten()
        Dim f As f77BancoCadastro = AbreBancos()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodBcoAg.Text = "0009"
        f.txPracaAg.Text = "CENTRO"
        ' Only code and praça were filled, so the empty name brings message 14 and nothing is
        ' written.
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_AGENCIA")))
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        SemErros()
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Bancos_ExistingCodeIsRefused_AndTheRecordKept()
        Dim f As f77BancoCadastro = AbreBancos()
        Inclui(f, "0001", "BANCO DO BRASIL", "001", "12345", 1)
        ' The second include reuses code 0001. Message 15 follows, and the first record keeps its
        ' name.
        Inclui(f, "0001", "OUTRO BANCO", "237", "00001", 0)
        Assert.Contains("Mensagem 15", Sessao.Mensagens)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_AGENCIA")))
        Assert.Equal("BANCO DO BRASIL", Sessao.Valor("SELECT bcoNomeBanco FROM BANCO_AGENCIA"))
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        SemErros()
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>From the agency's screen, its "Grupos de Bancos vinculados" window.</summary>
    Private Function AbreGruposDaAgencia(ByVal f As f77BancoCadastro, ByVal pLinha As Integer) As f77VincAgenciaxGrupo
        Sessao.ClicaGrade(f.grGrid, pLinha)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.cmdGruposxAgencia.PerformClick()
        Application.DoEvents()
        ' This is the same default instance that cmdGruposxAgencia has just shown.
        Return Global.CadGer.My.MyProject.Forms.f77VincAgenciaxGrupo
    End Function

    ''' <summary>
    ''' Gives the list position, from 0, of the item whose ItemData equals the group code, or -1
    ''' when no item has it.
    ''' </summary>
    Private Function Posicao(ByVal pLista As VBLibrary.VB6CheckedListBox, ByVal pGrupo As Integer) As Integer
        For i As Integer = 0 To pLista.ListCount - 1
            If pLista.ItemData(i) = pGrupo Then Return i
        Next
        Return -1
    End Function

    <Fact>
    Public Sub GruposxAgencia_LinkTwoGroups_ThenUnlinkOne()
        Dim f As f77BancoCadastro = AbreBancos("0001", "0002")
        ' The groups are inserted after the register opened; the link window reads them when
        ' AbreGruposDaAgencia opens it.
        Sessao.Sql("INSERT INTO BANCO_AGRUPAMENTO VALUES (1, 'GRUPO SUL'), (2, 'GRUPO NORTE'), (3, 'GRUPO LESTE')")

        Dim v As f77VincAgenciaxGrupo = AbreGruposDaAgencia(f, 2)
        Assert.True(v.Visible)
        ' The caption ends with the code of grid row 2, agency 0002.
        Assert.EndsWith("0002", v.Caption)
        Assert.Equal(3, v.lstGrupo.ListCount)
        v.lstGrupo.Selected(Posicao(v.lstGrupo, 1)) = True
        v.lstGrupo.Selected(Posicao(v.lstGrupo, 3)) = True
        Sessao.Clica(v.CRTBAR1, "SALVA")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_GRUPO WHERE bcgCodBancoAgencia = '0002'")))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_GRUPO WHERE bcgCodBancoAgencia <> '0002'")))
        VBLibrary.VB6Methods.Unload6(v)

        ' Opened again, it shows the links saved; one is undone.
        v = AbreGruposDaAgencia(f, 2)
        Assert.True(v.lstGrupo.Selected(Posicao(v.lstGrupo, 1)))
        Assert.False(v.lstGrupo.Selected(Posicao(v.lstGrupo, 2)))
        Assert.True(v.lstGrupo.Selected(Posicao(v.lstGrupo, 3)))
        v.lstGrupo.Selected(Posicao(v.lstGrupo, 1)) = False
        Sessao.Clica(v.CRTBAR1, "SALVA")
        ' With group 1 unchecked, only group 3 remains linked, so the sum is 3 and the count is 1.
        Assert.Equal(3L, CLng(Sessao.Valor("SELECT SUM(bcgCodAgrup) FROM BANCO_GRUPO WHERE bcgCodBancoAgencia = '0002'")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_GRUPO")))
        VBLibrary.VB6Methods.Unload6(v)
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        SemErros()
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub GruposBancarios_CreateWithTwoAgencies_PrintAndDelete()
        Dim f As f77BancoCadastro = AbreBancos("0001", "0002", "0003")
        Dim v As f77VincAgenciaxGrupo = AbreGruposDaAgencia(f, 1)
        ' No group exists yet, so the list starts empty.
        Assert.Equal(0, v.lstGrupo.ListCount)
        v.cmdGrupo.PerformClick()
        Application.DoEvents()
        Dim g As frmCadGrupo = Global.CadGer.My.MyProject.Forms.frmCadGrupo
        Assert.True(g.Visible)

        Sessao.Clica(g.CRTBAR1, "INCLUI")
        Assert.Equal("1", g.txtCod.Text)
        g.txtDen.Text = "GRUPO SUL"
        Assert.Equal(3, g.lstBanco.ListCount)
        ' Seleciona Todos, then one left out, then Adiciona.
        g.cmdTodSel(0).PerformClick()
        Assert.Equal(3, g.lstBanco.SelCount)
        g.lstBanco.Selected(1) = False
        g.cmdInclui.PerformClick()
        Assert.Equal(2, g.lstBancoVincGrupo.ListCount)
        Assert.Equal(1, g.lstBanco.ListCount)
        Sessao.Clica(g.CRTBAR1, "SALVA")
        Assert.Equal("GRUPO SUL", Sessao.Valor("SELECT bcaDenominacao FROM BANCO_AGRUPAMENTO WHERE bcaCodAgrup = 1"))
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_GRUPO WHERE bcgCodAgrup = 1 AND bcgCodBancoAgencia IN ('0001', '0003')")))
        g.msfDados.Row = 1 : g.msfDados.Col = 1
        Assert.Equal("GRUPO SUL", g.msfDados.Text)

        ' The group picked in the list is the one printed.
        Sessao.ClicaGrade(g.msfDados, 1)
        Assert.Equal(2, g.lstBancoVincGrupo.ListCount)
        Sessao.Clica(g.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("Bcogrp_o.rpt", lPedido)
        Assert.Contains("{BANCO_AGRUPAMENTO.bcaCodAgrup} = 1", lPedido)

        ' Closing the groups window refreshes the agency's list of groups.
        VBLibrary.VB6Methods.Unload6(g)
        ' Closing the groups window refreshes the link window. It now lists the new group,
        ' checked, because agency 0001 is among its members.
        Assert.Equal(1, v.lstGrupo.ListCount)
        Assert.Equal("1 - GRUPO SUL", v.lstGrupo.List(0))
        Assert.True(v.lstGrupo.Selected(0))

        ' Deleting the group takes its links with it.
        v.cmdGrupo.PerformClick()
        g = Global.CadGer.My.MyProject.Forms.frmCadGrupo
        Sessao.ClicaGrade(g.msfDados, 1)
        ' Deleting the group also removes its BANCO_GRUPO links, so both tables end empty.
        Sessao.Clica(g.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_AGRUPAMENTO")))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM BANCO_GRUPO")))
        VBLibrary.VB6Methods.Unload6(g)
        VBLibrary.VB6Methods.Unload6(v)
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        SemErros()
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub GrupoBancario_New_ProposesTheCodeAfterTheHighest()
        Dim f As f77BancoCadastro = AbreBancos("0001")
        ' Codes 2 and 3 exist and 1 does not, which separates a highest-plus-one rule from the
        ' lowest free code.
        Sessao.Sql("INSERT INTO BANCO_AGRUPAMENTO VALUES (2, 'GRUPO NORTE'), (3, 'GRUPO LESTE')")
        Dim v As f77VincAgenciaxGrupo = AbreGruposDaAgencia(f, 1)
        v.cmdGrupo.PerformClick()
        Application.DoEvents()
        Dim g As frmCadGrupo = Global.CadGer.My.MyProject.Forms.frmCadGrupo
        Sessao.Clica(g.CRTBAR1, "INCLUI")
        Assert.Equal("4", g.txtCod.Text)
        VBLibrary.VB6Methods.Unload6(g)
        VBLibrary.VB6Methods.Unload6(v)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
