' Lists the company's lotações in grCot, each with the labour code (MDO) it is linked to, and lets
' the user link, relink or unlink a labour code for one lotação. smostragrid reads records through
' oLot's MontaSet/LeProximo cursor and fills the grid and vtCodLotac, where each index matches a
' grid row. grCot_Click copies the clicked row into the edit fields and into slotCodLotac, and the
' SALVA button then saves against that key. The PL1 picklist fills the labour code fields through
' PL1_Change. Form_Load must point oLot at the database and read the lotação mask before the first
' fill.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class f77LotacaoVinculoMDO
	Inherits VBLibrary.VB6Form
	
    ''' <summary>
    ''' The grid fill and the save share this one object and both overwrite its CodEmpresa and
    ''' CodLotacao, so SALVA sets every key property again before it saves.
    ''' </summary>
    Dim oLot As New oLotacMdo
    Dim Lotacformat As String = ""
    Dim Lotacmask As String = ""
    ''' <summary>
    ''' Index N holds the unformatted lotação code shown in grid row N; index 0 goes with the header
    ''' row and stays empty.
    ''' </summary>
    Dim vtCodLotac() As TD_CodLotac
    Dim lsUsrPrivInd As String = ""
    Dim lTotReg As Integer
    ''' <summary>
    ''' Holds the raw code of the row the user last clicked; the save uses it as the key because the
    ''' grid cell holds the formatted code.
    ''' </summary>
    Dim slotCodLotac As String = ""
    ''' <summary>
    ''' True while grCot_Click copies a row into the fields, so the change handlers do not act on
    ''' values the program set itself.
    ''' </summary>
    Dim lfLoading As Boolean

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Points PL1 at the database, tags it with Index and opens it; the chosen value comes back
	''' through PL1_Change with the same Index. Only codigo_MDO gives it a type and a query, and any
	''' other index opens it with Tipo 0.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)


		'--- Cursor
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		'--- Indica Parent da PL
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao

		'--- Seta variavel de tipo de PL
		PL1.Tipo = 0
		
		'--- Indice
		PL1.Indice = Index
		Select Case Index
			Case P_CAD.P_cmdPLst.codigo_MDO 'Codigo
                PL1.Tipo = 1
				PL1.Titulo = "Cód. de Mão de Obra"
                PL1.Sql = "MAOOBRA"
		End Select
		
		'--- ativa PL
		PL1.Ativa()
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		' Any runtime error jumps to MsgErro, which shows it and resumes at Sair to restore the
		' cursor.
		On Error GoTo MsgErro
		
		Select Case Button.Key
			
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "SALVA"
				
				'--- verifica privilegio para gravar registro
                If Not CR77Lib.CR_f76ChecaUsrPriv(P_CAD.P_Priv.CadLotac, CRSegMgr80.crEnumPrivilegios.crPrivSalva, 0) Then
                    Exit Sub
                End If
                With txCodLotacao
                    If Trim(.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(13, CRErro80.crEnumTipoErro.crErro, ErrCrit)
                        Exit Sub
                    End If
                End With

                With txDenominacao
                    If Trim(.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(14, CRErro80.crEnumTipoErro.crErro, ErrCrit)
                        Exit Sub
                    End If
                End With
                ' An empty labour code stops the save only when column 3 of the current grid row
                ' is also blank; otherwise it goes on and removes the existing link further down.
                With txCodMDO
                    If Trim(.Text) = "" Then
                        With grCot
                            .Col = 3
                            If .Text = "" Then
                                CR77Lib.oErr.CR_Msg(13, CRErro80.crEnumTipoErro.crErro, ErrCrit)
                                cmdPLst(P_CAD.P_cmdPLst.codigo_mDO).SetFocus()
                                Exit Sub
                            End If
                        End With
                    End If
                End With
             

                ' The key comes from slotCodLotac, the code picked from the grid, not from the
                ' text box.
                With oLot
                    .CodEmpresa = P_EmpLotac
                    .CodLotacao = slotCodLotac
                    .CodMaoObra = txCodMDO.Text

                    ' A filled code is updated with Salva(2) when BuscaChave finds the key, else
                    ' inserted with Salva(1), and any Retorno above 2 is reported as a save error.
                    ' An empty code deletes the link through Exclui.
                    If Trim(txCodMdo.Text) <> "" Then
                        If .BuscaChave Then
                            .Salva(2)
                        Else
                            .Salva(1)
                        End If
                        If .Retorno > 2 Then
                            CR77Lib.oErr.CR_Msg(.Retorno, VbTipErr76.vbTipErrSalva, ErrExc)
                        Else
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBTTOSALV)
                        End If
                    Else
                        .Exclui()
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBTTOSALV)
                    End If

                End With

			' Returns the screen to browse mode by disabling the edit frame, reloading the grid
			' and clearing the fields.
			Case "CANCELA"
                frManut.Enabled = False
                Call smostragrid()
                txCodLotacao.Text = ""
                txDenominacao.Text = ""
                txCodMdo.Text = ""
                lblMDODenominacao.Caption = ""
                CRTBAR1.CR_SetBarra(P_TBARcadLotacao_itemPadrao)
                
		End Select
		
