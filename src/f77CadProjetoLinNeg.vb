' Maintains the business-line projects of the logged-in company in one form, with a grid that
' lists them, a frame that edits one, and a toolbar that drives each operation. All data work goes
' through oProj: its fields are set, then MontaSet, Salva, Exclui or LeProximo is called, then
' Retorno is read, with 0 meaning success. sCodProjeto carries the row picked in the grid into
' edit and delete, and iModoEdicao tells Salva whether to insert or update. fLoading is raised
' while code fills the edit fields, so their change handlers leave the Salva and Cancela buttons
' alone.
Option Strict Off
Option Explicit On

Imports VBLibrary

Friend Class f77CadProjetoLinNeg
    Inherits VB6Form
	
    ''' <summary>
    ''' The one data object every method uses; each call overwrites its fields, so a grid reload
    ''' replaces whatever an earlier project load left in it.
    ''' </summary>
    Private oProj As New o77CadProjetoLinNeg
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	Private oResumo As CRResMgr80.CRGerenciadorResumos
	
	''' <summary>
	''' 0 when idle, 1 while including, 2 while editing; handed unchanged to Salva.
	''' </summary>
	Private iModoEdicao As Short
	''' <summary>
	''' True only while code is writing the edit fields, so chkDesabilitada_Click and
	''' txDenominacao_Change do not treat it as user input.
	''' </summary>
	Private fLoading As Boolean
    ''' <summary>
    ''' Code of the project picked in the grid, empty when none is; EDITA and EXCLUI do nothing
    ''' while it is empty.
    ''' </summary>
    Private sCodProjeto As String = ""
    ''' <summary>
    ''' Privilege key read in Form_Load and checked before include, edit and delete.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
	
    ''' <summary>
    ''' Asks for confirmation and deletes sCodProjeto only when CR_Msg returns 6 (Yes). Returns True
    ''' when the user declines or the delete succeeds, and False when Retorno is nonzero or an error
    ''' is raised. A success is audited and the grid is reloaded.
    ''' </summary>
    Private Function fExcluiProjeto() As Boolean

        fExcluiProjeto = True
        If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
            On Error GoTo ptph
            MousePointer = VBRUN.MousePointerConstants.vbHourglass

            With oProj
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .CodProjeto = sCodProjeto
                .Exclui()

                If .Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Cad. Projetos Linha Negócio/Exclui: " & sCodProjeto)
                    smostragrid()
                Else
                    fExcluiProjeto = False
                End If
            End With
            MousePointer = VBRUN.MousePointerConstants.vbDefault
        End If
