' A form for contract records: it lists them in a grid and lets the user include, edit, delete,
' save and print them, linking each contract to a GPRS entry picked from a list. Every database
' action goes through the one shared oContratoGPS object. The code sets its properties, calls
' MontaSet/LeProximo, Salva or Exclui, and then checks Retorno, where only 0 leads to the success
' path. sCodContrato carries the row chosen in the grid to the toolbar handler. iModoEdicao tells
' Salva whether to insert or update. fLoading stops the change handlers from enabling Save/Undo
' while the code itself fills the fields.
Option Strict OFF
Option Explicit ON
Partial Friend Class f77CadContratoGPS
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' One object serves listing, single lookup, saving and deleting, so each caller sets the
	''' properties it needs right before the call and reads Retorno afterwards.
	''' </summary>
	Dim oContratoGPS As New o77CadContratoGPS
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	Dim oResumo As CRResMgr80.CRGerenciadorResumos
	''' <summary>
	''' 1 while including and 0 while editing; Salva receives it, and it also chooses the
	''' "Inclui"/"Edita" audit text.
	''' </summary>
	Dim iModoEdicao As Short
	''' <summary>
	''' True only while code fills or clears fields, so the Change/Click handlers return early and
	''' Save/Undo stay as they were.
	''' </summary>
	Dim fLoading As Boolean
	''' <summary>
	''' Code of the contract selected in the grid; it is empty when nothing is selected or an
	''' inclusion has started.
	''' </summary>
	Dim sCodContrato As String = ""
	
	' Table level privileges
	Dim lsUsrPrivInd As String = ""
	
	Private Function fExcluiContrato() As Boolean
		
		' Stays False unless Exclui leaves Retorno at 0, including when the user declines the
		' confirmation.
		fExcluiContrato = False
		With CR77Lib.oErr
			' If the answer is not Yes, nothing is deleted and the function returns False without
			' touching the grid.
			If .CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
				' From here errors go to TrataErro. The audit entry and the grid refresh happen only
				' when Exclui leaves Retorno at 0.
				On Error GoTo TrataErro
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With oContratoGPS
					.CodContrato = sCodContrato
					.Exclui()
					If .Retorno = 0 Then
						CR77Lib.oAudit.CR_Registra("Cad. Contratos/Exclui: " & sCodContrato)
						smostragrid()
						fExcluiContrato = True
					End If
				End With
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			End If
		End With
		