Sair:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
MsgErro: 
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, Mensagens.msgOperacao, 0)
        Resume Sair
		
	End Sub
	
	Private Sub chkLotAtivas_Click() Handles chkLotAtivas.Click
		Call smostragrid()
	End Sub
	
	''' <summary>
	''' Order matters here: oLot needs its connection before smostragrid runs. If the mask lookup
	''' returns a value above 0, message 33 is shown and the grid is never filled.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		
		Call setaHelpContextID(Me)
		Call CR_s76CenterForm(Me) ' Centra form			
		
		'--- inicializacao do toolbar
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra(P_TBarCadastro)
		
		'--- Inicializacao da classe
        oLot.BD = HSIS.BDConexao
        oLot.TipoBanco = HSIS.BDClasse

		'--- Inicializacao do grid de lotacoes ativas
		lblMDODenominacao.Caption = ""
		grCot.Cols = 4
		' Fits the number of rows to the control height, 230 units per row; for example a height
		' of 2300 gives CInt(10) = 10 rows.
		grCot.Rows = CInt(grCot.Height / 230)
		
		grCot.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
		grCot.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
		grCot.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
		grCot.set_FixedAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
		
		grCot.set_ColWidth(0, 1800)
		grCot.set_ColWidth(1, 3500)
		grCot.set_ColWidth(2, 625)
		grCot.set_ColWidth(3, 2500)
		
		'--- mascara de lotacao
        If CR77Lib.oModObj.CR_fGetMascEdicao(9, _
                                    "global", Lotacmask, Lotacformat) > 0 Then

            CR77Lib.oErr.CR_Msg(33, CRErro80.crEnumTipoErro.crErro, ErrCrit)
            Exit Sub
        End If
        ' Stores the mask and format in P_CAD so that other code can read them.
        P_CAD.P_lotFormat = Lotacformat
        P_CAD.P_lotMask = Lotacmask
	
        Call smostragrid()

    End Sub
	
	
	''' <summary>
	''' Errors are ignored so that freeing the code array cannot block closing the form.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next

        VBLibrary.VB6ArrayMethods.Erase6(vtCodLotac)
        
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
	''' <summary>
	''' A blank code cell, as in the header or in the spare empty row after the data, only clicks
	''' the toolbar save button and leaves the fields unchanged.
	''' </summary>
	Private Sub grCot_Click() Handles grCot.Click
		With grCot
			.Col = P_COD_LOTACAO
			
			If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBTTOSALV)
				Exit Sub
			End If
			
			lfLoading = True
			
			'-- seta o código da lotação
			slotCodLotac = vtCodLotac(grCot.Row).CodLot
			
			' The text box gets the formatted code from the cell, while slotCodLotac above got the
			' raw code.
			txCodLotacao.Text = .Text
			
			'-- seta denominação
			.Col = P_DENOM_LOTACAO
			txDenominacao.Text = .Text
			
			'-- Obtém o código da mão de obra
			.Col = P_COD_MDO
			txCodMDO.Text = .Text
			
			.Col = P_DENOM_MDO
			lblMDODenominacao.Caption = .Text
			
			'--- habilita frame de manutencao
			frManut.Enabled = True
			
			' Highlights the whole row, from column 0 to the last column.
			.Col = 0
			.ColSel = .Cols - 1
			
			'--- Disable botão exclui
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBTTOLIMP, CRToolBar80.crEnumTBBotaoStatus.TBDESAB)
			lfLoading = False
		End With
	End Sub
	
	''' <summary>
	''' Fills grCot with the lotações of the company (only the enabled ones when the box is checked)
	''' and the labour type each is linked to, and vtCodLotac, by grid row, with their codes.
	''' </summary>
	Private Sub smostragrid()
		Dim iLinha As Integer
		
		On Error GoTo MsgErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		' Clearing also erases the header, so it is written again before the data.
		grCot.Clear()
		Call sMontaCabec()
		lTotReg = 0
		' Shrinks the array back to the header slot so that rows from an earlier fill do not
		' remain.
		ReDim vtCodLotac(0)
		
		With oLot
			.CodEmpresa = P_EmpLotac
			If chkLotAtivas.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				.LotAtiva = 1
			Else
				.LotAtiva = 0
			End If
			' MontaSet opens the record set; Retorno 0 means a record is current, and LeProximo
			' moves on until Retorno changes.
			.TotalSet = True
			.MontaSet()
			iLinha = 1
			Do While .Retorno = 0
				grCot.Row = iLinha
				' Row N shows the lotação whose code is in vtCodLotac(N); the cell shows it formatted.
				ReDim Preserve vtCodLotac(iLinha)
				vtCodLotac(iLinha).CodLot = .CodLotacao
				grCot.Col = P_COD_LOTACAO
				grCot.Text = VBLibrary.VB6Methods.Format6(CR_f76FormataCodLotacao(.CodLotacao, P_Opcoes.CodLotEstruturado), Lotacformat, 0, 0)
				grCot.Col = P_DENOM_LOTACAO
				grCot.Text = .Denominacao
				grCot.Col = P_COD_MDO
				grCot.Text = .CodMaoObra
				grCot.Col = P_DENOM_MDO
				grCot.Text = .MDODenominacao
				iLinha = iLinha + 1
				' Keeps one empty row after the data: with 10 rows (0 to 9), writing row 9 makes
				' iLinha 10, which is above 9, so Rows becomes 11.
				If iLinha > grCot.Rows - 1 Then grCot.Rows = iLinha + 1
				lTotReg = lTotReg + 1
				.LeProximo()
			Loop
		End With
		
Sair:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
MsgErro:
		' Reports the error and resumes at Sair, so the cursor is always reset.
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		Resume Sair
		
	End Sub
	
	'*********************************************
	Private Sub sMontaCabec()
		'*********************************************
		'*** Função......: sMontaCabec
		'*** Descrição...: monta string de cabecalho
		'***
		'*** Parametros..: Nenhum
		'*********************************************
		grCot.Row = 0
		' Writes header row 0 with the same column constants the fill and the click handler use.
		grCot.Col = P_COD_LOTACAO
		grCot.Text = "Lotação"
		
		grCot.Col = P_DENOM_LOTACAO
		grCot.Text = "Denominação"
		
		grCot.Col = P_COD_MDO
		grCot.Text = "MDO"
		
		grCot.Col = P_DENOM_MDO
		grCot.Text = "Denominação"
		
	End Sub
	
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' Status False means the picklist closed without a choice, so the labour code and its
		' description are cleared.
		If Status = False Then
            txCodMdo.Text = "" 'logo, toda vez que retornar, o campo apresentará branco.
			lblMDODenominacao.Text = ""
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		' Retorno1 holds the chosen code and Retorno2 its description.
		Select Case Indice
			Case P_CAD.P_cmdPLst.codigo_MDO
                txCodMDO.Text = PL1.Retorno1
				lblMDODenominacao.Caption = PL1.Retorno2
		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' Sends picklist errors to the shared handler as save errors labelled "Picklist", and resets
	''' the hourglass cursor set by cmdPLst_Click.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		'--- trata erros na CR_PL
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, VbTipErr76.vbTipErrSalva, "Picklist")
		
		'--- Libera mouse
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' When the user edits the code, the print and save buttons are disabled; this is skipped while
	''' lfLoading is set by grCot_Click.
	''' </summary>
	Private Sub txCodMDO_Change() Handles txCodMDO.Change
		
		If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBTTOIMPR, CRToolBar80.crEnumTBBotaoStatus.TBDESAB)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBTTOSALV, CRToolBar80.crEnumTBBotaoStatus.TBDESAB)
		End If
		
	End Sub
	
	''' <summary>
	''' Follows the same rule as txCodMDO_Change for edits to the denomination.
	''' </summary>
	Private Sub txDenominacao_Change() Handles txDenominacao.Change
		
		If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBTTOIMPR, CRToolBar80.crEnumTBBotaoStatus.TBDESAB)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBTTOSALV, CRToolBar80.crEnumTBBotaoStatus.TBDESAB)
		End If
		
	End Sub

End Class
