Imports System.Windows.Forms

''' <summary>
''' Seeds people and routine descriptions with Semeia, opens the approval-levels form as its menu
''' does, and exercises it and the inconsistency and report windows it opens, checking WEB_APROVACAO
''' and the related status and request tables after each action.
''' </summary>
Public Class NiveisAprovacaoTests

    ' People of company 1: code, matrícula, name, last situation (3 = dismissed).
    Private Shared ReadOnly cPessoas As Object()() = {
        New Object() {201, "2001", "Ana Aprovadora", "1"},
        New Object() {202, "2002", "Bruno Requisitante", "1"},
        New Object() {203, "2003", "Carla Gestora", "1"},
        New Object() {204, "2004", "Davi Demitido", "3"},
        New Object() {205, "2005", "Eva Diretora", "1"}}

    ''' <summary>The routines' descriptions and the five people; no levels and no approvals yet.</summary>
    Private Sub Semeia()
        Sessao.AbreEmpresa()
        ' The list covers every table the tests here read or check, including the temporary
        ' history table the report fills, so rows left by an earlier test cannot change the counts
        ' asserted.
        For Each lTabela As String In {"WEB_APROVACAO", "WEB_APROVACAO_STATUS", "APROVACAO_ROTINA", "PESSOA_PESS", "MATRICULA_EXTERNA",
                                       "WEB_PROGRAMACAO_FERIAS", "WEB_SOLIC_ALTERACAO_SALARIO", "HIST_WEB_TRN_SOLIC_TREIN", "TEMP_HIST_WEB_TRN_SOLIC_TREIN"}
            Sessao.Sql("DELETE FROM " & lTabela)
        Next
        ' The codes 11, 16 and 22 are the ones IndiceRotina and the ItemData lookups search for in
        ' the routine combos.
        Sessao.Sql("INSERT INTO APROVACAO_ROTINA (Rotina, Descricao) VALUES (11, 'Programação de Férias'), (16, 'Alteração de Salário'), (22, 'Treinamentos')")
        For Each p As Object() In cPessoas
            ' The Object() row is passed as String.Format's argument array, so its four items fill
            ' {0} to {3}; every person goes into company '1', branch 1.
            Sessao.Sql(String.Format("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteCodEmpresa, mteNroFilial, mteUltSituacao, mteCandidato)" &
                                     " VALUES ({0}, '{1}', '{2}', '1', 1, '{3}', 0)", p))
        Next
    End Sub

    ''' <summary>As menu entry 47 (Cadastros > Níveis de Aprovação (Portal), shown when WEB_APROVACAO_STATUS exists) opens it.</summary>
    Private Function AbreNiveis() As f77CadNiveisAprovacao
        Dim lForm As f77CadNiveisAprovacao = Sessao.AbreMenu(Of f77CadNiveisAprovacao)("mnuCadOpc_047")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>
    ''' Scans the combo from index 0 and returns the first entry starting with the code plus " - ";
    ''' for 1 the prefix "1 - " does not match "11 - Programação de Férias", so codes sharing
    ''' leading digits stay apart, and First throws when no entry matches, failing the test.
    ''' </summary>
    Private Shared Function IndiceRotina(ByVal f As f77CadNiveisAprovacao, ByVal pRotina As Integer) As Integer
        Return Enumerable.Range(0, f.cbRotina.ListCount).First(Function(i) f.cbRotina.List(i).StartsWith(pRotina & " - "))
    End Function

    Private Shared Function Campo(ByVal pCampo As String, ByVal pRotina As Integer) As Integer
        ' The column name is concatenated into the query, so only literal column names are passed;
        ' the value comes from the routine's WEB_APROVACAO row.
        Return CInt(Sessao.Valor("SELECT " & pCampo & " FROM WEB_APROVACAO WHERE Rotina = " & pRotina))
    End Function

    ''' <summary>Inclusão: the routine, the level count, then per level what the user picks.</summary>
    Private Shared Sub IncluiRotina(ByVal f As f77CadNiveisAprovacao, ByVal pRotina As Integer, ByVal pNiveis As Integer, ByVal pNiveisAcao As Action)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.cbRotina.ListIndex = IndiceRotina(f, pRotina)
        ' The count list starts at one level, so 3 levels select index 2, and the read-back later
        ' shows the text "3".
        f.cbNiveis.ListIndex = pNiveis - 1
        pNiveisAcao()
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Niveis_TwoRoutinesSaved_OneDeactivated_ReadBack_Deleted()
        Semeia()
        Dim f As f77CadNiveisAprovacao = AbreNiveis()
        Try
            Assert.True(f.Visible)
            ' Férias: level 1 the immediate supervisor, level 2 Bruno; Ana responsible.
            IncluiRotina(f, 11, 2, Sub()
                                       ' Option 2 of a level means a named collaborator: the level
                                       ' gets SN 2 and the person set in CRMATR, whose index is
                                       ' one below the level, so CRMATR(1) feeds CodPessoa2; level
                                       ' 1 is left at its default, which stores SN1 0 and
                                       ' CodPessoa1 0.
                                       f.optNivel2(2).Value = True
                                       f.CRMATR(1).CR_SetPessoa(202)
                                       f.CRMATRResp.CR_SetPessoa(201)
                                   End Sub)
            ' Salário: level 1 two chief levels up, levels 2 and 3 Carla and Eva.
            IncluiRotina(f, 16, 3, Sub()
                                       ' Option 1 of level 1 stores SN1 1, and the number typed in
                                       ' txSN(0) is what lands in CodPessoa1, so "2" is read back
                                       ' as CodPessoa1 = 2 rather than as a person code.
                                       f.optNivel1(1).Value = True
                                       f.txSN(0).Text = "2"
                                       f.optNivel2(2).Value = True
                                       f.CRMATR(1).CR_SetPessoa(203)
                                       f.optNivel3(2).Value = True
                                       f.CRMATR(2).CR_SetPessoa(205)
                                   End Sub)
            Assert.Empty(Sessao.Mensagens)
            Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM WEB_APROVACAO")))
            ' Habilitado 0 is what a new routine gets and what the grid shows as "Sim"; after the
            ' deactivation below it becomes 1 and the grid shows "Não".
            Assert.Equal({2, 0, 0, 2, 202, 201, 0}, {Campo("Niveis", 11), Campo("SN1", 11), Campo("CodPessoa1", 11), Campo("SN2", 11), Campo("CodPessoa2", 11), Campo("CodPessoaResp", 11), Campo("Habilitado", 11)})
            Assert.Equal({3, 1, 2, 2, 203, 2, 205, 0}, {Campo("Niveis", 16), Campo("SN1", 16), Campo("CodPessoa1", 16), Campo("SN2", 16), Campo("CodPessoa2", 16), Campo("SN3", 16), Campo("CodPessoa3", 16), Campo("SN4", 16)})
            ' Grid columns are routine text, level count and active flag, with routine 11 in row 1
            ' and routine 16 in row 2.
            Assert.Equal("11 - Programação de Férias", Celula(f.grGrid, 1, 0))
            Assert.Equal("3", Celula(f.grGrid, 2, 1))
            Assert.Equal("Sim", Celula(f.grGrid, 1, 2))

            ' Férias read back and deactivated.
            Sessao.ClicaGrade(f.grGrid, 1)
            ' The plain click selects the row and the call with True follows it before any field
            ' is read back, for both routines alike.
            Sessao.ClicaGrade(f.grGrid, 1, True)
            Assert.Equal("2", f.cbNiveis.Text)
            Assert.True(f.optNivel1(0).Value)
            Assert.True(f.optNivel2(2).Value)
            Assert.Equal(202, f.CRMATR(1).CR_oCodPessoa)
            Assert.Equal(201, f.CRMATRResp.CR_oCodPessoa)
            f.chkDesativado.Value = 1
            Sessao.Clica(f.CRTBAR1, "SALVA")
            Assert.Equal(1, Campo("Habilitado", 11))
            Assert.Equal(202, Campo("CodPessoa2", 11))
            Assert.Equal("Não", Celula(f.grGrid, 1, 2))

            ' Salário read back, then deleted.
            Sessao.ClicaGrade(f.grGrid, 2)
            Sessao.ClicaGrade(f.grGrid, 2, True)
            Assert.Equal("3", f.cbNiveis.Text)
            Assert.True(f.optNivel1(1).Value)
            Assert.Equal("2", f.txSN(0).Text)
            Assert.Equal(205, f.CRMATR(2).CR_oCodPessoa)
            Sessao.Clica(f.CRTBAR1, "CANCELA")
            Sessao.ClicaGrade(f.grGrid, 2)
            Sessao.Responder(DialogResult.Yes)
            Sessao.Clica(f.CRTBAR1, "EXCLUI")
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM WEB_APROVACAO WHERE Rotina = 16")))
            ' Row 2 empties while routine 11 keeps its row and its deactivated flag.
            Assert.Equal("", Celula(f.grGrid, 2, 0))
            Assert.Equal(1, Campo("Habilitado", 11))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub Niveis_CollaboratorLevelWithoutPerson_IsRefused_AndNothingWritten()
        Semeia()
        Dim f As f77CadNiveisAprovacao = AbreNiveis()
        Try
            ' Level 2 is set to the collaborator option with no person picked, so the save must be
            ' refused, naming the level by its number.
            IncluiRotina(f, 11, 2, Sub() f.optNivel2(2).Value = True)
            Assert.Contains("Nenhum colaborador selecionado para o Nível de aprovação 2", Sessao.Mensagens)
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM WEB_APROVACAO")))
        Finally
            ' Cancel runs in Finally so the unfinished inclusion is abandoned before the form is
            ' unloaded, whether the asserts pass or not.
            Sessao.Clica(f.CRTBAR1, "CANCELA")
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub Niveis_RoutineWithPendingApprovals_IsNotDeleted()
        Semeia()
        ' Routine 11 gets one level and a status row with no DataAprov, an approval still pending,
        ' which must block EXCLUI.
        Sessao.Sql("INSERT INTO WEB_APROVACAO (Rotina, Niveis, SN1, CodPessoa1, Habilitado) VALUES (11, 1, 2, 201, 0)")
        Sessao.Sql("INSERT INTO WEB_APROVACAO_STATUS (Rotina, Nivel, DataEnvio, CodPessoaAprov, DataAprov, Notificacao, CodPessoaRequis, CodPessoaRequisitado, NroReq) VALUES (11, 1, '2024-03-01', 201, NULL, 0, 202, 202, 1)")
        Dim f As f77CadNiveisAprovacao = AbreNiveis()
        Try
            Sessao.ClicaGrade(f.grGrid, 1)
            Sessao.Responder(DialogResult.Yes)
            Sessao.Clica(f.CRTBAR1, "EXCLUI")
            Assert.Contains("Existem aprovações pendentes para esta rotina! Os níveis não podem ser excluídos.", Sessao.Mensagens)
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM WEB_APROVACAO")))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub Inconsistencias_DismissedApproverPendencies_Reassigned_AndDeleted()
        Semeia()
        ' Davi (dismissed) holds two pending approvals; Ana holds one (not an inconsistency).
        Sessao.Sql("INSERT INTO WEB_APROVACAO_STATUS (Rotina, Nivel, DataEnvio, CodPessoaAprov, DataAprov, Notificacao, CodPessoaRequis, CodPessoaRequisitado, NroReq) VALUES " &
                   "(11, 1, '2024-03-01', 204, NULL, 0, 202, 202, 1), (16, 2, '2024-03-02', 204, NULL, 0, 203, 205, 7), (16, 1, '2024-03-03', 201, NULL, 0, 203, 203, 8)")
        ' The holiday request belongs to requester 202 and the salary requests to 205 and 203, the
        ' CodPessoaRequisitado values of the two salary status rows.
        Sessao.Sql("INSERT INTO WEB_PROGRAMACAO_FERIAS (prfCodPessoa) VALUES (202)")
        Sessao.Sql("INSERT INTO WEB_SOLIC_ALTERACAO_SALARIO (sasCodRequisitante) VALUES (205), (203)")
        Dim f As f77CadNiveisAprovacao = AbreNiveis()
        Dim i As f77CadNiveisAprovacaoIncons = Nothing
        Try
            f.cmdInconsistencias.PerformClick()
            Application.DoEvents()
            i = Application.OpenForms.OfType(Of f77CadNiveisAprovacaoIncons)().Single()
            ' Only rows whose approver's last situation is 3 are listed: both held by 204, routine
            ' 11 in row 1 and 16 in row 2, while the one held by 201 leaves row 3 empty; column 1
            ' shows the requester and column 5 the approver, each as matrícula and name.
            Assert.Equal("11 - Programação de Férias", Celula(i.grGrid, 1, 0))
            Assert.Equal("2002 - Bruno Requisitante", Celula(i.grGrid, 1, 1))
            Assert.Equal("2004 - Davi Demitido", Celula(i.grGrid, 1, 5))
            Assert.Equal("16 - Alteração de Salário", Celula(i.grGrid, 2, 0))
            Assert.Equal("", Celula(i.grGrid, 3, 0))

            ' Férias' pendency goes to Ana.
            Sessao.ClicaGrade(i.grGrid, 1)
            i.CRMATR1.CR_SetPessoa(201)
            Sessao.Clica(i.CRTBAR1, "SALVA")
            Assert.Equal(201, CInt(Sessao.Valor("SELECT CodPessoaAprov FROM WEB_APROVACAO_STATUS WHERE Rotina = 11")))
            ' Once the approver is 201 the holiday row no longer qualifies, so after the save the
            ' salary row moves up to row 1 and row 2 empties.
            Assert.Equal("16 - Alteração de Salário", Celula(i.grGrid, 1, 0))
            Assert.Equal("", Celula(i.grGrid, 2, 0))

            ' Salário's pendency and its request are deleted; the request still pending elsewhere stays.
            Sessao.ClicaGrade(i.grGrid, 1)
            Sessao.Responder(DialogResult.Yes)
            ' The deleted status row has requester 203 and requisitado 205; the salary request
            ' removed is the one with requester 205, so the match follows CodPessoaRequisitado,
            ' and 203's request stays with its other status row, held by 201.
            Sessao.Clica(i.CRTBAR1, "EXCLUI")
            Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM WEB_APROVACAO_STATUS WHERE CodPessoaAprov = 204")))
            ' The two rows left are routine 11's reassigned row and routine 16's row held by 201.
            Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM WEB_APROVACAO_STATUS")))
            ' string_agg and ::text are PostgreSQL syntax, so this check needs that database.
            Assert.Equal("203", CStr(Sessao.Valor("SELECT string_agg(sasCodRequisitante::text, ',') FROM WEB_SOLIC_ALTERACAO_SALARIO")))
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM WEB_PROGRAMACAO_FERIAS")))
            Assert.Equal("", Celula(i.grGrid, 1, 0))
        Finally
            ' i stays Nothing if the window never opened, so it is unloaded only when found.
            If i IsNot Nothing Then VBLibrary.VB6Methods.Unload6(i)
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub Fluxo_FollowUpAndHistory_ListSeededRequests_AndPrint()
        Semeia()
        ' Request 1 of routine 11, from 202, has level 1 approved and level 2 still pending;
        ' request 2 of routine 16 is pending at level 1.
        Sessao.Sql("INSERT INTO WEB_APROVACAO_STATUS (Rotina, Nivel, DataEnvio, CodPessoaAprov, DataAprov, Notificacao, CodPessoaRequis, CodPessoaRequisitado, NroReq) VALUES " &
                   "(11, 1, '2024-03-01', 201, '2024-03-02', 0, 202, 202, 1), (11, 2, '2024-03-02', 205, NULL, 0, 202, 202, 1), (16, 1, '2024-03-03', 201, NULL, 0, 203, 203, 2)")
        ' The portal keeps an empty selection as empty text.
        Sessao.Sql("INSERT INTO HIST_WEB_TRN_SOLIC_TREIN (CodEmpresa, NroSolic, CodPessoasSel1, CodPessoasSel2, CodPessoasSel3, CodPessoasSel4) VALUES " &
                   "('1', 31, '202,203', '205', '', ''), ('1', 32, '201', '', '', ''), ('2', 33, '204', '', '', '')")
        Dim f As f77CadNiveisAprovacao = AbreNiveis()
        Try
            ' Acompanhamento do Fluxo: Férias requested by Bruno.
            f.cmdAcompanhaFluxo.PerformClick()
            Application.DoEvents()
            Dim a As f77CadNiveisAprovacaoImp = Application.OpenForms.OfType(Of f77CadNiveisAprovacaoImp)().Single()
            Assert.Equal("Acompanhamento dos Níveis do Fluxo de Aprovação", a.Label20.Caption)
            ' In follow-up mode the status combo is hidden; the history window shows it.
            Assert.False(a.cbStatus.Visible)
            ' Here the routine is found by its full text; the history window below finds it by
            ' ItemData.
            a.cbRotina.ListIndex = Enumerable.Range(0, a.cbRotina.ListCount).First(Function(k) a.cbRotina.List(k) = "11 - Programação de Férias")
            a.CRMATR.CR_SetPessoa(202)
            Sessao.Clica(a.CRTBAR1, "IMPRIME")
            Dim lPedido As String = Sessao.UltimoRelatorio()
            Assert.Contains("WebPesAprovStatus.rpt", lPedido)
            ' The selection formula joins the routine code and the requester code picked in CRMATR
            ' with AND, and the count below gives the two level rows of request 1 it selects.
            Assert.Contains("{WEB_APROVACAO_STATUS.Rotina} = 11 AND {WEB_APROVACAO_STATUS.CODPESSOAREQUIS} = 202", lPedido)
            Assert.Contains("nroRotina = 11", lPedido)
            Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM WEB_APROVACAO_STATUS WHERE Rotina = 11 AND CodPessoaRequis = 202")))

            ' Histórico do Fluxo: the training requests of the company, detailed by person (for the station of the start).
            f.cmdHistFluxo.PerformClick()
            Application.DoEvents()
            ' Opening the history disposes the follow-up window, so Single below finds only the
            ' new one.
            Assert.True(a.IsDisposed)
            Dim h As f77CadNiveisAprovacaoImp = Application.OpenForms.OfType(Of f77CadNiveisAprovacaoImp)().Single()
            Assert.True(h.cbStatus.Visible)
            Assert.True(h.optRel(0).Value)
            h.cbRotina.ListIndex = Enumerable.Range(0, h.cbRotina.ListCount).First(Function(k) h.cbRotina.ItemData(k) = 22)
            Sessao.Clica(h.CRTBAR1, "IMPRIME")
            lPedido = Sessao.UltimoRelatorio()
            Assert.Contains("HistSolicTrein.rpt", lPedido)
            Assert.Contains("{MATRICULA_EXTERNA.MTECODEMPRESA} = '1'", lPedido)
            ' The temporary table gets one row per person code in company 1's comma lists: request
            ' 31's '202,203' and '205' give three rows, 32 gives one, empty lists add none, and
            ' company 2's request 33 is left out; rows are read back for this station's number,
            ' Val of NroEstacao.
            Assert.Equal("31:202,31:203,31:205,32:201", CStr(Sessao.Valor("SELECT string_agg(NroSolic || ':' || CodPessoa, ',' ORDER BY NroSolic, CodPessoa) FROM TEMP_HIST_WEB_TRN_SOLIC_TREIN WHERE NroEstacao = " & Val(CR77LibLogin.HSIS.NroEstacao) & " AND CodEmpresa = '1'")))

            ' Sintético: the approvals' history of Férias, pending only.
            h.optRel(1).Value = True
            h.cbRotina.ListIndex = Enumerable.Range(0, h.cbRotina.ListCount).First(Function(k) h.cbRotina.ItemData(k) = 11)
            ' Status index 0 is the pending choice and reaches the formula as STATUS = 0.
            h.cbStatus.ListIndex = 0
            Sessao.Clica(h.CRTBAR1, "IMPRIME")
            lPedido = Sessao.UltimoRelatorio()
            Assert.Contains("HistPesAprovStatus.rpt", lPedido)
            Assert.Contains("{HIST_WEB_APROVACAO_STATUS.Rotina} = 11 AND {HIST_WEB_APROVACAO_STATUS.STATUS} = 0", lPedido)
            VBLibrary.VB6Methods.Unload6(h)
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

End Class
