Imports System.Windows.Forms

Public Class ChefiasTests

    ' People of company 1, filial 1, person type MM: code, matrícula, name, lotação, last situation.
    Private Shared ReadOnly cPessoas As Object()() = {
        New Object() {101, "1001", "Ana Chefe", "ADM", "1"},
        New Object() {102, "1002", "Bruno Silva", "ADM", "1"},
        New Object() {103, "1003", "Carla Souza", "FIN", "1"},
        New Object() {104, "1004", "Davi Lima", "FIN", "1"},
        New Object() {105, "1005", "Eva Demitida", "ADM", "3"}}

    ''' <summary>
    ''' Company 001 picked (the subordinates screen reads a company code as the first three characters of its
    ''' list), with its filial, lotações, person type, grades and the five people above.
    ''' </summary>
    Private Sub Semeia()
        ' Company 001 is inserted before the user's companies are reloaded, so the picker can list
        ' "001 - ". The assert confirms the session switched to 001 before any seeding.
        Sessao.AbreEmpresa()
        Sessao.Sql("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('001', 'Matriz Chefias')")
        ' Seleção de Empresa: the picker lists the companies again and 001 is picked.
        CR77LibLogin.CR_f76CarregaEmpresasUsuario()
        With CR77LibView.FMDI.cbEmpresa
            ' Picks the first entry starting with "001 - "; First throws if there is none, which
            ' fails the test.
            .ListIndex = Enumerable.Range(0, .ListCount).First(Function(i) .List(i).StartsWith("001 - "))
        End With
        Assert.Equal("001", CR77LibLogin.HSIS.CodEmpresa)
        ' Clears every table the chief screens read or write, AUDITORIA included, so later counts
        ' see only this test's rows.
        For Each lTabela As String In {"LOTACAO_RESPONSAVEL", "ESTRUTURA_CHEFIAS", "HIST_CHEFIAS", "WEB_CHEFIA", "PESSOA_FUNC", "PESSOA_PESS",
                                       "MATRICULA_EXTERNA", "TIPO_PESSOA", "FILIAL", "LOTACAO", "GRCHEFIA", "AUDITORIA"}
            Sessao.Sql("DELETE FROM " & lTabela)
        Next
        Sessao.Sql("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 1, 'Sede', 0)")
        Sessao.Sql("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppCodAgrupMatr) VALUES ('MM', 'Mensalista', 'M1')")
        Sessao.Sql("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', 'ADM', 'Administração', 0), ('001', 'FIN', 'Financeiro', 0)")
        Sessao.Sql("INSERT INTO GRCHEFIA (cadCodDetAssunto, cadDenominacao) VALUES ('G1', 'Gerente'), ('G2', 'Coordenador')")
        ' Three rows are written per person. String.Format fills {0} code, {1} matrícula, {2}
        ' name, {3} lotação and {4} situation from the array. The external registration uses
        ' grouping M1, matching person type MM. The registration number is 'R' plus the code, e.g.
        ' 'R101'. Person 105, with situation 3, is the one the tests treat as dismissed.
        For Each p As Object() In cPessoas
            Sessao.Sql(String.Format("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteCodEmpresa, mteNroFilial, mteCodAgrupMatr, mteUltSituacao, mteCandidato)" &
                                     " VALUES ({0}, '{1}', '{2}', '001', 1, 'M1', '{4}', 0)", p))
            Sessao.Sql(String.Format("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES ({0}, 'MM')", p))
            Sessao.Sql(String.Format("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuNroRegistro) VALUES ({0}, '{3}', 'R{0}')", p))
        Next
    End Sub

    ''' <summary>Opens the modal form T with pAbre and runs pAcao on it, then closes it if it is still open.</summary>
    Private Sub NoModal(Of T As Form)(ByVal pAbre As Action, ByVal pAcao As Action(Of T))
        ' Runs pAcao on the modal window found after pAbre. The window is unloaded only if it is
        ' still visible and not disposed, since its own buttons may already have closed it.
        NaJanela(Of T)(pAbre, Sub(j)
                                  Try
                                      pAcao(j)
                                  Finally
                                      If Not j.IsDisposed AndAlso j.Visible Then VBLibrary.VB6Methods.Unload6(j)
                                  End Try
                              End Sub)
    End Sub

    ''' <summary>A click on a button or check box, as the user's click raises it.</summary>
    Private Shared Sub Clica(ByVal pControle As Control)
        ' Raises Click by invoking the protected Control.OnClick through reflection, which also
        ' works for check boxes. DoEvents then processes what the handler queued.
        Dim lMetodo = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        lMetodo.Invoke(pControle, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Function TemNo(ByVal pArvore As VBLibrary.VB6TreeView, ByVal pChave As String) As Boolean
        ' Matches node keys exactly, e.g. "PES101" for person 101.
        Return pArvore.Nodes.Cast(Of VBLibrary.VB6Node)().Any(Function(n) n.Key = pChave)
    End Function

    ''' <summary>The grid row whose column pCol reads pTexto; -1 when none.</summary>
    Private Shared Function Linha(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pCol As Integer, ByVal pTexto As String) As Integer
        ' Row 0 is the header and is skipped. -1 means not found, so asserts can tell absence
        ' apart from a real row. Row is left on the match, so a caller can change Col to read
        ' another column of that row.
        For i As Integer = 1 To pGrade.Rows - 1
            pGrade.Row = i : pGrade.Col = pCol
            If pGrade.Text = pTexto Then Return i
        Next
        Return -1
    End Function

    Private Shared Function Superv(ByVal pCodPessoa As Integer) As Object
        ' The raw value is returned, so tests can tell a supervisor code from 0 and -1.
        Return Sessao.Valor("SELECT pfuCodPessoaSuperv FROM PESSOA_FUNC WHERE pfuCodPessoa = " & pCodPessoa)
    End Function

    Private Shared Function Conta(ByVal pSql As String) As Long
        ' pSql is the table name plus any WHERE clause, e.g. "HIST_CHEFIAS WHERE hchCodPessoa =
        ' 102".
        Return CLng(Sessao.Valor("SELECT COUNT(*) FROM " & pSql))
    End Function

    ''' <summary>As menu entry 3 opens the structured screen (custom CST0004 or the structured-chief option).</summary>
    Private Function AbreEstruturada() As f77ChefiasEstrutHierarquicaNew
        ' Module option 1/6 is removed and the options are reloaded before the menu entry opens,
        ' so that entry opens the structured screen. AlterouEstrutura is then set on the opened
        ' form.
        Sessao.Sql("DELETE FROM OPCAO_MODULO WHERE NroModulo = 1 AND NroOpcao = 6")
        P_CAD.P_sCarregaOpcoes()
        Dim lForm As f77ChefiasEstrutHierarquicaNew = Sessao.AbreMenu(Of f77ChefiasEstrutHierarquicaNew)("mnuCadOpc_003")
        lForm.AlterouEstrutura = True
        Application.DoEvents()
        Return lForm
    End Function

    <Fact>
    Public Sub Structured_IncludeReplaceHistoryRemoveRebuild()
        Semeia()
        Dim f As f77ChefiasEstrutHierarquicaNew = AbreEstruturada()
        ' No supervisors are stored yet, so the tree holds a single node.
        Assert.Equal(1, f.TVChefias.Nodes.Count)

        ' Incluir: Ana becomes the chief of Bruno and Carla.
        NoModal(Of f77SubordinadosNew)(Sub() Sessao.Clica(f.CRTBAR1, "INCLUI"), Sub(s)
                                           ' The chief is set first. Subordinate rows are then
                                           ' found by matrícula in column 2 and ticked.
                                           s.CRMATR1.CR_SetPessoa(101)
                                           Sessao.ClicaGrade(s.grSubordinados, Linha(s.grSubordinados, 2, "1002"))
                                           Sessao.ClicaGrade(s.grSubordinados, Linha(s.grSubordinados, 2, "1003"))
                                           Sessao.Clica(s.CRTBAR1, "SALVA")
                                           ' After SALVA, a saved row shows picOk's picture in
                                           ' column 0, and Assert.Same checks that it is that very
                                           ' object.
                                           Assert.Same(s.picOk.Picture, GetCellPicture(s.grSubordinados, Linha(s.grSubordinados, 2, "1002")))
                                       End Sub)
        Assert.Equal(101, CInt(Superv(102)))
        Assert.Equal(101, CInt(Superv(103)))
        ' Person 101 becomes responsible for both lotações of the subordinates: ADM for 102 and
        ' FIN for 103. Two history rows dated today are written, one per subordinate.
        Assert.Equal(2L, Conta("LOTACAO_RESPONSAVEL WHERE ltrCodPessoa = 101 AND ltrCodEmpresa = '001' AND ltrNroFilial = 1 AND ltrCodLotacao IN ('ADM', 'FIN')"))
        Assert.Equal(2L, Conta("HIST_CHEFIAS WHERE hchCodPessoaSuperv = 101 AND hchDataAlteracao = CURRENT_DATE"))

        ' Estruturação Hierárquica: the tree shows the chief.
        Clica(f.cmdEstrutHierarq)
        ' The rebuild writes levels and paths. Each level adds the person code padded to twelve
        ' digits, so 101 then 102 give "000000000101000000000102".
        Assert.Contains("Estruturação Hierárquica concluída!", Sessao.Mensagens)
        Assert.Equal(2, CInt(Sessao.Valor("SELECT echNivelChefia FROM ESTRUTURA_CHEFIAS WHERE echCodPessoa = 102")))
        Assert.StartsWith("000000000101000000000102000", CStr(Sessao.Valor("SELECT echEstrutNavegacao FROM ESTRUTURA_CHEFIAS WHERE echCodPessoa = 102")))
        ' Only chiefs appear in the tree: 101 with matrícula, name and status, while 102, who has
        ' no subordinates, is absent.
        Assert.True(TemNo(f.TVChefias, "PES101"))
        Assert.Equal("1001 - Ana Chefe   (Ativ.)", f.TVChefias.Nodes("PES101").Text)
        Assert.False(TemNo(f.TVChefias, "PES102"))

        ' Editar Ana, Substituição de Chefia: Davi takes Bruno (Carla unmarked stays with Ana).
        ClicaNo(f.TVChefias, "PES101")
        ' Selecting the chief node fills the company field as "001 - " plus the company name.
        Assert.Equal("001 - Matriz Chefias", f.txEmpresa.Text)
        NoModal(Of f77SubordinadosNew)(Sub() Sessao.Clica(f.CRTBAR1, "EDITA"), Sub(s)
                                           ' The row of person 103 is ticked on opening, because
                                           ' 103 is already under 101.
                                           Dim lCarla As Integer = Linha(s.grSubordinados, 2, "1003")
                                           Assert.Same(s.picOk.Picture, GetCellPicture(s.grSubordinados, lCarla))
                                           ' Substitution is checked before the new chief 104 is
                                           ' chosen. Clicking 103's row unticks it, so only 102
                                           ' moves to 104.
                                           Clica(s.chkSubstituiChefia)
                                           s.CRMATR1.CR_SetPessoa(104)
                                           Sessao.ClicaGrade(s.grSubordinados, lCarla)
                                           Sessao.Clica(s.CRTBAR1, "SALVA")
                                       End Sub)
        Assert.Equal(104, CInt(Superv(102)))
        Assert.Equal(101, CInt(Superv(103)))
        ' 104 takes over the ADM lotação, which is 102's lotação.
        Assert.Equal(1L, Conta("LOTACAO_RESPONSAVEL WHERE ltrCodPessoa = 104 AND ltrCodLotacao = 'ADM'"))

        ' Histórico: Bruno's supervisors, Ana then Davi; a past change included and removed.
        NoModal(Of f77HistChefias)(Sub() Clica(f.cmdHistorico), Sub(h)
                                       ' No employee: nothing to include for.
                                       h.CRMATR1.CR_Reset()
                                       ' With no employee set, toolbar button 3 must be disabled.
                                       Assert.False(h.CRTBAR1.CR_BotaoAtivo(3))
                                       ' A row clicked for Carla does not stay selected for Bruno.
                                       h.CRMATR1.CR_SetPessoa(103)
                                       ' Clicking a row for 103 enables button 5, and switching to
                                       ' 102 disables it again.
                                       Sessao.ClicaGrade(h.grSupervisores, 1)
                                       Assert.True(h.CRTBAR1.CR_BotaoAtivo(5))
                                       h.CRMATR1.CR_SetPessoa(102)
                                       Assert.False(h.CRTBAR1.CR_BotaoAtivo(5))
                                       ' Nor is a clicked row's supervisor taken for a new entry.
                                       Sessao.ClicaGrade(h.grSupervisores, 1)
                                       ' A date is typed but no supervisor is picked, so SALVA is
                                       ' refused with the message, and CANCELA leaves the
                                       ' inclusion.
                                       Sessao.Clica(h.CRTBAR1, "INCLUI")
                                       h.txeDataAlteracao.Text = "01/03/2020"
                                       Sessao.Clica(h.CRTBAR1, "SALVA")
                                       Assert.Contains("Nenhum supervisor selecionado!", Sessao.Mensagens)
                                       Sessao.Clica(h.CRTBAR1, "CANCELA")
                                       ' Column 4 holds supervisor names, and both of 102's
                                       ' supervisors are listed.
                                       Assert.NotEqual(-1, Linha(h.grSupervisores, 4, "Ana Chefe"))
                                       Assert.NotEqual(-1, Linha(h.grSupervisores, 4, "Davi Lima"))
                                       Sessao.Clica(h.CRTBAR1, "INCLUI")
                                       ' CRMATR2 picks 103 as supervisor for a past entry.
                                       ' "01/02/2020" is read as day/month, matching the stored
                                       ' '2020-02-01' checked after the window closes.
                                       h.CRMATR2.CR_SetPessoa(103)
                                       h.txeDataAlteracao.Text = "01/02/2020"
                                       Sessao.Clica(h.CRTBAR1, "SALVA")
                                       ' Linha leaves Row on the found row, so setting Col to 4
                                       ' reads that entry's supervisor.
                                       Dim lPassada As Integer = Linha(h.grSupervisores, 0, "01/02/2020")
                                       Assert.NotEqual(-1, lPassada)
                                       h.grSupervisores.Col = 4
                                       Assert.Equal("Carla Souza", h.grSupervisores.Text)
                                       ' 102 now has three history rows: under 101, under 104, and
                                       ' the past entry.
                                       Assert.Equal(3L, Conta("HIST_CHEFIAS WHERE hchCodPessoa = 102"))
                                       ' Deleting the past entry after queuing Yes removes its row
                                       ' from the grid, leaving two history rows for 102.
                                       Sessao.ClicaGrade(h.grSupervisores, lPassada)
                                       Sessao.Responder(DialogResult.Yes)
                                       Sessao.Clica(h.CRTBAR1, "EXCLUI")
                                       Assert.Equal(-1, Linha(h.grSupervisores, 0, "01/02/2020"))
                                   End Sub)
        Assert.Equal(0L, Conta("HIST_CHEFIAS WHERE hchCodPessoa = 102 AND hchDataAlteracao = '2020-02-01'"))
        Assert.Equal(2L, Conta("HIST_CHEFIAS WHERE hchCodPessoa = 102"))

        ' Imprimir Ana's node: the print offers her lotação.
        ClicaNo(f.TVChefias, "PES101")
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        ' The print screen is found among the open forms. Option 2 must be enabled with the chief
        ' node selected, and list item 0 is the only person type, MM.
        Dim lImp As f77CadChefiaImp = Application.OpenForms.OfType(Of f77CadChefiaImp)().Single()
        Assert.True(lImp.optOpc(2).Enabled)
        lImp.optOpc(2).Value = True
        lImp.lstTpPes.Selected(0) = True
        Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
        Assert.Contains("{PESSOA_FUNC.pfuCodLotacao} = 'ADM'", Sessao.UltimoRelatorio())
        VBLibrary.VB6Methods.Unload6(lImp)

        ' Excluir Ana: her lotações go and Carla is left without chief; closing then asks for a rebuild.
        ClicaNo(f.TVChefias, "PES101")
        ' Deleting the chief node after queuing Yes removes all of 101's lotações. 103's
        ' supervisor is set to 0.
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, Conta("LOTACAO_RESPONSAVEL WHERE ltrCodPessoa = 101"))
        Assert.Equal(0, CInt(Superv(103)))
        ' While changes are pending, Unload6 only shows the rebuild warning and leaves the form
        ' undisposed, so the same form is used for the rebuild.
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Contains("Houve alterações nos registros. É obrigatória a execução da Estruturação Hierárquica!", Sessao.Mensagens)
        Assert.False(f.IsDisposed)

        ' Estruturação again: Davi is the chief in the tree, Ana is not anymore.
        Clica(f.cmdEstrutHierarq)
        ' After the rebuild, 104 is a chief over 102, 101 is gone, and 103 has no chief, so it
        ' sits at level 1.
        Assert.True(TemNo(f.TVChefias, "PES104"))
        Assert.False(TemNo(f.TVChefias, "PES101"))
        Assert.Equal(1, CInt(Sessao.Valor("SELECT echNivelChefia FROM ESTRUTURA_CHEFIAS WHERE echCodPessoa = 103")))
        ' string_agg over the deletion audit texts returns exactly one entry, for lotação ADM.
        Assert.Equal("Cad. Chefias/Exclui/Lot.:ADM", Sessao.Valor("SELECT string_agg(Texto, ',') FROM AUDITORIA WHERE Texto LIKE 'Cad. Chefias/Exclui%'"))
        VBLibrary.VB6Methods.Unload6(f)
        ' The rebuild cleared the pending change, so this time Unload6 disposes the form.
        Assert.True(f.IsDisposed)
    End Sub

    Private Shared Function GetCellPicture(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pLinha As Integer) As Object
        ' Moves the grid's current cell to column 0 of pLinha and returns that cell's picture.
        pGrade.Row = pLinha : pGrade.Col = 0
        Return pGrade.CellPicture
    End Function

    <Fact>
    Public Sub Structured_DismissedChiefIsRefused_AndNothingWritten()
        Semeia()
        Dim f As f77ChefiasEstrutHierarquicaNew = AbreEstruturada()
        NoModal(Of f77SubordinadosNew)(Sub() Sessao.Clica(f.CRTBAR1, "INCLUI"), Sub(s)
                                           ' Person 105 is dismissed, so the chief is refused. The
                                           ' save then finds no chief, and nothing is written to
                                           ' supervisors, lotações or history.
                                           s.CRMATR1.CR_SetPessoa(105)
                                           Sessao.ClicaGrade(s.grSubordinados, 1)
                                           Sessao.Clica(s.CRTBAR1, "SALVA")
                                       End Sub)
        Assert.Contains("Um colaborador demitido não pode ser utilizado nesse cadastro!", Sessao.Mensagens)
        Assert.Contains("Nenhuma chefia selecionada!", Sessao.Mensagens)
        Assert.Equal(0L, Conta("PESSOA_FUNC WHERE pfuCodPessoaSuperv IS NOT NULL"))
        Assert.Equal(0L, Conta("LOTACAO_RESPONSAVEL"))
        Assert.Equal(0L, Conta("HIST_CHEFIAS"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Structured_SubordinatesWindow_ListsEachCompanyOnce()
        Semeia()
        Dim f As f77ChefiasEstrutHierarquicaNew = AbreEstruturada()
        Dim lEmpresas As Integer
        ' The combo's count is read inside the modal window, before NoModal closes it.
        NoModal(Of f77SubordinadosNew)(Sub() Sessao.Clica(f.CRTBAR1, "INCLUI"), Sub(s) lEmpresas = s.cbEmpresas.ListCount)
        ' Companies 1, 2 and 001.
        Assert.Equal(3, lEmpresas)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Structured_ABranchUnderADismissedChief_HidesOnlyThatBranch()
        Semeia()
        ' 106 and 107 get only external-registration and functional rows, enough to appear in the
        ' tree.
        For Each p As Object() In {New Object() {106, "1006", "Fabio Chefe", "ADM", "1"}, New Object() {107, "1007", "Gil Coord", "ADM", "1"}}
            Sessao.Sql(String.Format("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteCodEmpresa, mteNroFilial, mteCodAgrupMatr, mteUltSituacao, mteCandidato)" &
                                     " VALUES ({0}, '{1}', '{2}', '001', 1, 'M1', '{4}', 0)", p))
            Sessao.Sql(String.Format("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuNroRegistro) VALUES ({0}, '{3}', 'R{0}')", p))
        Next
        ' Dismissed 105 over 102 over 103; then active 106 over 107. Person, level, supervisor, navigation path.
        For Each r As Object() In {New Object() {105, 1, 0, "000000000105"}, New Object() {102, 2, 105, "000000000105000000000102"},
                                   New Object() {103, 3, 102, "000000000105000000000102000000000103"},
                                   New Object() {106, 1, 0, "000000000106"}, New Object() {107, 2, 106, "000000000106000000000107"}}
            ' {0} is the person, {1} the level, {2} the supervisor and {3} the path, which is used
            ' for both path columns. A supervisor of 0 marks a root, so no PESSOA_FUNC update is
            ' made.
            Sessao.Sql(String.Format("INSERT INTO ESTRUTURA_CHEFIAS (echCodPessoa, echCodEmpresa, echNroFilial, echCodEmpLotac, echCodLotacao, echNivelChefia, echEstrutEspecifica, echEstrutNavegacao) VALUES ({0}, '001', 1, '001', 'ADM', {1}, '{3}', '{3}')", r))
            If CInt(r(2)) <> 0 Then Sessao.Sql(String.Format("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = {1} WHERE pfuCodPessoa = {0}", r))
        Next
        Dim f As f77ChefiasEstrutHierarquicaNew = AbreEstruturada()
        ' Keys are collected after opening. 105's own node shows while 102 beneath it is hidden,
        ' and the active 106 branch stays visible.
        Dim lChaves As List(Of String) = f.TVChefias.Nodes.Cast(Of VBLibrary.VB6Node)().Select(Function(n) n.Key).ToList()
        Assert.Contains("PES105", lChaves)
        Assert.DoesNotContain("PES102", lChaves)
        Assert.Contains("PES106", lChaves)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Structured_InactiveChiefsAreReportedOnOpening()
        Semeia()
        ' 102 is placed under dismissed 105, and 103 is made his own supervisor.
        Sessao.Sql("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 105 WHERE pfuCodPessoa = 102")
        Sessao.Sql("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 103 WHERE pfuCodPessoa = 103")
        Dim f As f77ChefiasEstrutHierarquicaNew = AbreEstruturada()
        Assert.Contains("Existem chefias inativas vinculadas no cadastro! Por favor, revisar a estrutura e Estruturar novamente.", Sessao.Mensagens)
        ' The opening check writes a summary file. The last file written is read and must name 105
        ' and 102.
        Dim lResumo As String = IO.File.ReadAllText(CRResMgr80.CRGerenciadorResumos.UltimoArquivo)
        Assert.Contains("1005-Eva Demitida", lResumo)
        Assert.Contains("1002-Bruno Silva", lResumo)
        ' A collaborator recorded as his own supervisor is cleared (-1).
        Assert.Equal(-1, CInt(Superv(103)))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ''' <summary>As menu entry 3 opens the classic screen (no structured-chief option).</summary>
    Private Function AbreClassica() As f77ChefiasEstrutHierarquica
        ' Module option 1/6 off (unstructured chiefs), reloaded as Opções does after its dialog.
        Sessao.Sql("DELETE FROM OPCAO_MODULO WHERE NroModulo = 1 AND NroOpcao = 6")
        ' The delete followed by a single insert leaves exactly one row for option 1/6, with value
        ' '0'. The reload makes menu entry 3 open the classic screen.
        Sessao.Sql("INSERT INTO OPCAO_MODULO (NroModulo, NroOpcao, Valor) VALUES (1, 6, '0')")
        P_CAD.P_sCarregaOpcoes()
        Dim lForm As f77ChefiasEstrutHierarquica = Sessao.AbreMenu(Of f77ChefiasEstrutHierarquica)("mnuCadOpc_003")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>Incluir: collaborator (pick-list row), filial, lotação (row), grade and titular or interino.</summary>
    Private Shared Sub IncluiChefe(ByVal f As f77ChefiasEstrutHierarquica, ByVal pLinhaPessoa As Integer, ByVal pLinhaLotacao As Integer, ByVal pTitular As Boolean)
        ' Picks the collaborator's row, filial row 0, the lotação's row and grade row 0 (G1).
        ' Index 0 of opStatusChefia marks titular and index 1 interino.
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Sessao.EscolheNaLista(pLinhaPessoa)
        Clica(f.cmdPlist(0))
        f.cbFilialLot.ListIndex = 0
        Sessao.EscolheNaLista(pLinhaLotacao)
        Clica(f.cmdPlist(1))
        Sessao.EscolheNaLista(0)
        Clica(f.cmdPlist(2))
        f.opStatusChefia(If(pTitular, 0, 1)).Value = True
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Classic_TitularAndInterino_Subordinates_Rebuild_Print()
        Semeia()
        ' The custom ID is set before the form opens, and the screen is expected to show the
        ' status frame. The Finally clears it and unloads the form even if an assertion fails.
        CR77LibLogin.HSIS.CustomID = "CST0042"
        Dim f As f77ChefiasEstrutHierarquica = Nothing
        Try
            f = AbreClassica()
            Assert.Equal("001 - Matriz Chefias", f.cbEmpresa.Text)
            Assert.True(f.frStatusChefia.Visible)

            ' Person row 0 (101) becomes titular 'T' and row 1 (102) becomes interino 'I', both in
            ' lotação row 0, ADM.
            IncluiChefe(f, 0, 0, True)
            IncluiChefe(f, 1, 0, False)
            Assert.Equal("T", Sessao.Valor("SELECT ltrStatusChefia FROM LOTACAO_RESPONSAVEL WHERE ltrCodPessoa = 101 AND ltrCodLotacao = 'ADM' AND ltrNroFilial = 1"))
            Assert.Equal("I", Sessao.Valor("SELECT ltrStatusChefia FROM LOTACAO_RESPONSAVEL WHERE ltrCodPessoa = 102 AND ltrCodLotacao = 'ADM' AND ltrNroFilial = 1"))
            Assert.Equal("G1", Sessao.Valor("SELECT ltrGrauChefia FROM LOTACAO_RESPONSAVEL WHERE ltrCodPessoa = 102"))
            ' A person node reads "matrícula-name". A lotação node key is LOT, person, filial and
            ' lotação, e.g. LOT102_1_ADM.
            Assert.Equal("1001-Ana Chefe", f.TVChefias.Nodes("PES101").Text)
            Assert.Equal("ADM-Administração", f.TVChefias.Nodes("LOT102_1_ADM").Text)

            ' The interino's lotação shows its status; Excluir removes that chief of the lotação.
            ClicaNo(f.TVChefias, "LOT102_1_ADM")
            ' Selecting the lotação node loads the interino option and the code ADM. Deleting it
            ' after queuing Yes removes 102's only lotação, so his node disappears.
            Assert.True(f.opStatusChefia(1).Value)
            Assert.Equal("ADM", f.txCodLotacao.Text)
            Sessao.Responder(DialogResult.Yes)
            Sessao.Clica(f.CRTBAR1, "EXCLUI")
            Assert.Equal(0L, Conta("LOTACAO_RESPONSAVEL WHERE ltrCodPessoa = 102"))
            Assert.Equal(1L, Conta("LOTACAO_RESPONSAVEL"))
            Assert.False(TemNo(f.TVChefias, "PES102"))

            ' Subordinados of Ana in ADM: Bruno ticked and updated.
            ClicaNo(f.TVChefias, "LOT101_1_ADM")
            ' The subordinates window runs in mapped mode. 102's entry is found by the "1002-"
            ' prefix and selected before cmdAtualiza stores 101 as his supervisor.
            NoModal(Of f77Subordinados)(Sub() Clica(f.cmdSubordinados), Sub(s)
                                            Assert.Equal("MODO MAPEADO", s.lblModo.Caption)
                                            Dim lBruno As Integer = Enumerable.Range(0, s.List1.ListCount).First(Function(i) s.List1.List(i).StartsWith("1002-"))
                                            s.List1.ListIndex = lBruno
                                            s.List1.Selected(lBruno) = True
                                            Clica(s.cmdAtualiza)
                                        End Sub)
            Assert.Equal(101, CInt(Superv(102)))

            ' Estruturação Hierárquica, then the print of the lotação's chiefs.
            Clica(f.cmdEstrutHierarq)
            ' The rebuild places 102 at level 2 under 101.
            Assert.Contains("Estruturação Hierárquica concluída!", Sessao.Mensagens)
            Assert.Equal(2, CInt(Sessao.Valor("SELECT echNivelChefia FROM ESTRUTURA_CHEFIAS WHERE echCodPessoa = 102")))
            ClicaNo(f.TVChefias, "LOT101_1_ADM")
            ' The print of lotação ADM filters on that lotação and on person type MM, chosen
            ' through list item 0.
            Sessao.Clica(f.CRTBAR1, "IMPRIME")
            Dim lImp As f77CadChefiaImp = Application.OpenForms.OfType(Of f77CadChefiaImp)().Single()
            lImp.optOpc(2).Value = True
            lImp.lstTpPes.Selected(0) = True
            Sessao.Clica(lImp.CRTBAR1, "IMPRIME")
            Dim lPedido As String = Sessao.UltimoRelatorio()
            Assert.Contains("rpcchen", lPedido)
            Assert.Contains("{PESSOA_FUNC.pfuCodLotacao} = 'ADM'", lPedido)
            Assert.Contains("{PESSOA_PESS.pesTipoPessoa} in ['MM']", lPedido)
            VBLibrary.VB6Methods.Unload6(lImp)
        Finally
            ' Cleared so later tests run without this custom ID.
            CR77LibLogin.HSIS.CustomID = ""
            If f IsNot Nothing Then VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub Classic_ChiefWithoutLotacaoIsRefused_AndNothingWritten()
        Semeia()
        Dim f As f77ChefiasEstrutHierarquica = AbreClassica()
        ' A person is picked but no lotação, so SALVA is refused with message 24 and nothing is
        ' written.
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Sessao.EscolheNaLista(0)
        Clica(f.cmdPlist(0))
        Assert.Equal("1001", f.txMatric.Text)
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 24", Sessao.Mensagens)
        Assert.Equal(0L, Conta("LOTACAO_RESPONSAVEL"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Web_TreeRegeneratedAndBrowsed()
        Semeia()
        ' 101 supervises 102 and 103, and 102 supervises 104, so 104 sits three levels down.
        Sessao.Sql("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 101 WHERE pfuCodPessoa IN (102, 103)")
        Sessao.Sql("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 102 WHERE pfuCodPessoa = 104")
        ' As menu entry 2 (Chefias para WEB) opens it.
        Dim f As f77CadChefiaWeb = Global.CadGer.My.MyProject.Forms.f77CadChefiaWeb
        ' The form's default instance is loaded and shown, and before generation its tree has one
        ' node.
        VBLibrary.VB6Methods.Load6(f)
        f.Exibe(False)
        Application.DoEvents()
        Assert.Equal(1, f.tvChefias.Nodes.Count)

        ' Yes is queued for the confirmation that cmdGera raises. Generation writes five rows, two
        ' of them level-1 roots with CodChefe -1, and 104 sits at level 3 under 102.
        Sessao.Responder(DialogResult.Yes)
        Clica(f.cmdGera)
        Assert.Equal(2L, Conta("WEB_CHEFIA WHERE Nivel = 1 AND CodChefe = -1"))
        Assert.Equal(1L, Conta("WEB_CHEFIA WHERE Nivel = 3 AND CodChefe = 102 AND CodSubordinado = 104 AND CodEmpresa = '001'"))
        Assert.Equal(5L, Conta("WEB_CHEFIA"))
        ' The rebuilt tree puts 104 under 102 and labels the node "matrícula - name".
        Assert.Equal("PES102", f.tvChefias.Nodes("PES104").Parent.Key)
        Assert.Equal("1004 - Davi Lima", f.tvChefias.Nodes("PES104").Text)

        ' Selecting 104 shows its chief's matrícula and name, and 104's own lotação FIN.
        ClicaNo(f.tvChefias, "PES104")
        Assert.Equal("1002", f.txMatrChefe.Text)
        Assert.Equal("Bruno Silva", f.lblChefe.Caption)
        Assert.Equal("FIN-Financeiro", f.lblLotacao.Caption)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
