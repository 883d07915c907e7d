Imports System.Windows.Forms

Public Class EmpresaTests

    ''' <summary>Behind the gate, company 1 picked, company 1 the holding of both; the register as its menu entry opens it.</summary>
    Private Function AbreEmpresas(Optional ByVal pCustomID As String = "") As f77Empresas
        Sessao.AbreEmpresa()
        ' The licence object as the start leaves it (the licence refused).
        CR77LibLogin.CR_f77VerificaLicenca(1, 0)
        Sessao.Mensagens.Clear()
        ' CustomID is set before the form opens. The suppression test passes "CST0003" and resets
        ' it in its Finally, so later tests open with the empty default.
        CR77LibLogin.HSIS.CustomID = pCustomID
        JanelasModais.Limpa()
        ' The first update makes every company type 1, held by company 1. The second runs after
        ' it, so only company 2 becomes type 2 with a trade name and activation key 4321.
        Sessao.Sql("UPDATE EMPRESA SET empCodEmpresaHolding = '1', empTipoEmpresa = '1'")
        Sessao.Sql("UPDATE EMPRESA SET empNomeFantasia = 'Filial SP', empTipoEmpresa = '2', empChaveAtivacao = '4321' WHERE empCodEmpresa = '2'")
        ' With no company parameters, the copy tab in the third test is offered for company 1.
        Sessao.Sql("DELETE FROM PARAMETRO_EMPRESA")
        ' As the menu entry (Cadastros > Empresas) opens it.
        Dim f As f77Empresas = Sessao.AbreMenu(Of f77Empresas)("mnuCadOpc_006")
        Application.DoEvents()
        Return f
    End Function

    Private Sub Fecha(ByVal f As VBLibrary.VB6Form)
        ' Unload6 is called only while the form is still alive, so tests can pass forms that have
        ' already been closed.
        If Not f.IsDisposed Then VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Empresas_EditLoadsSeededCompany_SaveStopsAtActivationKey_ManagerSavesWhenCalled()
        Dim f As f77Empresas = AbreEmpresas()
        ' Row 1 column 0 holds company 1's code, and row 2 column 1 holds company 2's seeded name.
        Assert.Equal("1", Celula(f.grEmp, 1, 0))
        Assert.Equal("Filial Teste", Celula(f.grEmp, 2, 1))

        Sessao.ClicaGrade(f.grEmp, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.Equal("2", f.txtCodEmp.Text)
        Assert.Equal("Filial Teste", f.txtRzSoc.Text)
        Assert.Equal("Filial SP", f.txtNmFant.Text)
        ' Company 2's type "2" appears as list index 1. Its holding "1" appears with company 1's
        ' name looked up beside it.
        Assert.Equal(1, f.cbTpEmp.ListIndex)
        Assert.Equal("1", f.txtHolding.Text)
        Assert.Equal("Matriz Teste", f.txtNomeHolding.Text)
        Assert.Equal("4321", f.txChaveAtivacao.Text)
        ' For a company other than the session one, the data frame is enabled. In the third test,
        ' the session company's frame is disabled.
        Assert.True(f.frEdicao.Enabled)

        ' The activation key does not match the licence (always refused here): nothing is written.
        f.txtRzSoc.Text = "Filial Renomeada"
        ' SALVA stops at the activation key with Mensagem 286, and the table keeps the old name.
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 286", Sessao.Mensagens)
        Assert.Equal("Filial Teste", Sessao.Valor("SELECT empRazaoSocial FROM EMPRESA WHERE empCodEmpresa = '2'"))

        ' What lies behind the check: the company manager's save of what the screen holds.
        With f.oEmp
            ' The manager object is filled from the fields by hand and saved directly, without the
            ' key check. CInt turns the key text "4321" into 4321 and would throw on text that is
            ' not a number.
            .CR_CodEmpresa = f.txtCodEmp.Text
            .CR_RazaoSocial = f.txtRzSoc.Text
            .CR_NomeFantasia = f.txtNmFant.Text
            .CR_TipoEmpresa = "2"
            .CR_CodEmpresaHolding = f.txtHolding.Text
            .CR_ChaveAtivacao = CInt(f.txChaveAtivacao.Text)
            .CR_Salva(0)
            ' CR_Retorno is 0 after CR_Salva(0), and the reads that follow confirm the row was
            ' written.
            Assert.Equal(0, CInt(.CR_Retorno))
        End With
        Assert.Equal("Filial Renomeada", Sessao.Valor("SELECT empRazaoSocial FROM EMPRESA WHERE empCodEmpresa = '2'"))
        Assert.Equal("1", Sessao.Valor("SELECT empCodEmpresaHolding FROM EMPRESA WHERE empCodEmpresa = '2'"))

        Sessao.Clica(f.CRTBAR1, "CANCELA")
        ' After CANCELA the grid shows the name written by the manager, so the list is read again
        ' from the table.
        Assert.Equal("Filial Renomeada", Celula(f.grEmp, 2, 1))
        Fecha(f)
    End Sub

    <Fact>
    Public Sub Empresas_SuppressedCompany_ShownChecked_AndLeftOutOfThePicker()
        Try
            ' The Try makes the Finally reset CustomID even if an assert fails.
            Dim f As f77Empresas = AbreEmpresas("CST0003")
            ' The flag as the save behind the activation-key check leaves it.
            Sessao.Sql("UPDATE EMPRESA SET empReserva = '1' WHERE empCodEmpresa = '2'")
            ' With CustomID "CST0003", the suppression check box is visible.
            Assert.True(f.chkSuprimir.Visible)
            Sessao.ClicaGrade(f.grEmp, 2)
            Sessao.Clica(f.CRTBAR1, "EDITA")
            Assert.Equal(1, CInt(f.chkSuprimir.Value))
            Assert.Equal("Exibição Desabilitada", f.lblExibir.Caption)
            Sessao.Clica(f.CRTBAR1, "CANCELA")
            Fecha(f)
        Finally
            CR77LibLogin.HSIS.CustomID = ""
        End Try

        ' The main window as the program starts it again: company 2 is not offered.
        Sessao.FechaMDI()
        ' After the main window is closed and the connection made again, the MDI is loaded as at
        ' start-up, so its company list is rebuilt from the table. With company 2 flagged, one
        ' entry is left.
        Sessao.Conecta()
        VBLibrary.VB6Methods.Load6(Global.CadGer.My.MyProject.Forms.MDICadastros)
        Application.DoEvents()
        Dim lMDI As MDICadastros = CR77LibView.FMDI
        Assert.Equal(1, lMDI.cbEmpresa.ListCount)
        Assert.Equal("1 - Matriz Teste", lMDI.cbEmpresa.List(0))
    End Sub

    <Fact>
    Public Sub Empresas_EncryptionKeyOfTheSessionCompany_AndParametersCopiedFromAnother()
        Dim f As f77Empresas = AbreEmpresas()
        ' These two company-2 parameters, sequence 5 and 6, are the copy source.
        Sessao.Sql("INSERT INTO PARAMETRO_EMPRESA VALUES ('2', 5, 'SEFIP(Contato)', 'Ana'), ('2', 6, 'SEFIP(Telefone)', '2133334444')")

        ' The session company: only its keys can change.
        Sessao.ClicaGrade(f.grEmp, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        ' Company 1 is the session company: its data frame is disabled while the key button stays
        ' enabled.
        Assert.False(f.frEdicao.Enabled)
        Assert.True(f.cmdAlteraChave.Enabled)
        f.txtChaveCript.Text = "CHAVE-1234"
        f.cmdAlteraChave.PerformClick()
        ' The button writes the key at once, without SALVA.
        Assert.Equal("CHAVE-1234", Sessao.Valor("SELECT empChave FROM EMPRESA WHERE empCodEmpresa = '1'"))

        ' Company 1 has no parameters: the copy tab is offered; company 2 picked as the source.
        Sessao.ClicaGrade(f.grEmp, 1)
        ' Editing again re-reads the company. Tab 2 appears because company 1 has no rows in
        ' PARAMETRO_EMPRESA.
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Assert.True(f.SSTab1.TabVisible(2))
        f.SSTab1.Tab = 2
        Application.DoEvents()
        ' EscolheNaLista sets the row the next list picker will take, so it comes before the click
        ' on cmdPList(3). Row 1 here is company 2.
        Sessao.EscolheNaLista(1)
        f.cmdPList(3).PerformClick()
        Assert.Equal("2", f.txEmpresaOrigem.Text)
        ' The Yes answer is queued before the copy, so the confirmation takes it.
        Sessao.Responder(DialogResult.Yes)
        f.cmdTransporte.PerformClick()
        ' Both of company 2's parameters are copied to company 1 with their contents. Once company
        ' 1 has parameters, the copy tab is hidden again.
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = '1'")))
        Assert.Equal("Ana", Sessao.Valor("SELECT parEmpConteudoParam FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = '1' AND parEmpNroSequencial = 5"))
        Assert.False(f.SSTab1.TabVisible(2))
        Fecha(f)
    End Sub

    ' ---- Filiais ----

    ''' <summary>The branches of company 1, as the Empresas screen opens them.</summary>
    Private Function AbreFiliais(ByRef pEmpresas As f77Empresas, Optional ByVal pFiliais As String = "") As f77Filiais
        ' The Empresas form is passed back by reference so the test can close it after the branch
        ' form.
        pEmpresas = AbreEmpresas()
        Sessao.Sql("DELETE FROM FILIAL")
        ' pFiliais is a VALUES list appended as it stands; an empty string leaves the table empty.
        If pFiliais <> "" Then Sessao.Sql("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES " & pFiliais)
        Sessao.Sql("DELETE FROM PARAMETRO_FILIAL")
        Sessao.Sql("DELETE FROM ESTADO")
        ' The states go in as RJ then SP, so picker row 0 is RJ and row 1 is SP. The street types
        ' go in as 01 then 02.
        Sessao.Sql("INSERT INTO ESTADO VALUES ('RJ', 'Rio de Janeiro'), ('SP', 'São Paulo')")
        Sessao.Sql("DELETE FROM TPLOGRAD")
        Sessao.Sql("INSERT INTO TPLOGRAD VALUES ('01', 'Rua'), ('02', 'Avenida')")
        Sessao.Sql("DELETE FROM MASCARA_EDICAO")
        ' Each run, the mask table holds only these seven global rows.
        Sessao.Sql("INSERT INTO MASCARA_EDICAO (masNroCampo, masCampoDesemp, masEdicaoMask, masEdicaoFormat) VALUES " &
                   "(4, 'global', '##.###.###/####-##', ''), (5, 'global', '##.###.#####/##', ''), (6, 'global', '###.###.###-##', '')," &
                   "(7, 'global', '###############', ''), (8, 'global', '###############', ''), (12, 'global', '#######', '')," &
                   "(20, 'global', '##############', '')")
        pEmpresas.cmdFiliais.PerformClick()
        Application.DoEvents()
        ' The button shows the default instance of the branch form, and the test checks it is
        ' visible before using it.
        Dim f As f77Filiais = Global.CadGer.My.MyProject.Forms.f77Filiais
        Assert.True(f.Visible)
        Return f
    End Function

    Private Sub IncluiFilial(ByVal f As f77Filiais, ByVal pNro As String, ByVal pNome As String, ByVal pLinhaEstado As Integer, ByVal pRua As String)
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txNroFilial.Text = pNro
        f.txNomeFilial.Text = pNome
        ' The 14-digit CGC is typed without punctuation, and the first test reads the same 14
        ' digits back from filCGCCompleto.
        f.txeCGC.Text = "12345678000190"
        ' The address fields are on tab 1; DoEvents lets the tab change take effect before they
        ' are filled.
        f.SSTab1.Tab = 1
        Application.DoEvents()
        f.txEndRua.Text = pRua
        f.txEndCidade.Text = "Cidade " & pNome
        ' Worked through: pLinhaEstado 0 picks RJ and 1 picks SP. The street-type picker always
        ' gets row 1, so both branches store "02" and "Avenida".
        Sessao.EscolheNaLista(pLinhaEstado)
        f.cmdPList(1).PerformClick()
        Sessao.EscolheNaLista(1)
        f.cmdPList(4).PerformClick()
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Filiais_IncludeEditDelete_WithStatePicked_AndEmptyNameRefused()
        Dim e As f77Empresas = Nothing
        Dim f As f77Filiais = AbreFiliais(e)
        ' Status-bar panel 1 shows company "1".
        Assert.Equal("1", f.stBar.Panels.Item(1).Text)

        IncluiFilial(f, "1", "Centro", 0, "Rua Direita")
        IncluiFilial(f, "2", "Norte", 1, "Avenida Paulista")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM FILIAL WHERE filCodEmpresa = '1'")))
        Assert.Equal("RJ", Sessao.Valor("SELECT filEndEstado FROM FILIAL WHERE filNroFilial = 1"))
        Assert.Equal("SP", Sessao.Valor("SELECT filEndEstado FROM FILIAL WHERE filNroFilial = 2"))
        Assert.Equal("02", Sessao.Valor("SELECT filCodTipoLogradouro FROM FILIAL WHERE filNroFilial = 2"))
        Assert.Equal("Avenida", Sessao.Valor("SELECT filTipoLogradouro FROM FILIAL WHERE filNroFilial = 2"))
        Assert.Equal("Avenida Paulista", Sessao.Valor("SELECT filEndRua FROM FILIAL WHERE filNroFilial = 2"))
        Assert.Equal("12345678000190", Sessao.Valor("SELECT filCGCCompleto FROM FILIAL WHERE filNroFilial = 2"))
        Assert.Equal("Norte", Celula(f.grFilial, 2, 1))
        ' Branches included without touching the enabled box show "Sim". After chkHabilitado is
        ' set to 1 and stored as 1, the same column reads "Não".
        Assert.Equal("Sim", Celula(f.grFilial, 2, 2))

        ' Edit branch 2: the screen shows what was saved; a new name, disabled.
        Sessao.ClicaGrade(f.grFilial, 2)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        ' In edit mode the branch number cannot be changed.
        Assert.False(f.txNroFilial.Enabled)
        Assert.Equal("SP", f.txEndEstado.Text)
        Assert.Equal("Cidade Norte", f.txEndCidade.Text)
        f.txNomeFilial.Text = "Norte Novo"
        f.chkHabilitado.Value = 1
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Norte Novo", Sessao.Valor("SELECT filNomeFilial FROM FILIAL WHERE filNroFilial = 2"))
        Assert.Equal(1, CInt(Sessao.Valor("SELECT filHabilitado FROM FILIAL WHERE filNroFilial = 2")))
        Assert.Equal("Não", Celula(f.grFilial, 2, 2))

        ' Delete branch 1.
        Sessao.ClicaGrade(f.grFilial, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM FILIAL")))
        ' With branch 1 deleted, branch 2 moves up to row 1.
        Assert.Equal("2", Celula(f.grFilial, 1, 0))

        ' A branch without a name is refused, nothing written.
        Sessao.Mensagens.Clear()
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txNroFilial.Text = "3"
        ' The name is typed and then cleared, so the save meets a name field that was edited and
        ' left empty.
        f.txNomeFilial.Text = "X"
        f.txNomeFilial.Text = ""
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Contains("Mensagem 14", Sessao.Mensagens)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM FILIAL")))
        ' CANCELA leaves include mode before the form is closed.
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        Fecha(f)
        Fecha(e)
    End Sub

    <Fact>
    Public Sub Filiais_ParametersCopiedFromABranchOfAnotherCompany()
        Dim e As f77Empresas = Nothing
        ' Branch 1 of company 1 and branch 7 of company 2 are seeded; only branch 7 gets
        ' parameters.
        Dim f As f77Filiais = AbreFiliais(e, "('1', 1, 'Centro', 0), ('2', 7, 'Outra', 0)")
        Sessao.Sql("INSERT INTO PARAMETRO_FILIAL VALUES ('2', 7, 3, 'SEFIP(Cód. Ativ. Econômica)', '8411-6'), ('2', 7, 28, 'RAIS(Processa Filial - S/N)', 'S')")

        ' Branch 1 has no parameters: the copy frame is offered with the company prefilled.
        Sessao.ClicaGrade(f.grFilial, 1)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        ' Branch 1 has no parameters, so the copy frame shows with its own company as the source.
        Assert.True(f.frTransporte.Visible)
        Assert.Equal("1", f.txEmpresaOrigem.Text)
        Sessao.EscolheNaLista(1)
        f.cmdPList(3).PerformClick()
        Assert.Equal("2", f.txEmpresaOrigem.Text)
        ' Company 2 has one branch, so row 0 of the branch picker is branch 7.
        Sessao.EscolheNaLista(0)
        f.cmdPList(0).PerformClick()
        Assert.Equal("7", f.txFilialOrigem.Text)
        Sessao.Responder(DialogResult.Yes)
        f.cmdTransporte.PerformClick()
        ' Both of branch 7's parameters land on branch 1 of company 1 with their contents.
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_FILIAL WHERE parFilCodEmpresa = '1' AND parFilNroFilial = 1")))
        Assert.Equal("S", Sessao.Valor("SELECT parFilConteudoParam FROM PARAMETRO_FILIAL WHERE parFilCodEmpresa = '1' AND parFilNroFilial = 1 AND parFilNroSequencial = 28"))
        Assert.False(f.frTransporte.Visible)
        Sessao.Clica(f.CRTBAR1, "CANCELA")
        Fecha(f)
        Fecha(e)
    End Sub

    ' ---- Calendário da filial ----

    Private Function AbreCalendario(ByRef pEmpresas As f77Empresas, ByRef pFiliais As f77Filiais) As f77FilialCalendario
        ' The only branch is number 4, so grid row 1 is the branch whose calendar opens.
        pFiliais = AbreFiliais(pEmpresas, "('1', 4, 'Porto', 0)")
        Sessao.Sql("DELETE FROM FILIAL_CALENDARIO")
        Sessao.ClicaGrade(pFiliais.grFilial, 1)
        pFiliais.cmdCalendario.PerformClick()
        Application.DoEvents()
        Dim f As f77FilialCalendario = Global.CadGer.My.MyProject.Forms.f77FilialCalendario
        ' On failure, the recorded messages become the assertion text.
        Assert.True(f.Visible, String.Join(" | ", Sessao.Mensagens))
        Assert.Equal("4", f.stBar.Panels.Item(1).Text)
        Return f
    End Function

    <Fact>
    Public Sub Calendario_HolidayMarkedAndUnmarked()
        Dim e As f77Empresas = Nothing
        Dim fi As f77Filiais = Nothing
        Dim f As f77FilialCalendario = AbreCalendario(e, fi)
        ' Day 15 exists in every month, so the date is valid whatever today is. lSql counts that
        ' day for branch 4 of company 1.
        Dim lDia As New Date(Today.Year, Today.Month, 15)
        Dim lSql As String = "SELECT COUNT(*) FROM FILIAL_CALENDARIO WHERE fcaCodEmpresa = '1' AND fcaNroFilial = 4 AND fcaData = '" & lDia.ToString("yyyy-MM-dd") & "'"

        ' The day clicked on the month view, marked Feriado.
        f.CRCalendar1.Dia = 15
        ' optRep(1) marks the day as a holiday, stored as fcaTipoOcorrencia 2 and shown as "FER"
        ' on grid row 15.
        f.optRep(1).Value = True
        f.cmdDiaOk.PerformClick()
        Assert.Equal(1L, CLng(Sessao.Valor(lSql & " AND fcaTipoOcorrencia = 2")))
        Assert.Equal("FER", Celula(f.grCot, 15, 1))

        ' Back to Normal: the mark goes.
        f.optRep(2).Value = True
        ' With optRep(2), the day's row is deleted, not stored with another type, and the grid
        ' cell empties.
        f.cmdDiaOk.PerformClick()
        Assert.Equal(0L, CLng(Sessao.Valor(lSql)))
        Assert.Equal("", Celula(f.grCot, 15, 1))
        ' SAI closes the calendar itself, so only the branch and company forms are closed
        ' afterwards.
        Sessao.Clica(f.CRTBAR1, "SAI")
        Fecha(fi)
        Fecha(e)
    End Sub

    <Fact>
    Public Sub Calendario_YearGenerated()
        Dim e As f77Empresas = Nothing
        Dim fi As f77Filiais = Nothing
        Dim f As f77FilialCalendario = AbreCalendario(e, fi)
        ' Branch 4 gets a type-3 mark in 2030 and branch 5 a holiday. Together they show what
        ' generation clears and what it leaves.
        Sessao.Sql("INSERT INTO FILIAL_CALENDARIO VALUES ('1', 4, '2030-03-03', 3), ('1', 5, '2030-05-01', 2)")

        f.SSTab1.Tab = 1
        Application.DoEvents()
        f.txAnoInicial.Text = "2030"
        f.txAnoFinal.Text = "2030"
        ' The dates are typed day first, and each Add puts one into List1, three in all.
        For Each lData As String In {"25/12/2030", "01/01/2030", "21/04/2030"}
            f.txeDataFeriado.Text = lData
            f.cmdAdd.PerformClick()
        Next
        Assert.Equal(3, f.List1.ListCount)
        ' With the clear option set, generation removes branch 4's type-3 mark and writes the
        ' three holidays as type 2. Branch 5's row is untouched.
        f.chkLimpaCalendario.Value = 1
        f.cmdGeraCalendario.PerformClick()
        ' The year of branch 4 holds the three holidays, its old mark cleared; branch 5 untouched.
        Assert.Equal(3L, CLng(Sessao.Valor("SELECT COUNT(*) FROM FILIAL_CALENDARIO WHERE fcaNroFilial = 4 AND fcaTipoOcorrencia = 2")))
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM FILIAL_CALENDARIO WHERE fcaNroFilial = 4 AND fcaTipoOcorrencia = 3")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM FILIAL_CALENDARIO WHERE fcaNroFilial = 4 AND fcaData = '2030-04-21'")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM FILIAL_CALENDARIO WHERE fcaNroFilial = 5")))
        Sessao.Clica(f.CRTBAR1, "SAI")
        Fecha(fi)
        Fecha(e)
    End Sub

End Class
