Imports System.Windows.Forms

''' <summary>
''' Each test rebuilds its data through AbreMunicipios, drives the form only through its toolbar,
''' grid and fields, and checks the outcome both in CAD_MUNICIPIO and in what the grid shows.
''' </summary>
Public Class MunicipioTests

    ''' <summary>
    ''' Municipalities and states are cleared first, so the state pick list holds exactly RJ and SP;
    ''' the tests rely on that order, where row 0 gives RJ and row 1 gives SP.
    ''' </summary>
    Private Function AbreMunicipios() As f77CadMunicipio
        Sessao.AbreEmpresa()
        Sessao.Sql("DELETE FROM CAD_MUNICIPIO")
        Sessao.Sql("DELETE FROM ESTADO")
        Sessao.Sql("INSERT INTO ESTADO VALUES ('RJ', 'Rio de Janeiro'), ('SP', 'São Paulo')")
        Sessao.Sql("DELETE FROM MASCARA_EDICAO")
        ' The mask row is in place before the form opens, and the IBGE codes typed later have
        ' seven digits, the length of each mask string here.
        Sessao.Sql("INSERT INTO MASCARA_EDICAO (masNroCampo, masCampoDesemp, masDenominacaoCampo, masEdicao, masEdicaoFormat, masEdicaoMask) VALUES (12, 'global', 'Cód. Município (IBGE)', 'DDDDDDD', '@@@@@@@', '#######')")
        ' As the menu entry (Cadastros > Municípios) opens it.
        Dim lForm As f77CadMunicipio = Sessao.AbreMenu(Of f77CadMunicipio)("mnuCadOpc_025")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>
    ''' pLinhaEstado is the zero-based row of the state list; it is queued with EscolheNaLista
    ''' before cmdPlist is clicked, so the pick is ready when that click runs.
    ''' </summary>
    Private Sub Inclui(ByVal f As f77CadMunicipio, ByVal pNome As String, ByVal pLinhaEstado As Integer, ByVal pIBGE As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txDenominacao.Text = pNome
        Sessao.EscolheNaLista(pLinhaEstado)
        f.cmdPlist.PerformClick()
        f.txeCodMunIBGE.Text = pIBGE
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Municipios_IncludeEditDeletePrint()
        Dim f As f77CadMunicipio = AbreMunicipios()
        Assert.True(f.Visible)

        Inclui(f, "Niterói", 0, "3303302")
        Inclui(f, "Campinas", 1, "3509502")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_MUNICIPIO")))
        Assert.Equal("SP", Sessao.Valor("SELECT Estado FROM CAD_MUNICIPIO WHERE Denominacao = 'Campinas'"))
        Assert.Equal("3509502", Sessao.Valor("SELECT CodMunIBGE FROM CAD_MUNICIPIO WHERE Denominacao = 'Campinas'"))
        ' The grid lists them by state, then name.
        f.grGrid.Row = 2 : f.grGrid.Col = 1
        ' Row 2 holds Campinas because RJ sorts before SP, so the RJ record sits in row 1.
        Assert.Equal("Campinas", f.grGrid.Text)

        Sessao.ClicaGrade(f.grGrid, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txDenominacao.Text = "Campinas Nova"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Campinas Nova", Sessao.Valor("SELECT Denominacao FROM CAD_MUNICIPIO WHERE Estado = 'SP'"))

        ' Row 1 is the RJ record; the Yes answer is queued before EXCLUI so the delete's
        ' confirmation is accepted.
        Sessao.ClicaGrade(f.grGrid, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_MUNICIPIO")))
        f.grGrid.Row = 1 : f.grGrid.Col = 1
        ' With the RJ record gone, the renamed SP record moves up to row 1.
        Assert.Equal("Campinas Nova", f.grGrid.Text)

        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpcmun", lPedido)
        Assert.Contains("NomEmpr= 'Matriz Teste'", lPedido)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Municipios_EmptyNameIsRefused_AndNothingWritten()
        Dim f As f77CadMunicipio = AbreMunicipios()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        ' Only the state is filled; the empty name must stop the save with a message and leave the
        ' table empty.
        f.txEstado.Text = "SP"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Falta nome do município!", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_MUNICIPIO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
