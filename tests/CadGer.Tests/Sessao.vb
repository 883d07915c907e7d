Imports System.Windows.Forms

''' <summary>
''' What the tests share: the program's start behind the licence gate (what Main runs after it),
''' the test database, and the answers to the message boxes that the program shows.
''' </summary>
Friend Module Sessao

    ''' <summary>The texts of the message boxes shown, in order.</summary>
    Public Mensagens As New List(Of String)
    Private ReadOnly mRespostas As New Queue(Of DialogResult)
    Private WithEvents mVigia As Timer

    ''' <summary>Answers the next message boxes, in order; past the queue, OK/Yes.</summary>
    Public Sub Responder(ParamArray pRespostas As DialogResult())
        For Each r As DialogResult In pRespostas
            mRespostas.Enqueue(r)
        Next
    End Sub

    Private Sub Vigiar()
        If mVigia IsNot Nothing Then Return
        mVigia = New Timer With {.Interval = 50}
        mVigia.Start()
    End Sub

    Private Sub mVigia_Tick(sender As Object, e As EventArgs) Handles mVigia.Tick
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim lCampo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Mensagens.Add(CStr(lCampo.GetValue(f)))
            Dim lResposta As DialogResult = If(mRespostas.Count > 0, mRespostas.Dequeue(), DialogResult.OK)
            If lResposta = DialogResult.OK AndAlso f.Controls.OfType(Of Button)().Any(Function(b) b.DialogResult = DialogResult.Yes) Then lResposta = DialogResult.Yes
            f.DialogResult = lResposta
        Next
    End Sub

    ''' <summary>Runs SQL on the test database.</summary>
    Public Function Sql(ByVal pSql As String) As ADODB.Recordset
        Return CR77LibLogin.HSIS.BDConexao.Execute(pSql)
    End Function

    ''' <summary>What Main runs before the licence gate, then the global objects (CR_f77BootUp).</summary>
    Public Sub Conecta()
        Vigiar()
        Mensagens.Clear()
        mRespostas.Clear()
        P_CAD.oOpcMgr = New CROpcMgr80.CRGerenciadorOpcoes
        CR77LibLogin.HSIS.NroModulo = 1
        CR77LibLogin.HSIS.VERSAO = "8.0"
        If CR77LibLogin.HSIS.BDConexao Is Nothing Then
            Assert.True(CR77LibLogin.CR_f77BuscaConfiguracao())
            Assert.True(CR77LibLogin.CR_f77AbreConexao(0, False, 0, False, "", ""))
            Assert.True(CR77LibLogin.CR_f77Login(False, False, ""))
        End If
        Assert.True(CR77LibLogin.CR_f77BootUp())
    End Sub

    ''' <summary>Closes the main window, if open, confirming the exit.</summary>
    Public Sub FechaMDI()
        If CR77LibView.FMDI Is Nothing Then Return
        Responder(DialogResult.Yes)
        Dim lConexao As ADODB.Connection = CR77LibLogin.HSIS.BDConexao
        VBLibrary.VB6Methods.Unload6(CR77LibView.FMDI)
        ' The main window lets go of the connection; the next start opens a new one.
        If CR77LibLogin.HSIS.BDConexao Is Nothing Then lConexao.Close()
        Mensagens.Clear()
    End Sub

    ''' <summary>Behind the gate: the main window as Main loads it, with two companies in the database.</summary>
    Public Function AbreMDI() As MDICadastros
        FechaMDI()
        Conecta()
        Sql("DELETE FROM EMPRESA")
        Sql("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('1', 'Matriz Teste'), ('2', 'Filial Teste')")
        VBLibrary.VB6Methods.Load6(Global.CadGer.My.MyProject.Forms.MDICadastros)
        Application.DoEvents()
        Assert.True(CR77LibView.FMDI IsNot Nothing, String.Join(" | ", Mensagens))
        Return CR77LibView.FMDI
    End Function

    ''' <summary>Behind the gate, the main window with company 1 picked, as a user starts a job.</summary>
    Public Function AbreEmpresa() As MDICadastros
        Dim lMDI As MDICadastros = AbreMDI()
        lMDI.cbEmpresa.ListIndex = 0
        Return lMDI
    End Function

    ''' <summary>Clicks the main window's menu item of that name (e.g. "mnuCadOpc_025") and returns the form of type T it opened.</summary>
    Public Function AbreMenu(Of T As Form)(ByVal pItem As String) As T
        CType(CR77LibView.FMDI.Controls6(pItem), ToolStripItem).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    Private ReadOnly mPosicoes As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase) From {
        {"SAI", 1}, {"INCLUI", 3}, {"EDITA", 4}, {"EXCLUI", 5}, {"SALVA", 6}, {"CANCELA", 7}, {"SELECT", 8}, {"IMPRIME", 9}}

    ''' <summary>Clicks the toolbar button with that key as a user does (a disabled or hidden button does nothing).</summary>
    Public Sub Clica(ByVal pBarra As CRToolBar80.CRTBAR, ByVal pChave As String)
        Dim lBotao As Integer = mPosicoes(pChave)
        If pBarra.CR_BotaoAtivo(lBotao) Then CType(pBarra.Controls(0), ToolStrip).Items(lBotao - 1).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs pAcao on the modal form T once it is on screen, while pAbre, which opens it, waits for
    ''' it to close; a failure inside hides the form and is raised here.
    ''' </summary>
    Public Sub NaJanela(Of T As Form)(ByVal pAbre As Action, ByVal pAcao As Action(Of T))
        Dim lErro As Exception = Nothing
        Dim lVisto As Boolean = False
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    Dim lForm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                    If lForm Is Nothing OrElse Not lForm.Visible Then Return
                                    ' A tick from a DoEvents inside the form's own work (its Load, say) waits.
                                    If New Diagnostics.StackTrace().ToString().Contains("DoEvents") Then Return
                                    lTimer.Stop()
                                    lVisto = True
                                    Try
                                        pAcao(lForm)
                                    Catch ex As Exception
                                        lErro = ex
                                        If Not lForm.IsDisposed Then lForm.Hide()
                                    End Try
                                End Sub
        lTimer.Start()
        pAbre()
        lTimer.Stop()
        lTimer.Dispose()
        Assert.True(lVisto, GetType(T).Name & " did not open. " & String.Join(" | ", Mensagens))
        If lErro IsNot Nothing Then Throw New Exception(GetType(T).Name & ": " & lErro.Message, lErro)
    End Sub

    ''' <summary>The next pick list that opens picks row pLinha (0-based, in the order shown).</summary>
    Public Sub EscolheNaLista(ByVal pLinha As Integer)
        Dim lHandler As CRPLst80.PLLista.AbertaEventHandler = Nothing
        lHandler = Sub(l)
                       RemoveHandler CRPLst80.PLLista.Aberta, lHandler
                       l.Escolhe(pLinha)
                   End Sub
        AddHandler CRPLst80.PLLista.Aberta, lHandler
    End Sub

    ''' <summary>The text of the last report request the report engine recorded.</summary>
    Public Function UltimoRelatorio() As String
        Return IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoPedido)
    End Function

    ''' <summary>A click (or double click) on row pLinha of a grid, as the user's click selects it.</summary>
    Public Sub ClicaGrade(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pLinha As Integer, Optional ByVal pDuplo As Boolean = False)
        pGrade.Row = pLinha
        pGrade.Col = 0
        Dim lMetodo = GetType(Control).GetMethod(If(pDuplo, "OnDoubleClick", "OnClick"), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        lMetodo.Invoke(pGrade, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>A click on the text of the tree's node with key pChave.</summary>
    Public Sub ClicaNo(ByVal pArvore As VBLibrary.VB6TreeView, ByVal pChave As String)
        Dim lNo As VBLibrary.VB6Node = pArvore.Nodes(pChave)
        Dim lMetodo = GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        lMetodo.Invoke(pArvore, New Object() {New TreeNodeMouseClickEventArgs(lNo, MouseButtons.Left, 1, lNo.Bounds.Left + 2, lNo.Bounds.Top + 2)})
        Application.DoEvents()
    End Sub

    ''' <summary>The text of a grid's cell.</summary>
    Public Function Celula(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pLinha As Integer, ByVal pColuna As Integer) As String
        pGrade.Row = pLinha : pGrade.Col = pColuna
        Return pGrade.Text
    End Function

    ''' <summary>The single value a query returns.</summary>
    Public Function Valor(ByVal pSql As String) As Object
        Return Sql(pSql).Fields(0).Value
    End Function

End Module
