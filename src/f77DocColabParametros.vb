' Maintains the file types of collaborator documents, each a code, a denomination and the path of
' a viewer program, stored through the data object oDCPar. Form_Load points oDCPar at the shared
' connection and database kind, builds the three-column grid and fills it through smostragrid.
' Toolbar keys drive the rest: INCLUI and EDITA open the edit frame and set liModoEdicao to 1 or
' 0, SALVA checks the three text boxes and hands that mode to oDCPar.Salva, and EXCLUI deletes by
' the code in txCodDetalhe. After a save or delete with Retorno 0 the toolbar's query button is
' pressed from code. The lfLoading flag is raised while code fills the text boxes, so their Change
' handlers do not switch the toolbar into editing state.
Partial Friend Class f77DocColabParametros
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Open dialog used by cmdAbre to pick the viewer program.
    ''' </summary>
    Dim oCmDialog As New VBLibrary.VB6CommonDialog()

    ''' <summary>
    ''' Carries one record in both directions through its properties; after each call the form
    ''' treats Retorno 0 as success.
    ''' </summary>
    Private oDCPar As New o77DocColabParametros

    'Indica o tipo de privilégio que o usuário tem na opção..
    Dim lsUsrPrivInd As String = ""

    'Se está carregando dados dos registros ou exibindo o grid...
    Dim lfLoading As Boolean

    'Indica se está incluindo ou editando um tipo de arquivo
    Dim liModoEdicao As Short

    Private Sub cmdAbre_Click() Handles cmdAbre.Click

        On Error Resume Next

        ' Action 1 shows the Open dialog.
        oCmDialog.Action = 1

        ' 32755 is the dialog's cancel error; a cancel or an empty name leaves txNomeExt as it
        ' was.
        If Not (Err.Number = 32755 Or oCmDialog.FileName = "") Then
            txNomeExt.Text = oCmDialog.FileName
        End If

        ' Browsing can change the current drive, so it is put back to HSIS.Drive.
        ChDrive(HSIS.Drive)

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error jumps to L7, which shows it and resumes at L6 to restore the cursor.
        On Error GoTo L7

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                'Privilégios do Perfil de Usuário
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) = 0 Then Exit Sub

                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                ' 1 marks inclusion; SALVA passes this value to Salva.
                liModoEdicao = 1

                sLimpaTela()
                ' Only inclusion enables the code box, since sLimpaTela disables it, so an edited
                ' record keeps its key.
                txCodDetalhe.Enabled = True
                txCodDetalhe.SetFocus()

                CRTBAR1.CR_SetBarra("2221100")

            Case "EDITA"
                'Privilégios do Perfil de Usuário
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) = 0 Then Exit Sub

                frEdicao.Enabled = True
                frEdicao.Caption = "Edição"
                liModoEdicao = 0

                ' Reloads denomination and viewer for the code a grid click put in txCodDetalhe.
                sBuscaRelDetalhe()

                CRTBAR1.CR_SetBarra("2221100")

            Case "EXCLUI"
                'Privilégios do Perfil de Usuário
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) = 0 Then Exit Sub

                ' Deletes only when the user answers Yes.
                If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then

                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                    With oDCPar
                        .TipoArquivo = txCodDetalhe.Text
                        .Exclui()
                        ' Audit and refresh happen only on Retorno 0; any other value leaves the
                        ' form unchanged and shows nothing.
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Documentos de Colaborador/Tipos de Arquivo/Exclui: " & txCodDetalhe.Text)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBConsulta)
                        End If
                    End With

                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

                End If

            Case "SALVA"
                'Privilégios do Perfil de Usuário
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) = 0 Then Exit Sub

                'Críticas...
                If Trim(txCodDetalhe.Text) = "" Then

                    ' Checks run in order code, denomination, viewer; the first blank one, spaces
                    ' included because of Trim, shows its message and takes focus.
                    oErr.CR_Msg(13, 16, "Crítica")
                    txCodDetalhe.SetFocus()
                    Exit Sub

                End If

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

                'Colocando o cursor em estado de espera
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oDCPar
                    .TipoArquivo = txCodDetalhe.Text
                    .Denominacao = txDenom.Text
                    .ProgramaVisualizador = txNomeExt.Text

                    If HSIS.BDClasse = 3 Then 'Oracle
                        ' For BDClasse 3 backslashes are doubled, so C:\Prog\v.exe is stored as
                        ' C:\\Prog\\v.exe; the text box keeps single ones.
                        .ProgramaVisualizador = Replace(txNomeExt.Text, "\", "\\")
                    End If

                    .Salva(liModoEdicao)

                    ' A Retorno above 2 is shown as a message number, 1 and 2 pass silently, and 0
                    ' audits and refreshes.
                    If .Retorno > 2 Then

                        oErr.CR_Msg(.Retorno, 16, "Salva")

                    ElseIf .Retorno = 0 Then

                        ' The audit text names the mode, then P_rlhCodIdent and the code.
                        oAudit.CR_Registra("Documentos de Colaborador/Tipos de Arquivo/" & If(liModoEdicao = 1, "Inclui: ", "Edita: ") & P_rlhCodIdent & "/" & txCodDetalhe.Text)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBConsulta)

                    End If
                End With

            Case "CANCELA"
                ' Cancel leaves edit mode, clears the boxes and reloads the grid.
                frEdicao.Enabled = False
                frEdicao.Caption = "<...>"
                sLimpaTela()
                liModoEdicao = 0
                smostragrid()
                CRTBAR1.CR_SetBarra("1222200")

        End Select

L6:
        ' Reached both normally and after an error, so the hourglass set by EXCLUI or SALVA is
        ' always reset here.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L7:
        'Tratamento de erros
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        'Retomando o fluxo normal
        Resume L6
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        Me.Left = 45
        Me.Top = 45

        stBar.Width = Me.Width / 15 - 1

        stBar.Panels.Item(1).Text = P_rlhCodIdent
        stBar.Panels.Item(2).Text = P_rlhDenominacao

        'Setando a Barra
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        'Setando as propriedades padrão para conexao
        With oDCPar
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        ' Privilege indicator passed to every CR_f76ChecaUsrPriv call of this form.
        lsUsrPrivInd = P_Priv.CadDocCl

        With grCot

            'Setando propriedades e dimensionando o grid
            'Definindo o número de colunas...
            .Cols = 3
            ' Rows follow the grid height: 2300 gives 10; smostragrid recomputes with 235.
            .Rows = CInt(.Height / 230)

            'Setando o alinhamento das colunas fixas
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom

            'Definindo a largura das colunas
            .ColWidth(0) = 1250
            .ColWidth(1) = 2500
            .ColWidth(2) = 8000

            'Identificando as colunas
            .Row = 0

            '0 = Tipo de Arquivo
            .Col = 0
            .Text = "Tipo de Arquivo"

            '1 = Descrição
            .Col = 1
            .Text = "Denominação"

            '2 = Programa Visualizador
            .Col = 2
            .Text = "Visualizador"

        End With

        smostragrid()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        'Colocando o cursor em estado de espera
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error Resume Next

        'Liberação da memória, apagando o form da memória
        My.Forms.f77DocColabParametros = Nothing

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the text boxes; a blank code cell means an empty row and resets
    ''' the browse toolbar.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            'Carrega dados para edição
            'Vai para primeira coluna
            .Col = 0

            If Trim(grCot.Text) = "" Then
                CRTBAR1.CR_SetBarra("1222200")
                Exit Sub
            End If

            txCodDetalhe.Text = .Text

            .Col = 1
            txDenom.Text = .Text

            .Col = 2
            txNomeExt.Text = .Text


            ' Selection runs from column 0 to the last column, highlighting the whole row.
            .ColSel = .Cols - 1

            CRTBAR1.CR_SetBarra("2112100")

        End With
    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot

            .Col = 0

            If Trim(grCot.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBConsulta)
                Exit Sub
            End If

            txCodDetalhe.Text = .Text

            ' A filled row is opened by pressing the correction button from code.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCorrige)

        End With
    End Sub

    Private Sub smostragrid()

        Dim i As Short

        On Error GoTo TrataErro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'Setando o grid (cabeçalho e propriedades extras)
        With grCot
            'Definindo o número de linhas...
            .Rows = 1
            .Rows = CInt(.Height / 235)
        End With

        With oDCPar

            ' TotalSet True asks MontaSet for every record; LeProximo then advances until Retorno
            ' turns nonzero.
            .TotalSet = True
            .MontaSet()

            ' With nothing to read, the grid stays blank.
            If .Retorno <> 0 Then
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            i = 1

            Do While .Retorno = 0

                grCot.Row = i

                'Codigo...
                grCot.Col = 0
                grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .TipoArquivo

                'Denominação...
                grCot.Col = 1
                grCot.Text = .Denominacao

                'Programa Visualizador...
                grCot.Col = 2
                grCot.Text = .ProgramaVisualizador

                i = i + 1

                ' Grows the grid one row ahead: with 10 rows, writing row 9 makes i 10, so Rows
                ' becomes 11.
                If i > grCot.Rows - 1 Then grCot.Rows = i + 1

                .LeProximo()

                ' Lets the window repaint and take input while a long list is read.
                VBLibrary.VB6Methods.DoEvents6()

            Loop

        End With

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub sBuscaRelDetalhe()

        On Error GoTo TrataErro

        ' Keeps the Change handlers from resetting the toolbar while the boxes are filled.
        lfLoading = True

        With oDCPar
            .TipoArquivo = txCodDetalhe.Text
            ' TotalSet False reads the single record whose code is in TipoArquivo; if none comes
            ' back, the boxes keep their old values.
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                txDenom.Text = .Denominacao
                txNomeExt.Text = .ProgramaVisualizador
            End If
        End With

Saida:
        lfLoading = False
        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados do Documento")
        ' Resumes at Saida so lfLoading is cleared even after an error.
        Resume Saida

    End Sub

    Private Sub sLimpaTela()


        lfLoading = True

        ' Left disabled; only INCLUI enables it again.
        txCodDetalhe.Enabled = False

        txCodDetalhe.Text = ""
        txDenom.Text = ""
        txNomeExt.Text = ""

        lfLoading = False

    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change

        ' Only typing by the user switches the toolbar to the editing state.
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
