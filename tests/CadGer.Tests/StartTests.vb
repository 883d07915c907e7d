Imports System.Windows.Forms

''' <summary>
''' Covers the program's start and main window: Main stopping on a licence refusal, the company
''' combo enabling the register menus, the lock toggle, the modal About window and the exit
''' confirmation. Every test except the first opens the window through Sessao.AbreMDI or AbreEmpresa
''' and drives it through menu items and the combo. Answers to confirmations are queued with
''' Sessao.Responder before the click that asks.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_StopsAtLicenceRefusal_WithoutMainWindow()
        Sessao.FechaMDI()
        Sessao.Conecta()
        ' With the MDI closed and only a connection made, Main is expected to stop at the licence
        ' message and create no main window.
        P_Main.Main()
        Assert.Contains(Sessao.Mensagens, Function(m) m.Contains("Licença"))
        Assert.Null(CR77LibView.FMDI)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is MDICadastros)
    End Sub

    <Fact>
    Public Sub MainWindow_ListsCompanies_AndPickingOneEnablesRegisters()
        Dim lMDI As MDICadastros = Sessao.AbreMDI()
        Assert.True(lMDI.Visible)
        Assert.Equal(2, lMDI.cbEmpresa.ListCount)
        ' The register menus stay disabled until a company is picked.
        Assert.False(lMDI.mnuCadastros.Enabled)

        ' Index 1 is the second company, code "2".
        lMDI.cbEmpresa.ListIndex = 1

        Assert.Equal("2", CR77LibLogin.HSIS.CodEmpresa)
        Assert.Equal("Filial Teste", CR77LibLogin.HSIS.NomeEmpresa)
        Assert.True(lMDI.mnuCadastros.Enabled)
        Assert.False(lMDI.picSelEmp.Visible)
    End Sub

    <Fact>
    Public Sub LockingTheModule_DisablesMenus_AndUnlockingEnablesThem()
        Dim lMDI As MDICadastros = Sessao.AbreMDI()
        lMDI.cbEmpresa.ListIndex = 0

        ' The same menu item toggles: the first click locks and disables Cadastros, the second
        ' unlocks.
        lMDI.mnuArqOpc_003.PerformClick()
        Assert.False(lMDI.mnuCadastros.Enabled)
        Assert.Equal("BLOQUEADO", lMDI.stBar.Panels.Item(3).Text)

        lMDI.mnuArqOpc_003.PerformClick()
        Assert.True(lMDI.mnuCadastros.Enabled)
        Assert.Equal("ATIVO", lMDI.stBar.Panels.Item(3).Text)
    End Sub

    <Fact>
    Public Sub About_IsModal_ShowingTheSession_AndBlocksUntilClosed()
        Dim lMDI As MDICadastros = Sessao.AbreEmpresa()
        Dim lVisto As String = Nothing
        NaJanela(Of f77InfoSessao)(Sub() lMDI.mnuAjuOpc_002.PerformClick(),
                                   Sub(s)
                                       lVisto = s.lblEmpresa.Text
                                       s.cmdOK.PerformClick()
                                   End Sub)
        ' The menu's Show(1) returned only after the window was seen open and closed.
        Assert.Equal("1 - Matriz Teste", lVisto)
        Assert.Empty(Application.OpenForms.OfType(Of f77InfoSessao)())
    End Sub

    <Fact>
    Public Sub Exit_AsksConfirmation_AndNoKeepsTheWindow()
        Dim lMDI As MDICadastros = Sessao.AbreMDI()
        lMDI.cbEmpresa.ListIndex = 0
        ' Queued No keeps the window; the later Yes disposes it and clears FMDI.
        Sessao.Responder(DialogResult.No)
        lMDI.mnuArqOpc_006.PerformClick()
        Assert.False(lMDI.IsDisposed)

        Sessao.Responder(DialogResult.Yes)
        lMDI.mnuArqOpc_006.PerformClick()
        Assert.True(lMDI.IsDisposed)
        Assert.Null(CR77LibView.FMDI)
    End Sub

End Class
