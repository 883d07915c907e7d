Imports System.Windows.Forms

Public Class BranchTests

    ''' <summary>
    ''' Resets the branch, state and street-type tables, then seeds two states and two street types;
    ''' the assertions below rely on pick-list row 0 giving PR and row 1 giving SC, and on
    ''' street-type row 0 giving AV.
    ''' </summary>
    Private Function AbreBranch() As f77CadBranch
        Sessao.AbreEmpresa()
        Sessao.Sql("DELETE FROM CAD_BRANCH") : Sessao.Sql("DELETE FROM ESTADO") : Sessao.Sql("DELETE FROM TPLOGRAD")
        Sessao.Sql("INSERT INTO ESTADO VALUES ('PR', 'Paraná'), ('SC', 'Santa Catarina')")
        Sessao.Sql("INSERT INTO TPLOGRAD VALUES ('AV', 'Avenida'), ('R', 'Rua')")
        ' As the menu entry (Cadastros > Branch, custom CST0003) opens it.
        Return Sessao.AbreMenu(Of f77CadBranch)("mnuCadOpc_045")
    End Function

    ''' <summary>
    ''' Starts an inclusion and fills code and description. pEstado is the pick-list row chosen
    ''' before the first pick button. Row 0 is chosen before the second pick button, whose value the
    ''' test reads back as street type AV. The street name is always the same. Only then does it
    ''' save.
    ''' </summary>
    Private Sub Inclui(ByVal f As f77CadBranch, ByVal pCodigo As String, ByVal pDescricao As String, ByVal pEstado As Integer)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodBranch.Text = pCodigo
        f.txDescricao.Text = pDescricao
        Sessao.EscolheNaLista(pEstado)
        f.cmdPList_001.PerformClick()
        Sessao.EscolheNaLista(0)
        f.cmdPList_004.PerformClick()
        f.txEndRua.Text = "das Flores"
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Branch_IncludeEditDeletePrint()
        Dim f As f77CadBranch = AbreBranch()
        Inclui(f, "10", "Branch Curitiba", 0)
        Inclui(f, "20", "Branch Joinville", 1)
        ' Two saves give two rows under company '000'. Branch 20 picked row 1, so its state reads
        ' SC. Branch 10 got street type AV from row 0.
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_BRANCH WHERE brhCodEmpresa = '000'")))
        Assert.Equal("SC", Sessao.Valor("SELECT brhEndEstado FROM CAD_BRANCH WHERE brhCodBranch = 20"))
        Assert.Equal("AV", Sessao.Valor("SELECT brhCodTipoLogradouro FROM CAD_BRANCH WHERE brhCodBranch = 10"))

        Sessao.ClicaGrade(f.grFilial, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txDescricao.Text = "Branch Curitiba Centro"
        f.chkHabilitado.Value = 1
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Branch Curitiba Centro", Sessao.Valor("SELECT brhDescricao FROM CAD_BRANCH WHERE brhCodBranch = 10"))
        ' Grid column 2 of row 1 shows the flag set through chkHabilitado; with the check box at
        ' 1, the grid is expected to read "Não".
        f.grFilial.Row = 1 : f.grFilial.Col = 2
        Assert.Equal("Não", f.grFilial.Text)

        Sessao.ClicaGrade(f.grFilial, 2)
        ' The Yes answer is queued before EXCLUI so that it is ready when the deletion
        ' confirmation appears.
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_BRANCH")))

        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Assert.Contains("rpbranch", Sessao.UltimoRelatorio())
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Branch_EmptyDescriptionIsRefused()
        Dim f As f77CadBranch = AbreBranch()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodBranch.Text = "30"
        f.txDescricao.Text = "B"
        ' The description is typed and then cleared, so the save meets an edited but empty field;
        ' the test expects message 14 and no row written.
        f.txDescricao.Text = ""
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_BRANCH")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
