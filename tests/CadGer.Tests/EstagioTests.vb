Imports System.Windows.Forms

Public Class EstagioTests

    ''' <summary>
    ''' Resets the tables the two forms read and write, so each test starts from the same state:
    ''' institutions, agents and the employee rows that can point at an institution, then the lookup
    ''' tables used by the edit tab.
    ''' </summary>
    Private Sub Prepara()
        Sessao.AbreEmpresa()
        Sessao.Sql("DELETE FROM ESO_INST_ENSINO") : Sessao.Sql("DELETE FROM ESO_AGENTE_INTEGRACAO") : Sessao.Sql("DELETE FROM PESSOA_FIS_FUNC")
        Sessao.Sql("DELETE FROM ESTADO") : Sessao.Sql("DELETE FROM TPLOGRAD") : Sessao.Sql("DELETE FROM MASCARA_EDICAO")
        ' The pick lists index these rows from 0; the asserts below expect state row 0 to give MG,
        ' state row 1 SP and street-type row 1 R.
        Sessao.Sql("INSERT INTO ESTADO VALUES ('MG', 'Minas Gerais'), ('SP', 'São Paulo')")
        Sessao.Sql("INSERT INTO TPLOGRAD VALUES ('AV', 'Avenida'), ('R', 'Rua')")
        ' Edit-mask rows for field numbers 4 and 12, reseeded after the delete above so the table
        ' holds only these two.
        Sessao.Sql("INSERT INTO MASCARA_EDICAO (masNroCampo, masCampoDesemp, masEdicaoFormat, masEdicaoMask) VALUES (4, 'global', '@@@@@@@@@@@@@@', '##############'), (12, 'global', '@@@@@@@', '#######')")
    End Sub

    ' Fills the edit tab as a user types, picking the state (button 1) and the street type (button 2).
    Private Sub Preenche(ByVal f As Object, ByVal pCodigo As String, ByVal pNome As String, ByVal pEstado As Integer, ByVal pTipo As Integer)
        ' f is taken as Object, so these member calls are late-bound; the helper serves both the
        ' institution form and the agent form, and each must expose controls with these same
        ' names.
        f.txCodInst.Text = pCodigo
        f.txNomeInst.Text = pNome
        ' The row is queued before the click because the list opens, and must be answered, inside
        ' PerformClick.
        Sessao.EscolheNaLista(pEstado)
        f.cmdPList_001.PerformClick()
        Sessao.EscolheNaLista(pTipo)
        f.cmdPList_002.PerformClick()
        f.txEndRua.Text = "Central"
        f.txEndNumero.Text = "100"
    End Sub

    <Fact>
    Public Sub InstituicoesDeEnsino_IncludeEditDelete()
        Prepara()
        ' As Estágio > Instituição de Ensino opens it.
        Dim f As f77InstEnsino = Sessao.AbreMenu(Of f77InstEnsino)("mnuCadOpcEstagio_000")
        ' Each inclusion is INCLUI, the fields, then SALVA. IE1 takes state row 1 and street type
        ' row 0, and IE2 the reverse, which the two asserts below read back as SP and R.
        Sessao.Clica(f.CRTBAR1, "INCLUI") : Preenche(f, "IE1", "Escola Técnica", 1, 0) : Sessao.Clica(f.CRTBAR1, "SALVA")
        Sessao.Clica(f.CRTBAR1, "INCLUI") : Preenche(f, "IE2", "Faculdade Central", 0, 1) : Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("SP", Sessao.Valor("SELECT UF FROM ESO_INST_ENSINO WHERE Codigo = 'IE1'"))
        Assert.Equal("R", Sessao.Valor("SELECT TpLogradouro FROM ESO_INST_ENSINO WHERE Codigo = 'IE2'"))

        ' Row 1 is IE1, as the assert after the save confirms by reading the new name under that
        ' code.
        Sessao.ClicaGrade(f.grGrid, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txNomeInst.Text = "Escola Técnica Estadual"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Escola Técnica Estadual", Sessao.Valor("SELECT Nome FROM ESO_INST_ENSINO WHERE Codigo = 'IE1'"))

        Sessao.ClicaGrade(f.grGrid, 2)
        ' The Yes is queued before EXCLUI so that the confirmation the delete asks for is
        ' answered.
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESO_INST_ENSINO")))
        ' Reads the remaining first row straight from the grid, which shows that the grid was
        ' reloaded with the edited name.
        f.grGrid.Row = 1 : f.grGrid.Col = 1
        Assert.Equal("Escola Técnica Estadual", f.grGrid.Text)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub InstituicaoEmUso_NaoExclui_ENomeVazioRecusado()
        Prepara()
        ' IE1 is referenced by employee 10 through pffESESCodInstEnsino, and that reference is
        ' what gets its deletion refused.
        Sessao.Sql("INSERT INTO ESO_INST_ENSINO (Codigo, Nome) VALUES ('IE1', 'Escola Técnica')")
        Sessao.Sql("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffESESCodInstEnsino) VALUES (10, 'IE1')")
        Dim f As f77InstEnsino = Sessao.AbreMenu(Of f77InstEnsino)("mnuCadOpcEstagio_000")
        Sessao.ClicaGrade(f.grGrid, 1)
        ' No answer is queued here: the test expects the refusal message and the row still in the
        ' table.
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith("Exclusão não permitida!"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESO_INST_ENSINO")))

        ' An inclusion with a code but no name: the save is refused with Mensagem 14, and the
        ' count stays at the one seeded row.
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodInst.Text = "IE9"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESO_INST_ENSINO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub AgentesDeIntegracao_IncludeEditDelete()
        Prepara()
        ' As Estágio > Agente de Integração opens it.
        Dim f As f77AgenteIntegracao = Sessao.AbreMenu(Of f77AgenteIntegracao)("mnuCadOpcEstagio_001")
        ' AG1 takes row 0 of both lists, checked below as state MG; AG2 takes row 1 of both.
        Sessao.Clica(f.CRTBAR1, "INCLUI") : Preenche(f, "AG1", "Agência de Estágios", 0, 0) : Sessao.Clica(f.CRTBAR1, "SALVA")
        Sessao.Clica(f.CRTBAR1, "INCLUI") : Preenche(f, "AG2", "Centro de Integração", 1, 1) : Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESO_AGENTE_INTEGRACAO")))
        Assert.Equal("MG", Sessao.Valor("SELECT UF FROM ESO_AGENTE_INTEGRACAO WHERE Codigo = 'AG1'"))

        ' Row 2 is AG2, whose name the assert after the save reads back. Row 1, AG1, is then
        ' deleted, which leaves AG2 as the only code.
        Sessao.ClicaGrade(f.grGrid, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txNomeInst.Text = "Centro de Integração Escola"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Centro de Integração Escola", Sessao.Valor("SELECT Nome FROM ESO_AGENTE_INTEGRACAO WHERE Codigo = 'AG2'"))

        Sessao.ClicaGrade(f.grGrid, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal("AG2", Sessao.Valor("SELECT Codigo FROM ESO_AGENTE_INTEGRACAO"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
