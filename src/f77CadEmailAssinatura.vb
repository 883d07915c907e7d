' Maintains e-mail signatures: it lists them in a grid, and lets the user create, edit or delete
' one, or pick one and hand it to the caller through the Selecao event. Toolbar clicks go to
' CRTBAR1_Clicado, which branches on the button key. txtId holds the current code; grid clicks and
' saves set it, and the SELECT, EDITA, EXCLUI and SALVA branches read it. The image path chosen in
' btnBuscaImagem_Click is kept in AssinaturaUpload and is only read as bytes at save time. Exibe
' must run first, because it builds the grid headers and loads the rows before the form is shown.
Imports System.IO
Imports System.Text.RegularExpressions
Imports VBLibrary
Imports CRToolBar80

Friend Class f77CadEmailAssinatura
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Raised only by the SELECT action, with the record fetched again by txtId, just before the
    ''' form unloads.
    ''' </summary>
    Public Event Selecao(ByVal assinatura As oEmailAssinatura)

    ''' <summary>
    ''' Data access object built with the shared connection when the form is created, and released
    ''' in Form_Unload.
    ''' </summary>
    Dim oCadEmailAssinatura As oCadEmailAssinatura = New oCadEmailAssinatura(HSIS.BDConexao)
    ''' <summary>
    ''' Set by CarregaGrid and LimpaTela while they write to controls, so the Change handlers do not
    ''' enable the save button for filling done by code.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' True from INCLUI until CANCELA. SALVA checks it to decide whether a new image is required
    ''' and whether to send Id 0.
    ''' </summary>
    Dim fInclusao As Boolean
    ''' <summary>
    ''' Copied from the selection flag in Exibe. CarregaGrid uses it once to highlight the first
    ''' data row and then clears it.
    ''' </summary>
    Dim fModoExibe As Boolean
    ''' <summary>
    ''' True only when the last PreencheFormCadastroAssinatura call filled the fields.
    ''' </summary>
    Dim fPreenchido As Boolean

    ''' <summary>
    ''' Full path of the image file the user picked. It stays empty until a file is picked, and
    ''' LimpaTela empties it again.
    ''' </summary>
    Dim AssinaturaUpload As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