' Reached both normally and from TrataErro, so the pointer is reset even when an error skipped the
' reset inside the With block.
Saida: 
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Function
TrataErro: 
		fExcluiContrato = False
		Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "fExcluiContrato", 0)
		End Select
		Resume Saida
		
	End Function
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
		On Error GoTo TrataErro

		' Each key comes from the toolbar; the actions that need permission first check
		' lsUsrPrivInd and leave without changes if the check fails.
		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
				iModoEdicao = 1
				sCodContrato = ""
				' Order matters: OFF clears all fields under fLoading, then ON re-enables the
				' frame with the new title; reversing the calls would leave the frame disabled.
				sSetTelaOperacao("OFF", "")
				sSetTelaOperacao("ON", "Inclusão")
				txCodContrato.Enabled = True
				CRTBAR1.CR_SetBarra("2222102")
				txCodContrato.SetFocus()
			Case "EDITA"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEditar, 0) Then Exit Sub
				iModoEdicao = 0
				' Loads the record whose code a grid click stored in sCodContrato, and locks the
				' code box so the key cannot change during an edit.
				sBuscaContrato()
				sSetTelaOperacao("ON", "Alteração")
				CRTBAR1.CR_SetBarra("2222102")
			Case "EXCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) Then Exit Sub
				' The return value is ignored, so the edit frame is reset whether or not the
				' deletion happened.
				fExcluiContrato()
				sSetTelaOperacao("OFF", "")
			Case "SALVA"
				' Code and denomination must be non-blank after trimming; focus goes to the first
				' blank field and nothing is saved.
				If Trim(txCodContrato.Text) = "" Then
					CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
					txCodContrato.SetFocus()
					Exit Sub
				End If
				If Trim(txDenominacao.Text) = "" Then
					CR77Lib.oErr.CR_Msg(14, 64, "Crítica")
					txDenominacao.SetFocus()
					Exit Sub
				End If
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With oContratoGPS
					.CodContrato = Trim(txCodContrato.Text)
					.Denominacao = Trim(txDenominacao.Text)
					' The checkbox value is stored as Habilitado; smostragrid shows 0 as "Sim", so
					' a checked box (1) is listed as "Não".
					.Habilitado = chkDesabilitada.Value
					.CodEmpGPS = CR77LibLogin.HSIS.CodEmpresa
					' Val reads the leading digits and yields 0 for non-numeric text: "12abc"
					' saves 12, and an empty box saves 0.
					.CodGPSVinc = CInt(Val(txCodGPS.Text))
					.Salva(iModoEdicao)
					' Retorno above 2 is passed to CR_Msg as a message code; 1 or 2 show nothing
					' and keep the form in edit state; 0 writes the audit entry and then simulates
					' the Undo button.
					If .Retorno > 2 Then
						CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
					ElseIf .Retorno = 0 Then
						CR77Lib.oAudit.CR_Registra("Cad. Contratos/" & If(iModoEdicao = 1, "Inclui: ", "Edita: ") & .CodContrato & "-" & .Denominacao)
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBDesfazer)
					End If
				End With
			Case "CANCELA"
				' Clears the mode and selection before the grid is rebuilt from the database.
				iModoEdicao = 0
				sCodContrato = ""
				sSetTelaOperacao("OFF", "")
				smostragrid()
			Case "IMPRIME"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crImprimir, 0) Then Exit Sub
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
				' Apostrophes in the company name are doubled so the formula string stays quoted,
				' e.g. O'Brien becomes O''Brien.
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rpcontrato", False, 0)
				If Not Report1.Action(1) Then CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End Select

