' Lists and maintains detail entries (code, denomination, external name) under the parent
' identifier held in P_rlhCodIdent, using oRelDet for reading, saving and deleting. Form_Load sets
' up the grid and calls smostragrid, which gathers the user's profile codes into a quoted list and
' fills the grid from oRelDet's result set. Toolbar clicks drive include, edit, delete, save and
' cancel; liModoEdicao and the P_rld* globals carry the mode and the scope, module, level and
' owner from include or edit through to the save. The lfLoading flag keeps code-driven text
' changes from touching the toolbar.
Imports ADODB

Friend Class f77RelDocUsuarioDetalhe
    Inherits VBLibrary.VB6Form

    Dim oCmDialog As New VBLibrary.VB6CommonDialog
    Dim oUsr As New CRSegMgr80.Usuario
    Dim oRelDet As New o77RelDocUsuarioDetalhe
    ''' <summary>
    ''' Privilege indicator filled in Form_Load from P_Priv.CadRDUsr and passed to every privilege
    ''' check in the toolbar handler.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' True while text boxes are filled by code, so the Change handlers leave the toolbar state
    ''' alone.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' 1 while including, 0 while editing or idle; passed straight to Salva.
    ''' </summary>
    Dim liModoEdicao As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        ObjectIsInitializing = False
    End Sub

    Private Sub cmdAbre_Click() Handles cmdAbre.Click


        ' Resume Next keeps a cancelled dialog (error 32755) from raising; the text box changes
        ' only when no error occurred and a file name came back.
        On Error Resume Next

        oCmDialog.Action = 1

        If Not (Err.Number = 32755 Or oCmDialog.FileName = "") Then
            txNomeExt.Text = oCmDialog.FileName
        End If

        ' Resets the current drive to HSIS.Drive after the dialog, whatever drive it left
        ' selected.
        ChDrive(HSIS.Drive)

    End Sub

    Private Sub cmdVinculo_Click() Handles cmdVinculo.Click

        Dim lfAlterou As Boolean

        ' The call mode is set before the modal Show(1) so the opened form can read it; the button
        ' stays disabled afterwards until EDITA enables it again.
        P_relModoChamada = 1
        f77RelDocUsuarioVinculo.Show(1, Nothing)
        lfAlterou = P_rldAlterou
        cmdVinculo.Enabled = False

    End Sub

Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

    ' Any error jumps to L7, which reports it and resumes at L6 so the mouse pointer is always
    ' restored.
    On Error GoTo L7

    Select Case button.Key

        Case "SAI"

            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub

        Case "INCLUI"

            ' INCLUI, EDITA and EXCLUI each exit silently when the privilege check fails.
            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crETAcessAll, 0) Then Exit Sub

            frEdicao.Enabled = True
            frEdicao.Caption = "Inclusão"
            liModoEdicao = 1

            sLimpaTela()

            ' sLimpaTela disables the code field, so it is enabled again here; only an inclusion
            ' lets the user type a code.
            txCodDetalhe.Enabled = True
            txCodDetalhe.SetFocus()

            ' A new entry starts with scope 0, the current module and the user's own level and
            ' name; an edit takes these values from the loaded record instead.
            P_rldEscopo = 0
            P_rldNivel = HSIS.UsrNivel
            P_rldModulo = HSIS.NroModulo
            P_rldIdDono = HSIS.UsrNome

            CRTBAR1.CR_SetBarra("2221100")

        Case "EDITA"
            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crETAcessAll, 0) Then Exit Sub

            frEdicao.Enabled = True
            frEdicao.Caption = "Edição"
            liModoEdicao = 0

            cmdVinculo.Enabled = True

            ' Loads the record whose code a grid click placed in txCodDetalhe; the code field
            ' stays disabled, so the key cannot change during an edit.
            sBuscaRelDetalhe()

            CRTBAR1.CR_SetBarra("2221100")

        Case "EXCLUI"

            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crETAcessAll, 0) Then Exit Sub

            ' Deletion runs only when the confirmation returns vbYes.
            If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oRelDet
                    .CodIdent = P_rlhCodIdent
                    .CodDetal = txCodDetalhe.Text
                    .Exclui()
                    ' Audit and toolbar button 7 are triggered only on a zero return; any other
                    ' return leaves the screen as it is.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Relatórios e Doc. de Usuário/Categoria/Exclui: " & P_rlhCodIdent & "/" & txCodDetalhe.Text)
                        CRTBAR1.CR_ClicaBotao(7)
                    End If
                End With

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            End If

        Case "SALVA"

            ' 1º Critica
            If Trim(txCodDetalhe.Text) = "" Then
                oErr.CR_Msg(13, 16, "Crítica")
                txCodDetalhe.SetFocus()
                Exit Sub
            End If

            ' 2º Critica - Denominacao
            If Trim(txDenom.Text) = "" Then
                oErr.CR_Msg(14, 16, "Crítica")
                txDenom.SetFocus()
                Exit Sub
            End If

            If Trim(txNomeExt.Text) = "" Then
                oErr.CR_Msg(24, 16, "Crítica")
                txNomeExt.SetFocus()
                Exit Sub
            End If

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            With oRelDet

                .CodIdent = P_rlhCodIdent
                .CodDetal = txCodDetalhe.Text
                .Denominacao = txDenom.Text
                .NomeExt = txNomeExt.Text
                ' With BDClasse 3 every backslash is doubled, so C:\a\b.doc is stored as
                ' C:\\a\\b.doc.
                If HSIS.BDClasse = 3 Then
                    .NomeExt = Replace(txNomeExt.Text, "\", "\\")
                End If

                .NroTabelas = 1

                ' These come from INCLUI (user defaults) or from sBuscaRelDetalhe (loaded record),
                ' so one of those must run before SALVA.
                .Escopo = P_rldEscopo
                .NroModulo = P_rldModulo
                .NivelAcesso = P_rldNivel
                .IdDono = P_rldIdDono

                .Salva(liModoEdicao)

                ' Returns above 2 are shown as a message using the return code itself; 0 writes an
                ' audit line worded by mode; 1 and 2 pass with no message.
                If .Retorno > 2 Then
                    oErr.CR_Msg(.Retorno, 16, "Salva")
                ElseIf .Retorno = 0 Then
                    oAudit.CR_Registra("Relatórios e Doc. de Usuário/Categoria/" & IIf(liModoEdicao = 1, "Inclui: ", "Edita: ") & P_rlhCodIdent & "/" & txCodDetalhe.Text)
                    CRTBAR1.CR_ClicaBotao(7)
                End If
            End With

        Case "CANCELA"

            frEdicao.Enabled = False
            frEdicao.Caption = "<...>"

            sLimpaTela()

            liModoEdicao = 0

            smostragrid()

            cmdVinculo.Enabled = False

            CRTBAR1.CR_SetBarra("1222200")

    End Select

' Reached both when the Select ends normally and through Resume after an error.
L6:

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    Exit Sub

L7:

    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    Resume L6

End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        CR_s76CenterForm(Me)

        Icon = FMDI.Icon

        ' largura do control menos uma linha
        stBar_Control.Width = Width / 15 - 1

        stBar.Panels.Item(1).Text = P_rlhCodIdent
        stBar.Panels.Item(2).Text = P_rlhDenominacao

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        ' Connection and database type must be set before smostragrid, which queries through
        ' oRelDet at the end of this load.
        oRelDet.BD = HSIS.BDConexao
        oRelDet.TipoBanco = HSIS.BDClasse

        lsUsrPrivInd = P_Priv.CadRDUsr

        '*** Defini colunas do Grid de categorias de Doc e Rel
        With grCot
            .Cols = 4
            ' Row count is derived from the grid height at 230 per row; smostragrid later resizes
            ' using 235.
            .Rows = grCot.Height / 230
            '*** Define alinhamento dos títulos das colunas
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 1250
            .ColWidth(1) = 3150
            .ColWidth(2) = 5000
            .ColWidth(3) = 875
            '*** Coloca cabeçalho nas colunas
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Nome Externo"
            .Col = 3
            .Text = "Nro.Tab."
        End With

        smostragrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Reads column 0 of the clicked row; a blank cell means an empty row below the data, which
    ''' triggers toolbar button 7 instead of selecting.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click

        With grCot

            .Col = 0

            If Trim(grCot.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(7)
                Exit Sub
            End If

            txCodDetalhe.Text = .Text
            ' Extends the selection to the last column so the whole row is highlighted.
            .ColSel = .Cols - 1

            CRTBAR1.CR_SetBarra("2112100")

        End With

    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick

        With grCot

            .Col = 0

            If Trim(grCot.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(7)
                Exit Sub
            End If

            txCodDetalhe.Text = .Text

        End With

        ' After placing the code, triggers toolbar button 4.
        CRTBAR1.CR_ClicaBotao(4)

    End Sub

    Private Sub smostragrid()

    On Error GoTo L0

    Dim lsSet As String

    Dim liOrdem As Short

        lsSet = ""

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Builds a comma list of quoted profile codes, e.g. profiles ADM and FIN give 'ADM','FIN';
        ' a user with no profiles leaves it empty.
        With oUsr
            .Codigo = HSIS.UsrNome
            .BuscaPerfil(True)
            While .Retorno = 0
                If Trim(lsSet) <> "" Then
                    lsSet = lsSet & ","
                End If
                lsSet = lsSet & "'" & .CodPerfil & "'"
                .BuscaProximoPerfil()
                VBLibrary.VB6Methods.DoEvents6()
            End While
        End With

        '*** Limpa o grid de categorias
        With grCot
            ' Setting Rows to 1 drops every data row, then blank rows are restored from the grid
            ' height.
            .Rows = 1
            .Rows = grCot.Height / 235
        End With

        With oRelDet
            .CodIdent = P_rlhCodIdent
            .IdDono = HSIS.UsrNome
            .NroModulo = HSIS.NroModulo
            .NivelAcesso = HSIS.UsrNivel
            ' Level 0 users query with access type 0, every other level with 1.
            If HSIS.UsrNivel = 0 Then
                .TpAcesso = 0
            Else
                .TpAcesso = 1
            End If
            .TotalSet = True
            .MontaSet(lsSet)
            ' A non-zero return here means no rows came back, so the grid is left blank.
            If .Retorno <> 0 Then
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            '*** Ordem para apresentar no grid (começa com 1)
            liOrdem = 1

            While .Retorno = 0

                grCot.Row = liOrdem
                grCot.Col = 0
                grCot.Text = .CodDetal
                grCot.Col = 1
                grCot.Text = .Denominacao
                grCot.Col = 2
                grCot.Text = .NomeExt
                grCot.Col = 3
                grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .NroTabelas

                liOrdem = liOrdem + 1

                ' Grows the grid when rows run out, e.g. with 10 rows, after filling row 9 liOrdem
                ' is 10, greater than 9, so Rows becomes 11.
                If liOrdem > grCot.Rows - 1 Then
                    grCot.Rows = liOrdem + 1
                End If

                .LeProximo()

                VBLibrary.VB6Methods.DoEvents6()
            End While

        End With

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L0:

        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Fetches the single record for the identifier and current code (TotalSet False, empty profile
    ''' list), copying its text and its scope, module, level and owner into the P_rld* globals that
    ''' SALVA writes back.
    ''' </summary>
    Private Sub sBuscaRelDetalhe()

        On Error GoTo L1

        lfLoading = True

        With oRelDet

            .CodIdent = P_rlhCodIdent
            .CodDetal = txCodDetalhe.Text
            .TpAcesso = 0
            .TotalSet = False
            .MontaSet("")

            If .Retorno = 0 Then
                txDenom.Text = .Denominacao
                txNomeExt.Text = .NomeExt
                P_rldEscopo = .Escopo
                P_rldModulo = .NroModulo
                P_rldNivel = .NivelAcesso
                P_rldIdDono = .IdDono
            End If

        End With

' The error path resumes here too, so lfLoading is always cleared.
L0:

        lfLoading = False

        Exit Sub

L1:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados do Documento")
        Resume L0

    End Sub

    ''' <summary>
    ''' Guarded by lfLoading so clearing the fields does not trigger the Change handlers' toolbar
    ''' update.
    ''' </summary>
    Private Sub sLimpaTela()

        '*** Limpa Nome e caminho do aquivo
        lfLoading = True

        txCodDetalhe.Enabled = False
        txCodDetalhe.Text = ""
        txDenom.Text = ""
        txNomeExt.Text = ""

        lfLoading = False

    End Sub

    ''' <summary>
    ''' Only user typing changes the toolbar; fills done by sLimpaTela or sBuscaRelDetalhe are
    ''' skipped.
    ''' </summary>
    Private Sub txDenom_Change() Handles txDenom.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2221100")
        End If
    End Sub

    Private Sub txNomeExt_Change() Handles txNomeExt.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2221100")
        End If
    End Sub

End Class
