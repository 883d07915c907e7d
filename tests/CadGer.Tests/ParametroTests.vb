Imports System.Windows.Forms

''' <summary>
''' Modal windows a job opens (Show(1) blocks the click that opened them): each step waits for a
''' window of its type to show, then acts on it; the steps run in the order given, a step that
''' opens another modal window lets the next step act on that one.
''' </summary>
Friend Module JanelasModais

    ' One timer per step: the timer of a step that opens another modal window is still inside its
    ' Tick, and a timer does not tick again while its Tick runs.
    Private ReadOnly mPassos As New List(Of Timer)
    ''' <summary>Errors raised inside a step (the window is then closed).</summary>
    Public Falhas As New List(Of String)

    ''' <summary>
    ''' Registers one step: a 50 ms timer whose Tick acts only while it is first in mPassos, so
    ''' steps fire in the order registered; once a visible window of type T is found, the timer
    ''' leaves the list before pAcao runs, letting the next step answer any modal window the action
    ''' opens.
    ''' </summary>
    Public Sub QuandoAbrir(Of T As Form)(ByVal pAcao As Action(Of T))
        Dim lRelogio As New Timer With {.Interval = 50}
        mPassos.Add(lRelogio)
        AddHandler lRelogio.Tick,
            Sub()
                ' In IncluiGlobal the edit step is registered first and the list step second: the
                ' list step keeps ticking idle until the edit step has taken its window and
                ' removed itself.
                If mPassos.IndexOf(lRelogio) <> 0 Then Return
                ' Windows created but not yet visible are skipped, and with none found the tick
                ' simply waits for the next one.
                Dim lForm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                If lForm Is Nothing Then Return
                ' Stopping and removing come first: pAcao may open a modal window and not return
                ' until it closes, and the next step must be first in the list by then.
                lRelogio.Stop()
                mPassos.Remove(lRelogio)
                Try
                    pAcao(lForm)
                Catch ex As Exception
                    ' Failures are stored as text rather than thrown out of the Tick; Verifica
                    ' turns them into a failed assert, including an Assert raised inside a step.
                    Falhas.Add(GetType(T).Name & ": " & ex.ToString())
                    ' Closing the window lets the Show(1) that opened it return, so the blocked
                    ' click and the test go on instead of waiting.
                    If Not lForm.IsDisposed Then lForm.Close()
                End Try
                lRelogio.Dispose()
            End Sub
        ' A Windows Forms timer ticks only while a message loop runs, here the one of the modal
        ' window the following click opens, so steps are registered before that click.
        lRelogio.Start()
    End Sub

    ''' <summary>Steps left that no window took.</summary>
    Public ReadOnly Property Pendentes As Integer
        Get
            ' A count above 0 after a job means a window a step waited for never appeared.
            Return mPassos.Count
        End Get
    End Property

    ''' <summary>
    ''' Called at the start of each test so timers and failures left by an earlier test cannot act
    ''' on or fail this one.
    ''' </summary>
    Public Sub Limpa()
        For Each lRelogio As Timer In mPassos
            lRelogio.Dispose()
        Next
        mPassos.Clear()
        Falhas.Clear()
    End Sub

End Module

''' <summary>
''' Each test opens a parameter form from its menu entry, registers the modal steps before the
''' toolbar click that opens the windows, then checks the table, the grid and Verifica.
''' </summary>
Public Class ParametroTests

    ''' <summary>
    ''' Both checks are needed after every job: a failed step leaves text in Falhas, and a step
    ''' whose window never opened is still counted in Pendentes.
    ''' </summary>
    Private Sub Verifica()
        Assert.Empty(JanelasModais.Falhas)
        Assert.Equal(0, JanelasModais.Pendentes)
    End Sub

    ' ---- Globais ----

    ''' <summary>Includes through f77ParametroGlobalEdita, the number picked in the list form.</summary>
    Private Sub IncluiGlobal(ByVal f As f77ParametroGlobal, ByVal pLinhaLista As Integer, ByVal pConteudo As String)
        ' The INCLUI click blocks until the windows close, so both steps go in first; the list is
        ' answered from inside the edit step, after its cmdPlstPr click.
        JanelasModais.QuandoAbrir(Of f77ParametroGlobalEdita)(
            Sub(e)
                e.cmdPlstPr.PerformClick()
                e.txContParam.Text = pConteudo
                Sessao.Clica(e.CRTBAR1, "SALVA")
            End Sub)
        JanelasModais.QuandoAbrir(Of f77ParametroGlobalLista)(Sub(l) Sessao.ClicaGrade(l.grCot, pLinhaLista))
        Sessao.Clica(f.CRTBAR1, "INCLUI")
    End Sub

    <Fact>
    Public Sub Globais_IncludeEditDeletePrint_AndEmptyContentRefused()
        Sessao.AbreEmpresa()
        JanelasModais.Limpa()
        Sessao.Sql("DELETE FROM PARAMETRO_GLOBAL")
        ' As the menu entry (Parâmetros > Globais) opens it.
        Dim f As f77ParametroGlobal = Sessao.AbreMenu(Of f77ParametroGlobal)("mnuParOpc_000")
        Application.DoEvents()

        ' In the global list the row number equals the parameter number: row 15 includes parameter
        ' 15 and row 8 parameter 8, as the asserts show.
        IncluiGlobal(f, 15, "30/60")
        IncluiGlobal(f, 8, "1")
        Verifica()
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_GLOBAL")))
        Assert.Equal("Prazos dos Contratos", Sessao.Valor("SELECT parGloNomeParametro FROM PARAMETRO_GLOBAL WHERE parGloNroSequencial = 15"))
        Assert.Equal("30/60", Sessao.Valor("SELECT parGloConteudoParam FROM PARAMETRO_GLOBAL WHERE parGloNroSequencial = 15"))
        ' The list shows them by number.
        Assert.Equal("8", Celula(f.grCot, 1, 0))
        Assert.Equal("30/60", Celula(f.grCot, 2, 2))

        ' Edit: the row picked, the content changed in the edit form.
        Sessao.ClicaGrade(f.grCot, 2)
        JanelasModais.QuandoAbrir(Of f77ParametroGlobalEdita)(
            Sub(e)
                ' In edit mode the number field is disabled, so only the content can change.
                Assert.False(e.txNroParam.Enabled)
                e.txContParam.Text = "45/90"
                Sessao.Clica(e.CRTBAR1, "SALVA")
            End Sub)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Verifica()
        Assert.Equal("45/90", Sessao.Valor("SELECT parGloConteudoParam FROM PARAMETRO_GLOBAL WHERE parGloNroSequencial = 15"))
        Assert.Equal("45/90", Celula(f.grCot, 2, 2))

        ' Delete parameter 8.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_GLOBAL")))
        Assert.Equal("15", Celula(f.grCot, 1, 0))

        ' A parameter above 4 needs a content: the edit form refuses and stays open; cancelled, nothing is written.
        Sessao.Mensagens.Clear()
        JanelasModais.QuandoAbrir(Of f77ParametroGlobalEdita)(
            Sub(e)
                e.cmdPlstPr.PerformClick()
                ' Parameter 9 with no content is refused; the Assert on Visible, run inside the
                ' step, reaches the test only through Falhas.
                Sessao.Clica(e.CRTBAR1, "SALVA")
                Assert.True(e.Visible)
                Sessao.Clica(e.CRTBAR1, "CANCELA")
            End Sub)
        JanelasModais.QuandoAbrir(Of f77ParametroGlobalLista)(Sub(l) Sessao.ClicaGrade(l.grCot, 9))
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Verifica()
        Assert.Contains("Mensagem 24", Sessao.Mensagens)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_GLOBAL")))

        Sessao.Clica(f.CRTBAR1, "CANCELA")
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpprgl", lPedido)
        Assert.Contains("NomEmpr= 'Matriz Teste'", lPedido)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Globais_IncludeLeftWithABadContent_IsRefused_ThenSavedOnceFixed()
        Sessao.AbreEmpresa()
        JanelasModais.Limpa()
        Sessao.Sql("DELETE FROM PARAMETRO_GLOBAL")
        Dim f As f77ParametroGlobal = Sessao.AbreMenu(Of f77ParametroGlobal)("mnuParOpc_000")
        Application.DoEvents()
        JanelasModais.QuandoAbrir(Of f77ParametroGlobalEdita)(
            Sub(e)
                e.cmdPlstPr.PerformClick()
                e.txContParam.Text = "x"
                ' SAI with "x" must not close the window; the Visible assert checks that before
                ' "7" is typed and saved, and the count below proves a single row holding "7".
                Sessao.Clica(e.CRTBAR1, "SAI")
                Assert.True(e.Visible)
                e.txContParam.Text = "7"
                Sessao.Clica(e.CRTBAR1, "SALVA")
            End Sub)
        JanelasModais.QuandoAbrir(Of f77ParametroGlobalLista)(Sub(l) Sessao.ClicaGrade(l.grCot, 8))
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Verifica()
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_GLOBAL WHERE parGloNroSequencial = 8 AND parGloConteudoParam = '7'")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ' ---- Empresa ----

    Private Sub IncluiEmpresa(ByVal f As f77ParametroEmpresa, ByVal pLinhaLista As Integer, ByVal pPreenche As Action(Of f77ParametroEmpresaEdita))
        JanelasModais.QuandoAbrir(Of f77ParametroEmpresaEdita)(
            Sub(e)
                e.cmdPList.PerformClick()
                pPreenche(e)
                Sessao.Clica(e.CRTBAR1, "SALVA")
            End Sub)
        JanelasModais.QuandoAbrir(Of f77ParametroEmpresaLista)(Sub(l) Sessao.ClicaGrade(l.grCot, pLinhaLista))
        Sessao.Clica(f.CRTBAR1, "INCLUI")
    End Sub

    <Fact>
    Public Sub Empresa_IncludeEditDeletePrint_AndEmptyContentRefused()
        Sessao.AbreEmpresa()
        JanelasModais.Limpa()
        Sessao.Sql("DELETE FROM PARAMETRO_EMPRESA")
        ' Company 2's parameter stays out of company 1's list.
        Sessao.Sql("INSERT INTO PARAMETRO_EMPRESA VALUES ('2', 5, 'SEFIP(Contato)', 'Outra')")
        ' As the menu entry (Parâmetros > Empresa) opens it.
        Dim f As f77ParametroEmpresa = Sessao.AbreMenu(Of f77ParametroEmpresa)("mnuParOpc_001")
        Application.DoEvents()

        ' Row 2 of the list is parameter 1 (salary per day, an option), row 7 parameter 6 (a number).
        IncluiEmpresa(f, 7, Sub(e) e.txContParam.Text = "21987654321")
        ' opSalDia(0) stores "1", shown as "Proporc. aos Dias do Mês"; the edit below picks
        ' opSalDia(1), stored as "2" and shown as "Sempre 30 Dias".
        IncluiEmpresa(f, 2, Sub(e) e.opSalDia(0).Value = True)
        Verifica()
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = '1'")))
        Assert.Equal("1", Sessao.Valor("SELECT parEmpConteudoParam FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = '1' AND parEmpNroSequencial = 1"))
        ' The parameter name is filled in from the list choice, here that of parameter 6.
        Assert.Equal("SEFIP(Telefone)", Sessao.Valor("SELECT parEmpNomeParametro FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = '1' AND parEmpNroSequencial = 6"))
        Assert.Equal("Proporc. aos Dias do Mês", Celula(f.grCot, 1, 2))
        Assert.Equal("21987654321", Celula(f.grCot, 2, 2))
        ' Company 1 shows only its two rows; company 2's parameter 5 is not listed.
        Assert.Equal("", Celula(f.grCot, 3, 0))

        ' Edit parameter 1: the other option.
        Sessao.ClicaGrade(f.grCot, 1)
        JanelasModais.QuandoAbrir(Of f77ParametroEmpresaEdita)(
            Sub(e)
                Assert.True(e.opSalDia(0).Value)
                e.opSalDia(1).Value = True
                Sessao.Clica(e.CRTBAR1, "SALVA")
            End Sub)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Verifica()
        Assert.Equal("2", Sessao.Valor("SELECT parEmpConteudoParam FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = '1' AND parEmpNroSequencial = 1"))
        Assert.Equal("Sempre 30 Dias", Celula(f.grCot, 1, 2))

        ' Delete parameter 6.
        Sessao.ClicaGrade(f.grCot, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = '1'")))
        ' Company 2's parameter 5, seeded before the form opened, survives the delete made for
        ' company 1.
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = '2'")))
        Assert.Equal("", Celula(f.grCot, 2, 0))

        ' Parameter 5 (contact) left empty: refused, the edit form stays open; cancelled, nothing written.
        Sessao.Mensagens.Clear()
        JanelasModais.QuandoAbrir(Of f77ParametroEmpresaEdita)(
            Sub(e)
                e.cmdPList.PerformClick()
                Sessao.Clica(e.CRTBAR1, "SALVA")
                Assert.True(e.Visible)
                Sessao.Clica(e.CRTBAR1, "CANCELA")
            End Sub)
        ' Row 6 of the list is parameter 5, one below the row number.
        JanelasModais.QuandoAbrir(Of f77ParametroEmpresaLista)(Sub(l) Sessao.ClicaGrade(l.grCot, 6))
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Verifica()
        Assert.Contains("Mensagem 24", Sessao.Mensagens)
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_EMPRESA WHERE parEmpCodEmpresa = '1'")))

        Sessao.Clica(f.CRTBAR1, "CANCELA")
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpPrEm", lPedido)
        Assert.Contains("{PARAMETRO_EMPRESA.parEmpCodEmpresa} = '1'", lPedido)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ' ---- Filial ----

    Private Sub IncluiFilial(ByVal f As f77ParametroFilial, ByVal pLinhaLista As Integer, ByVal pConteudo As String)
        JanelasModais.QuandoAbrir(Of f77ParametroFilialEdita)(
            Sub(e)
                e.cmdPList.PerformClick()
                e.txContParam.Text = pConteudo
                Sessao.Clica(e.CRTBAR1, "SALVA")
            End Sub)
        JanelasModais.QuandoAbrir(Of f77ParametroFilialLista)(Sub(l) Sessao.ClicaGrade(l.grCot, pLinhaLista))
        Sessao.Clica(f.CRTBAR1, "INCLUI")
    End Sub

    <Fact>
    Public Sub Filial_IncludeEditDeletePrint_ForThePickedBranch_AndEmptyContentRefused()
        Sessao.AbreEmpresa()
        JanelasModais.Limpa()
        Sessao.Sql("DELETE FROM PARAMETRO_FILIAL")
        Sessao.Sql("DELETE FROM FILIAL")
        ' Two branches belong to company 1 and one to company 2; the branch combo lists only
        ' company 1's two.
        Sessao.Sql("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('1', 1, 'Centro', 0), ('1', 2, 'Norte', 0), ('2', 1, 'Outra', 0)")
        Sessao.Sql("INSERT INTO PARAMETRO_FILIAL VALUES ('1', 1, 3, 'SEFIP(Cód. Ativ. Econômica)', 'da filial 1')")
        ' As the menu entry (Parâmetros > Filial) opens it.
        Dim f As f77ParametroFilial = Sessao.AbreMenu(Of f77ParametroFilial)("mnuParOpc_002")
        Application.DoEvents()
        Assert.Equal(2, f.cbFilial.ListCount)
        ' Branch 1's parameter 3 is what the grid shows when the form opens.
        Assert.Equal("da filial 1", Celula(f.grCot, 1, 2))

        ' Branch 2: parameters 1 (a number) and 3.
        f.cbFilial.ListIndex = 1
        Assert.Equal("", Celula(f.grCot, 1, 0))
        ' Here the list row equals the parameter number; included out of order, they are shown
        ' sorted, 1 before 3.
        IncluiFilial(f, 3, "8411-6")
        IncluiFilial(f, 1, "123456")
        Verifica()
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_FILIAL WHERE parFilCodEmpresa = '1' AND parFilNroFilial = 2")))
        Assert.Equal("SEFIP(Cód. Empresa na C.E.F.)", Sessao.Valor("SELECT parFilNomeParametro FROM PARAMETRO_FILIAL WHERE parFilNroFilial = 2 AND parFilNroSequencial = 1"))
        Assert.Equal("123456", Celula(f.grCot, 1, 2))
        Assert.Equal("8411-6", Celula(f.grCot, 2, 2))

        ' Edit parameter 3 of branch 2; branch 1's stays.
        Sessao.ClicaGrade(f.grCot, 2)
        JanelasModais.QuandoAbrir(Of f77ParametroFilialEdita)(
            Sub(e)
                Assert.Equal("8411-6", e.txContParam.Text)
                e.txContParam.Text = "8412-4"
                Sessao.Clica(e.CRTBAR1, "SALVA")
            End Sub)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        Verifica()
        Assert.Equal("8412-4", Sessao.Valor("SELECT parFilConteudoParam FROM PARAMETRO_FILIAL WHERE parFilNroFilial = 2 AND parFilNroSequencial = 3"))
        ' Parameter 3 of branch 1 keeps its content: the edit reaches only the selected branch's
        ' row.
        Assert.Equal("da filial 1", Sessao.Valor("SELECT parFilConteudoParam FROM PARAMETRO_FILIAL WHERE parFilNroFilial = 1 AND parFilNroSequencial = 3"))
        Assert.Equal("8412-4", Celula(f.grCot, 2, 2))

        ' Delete parameter 1 of branch 2.
        Sessao.ClicaGrade(f.grCot, 1)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_FILIAL WHERE parFilNroFilial = 2")))
        ' With parameter 1 gone, parameter 3 moves up to row 1.
        Assert.Equal("3", Celula(f.grCot, 1, 0))

        ' Parameter 2 (SEFIP centralisation) left empty: refused, the form stays open; cancelled, nothing written.
        Sessao.Mensagens.Clear()
        JanelasModais.QuandoAbrir(Of f77ParametroFilialEdita)(
            Sub(e)
                e.cmdPList.PerformClick()
                ' Typing in the content enables Salvar; then the content is erased.
                e.txContParam.Text = "1"
                e.txContParam.Text = ""
                Sessao.Clica(e.CRTBAR1, "SALVA")
                Assert.True(e.Visible)
                Sessao.Clica(e.CRTBAR1, "CANCELA")
            End Sub)
        JanelasModais.QuandoAbrir(Of f77ParametroFilialLista)(Sub(l) Sessao.ClicaGrade(l.grCot, 2))
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        Verifica()
        ' The branch form's refusal text differs from the "Mensagem 24" of the global and company
        ' forms.
        Assert.Contains("Parâmetro inválido!", Sessao.Mensagens)
        ' The two rows left are parameter 3 of branch 1 and of branch 2.
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM PARAMETRO_FILIAL")))

        Sessao.Clica(f.CRTBAR1, "CANCELA")
        Sessao.Clica(f.CRTBAR1, "IMPRIME")
        Dim lPedido As String = Sessao.UltimoRelatorio()
        Assert.Contains("rpPrFi", lPedido)
        ' The print filter uses branch 2, still the one selected in cbFilial.
        Assert.Contains("{PARAMETRO_FILIAL.parFilNroFilial} = 2", lPedido)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