' The error path also resumes here, and so does the hourglass set by SALVA and IMPRIME, so the
' pointer is always reset on leaving the handler.
Saida:
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
TrataErro:
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Saida
	End Sub

	''' <summary>
	''' Only user edits reach the lines below; fills done by code are filtered out by fLoading.
	''' </summary>
	Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click
		If fLoading Then Exit Sub
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBbtEnabled)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBDesfazer, CRToolBar80.crEnumTBBotaoStatus.crTBbtEnabled)
	End Sub
	
	Private Sub cmdPickList_Click() Handles cmdPickList.Click
		On Error GoTo TrataErro
		With PL1
			.Tipo = CRPLst80.crEnumTipoPickList.crTipoNormal
			.Titulo = "GPRS"
			.Campo1 = "grpCodGRPS"
			.Campo2 = "grpDenominacao"
			' Limits the pick list to the logged-in company, with quotes doubled inside the
			' literal.
			.Sql = "GPRS WHERE grpCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
			.SqlOrdCod = "ORDER BY grpCodGRPS ASC"
			.SqlOrdAlfa = "ORDER BY grpDenominacao ASC"
			.Ativa()
		End With
		
Saida: 
		Exit Sub
TrataErro: 
		' Error 32755 ends the handler without any message.
		If Err.Number = 32755 Then
			Resume Saida
		End If
		' A result of 5 resumes at the statement after the one that failed; any other result
		' exits.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, Nothing, "Sub: cmdPickList_Click")
			Case 5
				Resume Next
		End Select
		Resume Saida
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		' Only list index 0 is handled: a True status copies the picked code and name, while False
		' clears both. Writing txCodGPS.Text also fires txCodGPS_Change, which enables Save/Undo.
		If Status Then
			If Indice = 0 Then
				txCodGPS.Text = CStr(PL1.Retorno1)
				lblDenominacaoGPS.Caption = PL1.Retorno2
			End If
		Else
			If Indice = 0 Then
				txCodGPS.Text = ""
				lblDenominacaoGPS.Caption = ""
			End If
		End If
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon
        oContratoGPS.BD = CR77LibLogin.HSIS.BDConexao
        oContratoGPS.TipoBanco = CR77LibLogin.HSIS.BDClasse
		
		' Permission checks for this form all use the CadProjeto privilege string.
		lsUsrPrivInd = P_CAD.P_Priv.CadProjeto
		
		lblDenominacaoGPS.Caption = ""
		
		With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
		End With
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1222201")
		
		Me.Left = 45
		Me.Top = 45
		
		With grCot
			' The row count is the grid height divided by 230, so a height of 2300 gives 10 rows,
			' with row 0 as the header.
			.Cols = 4
			'N? de Linhas visíveis
			.Rows = grCot.Height / 230
			.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
			.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
			.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
			.set_ColWidth(0, 1800)
			.set_ColWidth(1, 4400)
			.set_ColWidth(2, 1350)
			
			'Título das colunas do GRID
			.Row = 0
			.Col = 0
			.Text = "Código"
			.Col = 1
			.Text = "Denominação"
			.Col = 2
			.Text = "Habilitado"
			.Col = 3
            .Text = "GPS Vinculada"
			
			' The grid is filled only after the headers are written, because smostragrid writes
			' data from row 1.
			Call smostragrid()
			
		End With
		
		'Instancia o report
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		
		' The preview is set up with this form's caption on the report object just created.
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		
	End Sub
	
	Private Sub sBuscaContrato()
		
		' Errors are ignored here, so a failed lookup can leave fields only partly filled.
		On Error Resume Next
		
		txCodContrato.Text = sCodContrato
		txCodContrato.Enabled = False
		
		fLoading = True
		With oContratoGPS
			.CodContrato = sCodContrato
			' TotalSet False with CodContrato set reads one record, while smostragrid sets it True
			' to read the whole list.
			.TotalSet = False
			.MontaSet()
			If .Retorno = 0 Then
				txDenominacao.Text = .Denominacao
				chkDesabilitada.Value = .Habilitado
                txCodGPS.Text = CStr(.CodGPSVinc)
                ' The linked GPRS name is looked up separately, because the contract object
                ' returns only its code.
                lblDenominacaoGPS.Caption = fGetDenominacaoGPRS(CR77LibLogin.HSIS.CodEmpresa, .CodGPSVinc)
			Else
                txDenominacao.Text = ""
                chkDesabilitada.Value = 0
                txCodGPS.Text = ""
                lblDenominacaoGPS.Caption = ""
            End If
		End With
		fLoading = False
		
	End Sub
	
	Private Sub sSetTelaOperacao(ByVal pModo As String, ByVal pTitulo As String)
		
		If pModo = "ON" Then 
			frEdicaoCC.Caption = pTitulo
			frEdicaoCC.Enabled = True
		Else
			' Clearing the fields would otherwise fire the Change handlers and enable Save/Undo.
			fLoading = True
			frEdicaoCC.Caption = "<>"
			frEdicaoCC.Enabled = False
			txCodContrato.Text = ""
			txDenominacao.Text = ""
            txCodGPS.Text = ""
            lblDenominacaoGPS.Caption = ""
            chkDesabilitada.Value = False
			grCot.Col = 0
			grCot.ColSel = 0
            fLoading = False
        End If
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		On Error Resume Next
		oContratoGPS = Nothing
		oResumo = Nothing
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub grCot_Click() Handles grCot.Click
		With grCot
			.Col = 0
			' A click on an empty row starts an inclusion by simulating the Include button; a
			' filled row records its code as the selection.
			If Trim(.Text) = "" Then
				sCodContrato = ""
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir)
			Else
                sCodContrato = grCot.Text
                CRTBAR1.CR_SetBarra("2112101")
                .ColSel = 1
            End If
        End With

    End Sub

    Private Sub smostragrid()
        'Limpa o GRID
        On Error GoTo TrataErro
Inicio:
        Dim liI As Short

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With grCot
            ' Setting Rows to 1 drops every data row, so rows left over from an earlier list come
            ' back blank when the grid grows again.
            .Rows = 1
            .Rows = grCot.Height / 235
        End With

        With oContratoGPS

            .TotalSet = True
            .MontaSet()
            ' A non-zero Retorno right after MontaSet leaves the grid empty; the pointer is reset
            ' here because Exit Sub skips TrataSaida.
            If .Retorno <> 0 Then
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                CRTBAR1.CR_SetBarra("1022202")
                Exit Sub
            End If
            liI = 1
            ' The loop stops when LeProximo sets Retorno to a non-zero value.
            While .Retorno = 0

                grCot.Row = liI
                grCot.Col = 0
                With grCot
                    .set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                    .Text = oContratoGPS.CodContrato
                    .Col = 1
                    .set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                    .Text = oContratoGPS.Denominacao
                    .Col = 2
                    .set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
                    If oContratoGPS.Habilitado = 0 Then
                        .Text = "Sim"
                    Else
                        .Text = "Não"
                    End If

                    .Col = 3
                    .set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop)
                    .Text = CStr(oContratoGPS.CodGPSVinc)


                End With

                liI = liI + 1
                ' The grid grows one row at a time past the visible rows: with rows 0–9 and liI
                ' reaching 10, Rows becomes 11.
                If liI > grCot.Rows - 1 Then
                    grCot.Rows = liI + 1
                End If
                oContratoGPS.LeProximo()

            End While

        End With

        CRTBAR1.CR_SetBarra("1022201")

TrataSaida:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        End Select
        Resume TrataSaida
    End Sub
	
	''' <summary>
	''' Works like grCot_Click, but a filled row simulates the Alterar button instead of only
	''' setting the toolbar.
	''' </summary>
	Private Sub grCot_DblClick() Handles grCot.DblClick
		With grCot
			.Col = 0
			If Trim(.Text) = "" Then
				sCodContrato = ""
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir)
			Else
                sCodContrato = grCot.Text
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBAlterar)
                .ColSel = 1
            End If
        End With
    End Sub
	
	Private Sub txCodGPS_Change() Handles txCodGPS.Change
		If fLoading Then Exit Sub
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBbtEnabled)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBDesfazer, CRToolBar80.crEnumTBBotaoStatus.crTBbtEnabled)
	End Sub

	Private Sub txDenominacao_Change() Handles txDenominacao.Change
		If fLoading Then Exit Sub
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBbtEnabled)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBDesfazer, CRToolBar80.crEnumTBBotaoStatus.crTBbtEnabled)
	End Sub
	
	''' <summary>
	''' Returns the GPRS name for the company and code, or "" when no row matches or an error
	''' occurs; the code is concatenated as a number and the company as a quoted literal.
	''' </summary>
	Private Function fGetDenominacaoGPRS(ByRef pCodEmpresa As String, ByRef pCodGPSVinc As Short) As String
		
		Dim rs As ADODB.Recordset
		
		Dim lsSQL As String = ""
		On Error GoTo TrataErro
		
		
		fGetDenominacaoGPRS = ""
		
		lsSQL = "SELECT grpDenominacao FROM "
		lsSQL = lsSQL & " GPRS "
		lsSQL = lsSQL & " WHERE grpCodEmpresa =" & Chr(39) & Replace(pCodEmpresa, "'", "''") & Chr(39)
		lsSQL = lsSQL & " AND grpCodGRPS = " & pCodGPSVinc
		
		rs = CR77LibLogin.HSIS.BDConexao.Execute(lsSQL)
		
		If Not rs.EOF Then
			fGetDenominacaoGPRS = rs.Fields("grpDenominacao").Value
		End If
		
Saida: 
		' rs is still Nothing if Execute failed, so it is closed only when it exists and is open.
		If Not rs Is Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Function
TrataErro: 
		Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "fGetDenominacaoGPRS", 0)
		End Select
		Resume Saida
		
	End Function

End Class
