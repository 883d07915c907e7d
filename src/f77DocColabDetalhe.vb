' Lists and maintains the document detail records of the group held in P_docCodGrupo, using one
' shared o77DocColabDetalhe object to list, load, save and delete them. Form_Load binds that
' object to the connection and database class, builds the four-column grid and fills it through
' smostragrid. Toolbar clicks drive the edit cycle: INCLUI or EDITA opens the edit frame and sets
' liModoEdicao, and SALVA validates the fields and saves. After a successful save or delete, the
' code clicks toolbar button 7. The lfLoading flag stops the Change handlers from reacting when
' the code itself fills the text boxes.
Option Strict Off
Option Explicit On

Imports CRLib80.CR77Lib
Imports CRLib80.CR77LibView
Imports CRLib80.CR77LibLogin

Friend Class f77DocColabDetalhe
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' One data object serves every operation, and its key fields carry over between calls. That is
	''' why each method sets CodGrupo again before MontaSet, Salva or Exclui.
	''' </summary>
	Dim oDCDet As New o77DocColabDetalhe
	''' <summary>
	''' Privilege code filled in Form_Load from P_Priv.CadDocCl and passed to every
	''' CR_f76ChecaUsrPriv check.
	''' </summary>
	Dim lsUsrPrivInd As String = ""
	''' <summary>
	''' True while code writes the text boxes, so the Change handlers leave the toolbar alone during
	''' loads and clears.
	''' </summary>
	Dim lfLoading As Boolean
    ''' <summary>
    ''' 1 means insert and 0 means edit. It is passed to Salva and chooses the audit text "Inclui"
    ''' or "Edita".
    ''' </summary>
    Dim liModoEdicao As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

	''' <summary>
	''' Because of On Error Resume Next, a failing picker still lets the lines below run. A trailing
	''' backslash is added only to a non-blank path that lacks one, so "C:\Docs" becomes "C:\Docs\".
	''' </summary>
	Private Sub cmdAbre_Click() Handles cmdAbre.Click
		'This command button opens the DirList control
        On Error Resume Next
        DirList1.Show()
        txNomeExt.Text = DirList1.CR_Diretorio

        If Trim(txNomeExt.Text) <> "" Then
            If Strings.Right(txNomeExt.Text, 1) <> "\" Then
                txNomeExt.AppendText("\")
            End If
        End If
	End Sub
	
    ''' <summary>
    ''' Each editing key checks the privilege first and leaves without changing anything if the
    ''' check fails. Any runtime error jumps to L7, which shows it and resumes at L6 so the mouse
    ''' pointer is restored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim liResp As Short
        On Error GoTo L7

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 0) = False Then
                    Exit Sub
                End If
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                liModoEdicao = 1
                sLimpaTela()
                txCodDetalhe.Enabled = True
                txCodDetalhe.SetFocus()

                P_CAD.P_rldEscopo = 0
                P_CAD.P_rldNivel = HSIS.UsrNivel

                ' Sets the same toolbar pattern that the text Change handlers set, so the bar
                ' looks the same whether editing started from a button or from typing.
                CRTBAR1.CR_SetBarra("2221100")

            Case "EDITA"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 0) = False Then
                    Exit Sub
                End If
                frEdicao.Enabled = True

                frEdicao.Caption = "Edição"
                liModoEdicao = 0

                ' Reloads the stored record by the code that grCot_Click or grCot_DblClick put in
                ' txCodDetalhe.
                sBuscaRelDetalhe()

                CRTBAR1.CR_SetBarra("2221100")

            Case "EXCLUI"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) = False Then
                    Exit Sub
                End If

                ' 6 is the standard Yes reply. Any other answer leaves the record untouched.
                liResp = oErr.CR_Msg(12, 292, "Exclusão")
                If liResp = 6 Then
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                    With oDCDet
                        .CodGrupo = P_docCodGrupo
                        .CodDocumento = txCodDetalhe.Text
                        .Exclui()
                    End With

                    ' Retorno 0 means success, and only then does the code write the audit entry
                    ' and click button 7. On failure, only the pointer is reset here.
                    If oDCDet.Retorno = 0 Then
                        Call oAudit.CR_Registra("Documentos de Colaborador/Categoria/Exclui: " & P_docCodGrupo & "/" & txCodDetalhe.Text)
                        CRTBAR1.CR_ClicaBotao(7)
                    End If

                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                End If

            Case "SALVA"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 0) = False Then
                    Exit Sub
                End If

                ' Fields are checked in the order code, denomination, folder, basic name. The
                ' first blank one gets a message and the focus. Folder and basic name share
                ' message 24.
                If Trim(txCodDetalhe.Text) = "" Then
                    Call oErr.CR_Msg(13, 16, "Crítica")
                    txCodDetalhe.SetFocus()
                    Exit Sub
                End If

                If Trim(txDenom.Text) = "" Then
                    Call oErr.CR_Msg(14, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If

                If Trim(txNomeExt.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    txNomeExt.SetFocus()
                    Exit Sub
                End If

                If Trim(txNomeBasico.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    txNomeBasico.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oDCDet
                    .CodGrupo = P_docCodGrupo
                    .CodDocumento = txCodDetalhe.Text
                    .Denominacao = txDenom.Text
                    .NomeExt = txNomeExt.Text
                    ' For database class 3, backslashes are doubled before saving, so "C:\Docs\"
                    ' is stored as "C:\\Docs\\". Other classes store the text as typed.
                    If HSIS.BDClasse = 3 Then
                        .NomeExt = Replace(txNomeExt.Text, "\", "\\")
                    End If

                    .CodIdentificacao = txNomeBasico.Text

                    ' The extra parentheses turn the argument into an expression, so Salva
                    ' receives a copy and cannot change liModoEdicao.
                    .Salva((liModoEdicao))
                    ' Retorno above 2 is shown as a message number. 0 is audited and followed by a
                    ' click on button 7. Values 1 and 2 pass with no message.
                    If .Retorno > 2 Then
                        Call oErr.CR_Msg(oDCDet.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        Call oAudit.CR_Registra("Documentos de Colaborador/Categoria/" _
                                                & If(liModoEdicao = 1, "Inclui: ", "Edita: ") _
                                                & P_docCodGrupo & "/" & txCodDetalhe.Text)
                        CRTBAR1.CR_ClicaBotao(7)
                    End If
                End With

            ' Clears and disables the edit frame, returns the mode to edit, and rebuilds the grid
            ' from the database.
            Case "CANCELA"
                frEdicao.Enabled = False
                frEdicao.Caption = "<...>"
                sLimpaTela()
                liModoEdicao = 0
                smostragrid()

                CRTBAR1.CR_SetBarra("1222200")

        End Select
' Shared exit for the normal path and for errors resumed from L7.
L6:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L7:
        liResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L6
    End Sub
	
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        CR_s76CenterForm(Me)
        Me.Icon = FMDI.Icon

        With stBar
            .Width = Me.Width / 15 - 1
        End With

        stBar.Panels(1).Text = P_docCodGrupo
        stBar.Panels(2).Text = P_docDenominacao

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200") ' CANCELA ATIVADO
        With oDCDet
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        lsUsrPrivInd = P_Priv.CadDocCl

        ' The number of padding rows comes from the grid height at 230 units per row. Column 3 is
        ' the widest because it holds folder paths.
        With grCot
            .Cols = 4
            .Rows = .Height / 230
            .set_FixedAlignment(0, 5)
            .set_FixedAlignment(1, 5)
            .set_FixedAlignment(2, 5)
            .set_FixedAlignment(3, 2)
            .set_ColWidth(0, 1000)
            .set_ColWidth(1, 3150)
            .set_ColWidth(2, 1250)
            .set_ColWidth(3, 8000)

            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = " Nome Básico"
            .Col = 3
            .Text = "Pasta de Localização dos documentos"
        End With

        smostragrid()
    End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
	
	''' <summary>
	''' A blank code cell marks an empty padding row and only resets the toolbar. Otherwise the
	''' row's cells are copied into the boxes in the grid's column order. Setting ColSel to the last
	''' column highlights the whole row.
	''' </summary>
	Private Sub grCot_Click() Handles grCot.Click
		With grCot
			.Col = 0
			If Trim(grCot.Text) = "" Then
				CRTBAR1.CR_SetBarra("1222200") ' CANCELA ATIVADO
				Exit Sub
			End If
			
			txCodDetalhe.Text = .Text
			.Col = 1
			txDenom.Text = .Text
			.Col = 2
			txNomeBasico.Text = .Text
			.Col = 3
			txNomeExt.Text = .Text
			.ColSel = .Cols - 1
			
			CRTBAR1.CR_SetBarra("2112100") ' INCLUI, EDITA E EXCLUI ATIVADOS
		End With
	End Sub
	
	''' <summary>
	''' Double-clicking a filled row copies its code and clicks button 4 through the same toolbar
	''' handler. Double-clicking a blank row clicks button 7 instead.
	''' </summary>
	Private Sub grCot_DblClick() Handles grCot.DblClick
		With grCot
			.Col = 0
			If Trim(grCot.Text) = "" Then
				CRTBAR1.CR_ClicaBotao(7)
				Exit Sub
			End If
			
			txCodDetalhe.Text = .Text
			
			CRTBAR1.CR_ClicaBotao(4)
		End With
	End Sub
	
	''' <summary>
	''' Cuts the grid back to the header row, then pads it with blank rows by height. MontaSet with
	''' TotalSet True opens every record of the group, and the loop runs until Retorno is nonzero.
	''' </summary>
	Private Sub smostragrid()
        On Error GoTo L0
        Dim liIndice As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With grCot
            .Rows = 1
            .Rows = .Height / 235
        End With

        With oDCDet
            .CodGrupo = P_docCodGrupo

            .TotalSet = True
            .MontaSet("")
            If .Retorno <> 0 Then
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            liIndice = 1
            Do While .Retorno = 0
                grCot.Row = liIndice
                grCot.Col = 0
                grCot.set_ColAlignment(0, 5)
                grCot.Text = .CodDocumento
                grCot.Col = 1
                grCot.Text = .Denominacao
                grCot.Col = 2
                grCot.set_ColAlignment(2, 5)
                grCot.Text = .CodIdentificacao
                grCot.Col = 3
                grCot.set_ColAlignment(3, 2)
                grCot.Text = .NomeExt

                liIndice = liIndice + 1
                ' The grid grows only once the padding is used up. With Rows at 10, writing row 9
                ' makes liIndice 10, so Rows becomes 11 and one blank row always stays after the
                ' last record.
                If liIndice > grCot.Rows - 1 Then
                    grCot.Rows = liIndice + 1
                End If
                Call .LeProximo()
                ' DoEvents keeps the form responsive during long loads, but it also lets user
                ' clicks arrive mid-loop.
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L0:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
	
	''' <summary>
	''' With TotalSet False and a CodDocumento set, MontaSet reads a single record. If Retorno is
	''' nonzero, the boxes keep their previous contents.
	''' </summary>
	Private Sub sBuscaRelDetalhe()
        On Error GoTo L1

        lfLoading = True

        With oDCDet
            .CodGrupo = P_docCodGrupo
            .CodDocumento = txCodDetalhe.Text

            .TotalSet = False
            .MontaSet("")

            If .Retorno = 0 Then
                txDenom.Text = .Denominacao
                txNomeExt.Text = .NomeExt
                txNomeBasico.Text = .CodIdentificacao
            End If
        End With

L0:
        lfLoading = False
        Exit Sub

L1:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados do Documento")
        Resume L0
    End Sub
	
	''' <summary>
	''' Leaves txCodDetalhe disabled. INCLUI enables it again after calling this.
	''' </summary>
	Private Sub sLimpaTela()
        lfLoading = True
        txCodDetalhe.Enabled = False
        txCodDetalhe.Text = ""
        txDenom.Text = ""
        txNomeExt.Text = ""
        txNomeBasico.Text = ""

        lfLoading = False
    End Sub

    ''' <summary>
    ''' Any typed change to the three editable boxes switches the toolbar to the editing pattern.
    ''' The three handlers are identical.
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
	
    Private Sub txNomeBasico_Change() Handles txNomeBasico.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("2221100")
        End If
    End Sub
End Class
