Imports System.Windows.Forms

''' <summary>Cadastros > Projetos, Atividades dos Projetos and Times dos Projetos (menu entries 13, 14, 15).</summary>
Public Class ProjetoTests
    Implements IDisposable

    ' Option 13 of module 6 is the project apportionment type: 1 shows entries 14 and 15, enables the
    ' project import and makes the project's delete check read PROJETO_PESSOA_ATIV.
    Private Sub AbreComRateio()
        ' Conecta runs first so there is a database connection for the option SQL below.
        ' AbreEmpresa then reloads the main window, so that window starts with the option row
        ' already in place.
        Sessao.Conecta()
        ' Deleting before inserting leaves exactly one row for module 6 option 13, whatever an
        ' earlier test left behind.
        Sessao.Sql("DELETE FROM OPCAO_MODULO WHERE NroModulo = 6 AND NroOpcao = 13")
        Sessao.Sql("INSERT INTO OPCAO_MODULO (NroModulo, NroOpcao, Valor) VALUES (6, 13, '1')")
        Sessao.AbreEmpresa()
        ' The tables are emptied after the main window is open, so each test starts from a clean
        ' state. AUDITORIA is cleared so the audit count later covers only this test's actions,
        ' and PROJETO_PESSOA_ATIV and PESSOA_FUNC are cleared so the delete checks see only the
        ' rows the tests insert.
        For Each lTabela As String In {"AUDITORIA", "PROJETO", "PROJETO_ATIVIDADE", "PROJETO_TIME", "PROJETO_PESSOA", "PROJETO_PESSOA_ATIV", "PROJETO_PESSOA_ATIV_LOTAC", "PESSOA_FUNC"}
            Sessao.Sql("DELETE FROM " & lTabela)
        Next
    End Sub

    ''' <summary>
    ''' xUnit disposes the class instance after each test. Removing the option row here keeps other
    ''' test classes from running with apportionment type 1.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Sessao.Sql("DELETE FROM OPCAO_MODULO WHERE NroModulo = 6 AND NroOpcao = 13")
    End Sub

    ''' <summary>
    ''' AbreComRateio must run before the menu click, because the option decides whether the project
    ''' screen enables the import.
    ''' </summary>
    Private Function AbreProjetos() As f77CadProjeto
        AbreComRateio()
        ' As the menu entry (Cadastros > Projetos) opens it.
        Dim lForm As f77CadProjeto = Sessao.AbreMenu(Of f77CadProjeto)("mnuCadOpc_013")
        ' DoEvents lets the form's pending load work finish before the test touches its controls.
        Application.DoEvents()
        Return lForm
    End Function

    Private Sub IncluiProjeto(ByVal f As f77CadProjeto, ByVal pCodigo As String, ByVal pNome As String)
        ' Clica ignores a disabled button, so if INCLUI were off the fields would still be filled
        ' but nothing would be saved. Callers check the database to catch that.
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodProjeto.Text = pCodigo
        f.txDenominacao.Text = pNome
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    Private Function Arquivo(ParamArray pLinhas As String()) As String
        ' The GUID in "N" format gives each call its own file name in the temp folder.
        ' WriteAllLines writes one line per argument, with accented names kept intact in its
        ' default UTF-8 encoding.
        Dim lCaminho As String = IO.Path.Combine(IO.Path.GetTempPath(), "cadger_proj_" & Guid.NewGuid().ToString("N") & ".txt")
        IO.File.WriteAllLines(lCaminho, pLinhas)
        Return lCaminho
    End Function

    <Fact>
    Public Sub Projetos_IncludeEditDelete_DeleteRefusedWhileAPersonUsesIt()
        Dim f As f77CadProjeto = AbreProjetos()
        Assert.True(f.Visible)
        ' The import frame is enabled only because option 13 was set to 1 in AbreComRateio.
        Assert.True(f.frImportacao.Enabled)

        IncluiProjeto(f, "P01", "Obra Norte")
        IncluiProjeto(f, "P02", "Obra Sul")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PROJETO")))
        Assert.Equal("Obra Sul", Sessao.Valor("SELECT prjDenominacao FROM PROJETO WHERE prjCodProjeto = 'P02'"))
        ' Row 0 of the grid is its header, so P02, the second project included, sits in row 2.
        Assert.Equal("P02", Celula(f.grCot, 2, 0))
        ' prjHabilitado is 0 for a new project and the grid shows "Sim". After the disabled box is
        ' ticked the column becomes 1 and the grid shows "Não", so the column holds 0 for enabled.
        Assert.Equal("Sim", Celula(f.grCot, 2, 2))

        ' Edit: the name, and the project disabled.
        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal("Obra Sul", f.txDenominacao.Text)
        ' In edit mode the code field is locked, so only the name and the flag can change. The key
        ' stays fixed.
        Assert.False(f.txCodProjeto.Enabled)
        f.txDenominacao.Text = "Obra Sul Nova"
        f.chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Obra Sul Nova", Sessao.Valor("SELECT prjDenominacao FROM PROJETO WHERE prjCodProjeto = 'P02'"))
        Assert.Equal(1, CInt(Sessao.Valor("SELECT prjHabilitado FROM PROJETO WHERE prjCodProjeto = 'P02'")))
        Assert.Equal("Obra Sul Nova", Celula(f.grCot, 2, 1))
        Assert.Equal("Não", Celula(f.grCot, 2, 2))

        ' A person apportioned to P01 keeps it.
        Sessao.Sql("INSERT INTO PROJETO_PESSOA_ATIV (pjpCodPessoa, pjpCodProjeto) VALUES (101, 'P01')")
        ' P01 now has a row in PROJETO_PESSOA_ATIV, which is the table option 13 makes the delete
        ' check read. The delete is expected to stop with a message and leave both projects.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith("Exclusão não permitida!"))
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PROJETO")))

        Sessao.ClicaGrade(f.grCot, 2)
        ' The Yes is queued for the delete confirmation. Answers beyond the queue would also be
        ' Yes, but the explicit answer keeps the order clear.
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PROJETO")))
        Assert.Equal("P01", Celula(f.grCot, 1, 0))
        ' After the delete the grid still has a row 2, and its code cell reads empty.
        Assert.Equal("", Celula(f.grCot, 2, 0))
        ' P02 went through an include, an edit and a delete in this test, and three audit rows
        ' starting with "Cad. Projetos/" and ending in P02 are expected.
        Assert.Equal(3L, CLng(Sessao.Valor("SELECT COUNT(*) FROM AUDITORIA WHERE Texto LIKE 'Cad. Projetos/%' AND Texto LIKE '%P02'")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Projetos_EmptyNameIsRefused_AndNothingWritten()
        Dim f As f77CadProjeto = AbreProjetos()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodProjeto.Text = "P09"
        ' The name first holds "X" and then only spaces. The refusal shows that a spaces-only name
        ' is treated as empty even after the field was edited.
        f.txDenominacao.Text = "X"
        f.txDenominacao.Text = "  "
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PROJETO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Projetos_ImportFromTextFile()
        Dim f As f77CadProjeto = AbreProjetos()
        ' P11 exists before the import, so its line in the file updates it rather than adding a
        ' second row. Its flag 1 is then stored in prjHabilitado.
        IncluiProjeto(f, "P11", "Nome antigo")
        ' Two lines code;name;flag, one in the fixed columns (code 1-17, name 18-87, flag 88).
        f.TxCaminho.Text = Arquivo("P10;Projeto Dez;0",
                                   "P11;Projeto Onze;1",
                                   "P12".PadRight(17) & "Projeto Doze - Ação".PadRight(70) & "0")
        f.CmdImporta.PerformClick()
        Application.DoEvents()

        ' Three rows result, P10, P11 and P12: P11 is updated in place, not duplicated.
        Assert.Equal(3L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PROJETO")))
        Assert.Equal("Projeto Onze", Sessao.Valor("SELECT prjDenominacao FROM PROJETO WHERE prjCodProjeto = 'P11'"))
        Assert.Equal(1, CInt(Sessao.Valor("SELECT prjHabilitado FROM PROJETO WHERE prjCodProjeto = 'P11'")))
        Assert.Equal("Projeto Doze - Ação", Sessao.Valor("SELECT prjDenominacao FROM PROJETO WHERE prjCodProjeto = 'P12'"))
        ' The import summary is the last message box shown, so it is read with Last().
        Dim lResumo As String = Sessao.Mensagens.Last()
        Assert.Contains("Projeto importado : P10", lResumo)
        Assert.Contains("Projeto Atualizado : P11", lResumo)
        Assert.Contains("Projeto importado : P12", lResumo)
        ' P11 was included first, yet P12 lands in row 3 after P10 and P11, so the grid is rebuilt
        ' in code order.
        Assert.Equal("P12", Celula(f.grCot, 3, 0))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Projetos_ImportStopsAtAMalformedLine_KeepingTheLinesBefore()
        Dim f As f77CadProjeto = AbreProjetos()
        ' The flag "S" on the second line is not a number. The import is expected to stop there:
        ' P20 stays written and P22 is never reached.
        f.TxCaminho.Text = Arquivo("P20;Projeto Vinte;0", "P21;Projeto Errado;S", "P22;Projeto Vinte e Dois;0")
        f.CmdImporta.PerformClick()
        Application.DoEvents()

        Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith("Erro 13"))
        ' With only P20 in the table, string_agg returns the single code with no separator.
        Assert.Equal("P20", Sessao.Valor("SELECT string_agg(prjCodProjeto, ',') FROM PROJETO"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    Private Function AbreAtividades() As f77CadProjetoAtiv
        AbreComRateio()
        ' Both projects are inserted with prjHabilitado 0, the enabled value, after AbreComRateio
        ' has emptied PROJETO.
        Sessao.Sql("INSERT INTO PROJETO (prjCodProjeto, prjDenominacao, prjHabilitado) VALUES ('P01', 'Obra Norte', 0), ('P02', 'Obra Sul', 0)")
        ' As the menu entry (Cadastros > Atividades dos Projetos) opens it.
        Dim lForm As f77CadProjetoAtiv = Sessao.AbreMenu(Of f77CadProjetoAtiv)("mnuCadOpc_014")
        Application.DoEvents()
        ' The project picked from the list: the first, P01.
        Sessao.EscolheNaLista(0)
        ' EscolheNaLista must register its one-shot handler before this click opens the pick list.
        ' Row 0 of the list is P01.
        lForm.cmdPLst.PerformClick()
        Application.DoEvents()
        Return lForm
    End Function

    Private Sub IncluiAtividade(ByVal f As f77CadProjetoAtiv, ByVal pCodigo As String, ByVal pNome As String)
        ' Like IncluiProjeto, this relies on the project already picked in AbreActividades-style
        ' setup; with none picked, INCLUI is refused (see the last activity test).
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.TxCodAtividade.Text = pCodigo
        f.TxDenominacaoAtv.Text = pNome
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Atividades_TreeIncludeEditDeletePrint()
        Dim f As f77CadProjetoAtiv = AbreAtividades()
        Assert.Equal("P01", f.txProjeto.Text)
        Assert.Equal("Obra Norte", f.lblProjeto.Caption)

        IncluiAtividade(f, "A01", "Fundação")
        IncluiAtividade(f, "A02", "Estrutura")
        IncluiAtividade(f, "A03", "Acabamento")
        Assert.Equal(3L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PROJETO_ATIVIDADE WHERE CodProjeto = 'P01'")))
        ' Root, the project, its three activities.
        Assert.Equal(5, f.TWAtividade.Nodes.Count)
        ' Node keys are "F" plus the project code for a project, "F" + project + "L" + activity
        ' for an activity, and "Root" for the root. For example, A02 under P01 has the key
        ' "FP01LA02".
        Assert.Equal("P01 - Obra Norte", f.TWAtividade.Nodes("FP01").Text)
        Assert.Equal("A02 - Estrutura", f.TWAtividade.Nodes("FP01LA02").Text)
        Assert.Same(f.TWAtividade.Nodes("FP01"), f.TWAtividade.Nodes("FP01LA02").Parent)
        Assert.Same(f.TWAtividade.Nodes("Root"), f.TWAtividade.Nodes("FP01").Parent)

        ' Clicking the node loads that activity into the edit fields. That is why the name can be
        ' checked before EDITA.
        ClicaNo(f.TWAtividade, "FP01LA02")
        Assert.Equal("Estrutura", f.TxDenominacaoAtv.Text)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.TxDenominacaoAtv.Text = "Estrutura Metálica"
        f.chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Estrutura Metálica", Sessao.Valor("SELECT Denominacao FROM PROJETO_ATIVIDADE WHERE CodAtividade = 'A02'"))
        ' Ticking the disabled box stores Habilitado 1, the same 0-enabled, 1-disabled convention
        ' as PROJETO.
        Assert.Equal(1, CInt(Sessao.Valor("SELECT Habilitado FROM PROJETO_ATIVIDADE WHERE CodAtividade = 'A02'")))
        Assert.Equal("A02 - Estrutura Metálica", f.TWAtividade.Nodes("FP01LA02").Text)

        ClicaNo(f.TWAtividade, "FP01LA03")
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal("A01,A02", Sessao.Valor("SELECT string_agg(CodAtividade, ',' ORDER BY CodAtividade) FROM PROJETO_ATIVIDADE"))
        ' Deleting A03 takes one node off, leaving the root, P01, A01 and A02.
        Assert.Equal(4, f.TWAtividade.Nodes.Count)

        ' Print, for the project of the activity clicked.
        ClicaNo(f.TWAtividade, "FP01LA01")
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        ' The print form is the project's default instance from My.Forms, the one the IMPRIME
        ' button showed.
        Dim lImp As f77CadProjAtivImprime = Global.CadGer.My.MyProject.Forms.f77CadProjAtivImprime
        Assert.True(lImp.Visible)
        lImp.optOpc(1).Value = True
        Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
        ' UltimoRelatorio reads the request file the report manager last recorded. The asserts
        ' below look for the report name, the P01 filter and the company picked in AbreEmpresa.
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpprat", lPedido)
        Assert.Contains("{PROJETO.PRJCODPROJETO} = 'P01'", lPedido)
        Assert.Contains("NomEmpr= 'Matriz Teste'", lPedido)
        ' The print form is unloaded before the activity form that opened it.
        VBLibrary.VB6Methods.Unload6(lImp)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Atividades_ImportFromTextFile_SkippingUnknownProjects()
        Dim f As f77CadProjetoAtiv = AbreAtividades()
        ' code;activity;name;flag, and the fixed columns (project 1-17, activity 18-34, name 35-104, flag 105).
        f.TxCaminho.Text = Arquivo("P01;A10;Projeto executivo;0",
                                   "P02".PadRight(17) & "A20".PadRight(17) & "Licenças".PadRight(70) & "1",
                                   "P99;A30;Sem projeto;0")
        f.CmdImporta.PerformClick()
        Application.DoEvents()

        ' The fixed-column line for P02 carries the flag 1, and it lands in Habilitado as 1.
        Assert.Equal("P01/A10/Projeto executivo/0,P02/A20/Licenças/1",
                     Sessao.Valor("SELECT string_agg(CodProjeto || '/' || CodAtividade || '/' || Denominacao || '/' || Habilitado, ',' ORDER BY CodProjeto) FROM PROJETO_ATIVIDADE"))
        Dim lResumo As String = Sessao.Mensagens.Last()
        Assert.Contains("Atividade importada : A10", lResumo)
        Assert.Contains("Projeto P99 não cadastrado, Atividade não importada : A30", lResumo)
        ' Back on the list, with no activity held.
        Assert.Equal("", f.TxCodAtividade.Text)
        Assert.Equal("", f.txCodProjeto.Text)
        ' Picked again, the project's tree shows what came in.
        Sessao.EscolheNaLista(0)
        ' The list needs a fresh EscolheNaLista before each opening, because the handler removes
        ' itself after one pick.
        f.cmdPLst.PerformClick()
        Application.DoEvents()
        Assert.Equal("A10 - Projeto executivo", f.TWAtividade.Nodes("FP01LA10").Text)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Atividades_IncludeWithoutAProjectPicked_IsRefused()
        ' This test opens the form without AbreAtividades, so no project is picked.
        AbreComRateio()
        Dim f As f77CadProjetoAtiv = Sessao.AbreMenu(Of f77CadProjetoAtiv)("mnuCadOpc_014")
        Application.DoEvents()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Assert.Contains("Mensagem 13", Sessao.Mensagens)
        ' After the refusal the activity code field stays disabled, so nothing can be typed for an
        ' include.
        Assert.False(f.TxCodAtividade.Enabled)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    Private Function AbreTimes() As f77CadProjetoTime
        AbreComRateio()
        ' As the menu entry (Cadastros > Times dos Projetos) opens it.
        Dim lForm As f77CadProjetoTime = Sessao.AbreMenu(Of f77CadProjetoTime)("mnuCadOpc_015")
        Application.DoEvents()
        Return lForm
    End Function

    <Fact>
    Public Sub Times_IncludeEditDelete_DeleteRefusedWhileAnEmployeeIsInTheTeam()
        Dim f As f77CadProjetoTime = AbreTimes()
        ' Each team is included in turn. The database check below shows Habilitado starts at 0 for
        ' both.
        For Each lTime As String() In {New String() {"T01", "Time Azul"}, New String() {"T02", "Time Verde"}}
            Sessao.Clica(f.CRTBAR1, "INCLUI")
            f.txCodProjetoTime.Text = lTime(0)
            f.txDenominacao.Text = lTime(1)
            Sessao.Clica(f.CRTBAR1, "SALVA")
        Next
        Assert.Equal("T01/Time Azul/0,T02/Time Verde/0",
                     Sessao.Valor("SELECT string_agg(CodTime || '/' || Denominacao || '/' || Habilitado, ',' ORDER BY CodTime) FROM PROJETO_TIME"))
        Assert.Equal("T02", Celula(f.grCot, 2, 0))

        ' A double click (its first click selects the row) opens the team for editing.
        Sessao.ClicaGrade(f.grCot, 1)
        ' The double click alone opens T01 for editing. SALVA works without a separate EDITA
        ' click.
        Sessao.ClicaGrade(f.grCot, 1, True)
        Assert.Equal("Time Azul", f.txDenominacao.Text)
        f.txDenominacao.Text = "Time Azul Claro"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Time Azul Claro", Sessao.Valor("SELECT Denominacao FROM PROJETO_TIME WHERE CodTime = 'T01'"))
        Assert.Equal("Time Azul Claro", Celula(f.grCot, 1, 1))

        ' This PESSOA_FUNC row ties person 101 to T01, and the delete below is expected to be
        ' refused because of it.
        Sessao.Sql("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodTime) VALUES (101, 'T01')")
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith("Exclusão não permitida!"))

        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal("T01", Sessao.Valor("SELECT string_agg(CodTime, ',') FROM PROJETO_TIME"))
        Assert.Equal("", Celula(f.grCot, 2, 0))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Times_ExistingCodeIsRefused_AndNotOverwritten()
        AbreComRateio()
        ' T01 exists before the form opens, so the include below reuses its code.
        Sessao.Sql("INSERT INTO PROJETO_TIME (CodTime, Denominacao, Habilitado) VALUES ('T01', 'Time Azul', 0)")
        Dim f As f77CadProjetoTime = Sessao.AbreMenu(Of f77CadProjetoTime)("mnuCadOpc_015")
        Application.DoEvents()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodProjetoTime.Text = "T01"
        f.txDenominacao.Text = "Outro"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        ' The save is refused with a message, and the stored name stays "Time Azul" rather than
        ' "Outro".
        Assert.Contains("Mensagem 15", Sessao.Mensagens)
        Assert.Equal("Time Azul", Sessao.Valor("SELECT Denominacao FROM PROJETO_TIME WHERE CodTime = 'T01'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
