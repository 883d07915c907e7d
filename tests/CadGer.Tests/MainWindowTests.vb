Imports System.Windows.Forms

''' <summary>
''' Drives the MDICadastros main window the way a user would, by clicking menu entries, toolbar
''' buttons and timer ticks, and then checks the forms that open, the database rows written and the
''' shared state left in CR77LibLogin.HSIS and P_CAD.
''' </summary>
Public Class MainWindowTests

    ' Each menu entry of Cadastros, Estágio, Estrutura Doc. Colaborador and Parâmetros, and the form it opens.
    Private Shared ReadOnly Entradas As New Dictionary(Of String, Type) From {
        {"mnuCadOpc_001", GetType(f77BancoCadastro)}, {"mnuCadOpc_002", GetType(f77CadChefiaWeb)},
        {"mnuCadOpc_003", GetType(f77ChefiasEstrutHierarquicaNew)}, {"mnuCadOpc_004", GetType(f77CentroCustoCadastro)},
        {"mnuCadOpc_005", GetType(f77CentroResultadoCadastro)}, {"mnuCadOpc_006", GetType(f77Empresas)},
        {"mnuCadOpc_007", GetType(f77FornecedorCadastro)}, {"mnuCadOpc_009", GetType(f77IndicEconCadastro)},
        {"mnuCadOpc_010", GetType(f77LotacaoCadastro)}, {"mnuCadOpc_011", GetType(f77AreaCadastro)},
        {"mnuCadOpc_013", GetType(f77CadProjeto)}, {"mnuCadOpc_014", GetType(f77CadProjetoAtiv)},
        {"mnuCadOpc_015", GetType(f77CadProjetoTime)}, {"mnuCadOpc_017", GetType(f77SindicatoNew)},
        {"mnuCadOpc_019", GetType(f77CACadastroHeader)}, {"mnuCadOpc_021", GetType(f77RelDocUsuario)},
        {"mnuCadOpc_025", GetType(f77CadMunicipio)}, {"mnuCadOpc_027", GetType(f77MascaraEdicaoCadastro)},
        {"mnuCadOpc_029", GetType(f77CadServidor)}, {"mnuCadOpc_030", GetType(f77CadEmailCorpor)},
        {"mnuCadOpc_031", GetType(f77CadCadastroEmail)}, {"mnuCadOpc_033", GetType(f77CadDisciplina)},
        {"mnuCadOpc_035", GetType(F77LinhaNegocio)}, {"mnuCadOpc_036", GetType(f77CadProjetoLinNeg)},
        {"mnuCadOpc_037", GetType(F77LinhaNegocioxProj)}, {"mnuCadOpc_041", GetType(F77CadUnidadeNegocio)},
        {"mnuCadOpc_043", GetType(F77CadLOT_SDT_MO)}, {"mnuCadOpc_045", GetType(f77CadBranch)},
        {"mnuCadOpc_046", GetType(f77CadContratoGPS)}, {"mnuCadOpc_047", GetType(f77CadNiveisAprovacao)},
        {"mnuCadOpc_049", GetType(frmCadDePara)},
        {"mnuCadOpcEstagio_000", GetType(f77InstEnsino)}, {"mnuCadOpcEstagio_001", GetType(f77AgenteIntegracao)},
        {"mnuDocColOpc_000", GetType(f77DocColabParametros)}, {"mnuDocColOpc_001", GetType(f77DocColabCadastro)},
        {"mnuParOpc_000", GetType(f77ParametroGlobal)}, {"mnuParOpc_001", GetType(f77ParametroEmpresa)},
        {"mnuParOpc_002", GetType(f77ParametroFilial)}}

    ''' <summary>
    ''' Each entry is clicked by name, the message queue is pumped so the click handler can show its
    ''' form, the newest open form of exactly the mapped type is looked up, and that form is
    ''' unloaded before the next entry so forms do not pile up between clicks.
    ''' </summary>
    <Fact>
    Public Sub EveryMenuEntry_OpensItsForm()
        ' The columns that Sindicatos asks for, and the service that Cadastro Longo Prazo asks for, are in place.
        Sessao.Conecta()
        ' Clearing the table first leaves the inserted row as its only content, so rows left by
        ' other tests cannot change what the entries open.
        Sessao.Sql("DELETE FROM SIS_CONTROLE_SERVICO")
        Sessao.Sql("INSERT INTO SIS_CONTROLE_SERVICO (CodSistema, NroServico, DataExecucao) VALUES ('7770', 620, CURRENT_TIMESTAMP)")
        Dim lMDI As MDICadastros = Sessao.AbreEmpresa()
        For Each lEntrada In Entradas
            ' Controls6 finds the item by its string key, and the cast lets PerformClick fire the
            ' same Click event a user's click would.
            CType(lMDI.Controls6(lEntrada.Key), ToolStripItem).PerformClick()
            Application.DoEvents()
            ' LastOrDefault picks the most recently opened instance, and the Is comparison matches
            ' the exact type only, not a subclass of it.
            Dim lForm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType() Is lEntrada.Value)
            Assert.True(lForm IsNot Nothing AndAlso lForm.Visible, lEntrada.Key & " did not open " & lEntrada.Value.Name)
            VBLibrary.VB6Methods.Unload6(lForm)
        Next
    End Sub

    ''' <summary>
    ''' Only the FORNECEDOR register is also used for the screen capture, while it is still open;
    ''' the others are opened and then unloaded.
    ''' </summary>
    <Fact>
    Public Sub ToolbarButtons_OpenTheirRegisters_GravaTelaPicturesTheScreen_AndEmpresaShowsThePicker()
        Dim lMDI As MDICadastros = Sessao.AbreEmpresa()
        Dim lBotoes As New Dictionary(Of String, Type) From {
            {"BANCO", GetType(f77BancoCadastro)}, {"CADEMPRESA", GetType(f77Empresas)}, {"LOTACAO", GetType(f77LotacaoCadastro)},
            {"CCUSTO", GetType(f77CentroCustoCadastro)}, {"FORNECEDOR", GetType(f77FornecedorCadastro)}}
        For Each lBotao In lBotoes
            lMDI.Toolbar.Buttons.Item(lBotao.Key).Item.PerformClick()
            Application.DoEvents()
            Dim lForm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType() Is lBotao.Value)
            Assert.True(lForm IsNot Nothing, lBotao.Key)
            If lBotao.Key = "FORNECEDOR" Then GravaTela(lMDI)
            VBLibrary.VB6Methods.Unload6(lForm)
        Next
        ' The company picker starts hidden, so the check after the EMPRESA click shows that the
        ' click is what displays it.
        Assert.False(lMDI.picSelEmp.Visible)
        lMDI.Toolbar.Buttons.Item("EMPRESA").Item.PerformClick()
        Assert.True(lMDI.picSelEmp.Visible)
    End Sub

    ''' <summary>Grava Tela over an open register: the picture holds what the screen shows, not one plain colour.</summary>
    Private Shared Sub GravaTela(ByVal pMDI As MDICadastros)
        ' About 250 ms of pumped messages gives the open register time to paint before the capture
        ' is taken.
        For i As Integer = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        pMDI.Toolbar.Buttons.Item("GRAVATELA").Item.PerformClick()
        ' The image path is read from the last message the capture raised, by removing its "Tela
        ' gravada em " prefix.
        Using lTela As New Drawing.Bitmap(Sessao.Mensagens.Last().Replace("Tela gravada em ", ""))
            ' The capture must cover exactly the MDI client area, not the whole window.
            Assert.Equal(pMDI.ClientSize, lTela.Size)
            Dim lCores As New HashSet(Of Integer)
            ' Every fifth pixel is sampled in both directions; for example, an 800×600 client area
            ' gives 160×120 = 19,200 samples.
            For x As Integer = 0 To lTela.Width - 1 Step 5
                For y As Integer = 0 To lTela.Height - 1 Step 5
                    lCores.Add(lTela.GetPixel(x, y).ToArgb())
                Next
            Next
            ' More than ten distinct colours rules out a blank or single-colour capture.
            Assert.True(lCores.Count > 10, lCores.Count & " colours")
        End Using
    End Sub

    <Fact>
    Public Sub Options_SavedInTheDialog_AreReloaded_AndTheBasicLotacaoStructureIsMade()
        Sessao.Conecta()
        ' With no stored options for module 1 and an empty ESTRUTURA_LOTACAO table, the window
        ' opens on its defaults, which the next assertion checks.
        Sessao.Sql("DELETE FROM OPCAO_MODULO WHERE NroModulo = 1")
        Sessao.Sql("DELETE FROM ESTRUTURA_LOTACAO")
        Dim lMDI As MDICadastros = Sessao.AbreEmpresa()
        Assert.True(P_CAD.P_Opcoes.CadChefiaEstruturado)
        ' The Options dialog is modal, so the PerformClick below blocks; this timer runs inside
        ' the dialog's message loop, waits for the dialog to be visible, and stops itself before
        ' acting so the rows are added only once.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    Dim lDialogo = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text.StartsWith("Opções"))
                                    If lDialogo Is Nothing OrElse Not lDialogo.Visible Then Return
                                    lTimer.Stop()
                                    Dim lGrade = lDialogo.Controls.OfType(Of DataGridView)().First()
                                    ' Each row is an option number and its value; options 0 and 6
                                    ' are both set to "0" before the first Button on the dialog is
                                    ' clicked.
                                    lGrade.Rows.Add(0, "0")
                                    lGrade.Rows.Add(6, "0")
                                    lDialogo.Controls.OfType(Of Button)().First().PerformClick()
                                End Sub
        lTimer.Start()
        lMDI.mnuOpcoes.PerformClick()
        ' The check runs only after the dialog closes and PerformClick returns, and it reads what
        ' was written to the database.
        Assert.Equal("0", Sessao.Valor("SELECT Valor FROM OPCAO_MODULO WHERE NroModulo = 1 AND NroOpcao = 6"))
        Assert.False(P_CAD.P_Opcoes.CadChefiaEstruturado)
        Assert.False(P_CAD.P_Opcoes.CodLotEstruturado)
        ' Starting from an empty table, saving the options creates exactly one structure row.
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM ESTRUTURA_LOTACAO")))
        ' Removing the saved options and reloading them puts the shared P_Opcoes back to its
        ' defaults for later tests.
        Sessao.Sql("DELETE FROM OPCAO_MODULO WHERE NroModulo = 1")
        P_CAD.P_sCarregaOpcoes()
    End Sub

    <Fact>
    Public Sub SpecialReports_TheChosenOneIsRequested()
        Sessao.Conecta()
        Sessao.Sql("DELETE FROM SIS_RELATORIO_ESPECIAL")
        Sessao.Sql("INSERT INTO SIS_RELATORIO_ESPECIAL (NroModulo, Descricao, Arquivo) VALUES (1, 'Aniversariantes', 'rpaniv.rpt'), (1, 'Quadro de Lotações', 'rpqlot.rpt')")
        Dim lMDI As MDICadastros = Sessao.AbreEmpresa()
        lMDI.mnuRelOpc_000.PerformClick()
        Dim lDialogo As f77DlgRelatEspecial = Application.OpenForms.OfType(Of f77DlgRelatEspecial)().Last()
        Assert.Equal(2, lDialogo.lstRelatorios.ListCount)
        ' ListIndex 1 selects the second entry, and the assertion expects that entry's file,
        ' rpqlot.rpt, to be the report requested.
        lDialogo.lstRelatorios.ListIndex = 1
        lDialogo.cmdImprime.PerformClick()
        Assert.Contains("rpqlot.rpt", Sessao.UltimoRelatorio())
        VBLibrary.VB6Methods.Unload6(lDialogo)
    End Sub

    <Fact>
    Public Sub SpecialReports_NeedOnlyTheReadPrivilege()
        ' AbreMDI opens the window without a company, so setting cbEmpresa below is what runs the
        ' company pick and the menu check against the lowered privilege.
        Dim lMDI As MDICadastros = Sessao.AbreMDI()
        Dim lPrivilegio As String = CR77LibLogin.HSIS.UsrPrivilegioNivel
        Try
            ' A level-1 user who may only read: picking the company checks the menus against that.
            CR77LibLogin.HSIS.UsrNivel = 1 : CR77LibLogin.HSIS.UsrPrivilegioNivel = "100000000"
            lMDI.cbEmpresa.ListIndex = 0
            Assert.True(lMDI.mnuRelOpc_000.Enabled)
        Finally
            ' The level and the saved privilege string are restored even when an assertion fails,
            ' because HSIS is shared by every test.
            CR77LibLogin.HSIS.UsrNivel = 0 : CR77LibLogin.HSIS.UsrPrivilegioNivel = lPrivilegio
            Sessao.FechaMDI()
        End Try
    End Sub

    <Fact>
    Public Sub Customizations_AreMenuItems_AndTheChosenOneRuns()
        Sessao.Conecta()
        Sessao.Sql("DELETE FROM SIS_CUSTOMIZACAO")
        ' Descricao becomes the menu caption and Tag appears in the audit text checked after the
        ' click.
        Sessao.Sql("INSERT INTO SIS_CUSTOMIZACAO (NroModulo, CustomID, Tag, Descricao, Programa) VALUES (1, '', 'EXP1', 'Exporta Folha', '/bin/true')")
        Dim lMDI As MDICadastros = Sessao.AbreEmpresa()
        Assert.Equal("Exporta Folha", lMDI.mnuCustomOpc(0).Caption)
        lMDI.mnuCustomOpc_000.PerformClick()
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM AUDITORIA WHERE Texto = 'Customização/Executa: EXP1'")))
        Sessao.Sql("DELETE FROM SIS_CUSTOMIZACAO")
    End Sub

    <Fact>
    Public Sub RestrictedHours_LockTheModule_UntilTheSignInIsAnswered()
        ' The user may not work now: the lock timer locks at once; only a user named in the sign-in unlocks.
        Sessao.FechaMDI()
        Sessao.Conecta()
        Sessao.Sql("DELETE FROM SEG_RESTRICAO_HORARIO") : Sessao.Sql("DELETE FROM SEG_USUARIO_PERFIL WHERE CodUsuario = 'OUTRO'")
        ' Weekday(Now) is today's weekday, and the 00:00–23:59 window covers the whole day, so
        ' opening the window now falls inside the restriction.
        Sessao.Sql("INSERT INTO SEG_RESTRICAO_HORARIO (CodUsuario, DiaSemana, HoraInicial, HoraFinal) VALUES ('ADMIN', " & Weekday(Now) & ", '00:00', '23:59')")
        ' OUTRO must exist with a profile so that he can take over the locked module at the
        ' sign-in.
        Sessao.Sql("INSERT INTO SEG_USUARIO_PERFIL (CodUsuario, CodPerfil) VALUES ('OUTRO', 'RH')")
        Try
            CR77LibLogin.HSIS.UsrNivel = 1
            Dim lMDI As MDICadastros = Sessao.AbreEmpresa()
            Assert.True(lMDI.Timer1.Enabled)
            lMDI.Timer1.Enabled = False ' The test ticks it.
            ' While a generation process runs the sign-in waits: the module stays locked.
            CR77LibLogin.I_ProcGeracaoAtivo = 1
            Tique(lMDI)
            Assert.True(CR77LibLogin.I_ModBloqInatRestAcesso)
            Assert.Equal("BLOQUEADO", lMDI.stBar.Panels.Item(3).Text)
            Assert.False(lMDI.mnuCadastros.Enabled)
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM AUDITORIA WHERE Texto = 'Módulo bloqueado por entrada em horário restrito'")))
            CR77LibLogin.I_ProcGeracaoAtivo = 0
            ' Locked across the ticks while the sign-in is open, and after its Cancel.
            Assert.Equal("BLOQUEADO", Entra(lMDI, Nothing))
            Assert.Equal("BLOQUEADO", lMDI.stBar.Panels.Item(3).Text)
            Assert.False(lMDI.mnuCadastros.Enabled)
            ' Another user answers: the module is his.
            Assert.Equal("BLOQUEADO", Entra(lMDI, "outro"))
            Assert.False(CR77LibLogin.I_ModBloqInatRestAcesso)
            Assert.Equal("ATIVO", lMDI.stBar.Panels.Item(3).Text)
            Assert.Equal("OUTRO", CR77LibLogin.HSIS.UsrNome)
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM AUDITORIA WHERE Texto = 'Módulo desbloqueado'")))
            ' The second count shows that the unlock entry is recorded against the user who
            ' answered the sign-in, not against ADMIN.
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM AUDITORIA WHERE Texto = 'Módulo desbloqueado' AND CodUsuario = 'OUTRO'")))
        Finally
            Sessao.Sql("DELETE FROM SEG_RESTRICAO_HORARIO") : Sessao.Sql("DELETE FROM SEG_USUARIO_PERFIL WHERE CodUsuario = 'OUTRO'")
            ' The sign-in replaced the shared user name, so it is set back along with the level
            ' and the generation flag.
            CR77LibLogin.HSIS.UsrNome = "ADMIN"
            CR77LibLogin.HSIS.UsrNivel = 0
            CR77LibLogin.I_ProcGeracaoAtivo = 0
            Sessao.FechaMDI()
        End Try
    End Sub

    <Fact>
    Public Sub RestrictedOnAnotherWeekday_TheModuleStaysUnlocked()
        Sessao.FechaMDI()
        Sessao.Conecta()
        Sessao.Sql("DELETE FROM SEG_RESTRICAO_HORARIO")
        ' This places the restriction on the next weekday and wraps at the end of the week: with
        ' Weekday(Now) = 7, (7 Mod 7) + 1 = 1; with 4, it gives 5.
        Sessao.Sql("INSERT INTO SEG_RESTRICAO_HORARIO (CodUsuario, DiaSemana, HoraInicial, HoraFinal) VALUES ('ADMIN', " & (Weekday(Now) Mod 7) + 1 & ", '00:00', '23:59')")
        Dim lPrivilegio As String = CR77LibLogin.HSIS.UsrPrivilegioNivel
        Try
            CR77LibLogin.HSIS.UsrNivel = 1 : CR77LibLogin.HSIS.UsrPrivilegioNivel = "111111111"
            Dim lMDI As MDICadastros = Sessao.AbreEmpresa()
            Assert.True(lMDI.Timer1.Enabled)
            lMDI.Timer1.Enabled = False ' The test ticks it.
            ' Nothing is returned when no sign-in form appeared during the tick, so two Nothing
            ' results mean neither tick asked for a sign-in.
            Assert.Null(Entra(lMDI, Nothing))
            Assert.Null(Entra(lMDI, Nothing))
            Assert.False(CR77LibLogin.I_ModBloqInatRestAcesso)
            Assert.Equal("ATIVO", lMDI.stBar.Panels.Item(3).Text)
            Assert.True(lMDI.mnuCadastros.Enabled)
        Finally
            Sessao.Sql("DELETE FROM SEG_RESTRICAO_HORARIO")
            CR77LibLogin.HSIS.UsrNivel = 0 : CR77LibLogin.HSIS.UsrPrivilegioNivel = lPrivilegio
            Sessao.FechaMDI()
        End Try
    End Sub

    ''' <summary>
    ''' Invoking the protected Timer.OnTick through reflection raises Timer1's Tick handlers
    ''' synchronously, even though the test disabled the timer, and DoEvents then runs any messages
    ''' those handlers posted.
    ''' </summary>
    Private Shared Sub Tique(ByVal pMDI As MDICadastros)
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pMDI.Timer1, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ticks the lock timer; while its sign-in is open, ticks twice more, then answers it with the user
    ''' (Nothing cancels). Returns the status the module showed just before the answer.
    ''' </summary>
    Private Shared Function Entra(ByVal pMDI As MDICadastros, ByVal pUsuario As String) As String
        ' lStatus is set only inside the watcher, so it stays Nothing when no sign-in form is ever
        ' found.
        Dim lStatus As String = Nothing
        ' The sign-in is assumed to be shown modally from the tick at 240, so this watcher runs
        ' inside the sign-in's own message loop and acts on it.
        Dim lVigia As New Timer With {.Interval = 100}
        AddHandler lVigia.Tick, Sub()
                                    Dim lLogin = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text.StartsWith("Login") AndAlso f.Visible)
                                    If lLogin Is Nothing Then Return
                                    ' The watcher is stopped before it acts so it answers the
                                    ' sign-in only once.
                                    lVigia.Stop()
                                    Tique(pMDI) : Tique(pMDI)
                                    lStatus = pMDI.stBar.Panels.Item(3).Text
                                    If pUsuario Is Nothing Then lLogin.CancelButton.PerformClick() : Return
                                    ' The user name goes into the form's first TextBox, and
                                    ' AcceptButton submits it as Enter would.
                                    lLogin.Controls.OfType(Of TextBox)().First().Text = pUsuario
                                    lLogin.AcceptButton.PerformClick()
                                End Sub
        lVigia.Start()
        Tique(pMDI)
        ' Disposing the watcher stops it if it never found a sign-in, so it cannot fire during a
        ' later test.
        lVigia.Dispose()
        Return lStatus
    End Function

    <Fact>
    Public Sub FirstShow_WarnsOfDismissedApproversWithPendencies()
        Sessao.FechaMDI()
        Sessao.Conecta()
        ' Person 9001 gets a stored situation of '3' and a pending approval row naming him as
        ' approver, which is the case the warning on first show looks for.
        Sessao.Sql("DELETE FROM WEB_APROVACAO_STATUS") : Sessao.Sql("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa = 9001")
        Sessao.Sql("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteCodEmpresa, mteUltSituacao) VALUES (9001, '9001', 'Aprovador Demitido', '1', '3')")
        Sessao.Sql("INSERT INTO WEB_APROVACAO_STATUS (Rotina, Nivel, CodPessoaAprov, NroReq) VALUES (11, 1, 9001, 1)")
        Try
            Sessao.AbreMDI()
            ' About 500 ms of pumped messages lets the first-show work run and raise its message
            ' before the assertion.
            For i As Integer = 1 To 10
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Next
            Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith("Existem aprovadores demitidos"))
        Finally
            Sessao.Sql("DELETE FROM WEB_APROVACAO_STATUS") : Sessao.Sql("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa = 9001")
        End Try
    End Sub

End Class