' Both the normal path and the error handler end here, so the hourglass is reset either way.
toperror:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Function
ptph:
        Dim xix As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão", 0)
        fExcluiProjeto = False
        Resume toperror
    End Function

    ''' <summary>
    ''' The toolbar of the business-line projects (hooked in New). INCLUI and EDITA open the edit frame,
    ''' SALVA writes it through oProj for the company (iModoEdicao 1 inserts, 2 updates), EXCLUI goes
    ''' through fExcluiProjeto, CANCELA clears the frame and lists the projects again.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

        On Error GoTo Trata_Erros

        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then Exit Sub
                ' Clearing first drops values left by a previous selection before the frame opens
                ' for inclusion.
                sSetTelaOperacao("OFF", "")
                sSetTelaOperacao("ON", "Inclusão")
                sCodProjeto = ""
                iModoEdicao = 1
                ' Re-enabled because sBuscaProjeto locks the code during an edit.
                txCodProjeto.Enabled = True
                txCodProjeto.SetFocus()
                CRTBAR1.CR_SetBarra("2222100")

            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlterar, 0) Then Exit Sub
                If sCodProjeto = "" Then Exit Sub
                sSetTelaOperacao("ON", "Edição")
                iModoEdicao = 2
                ' The mode is set before loading, and sBuscaProjeto fills the frame under
                ' fLoading, so the load itself does not enable saving.
                sBuscaProjeto()
                txDenominacao.SetFocus()
                CRTBAR1.CR_SetBarra("2222100")

            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                If sCodProjeto = "" Then Exit Sub
                fExcluiProjeto()

            Case "SALVA"
                ' Both fields are required; the save stops on the first empty one and puts focus
                ' there.
                If Trim(txCodProjeto.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
                    txCodProjeto.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If

                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oProj
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodProjeto = Trim(txCodProjeto.Text)
                    .Denominacao = Trim(txDenominacao.Text)
                    .Habilitado = chkDesabilitada.Value
                    ' A new project starts with no reserve; an edited one keeps what sBuscaProjeto read.
                    If iModoEdicao = 1 Then .Reserva = ""
                    .Salva(iModoEdicao)
                    ' 15 (code already there) and 45 (code gone) are shown as messages.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Cad. Projetos Linha Negócio/" & If(iModoEdicao = 1, "Inclui: ", "Edita: ") & .CodProjeto)
                        ' Pressing Cancela after a successful save resets the frame and reloads
                        ' the grid, so the saved row shows.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "CANCELA"
                ' Returns to the idle state with no selection and refreshes the list.
                iModoEdicao = 0
                sCodProjeto = ""
                sSetTelaOperacao("OFF", "")
                txCodProjeto.Enabled = True
                smostragrid()

        End Select

Sai_Rotina:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any error in a toolbar action is shown, and the routine exits through Sai_Rotina to reset the
' mouse pointer.
Trata_Erros:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina
    End Sub

    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click
        If fLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If
    End Sub
	
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon
        ' Connection and database type must be set before the smostragrid call at the end of the
        ' load.
        oProj.BD = CR77LibLogin.HSIS.BDConexao
        oProj.TipoBanco = CR77LibLogin.HSIS.BDClasse
        lsUsrPrivInd = P_CAD.P_Priv.CadLotac
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")
        Me.Left = 45.0#
        Me.Top = 45.0#
        With grCot
            .Cols = 3
            ' Row count comes from the control height, for example 2300 high gives 10 rows; row 0
            ' holds the headers set below.
            .Rows = grCot.Height / 230
            .set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
            .set_ColWidth(0, 1800)
            .set_ColWidth(1, 4400)
            .set_ColWidth(2, 1350)
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Habilitado"
        End With

        smostragrid()

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

    End Sub

    Private Sub sBuscaProjeto()
        ' Errors are ignored; the fields change only when Retorno is 0, otherwise they keep what
        ' they held.
        On Error Resume Next
        txCodProjeto.Text = sCodProjeto
        ' The key is locked while editing, so the update goes to the same code that was loaded.
        txCodProjeto.Enabled = False
        fLoading = True
        With oProj
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodProjeto = sCodProjeto
            ' TotalSet False with CodProjeto set is the single-project read; smostragrid sets True
            ' and walks the results with LeProximo.
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                txDenominacao.Text = .Denominacao
                chkDesabilitada.Value = .Habilitado
            End If
        End With
        fLoading = False
    End Sub

    ''' <summary>
    ''' Any pModo other than "ON" clears and disables the frame, and the clearing runs under
    ''' fLoading so it does not enable Salva and Cancela.
    ''' </summary>
    Private Sub sSetTelaOperacao(ByVal pModo As String, ByVal pTitulo As String)

        If pModo = "ON" Then
            frEdicaoCC.Caption = pTitulo
            frEdicaoCC.Enabled = True
        Else
            fLoading = True
            frEdicaoCC.Caption = "<>"

            frEdicaoCC.Enabled = False
            txCodProjeto.Text = ""
            txDenominacao.Text = ""

            chkDesabilitada.Value = VBRUN.CheckBoxConstants.vbUnchecked
            ' Resetting the column selection removes the highlight left by a row click.
            With grCot
                .Col = 0
                .ColSel = 0
            End With

            fLoading = False
        End If

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next

        ' Releases the data and summary objects when the form closes, ignoring errors.
        oProj = Nothing
        oResumo = Nothing

        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 0
            ' A blank code means a spare empty row, and clicking it acts like Cancela.
            If Trim(.Text) = "" Then
                sCodProjeto = ""
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Else
                sCodProjeto = grCot.Text
                CRTBAR1.CR_SetBarra("2112100")
                ' With Col at 0, ColSel 1 highlights the code and the denomination of the row.
                .ColSel = 1
            End If
        End With
    End Sub
	
    Private Sub smostragrid()

        On Error GoTo pth
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With grCot
            ' Setting Rows to 1 discards the old data rows before the grid is resized to its
            ' visible count (height/235).
            .Rows = 1
            .Rows = .Height / 235
            oProj.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            oProj.TotalSet = True
            oProj.MontaSet()
            ' A nonzero Retorno here means nothing was listed, and the toolbar gets a different
            ' pattern.
            If oProj.Retorno <> 0 Then
                MousePointer = VBRUN.MousePointerConstants.vbDefault

                CRTBAR1.CR_SetBarra("1022200")
            Else
                Dim i As Short
                With oProj
                    i = 1
                    ' Rows are filled until LeProximo leaves Retorno nonzero after the last
                    ' project.
                    Do While .Retorno = 0
                        grCot.Row = i
                        grCot.Col = 0
                        grCot.set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        grCot.Text = .CodProjeto

                        grCot.Col = 1
                        grCot.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        grCot.Text = .Denominacao

                        grCot.Col = 2
                        grCot.set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
                        If .Habilitado = False Then
                            grCot.Text = "Sim"
                        Else
                            grCot.Text = "Não"
                        End If

                        i = i + 1
                        ' The grid grows as it fills. For example, with 10 rows, writing row 9
                        ' makes i 10, which is above 9, so Rows becomes 11. A blank row always
                        ' stays below the last project.
                        If i > grCot.Rows - 1 Then
                            grCot.Rows = i + 1
                        End If

                        .LeProximo()
                    Loop
                End With

                CRTBAR1.CR_SetBarra("1222200")
            End If
        End With
toperror:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
pth:
        Dim xix As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume toperror
    End Sub

    ''' <summary>
    ''' A double click selects the row and presses the toolbar's alter button, as if the user had
    ''' clicked it.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                sCodProjeto = ""
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Else
                sCodProjeto = grCot.Text
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBAlterar)
                .ColSel = 1
            End If
        End With
    End Sub
    ''' <summary>
    ''' Typing in the denomination enables Salva and Cancela, but not while code is loading the
    ''' field.
    ''' </summary>
    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        If fLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBEnabled)
        End If
    End Sub
End Class
