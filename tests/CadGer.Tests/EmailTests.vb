Imports System.Windows.Forms
Imports System.Drawing

Public Class EmailTests

    ''' <summary>
    ''' Each test that calls this sees a session on the company and four empty e-mail tables, so
    ''' counts and generated codes start from nothing. AbreServidores and AbreModelos call it
    ''' themselves; the account tests call it directly.
    ''' </summary>
    Private Sub Limpa()
        Sessao.AbreEmpresa()
        Sessao.Sql("DELETE FROM EML_SERVIDOR")
        Sessao.Sql("DELETE FROM EML_CADASTRO_EMAIL")
        Sessao.Sql("DELETE FROM EML_EMAIL_CORPORATIVO")
        Sessao.Sql("DELETE FROM EML_EMAIL_ASSINATURA")
    End Sub

    ''' <summary>The next file dialog that opens takes pArquivo, as the user types its name and clicks Open.</summary>
    Private Sub EscolheArquivo(ByVal pArquivo As String)
        ' A Windows Forms timer ticks on the UI thread, and a modal file dialog runs its own
        ' message loop, so the tick still fires while the dialog blocks the caller. This must
        ' therefore be called before the click that opens the dialog; called after it, it would
        ' only run once the dialog had closed.
        Dim lTimer As New Timer With {.Interval = 50}
        AddHandler lTimer.Tick, Sub()
                                    ' The dialog is found by the name of its type, not by its
                                    ' class. Until such a form is visible, each 50 ms tick returns
                                    ' and the timer keeps polling.
                                    Dim lDialogo = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "DialogForm")
                                    If lDialogo Is Nothing Then Return
                                    ' The timer is stopped and disposed before the dialog is
                                    ' touched, so each call answers one dialog and leaves any
                                    ' later dialog alone.
                                    lTimer.Stop()
                                    lTimer.Dispose()
                                    Dim lNome = CaixaDoNome(lDialogo)
                                    lNome.Text = pArquivo
                                    ' Clicking the dialog's accept button stands in for the user's
                                    ' Open. The cast fails if AcceptButton is not a Button.
                                    CType(lDialogo.AcceptButton, Button).PerformClick()
                                End Sub
        lTimer.Start()
    End Sub

    ''' <summary>
    ''' Searches the control tree depth first for the first box whose type is exactly ComboBox (a
    ''' subclass does not match) and whose style lets text be typed. It returns Nothing when no such
    ''' box exists anywhere below pControle.
    ''' </summary>
    Private Shared Function CaixaDoNome(ByVal pControle As Control) As ComboBox
        For Each c As Control In pControle.Controls
            If c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Return CType(c, ComboBox)
            Dim lAchou = CaixaDoNome(c)
            If lAchou IsNot Nothing Then Return lAchou
        Next
        Return Nothing
    End Function

    Private Function Aberta(Of T As Form)() As T
        ' Pending messages are handled first, so a form opened by the preceding click is already
        ' in OpenForms. Single then throws if no form of type T is open, or more than one is, so a
        ' leftover picker is never chosen silently.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ' ---- Servidores ----

    Private Function AbreServidores() As f77CadServidor
        ' The company-2 server is seeded with Abrangencia 1 and is not enabled. The grid checks in
        ' the first test rely on it never appearing among company 1's rows.
        Limpa()
        ' A server of the other company, not listed while company 1 is in use.
        Sessao.Sql("INSERT INTO EML_SERVIDOR (CodServidor, CodEmpresa, Descricao, SMTP, Porta, SSL, Abrangencia, Habilitado) VALUES ('OUTRA', '2', 'Da filial', 'smtp.filial.example', 25, 0, 1, 0)")
        ' As the menu entry (Cadastros > Servidores) opens it.
        Dim lForm As f77CadServidor = Sessao.AbreMenu(Of f77CadServidor)("mnuCadOpc_029")
        Application.DoEvents()
        Return lForm
    End Function

    Private Sub IncluiServidor(ByVal f As f77CadServidor, ByVal pCodigo As String, ByVal pHost As String, ByVal pPorta As String, ByVal pDaEmpresa As Boolean)
        ' No Responder answer is queued here, so the helper expects include and save to ask no
        ' question. A refusal shows only in Sessao.Mensagens.
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodServidor.Text = pCodigo
        f.txDescricao.Text = "Servidor " & pCodigo
        f.txSMTP.Text = pHost
        f.txPorta.Text = pPorta
        f.chkSSL.Value = 1
        ' optAbrangencia(1) ties the server to the session company; otherwise the form's default
        ' scope stays, which the first test reads back as Abrangencia 0.
        If pDaEmpresa Then f.optAbrangencia(1).Checked = True
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Servidores_IncludeEditDelete()
        Dim f As f77CadServidor = AbreServidores()
        IncluiServidor(f, "GERAL", "smtp.empresa.example", "587", False)
        IncluiServidor(f, "MATRIZ", "mail.matriz.example", "25", True)
        ' Worked through: GERAL was saved without the company option, so it is stored with
        ' CodEmpresa "000" and Abrangencia 0. MATRIZ, saved with the option, carries company "1".
        ' The SSL box set to 1 is stored as 1, and the typed port "587" as the number 587.
        Dim lRs = Sessao.Sql("SELECT CodEmpresa, Abrangencia, SMTP, Porta, SSL FROM EML_SERVIDOR WHERE CodServidor = 'GERAL'")
        Assert.Equal("000", lRs.Fields(0).Value)
        Assert.Equal(0, CInt(lRs.Fields(1).Value))
        Assert.Equal("smtp.empresa.example", lRs.Fields(2).Value)
        Assert.Equal(587, CInt(lRs.Fields(3).Value))
        Assert.Equal(1, CInt(lRs.Fields(4).Value))
        Assert.Equal("1", Sessao.Valor("SELECT CodEmpresa FROM EML_SERVIDOR WHERE CodServidor = 'MATRIZ'"))
        ' The global server, then those of company 1; the other company's is not listed.
        f.grGrid.Row = 1 : f.grGrid.Col = 0
        ' Row 1 is GERAL, whose column 0 reads "Global", and row 2 column 1 reads MATRIZ. Row 3
        ' stays blank because OUTRA belongs to company 2.
        Assert.Equal("Global", f.grGrid.Text)
        f.grGrid.Row = 2 : f.grGrid.Col = 1
        Assert.Equal("MATRIZ", f.grGrid.Text)
        f.grGrid.Row = 3
        Assert.Equal("", f.grGrid.Text)

        ' Clicking row 2 loads MATRIZ into the fields. The company option read back as checked
        ' shows that the stored scope survives the reload.
        Sessao.ClicaGrade(f.grGrid, 2)
        Assert.Equal("mail.matriz.example", f.txSMTP.Text)
        Assert.True(f.optAbrangencia(1).Checked)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txSMTP.Text = "smtp.matriz.example"
        f.txPorta.Text = "465"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        lRs = Sessao.Sql("SELECT SMTP, Porta FROM EML_SERVIDOR WHERE CodServidor = 'MATRIZ'")
        Assert.Equal("smtp.matriz.example", lRs.Fields(0).Value)
        Assert.Equal(465, CInt(lRs.Fields(1).Value))

        Sessao.ClicaGrade(f.grGrid, 1)
        ' The answer is queued before EXCLUI, so it is already waiting when the delete
        ' confirmation opens.
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_SERVIDOR WHERE CodServidor = 'GERAL'")))
        ' Two rows remain: MATRIZ, and the company-2 OUTRA that the screen never listed and so
        ' could not delete.
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_SERVIDOR")))
        ' Only the delete confirmation was shown: no error on the way.
        Assert.All(Sessao.Mensagens, Sub(m) Assert.Equal("Mensagem 12", m))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Servidor_WithoutHost_IsRefused_AndNothingWritten()
        Dim f As f77CadServidor = AbreServidores()
        ' Only the host is left empty and everything else matches a valid include, so Mensagem 24
        ' and the empty table come from the missing host.
        IncluiServidor(f, "GERAL", "", "587", False)
        Assert.Contains("Mensagem 24", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_SERVIDOR WHERE CodServidor = 'GERAL'")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ' ---- E-mails corporativos ----

    Private Function AbreContas() As f77CadEmailCorpor
        ' As the menu entry (Cadastros > E-mails Corporativos) opens it.
        Dim lForm As f77CadEmailCorpor = Sessao.AbreMenu(Of f77CadEmailCorpor)("mnuCadOpc_030")
        Application.DoEvents()
        Return lForm
    End Function

    Private Sub IncluiConta(ByVal f As f77CadEmailCorpor, ByVal pCodigo As String, ByVal pEmail As String, ByVal pSenha As String)
        ' AbreContas does not clean the tables, unlike AbreServidores, so each account test calls
        ' Limpa before opening the screen.
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txCodEmailCorp.Text = pCodigo
        f.txDescricao.Text = "Conta " & pCodigo
        f.txEmailCorporativo.Text = pEmail
        f.txSenhaEmail.Text = pSenha
        Sessao.Clica(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub Contas_IncludeEditDelete_PasswordKeptCiphered()
        Limpa()
        Dim f As f77CadEmailCorpor = AbreContas()
        IncluiConta(f, "RH", "rh@empresa.example", "Segredo#1")
        IncluiConta(f, "VENDAS", "vendas@empresa.example", "Outra-2")
        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_EMAIL_CORPORATIVO")))
        ' Worked through: "Segredo#1" has 9 characters, and the stored value also has 9 but
        ' differs. The password is therefore stored transformed at its own length, not as typed.
        Dim lGuardada As String = CStr(Sessao.Valor("SELECT SenhaEmail FROM EML_EMAIL_CORPORATIVO WHERE CodEmailCorp = 'RH'"))
        Assert.NotEqual("Segredo#1", lGuardada)
        Assert.Equal(9, lGuardada.Length)

        ' The account shows its password deciphered, and saving it again keeps the same cipher.
        Sessao.ClicaGrade(f.grGrid, 1)
        ' Selecting the row yields the typed password again, so the screen reverses the stored
        ' form when it loads the row.
        Assert.Equal("Segredo#1", f.txSenhaEmail.Text)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txDescricao.Text = "Recursos Humanos"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Recursos Humanos", Sessao.Valor("SELECT Descricao FROM EML_EMAIL_CORPORATIVO WHERE CodEmailCorp = 'RH'"))
        ' A save after an edit that left the password alone writes the same stored value again.
        ' Applying the transformation a second time on save would change it.
        Assert.Equal(lGuardada, Sessao.Valor("SELECT SenhaEmail FROM EML_EMAIL_CORPORATIVO WHERE CodEmailCorp = 'RH'"))

        ' Row 2 is VENDAS, the second account included.
        Sessao.ClicaGrade(f.grGrid, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_EMAIL_CORPORATIVO WHERE CodEmailCorp = 'VENDAS'")))
        ' Only the delete confirmation was shown: no error on the way.
        Assert.All(Sessao.Mensagens, Sub(m) Assert.Equal("Mensagem 12", m))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Conta_UsedByATemplate_CannotBeDeleted()
        Limpa()
        ' Template 1 points at account RH through CodEmailCorp. The stored password 'x' is never
        ' read by this test.
        Sessao.Sql("INSERT INTO EML_EMAIL_CORPORATIVO (CodEmailCorp, Descricao, EmailCorporativo, SenhaEmail) VALUES ('RH', 'Conta RH', 'rh@empresa.example', 'x')")
        Sessao.Sql("INSERT INTO EML_CADASTRO_EMAIL (CodTipoEmail, Descricao, TipoEmail, CodEmailCorp, CodAssinatura, Habilitado, Automatico) VALUES (1, 'Boas-vindas', 1, 'RH', 0, 0, 1)")
        Dim f As f77CadEmailCorpor = AbreContas()
        Sessao.ClicaGrade(f.grGrid, 1)
        ' No answer is queued with Responder. The test expects a message starting "Exclusão não
        ' permitida" and the account row still present.
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Contains(Sessao.Mensagens, Function(m) m.StartsWith("Exclusão não permitida"))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_EMAIL_CORPORATIVO")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ' ---- Cadastro de e-mails ----

    Private Function AbreModelos() As f77CadCadastroEmail
        Limpa()
        ' The two accounts are inserted in this order, so EscolheConta picks row 1 for RH and row
        ' 2 for VENDAS in the tests below.
        Sessao.Sql("INSERT INTO EML_EMAIL_CORPORATIVO (CodEmailCorp, Descricao, EmailCorporativo, SenhaEmail) VALUES " &
                   "('RH', 'Conta RH', 'rh@empresa.example', 'x'), ('VENDAS', 'Conta Vendas', 'vendas@empresa.example', 'y')")
        ' As the menu entry (Cadastros > Cadastro de E-mails) opens it.
        Dim lForm As f77CadCadastroEmail = Sessao.AbreMenu(Of f77CadCadastroEmail)("mnuCadOpc_031")
        Application.DoEvents()
        Return lForm
    End Function

    ''' <summary>Picks the account on row pLinha of the account picker the template screen opens.</summary>
    Private Sub EscolheConta(ByVal f As f77CadCadastroEmail, ByVal pLinha As Integer)
        ' The lookup button opens the account screen as a picker, and Aberta finds it. A row is
        ' clicked, and SELECT sends its code back to the template screen with its description
        ' shown in the label, as asserted after each call.
        f.cmdCodEmailCorp.PerformClick()
        Dim p As f77CadEmailCorpor = Aberta(Of f77CadEmailCorpor)()
        Sessao.ClicaGrade(p.grGrid, pLinha)
        Sessao.Clica(p.CRTBAR1, "SELECT")
    End Sub

    <Fact>
    Public Sub Modelos_WithAccountAndSignaturePicked_IncludeEditDelete()
        Dim f As f77CadCadastroEmail = AbreModelos()
        ' Worked through: 42 characters of greeting, 260 "x" characters and 16 of closing make 318
        ' in all. The stored check below joins TextoEmail1 and TextoEmail2, so a text this long is
        ' spread over both columns and must come back whole.
        Dim lTexto As String = "Prezado [NOME], seja bem-vindo à empresa. " & New String("x"c, 260) & " Atenciosamente."

        Sessao.Clica(f.CRTBAR1, "INCLUI")
        ' Limpa emptied the tables, so the first template gets code "1".
        Assert.Equal("1", f.txCodTipoEmail.Text)
        f.txDescricao.Text = "Boas-vindas"
        ' Worked through: list index 0 is stored as TipoEmail 1 here. In the second template,
        ' index 3 is stored as 4 and shown in the grid as "4-Vencto. Férias".
        f.cmbTipoEmail.ListIndex = 0
        f.txTextoEmail1.Text = lTexto
        EscolheConta(f, 2)
        Assert.Equal("VENDAS", f.txCodEmailCorp.Text)
        Assert.Equal("Conta Vendas", f.lblEmailCorp.Caption)

        ' A new signature with an image, made in the signature picker, then picked.
        Dim lImagem As String = IO.Path.Combine(IO.Path.GetTempPath(), "assinatura_teste.png")
        ' A 40 by 20 PNG with one red pixel is saved to the temp folder. Its width of 40 is what
        ' the later read-back checks.
        Using lBmp As New Bitmap(40, 20)
            lBmp.SetPixel(3, 3, Color.Red)
            lBmp.Save(lImagem, Imaging.ImageFormat.Png)
        End Using
        f.cmdCodAssinaturaEmail.PerformClick()
        Dim a As f77CadEmailAssinatura = Aberta(Of f77CadEmailAssinatura)()
        Sessao.Clica(a.CRTBAR1, "INCLUI")
        a.txtDescricao.Text = "Assinatura RH"
        ' The answer for the file dialog is set up before the click that opens it.
        EscolheArquivo(lImagem)
        a.btnBuscaImagem.PerformClick()
        Assert.NotNull(a.picAssinatura.Image)
        Sessao.Clica(a.CRTBAR1, "SALVA")
        ' The stored image equals the file's bytes exactly, so the screen saves the file as it was
        ' read, not a re-encoded copy of the picture box image.
        Assert.Equal(IO.File.ReadAllBytes(lImagem), CType(Sessao.Valor("SELECT Imagem FROM EML_EMAIL_ASSINATURA WHERE Descricao = 'Assinatura RH'"), Byte()))
        ' Read back: editing the signature shows its image again.
        Sessao.ClicaGrade(a.grGrid, 1)
        Sessao.Clica(a.CRTBAR1, "EDITA")
        ' Editing reloads the signature from the table, and the picture box again holds an image
        ' 40 wide.
        Assert.Equal(40, a.picAssinatura.Image.Width)
        ' Cancel leaves edit mode so the row can be picked with SELECT. As the first row of its
        ' table, the signature got code "1".
        Sessao.Clica(a.CRTBAR1, "CANCELA")
        Sessao.ClicaGrade(a.grGrid, 1)
        Sessao.Clica(a.CRTBAR1, "SELECT")
        Assert.Equal("1", f.txCodAssinaturaEmail.Text)
        Assert.Equal("Assinatura RH", f.lblAssinaturaEmail.Caption)
        ' The first template is saved with account VENDAS and signature 1.
        Sessao.Clica(f.CRTBAR1, "SALVA")

        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txDescricao.Text = "Vencimento de férias"
        f.cmbTipoEmail.ListIndex = 3
        f.txTextoEmail1.Text = "Suas férias vencem em breve."
        EscolheConta(f, 1)
        ' The only signature, the one created above, is on row 1.
        f.cmdCodAssinaturaEmail.PerformClick()
        a = Aberta(Of f77CadEmailAssinatura)()
        Sessao.ClicaGrade(a.grGrid, 1)
        Sessao.Clica(a.CRTBAR1, "SELECT")
        Sessao.Clica(f.CRTBAR1, "SALVA")

        Assert.Equal(2L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_CADASTRO_EMAIL")))
        Dim lRs = Sessao.Sql("SELECT Descricao, TipoEmail, CodEmailCorp, CodAssinatura, TextoEmail1, TextoEmail2 FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = 1")
        Assert.Equal("Boas-vindas", lRs.Fields(0).Value)
        Assert.Equal(1, CInt(lRs.Fields(1).Value))
        Assert.Equal("VENDAS", lRs.Fields(2).Value)
        Assert.Equal(1, CInt(lRs.Fields(3).Value))
        ' TextoEmail1 followed by TextoEmail2 rebuilds the 318-character text exactly.
        Assert.Equal(lTexto, CStr(lRs.Fields(4).Value) & CStr(lRs.Fields(5).Value))
        Assert.Equal("RH", Sessao.Valor("SELECT CodEmailCorp FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = 2"))
        Assert.Equal(4, CInt(Sessao.Valor("SELECT TipoEmail FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = 2")))
        f.grGrid.Row = 2 : f.grGrid.Col = 2
        Assert.Equal("4-Vencto. Férias", f.grGrid.Text)

        ' Edit the first: its whole text comes back from its parts, its account and signature with their names.
        Sessao.ClicaGrade(f.grGrid, 1)
        ' On load, the two stored parts are joined back into one text box.
        Assert.Equal(lTexto, f.txTextoEmail1.Text)
        Assert.Equal("Conta Vendas", f.lblEmailCorp.Caption)
        Assert.Equal("Assinatura RH", f.lblAssinaturaEmail.Caption)
        Sessao.Clica(f.CRTBAR1, "EDITA")
        f.txDescricao.Text = "Boas-vindas ao colaborador"
        Sessao.Clica(f.CRTBAR1, "SALVA")
        Assert.Equal("Boas-vindas ao colaborador", Sessao.Valor("SELECT Descricao FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = 1"))
        ' Editing only the description leaves the account as it was.
        Assert.Equal("VENDAS", Sessao.Valor("SELECT CodEmailCorp FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = 1"))

        ' Row 2 is the second template, "Vencimento de férias".
        Sessao.ClicaGrade(f.grGrid, 2)
        Sessao.Responder(DialogResult.Yes)
        Sessao.Clica(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = 2")))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_CADASTRO_EMAIL")))
        ' Only the delete confirmation was shown: no error on the way.
        Assert.All(Sessao.Mensagens, Sub(m) Assert.Equal("Mensagem 12", m))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub Modelo_WithoutAccount_IsRefused_AndNothingWritten()
        Dim f As f77CadCadastroEmail = AbreModelos()
        ' No account is picked and no text is typed; only the description and the type are filled.
        Sessao.Clica(f.CRTBAR1, "INCLUI")
        f.txDescricao.Text = "Boas-vindas"
        f.cmbTipoEmail.ListIndex = 0
        Sessao.Clica(f.CRTBAR1, "SALVA")
        ' This is the same message the server test gets for an empty host.
        Assert.Contains("Mensagem 24", Sessao.Mensagens)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM EML_CADASTRO_EMAIL")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