#Region "Procedimentos/Funções do Form"

    Private Sub Form_Load() Handles MyBase.Load
        '-- Permite telaHelp
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CR_s77SetLeftPos(Me, 0)

        ' The form starts on the list tab, with the detail tab disabled until INCLUI or EDITA
        ' opens it.
        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors are ignored here so the unload goes on even if saving the window position fails.
        On Error Resume Next

        Call CR_s77SetLeftPos(Me, 1)

        oCadEmailAssinatura = Nothing
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        ' Any exception in a branch is shown by the Catch. The Finally also resets the hourglass
        ' that SALVA sets.
        Try

            Select Case button.Key
                Case "SAI"
                    VBLibrary.VB6Methods.Unload6((Me))

                Case "SELECT"

                    ' The record is read again by code instead of trusting the grid text, so a
                    ' record that no longer exists is reported instead of selected.
                    Dim oAssinaturaSelecionada As oEmailAssinatura = oCadEmailAssinatura.Buscar(txtId.Text)

                    If oAssinaturaSelecionada Is Nothing Then
                        MsgBox($"Assinatura não localizada pelo Código: {txtId.Text}", MsgBoxStyle.Information, "Aviso")
                        Exit Sub
                    End If

                    RaiseEvent Selecao(oAssinaturaSelecionada)
                    VBLibrary.VB6Methods.Unload6((Me))

                Case "EDITA"
                    PreencheFormCadastroAssinatura()
                    ' The detail tab opens only when the fill succeeded; if it failed, the user
                    ' stays on the list tab.
                    If Not fPreenchido Then Exit Sub
                    fInclusao = False
                    SSTab1.Tab = 1
                    SSTab1.TabCaption(1) = "Edição"
                    SSTab1.TabEnabled(1) = True
                    CRTBAR1.CR_SetBarra("2212100")
                    txtDescricao.SetFocus()

                Case "INCLUI"
                    Call LimpaTela()
                    fInclusao = True
                    CRTBAR1.CR_SetBarra("2221100")
                    SSTab1.Enabled = True
                    SSTab1.Tab = 1
                    SSTab1.TabEnabled(1) = True
                    SSTab1.TabCaption(1) = "Inclusão"
                    txtDescricao.Enabled = True
                    txtDescricao.SetFocus()

                Case "EXCLUI"
                    If String.IsNullOrEmpty(txtId.Text) Then
                        MsgBox("Selecione uma assinatura para efetivar a exclusão", vbInformation, "Aviso")
                        Exit Sub
                    End If

                    ' The code is used to look up e-mail registrations that point at this
                    ' signature; if any are found, the delete is refused. CInt throws on a code
                    ' that is not numeric, and the outer Catch shows that error.
                    Dim strSQL As String = $"SELECT CodAssinatura FROM EML_CADASTRO_EMAIL WHERE CodAssinatura = {CInt(txtId.Text)}"
                    If oModObj.CR_fNaoPodeExcluir(strSQL, "Assinatura de E-mail") Then
                        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbProximo)
                        Exit Sub
                    End If

                    If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then
                        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbProximo)
                        Exit Sub
                    End If
                    oCadEmailAssinatura.Excluir(txtId.Text)
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbProximo)

                Case "SALVA"

                    ' Checks run in this order: an image for a new record or a code for an edit,
                    ' then the link if one was given, then the description. Each failed check
                    ' focuses a field and stops before the hourglass is set.
                    If fInclusao Then
                        If String.IsNullOrEmpty(AssinaturaUpload) Then
                            MsgBox("Selecione uma imagem para utilizar como assinatura", vbInformation, "Aviso")
                            txtDescricao.SetFocus()
                            Exit Sub
                        End If
                    Else
                        If String.IsNullOrEmpty(txtId.Text) Then
                            MsgBox("Preencha o campo Código", vbInformation, "Aviso")
                            txtDescricao.SetFocus()
                            Exit Sub
                        End If
                    End If

                    ' An empty link is allowed; only text that is not empty goes through
                    ' ValidaURL.
                    If Not String.IsNullOrEmpty(txtLinkHrefImagem.Text) AndAlso Not ValidaURL(txtLinkHrefImagem.Text) Then
                        MsgBox("Informe uma URL válida. Exemplo: https://www.empresa.example", vbInformation, "Aviso")
                        txtLinkHrefImagem.SetFocus()
                        Exit Sub
                    End If

                    If String.IsNullOrEmpty(txtDescricao.Text) Then
                        MsgBox("Preencha o campo Descrição", vbInformation, "Aviso")
                        txtDescricao.SetFocus()
                        Exit Sub
                    End If

                    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                    Dim oEmailAssinatura As New oEmailAssinatura
                    With oEmailAssinatura
                        .Descricao = txtDescricao.Text
                        .LinkHrefImagem = txtLinkHrefImagem.Text

                        ' A new record is sent with Id 0 and the bytes of the chosen file. An edit
                        ' keeps the stored bytes when no new file was picked, so changing only the
                        ' text keeps the image.
                        If fInclusao Then
                            .Id = 0
                            .ImagemBytes = My.Computer.FileSystem.ReadAllBytes(AssinaturaUpload)
                        Else
                            Dim assinaturaReferente As oEmailAssinatura = oCadEmailAssinatura.Buscar(txtId.Text)

                            If assinaturaReferente Is Nothing Then
                                MsgBox($"Assinatura não localizada pelo Código: {txtId.Text}", MsgBoxStyle.Information, "Aviso")
                                Exit Sub
                            End If

                            .Id = txtId.Text

                            If String.IsNullOrEmpty(AssinaturaUpload) Then
                                .ImagemBytes = assinaturaReferente.ImagemBytes
                            Else
                                .ImagemBytes = My.Computer.FileSystem.ReadAllBytes(AssinaturaUpload)
                            End If
                        End If
                    End With

                    ' The Id that Salvar returns is written back to txtId, so the audit entry and
                    ' later actions use the saved code.
                    Dim IdSalvo As Integer = oCadEmailAssinatura.Salvar(oEmailAssinatura)
                    txtId.Text = IdSalvo

                    ' fInclusao is still set at this point. For example, editing code 5 records
                    ' "E-mail Assinatura/Edita/Código: 5".
                    oAudit.CR_Registra("E-mail Assinatura/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & IdSalvo)

                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbProximo)

                Case "CANCELA"
                    ' Cancel clears the fields, reloads the list and returns the form to its
                    ' list-tab state.
                    Call LimpaTela()
                    Call CarregaGrid()
                    SSTab1.Tab = 0
                    SSTab1.TabCaption(1) = "..."
                    SSTab1.TabEnabled(1) = False
                    fInclusao = False
                    CRTBAR1.CR_SetBarra("1222200")
            End Select

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Operação")

        Finally
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End Try
    End Sub

    Private Sub CarregaGrid()

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        Try
            With grGrid
                ' The grid is cut back to the header row and then sized to fill its visible
                ' height. For example, a height of 2300 gives 10 rows: the header plus 9 empty
                ' data rows.
                .Rows = 1
                .Rows = .Height / 230

                Dim fLinha As Short = 0

                Dim ListaEmailAssinatura As List(Of oEmailAssinatura) = oCadEmailAssinatura.Buscar()

                For Each oEmailAssinatura As oEmailAssinatura In ListaEmailAssinatura
                    fLinha = fLinha + 1

                    ' The grid grows one row at a time once there are more records than visible
                    ' rows. In the example above, the 10th record raises Rows to 11.
                    If fLinha > .Rows - 1 Then .Rows = fLinha + 1

                    Dim assinatura As oEmailAssinatura = oEmailAssinatura

                    .Row = fLinha
                    .Col = 0
                    .Text = assinatura.Id

                    .Col = 1
                    .Text = assinatura.Descricao

                    ' Lets the UI process messages between rows while a long list loads.
                    VBLibrary.VB6Methods.DoEvents6()
                Next

                If fLinha > 0 Then
                    SSTab1.Enabled = True

                    ' Only in selection mode is the first data row highlighted across all columns.
                    If fModoExibe Then
                        Dim fIdxSave As Short = 1
                        .Row = fIdxSave
                        .Col = 0
                        .ColSel = .Cols - 1
                        fModoExibe = False
                    End If
                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Carrega Grid")

        Finally
            fLoading = False
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End Try
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click

        ' The code sits in column 0. Empty filler rows clear txtId, so the actions that need a
        ' code have nothing to act on.
        grGrid.Col = 0

        If String.IsNullOrEmpty(grGrid.Text) Then
            txtId.Text = ""
            CRTBAR1.CR_SetBarra("1222200")
        Else
            txtId.Text = grGrid.Text
            CRTBAR1.CR_SetBarra("2112110")
            grGrid.ColSel = grGrid.Cols - 1
        End If

    End Sub

    Private Sub grGrid_DblClick() Handles grGrid.DblClick

        grGrid.Col = 0

        If String.IsNullOrEmpty(grGrid.Text) Then
            CRTBAR1.CR_SetBarra("1222200")
        Else
            ' A double-click on a filled row goes through the EDITA branch, which fills the form
            ' from txtId.
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbEdita)
            grGrid.ColSel = grGrid.Cols - 1
        End If

    End Sub

    Private Sub PreencheFormCadastroAssinatura()
        ' The flag is reset first, so an early exit or an exception reports failure to the EDITA
        ' branch.
        fPreenchido = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Try
            Dim oAssinaturaEditar As oEmailAssinatura = oCadEmailAssinatura.Buscar(txtId.Text)

            If oAssinaturaEditar Is Nothing Then
                MsgBox($"Assinatura não localizada pelo Código: {txtId.Text}", MsgBoxStyle.Information, "Aviso")
                Exit Sub
            End If

            txtId.Text = oAssinaturaEditar.Id
            txtDescricao.Text = oAssinaturaEditar.Descricao
            txtLinkHrefImagem.Text = oAssinaturaEditar.LinkHrefImagem
            ' The stored bytes are turned into an image; when there are no bytes, no picture is
            ' shown.
            picAssinatura.Image = SetImagemPictureBox(oAssinaturaEditar.ImagemBytes)
            fPreenchido = True

        Catch ex As Exception
            MsgBox($"Erro ao buscar o cadastro da assinatura: {ex.Message}", MsgBoxStyle.Critical, "Erro ao buscar assinatura")
        Finally
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End Try
    End Sub

    Private Sub txtDescricao_Change() Handles txtDescricao.Change
        ' Save is enabled only for edits typed by the user, not for filling done by code.
        If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.tbGravar, crEnumTBBotaoStatus.tbAtivo)
    End Sub

    Private Sub txtLinkHrefImagem_Change() Handles txtLinkHrefImagem.Change
        If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.tbGravar, crEnumTBBotaoStatus.tbAtivo)
    End Sub

    Private Sub LimpaTela()
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        fLoading = True

        txtId.Text = ""
        ' Left disabled, so the code only comes from a grid click or from a save.
        txtId.Enabled = False
        txtDescricao.Text = ""
        txtLinkHrefImagem.Text = ""
        picAssinatura.Image = Nothing
        AssinaturaUpload = ""

        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub btnBuscaImagem_Click(sender As Object, e As EventArgs) Handles btnBuscaImagem.Click

        Try
            Dim ArquivoAssinatura As VBLibrary.VB6CommonDialog = CR77LibConfig.oCmdDialog

            With ArquivoAssinatura
                .Filter = "Formato PNG (*.png)|*.png|Formato JPG (*.jpg)|*.jpg|Formato JPEG (*.jpeg)|*.jpeg|Bitmap do Windows (*.bmp)|*.bmp|Todos Arquivos (*.*)|*.*"
                ' Action 1 opens the common dialog's file-open box; cancelling leaves FileName
                ' empty and the method exits.
                .Action = 1

                If String.IsNullOrEmpty(ArquivoAssinatura.FileName) Then Exit Sub

                Dim ArraExtensaoValida() As String = {".png", ".jpg", ".jpeg", ".bmp"}

                Dim ext As String = Path.GetExtension(ArquivoAssinatura.FileName).ToLower

                If Not ArraExtensaoValida.Contains(ext) Then
                    MsgBox($"A Extensão do arquivo não é permitida! [{ext}]", vbInformation, "Arquivo inválido")
                    Exit Sub
                End If

                ' Save is enabled only when a different file from the last one is picked.
                If Not AssinaturaUpload = ArquivoAssinatura.FileName Then
                    CRTBAR1.CR_SetBotao(crEnumTBBotoes.tbGravar, crEnumTBBotaoStatus.tbAtivo)
                End If

                AssinaturaUpload = CR77LibConfig.oCmdDialog.FileName
                picAssinatura.Image = VBLibrary.VB6Methods.LoadPicture6(CR77LibConfig.oCmdDialog.FileName)

            End With

        Catch ex As Exception
            ' On any error the toolbar goes back to its list state and the message is shown.
            CRTBAR1.CR_SetBarra("1222200")
            MsgBox("Erro ao buscar a imagem: " & ex.Message, MsgBoxStyle.Critical, "Seleção de Imagem")
        End Try
    End Sub

    Private Function SetImagemPictureBox(ByVal ImagemBytes As Byte()) As Image
        Try
            If ImagemBytes IsNot Nothing Then
                ' GDI+ needs the stream to stay open for the life of the image, so the
                ' MemoryStream is not disposed here.
                Return Bitmap.FromStream(New MemoryStream(ImagemBytes))
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Exibir Imagem")
        End Try
        ' Returns Nothing for null bytes, and also for bytes that cannot be decoded, after showing
        ' the error.
        Return Nothing
    End Function

    Public Sub Exibe(ModoSelecao As Boolean, ByVal pCodigo As String)

        Me.CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
        Me.CRTBAR1.CR_PermiteSelecao = ModoSelecao

        Me.CRTBAR1.CR_SetBarra("1222200")

        fModoExibe = ModoSelecao

        With grGrid
            ' The header texts go in row 0. The description column takes the grid width minus
            ' 1265; for example, a width of 5000 gives 3735.
            .Cols = 2
            .Row = 0
            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 950
            .Text = "Código"

            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = .Width - 1265
            .Text = "Descrição"
        End With

        Call CarregaGrid()
        Me.Show()
    End Sub

    Private Function ValidaURL(ByVal URL As String) As Boolean
        ' The scheme, port and path are optional, but the host needs at least one dot and a last
        ' label of two or more characters. For example, "empresa.example/a" passes and "localhost"
        ' fails.
        Dim regexUrl As String = "(http(s)?://)?([\w-]+\.)+[\w-]{2,}(:\d+)?([/?#]\S*)?$"
        Dim r As New Regex(regexUrl, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Return r.IsMatch(URL)
    End Function
#End Region

End Class
