' Maintains the company's chief assignments, which link a person to lotações within a filial, and
' shows them in a tree. sCarregaChefias fills TVChefias from oChefias in one of two layouts:
' grouped by collaborator (person, filial, lotação) or by lotação (filial, lotação, people).
' optVisualiza picks the layout and chkOrdem picks the order. In the collaborator view, clicking a
' node copies the person, filial and lotação into the edit fields and sets liModoInclui, which the
' toolbar handler then uses for Inclui, Exclui and Salva. PL1 picklists fill the same fields.
' lfLoading must be raised around programmatic edits so the grau/status change handlers do not
' switch the toolbar into editing state.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary.ConversionRoutines

Friend Class f77Chefias

	Dim lsCodAgrupMatr As String = "" 'Indica o Agrupamento de Matrícula

	''' <summary>
	''' Filial filter for the collaborator picklist and matrícula lookups. cbFilial_Click sets it to
	''' 0 for "TODAS", which drops the filial condition from the picklist SQL; otherwise it holds
	''' the numeric start of the combo text.
	''' </summary>
	Private liNroFilial As Short
	''' <summary>
	''' Person whose chief assignment is being edited, set from a tree node, the picklist or a typed
	''' matrícula. The lookups return -1 when nothing matches, and SALVA refuses any value of 0 or
	''' below.
	''' </summary>
	Private lCodPessoa As Integer

	'Permite comandos programáticos na mudança de estados (Evita eventos)
	Private lfLoading As Boolean
	'Armazena o Código da Lotação
	Private lsCodLotac As String = ""
	'Indica o modo que está agindo o botão Incluir
	Private liModoInclui As Short
	'Indica se as Combos Filial/Empresa decorreram de um Load On Demand
	Private lfChefiaSetada As Boolean
	'Indica o modo de visualização "0-Membros; 1-Lotações"
	Private lfOptVisualiza As Short

	'Classe de Lotacao.Chefias
	Private oChefias As New oLotChefias

	'Armazena a Lista de Privilegios do Usuario para a Lógica de Cadastro
	Private lsUsrPrivInd As String = ""

	'Variáveis Obtidas para as Combos
	Dim sCodEmp As String = ""
	''' <summary>
	''' Filled from cbEmpresa text split around " - "; sCodEmp also filters the collaborator
	''' picklist and the person lookups.
	''' </summary>
	Dim sNomEmp As String = ""
	''' <summary>
	''' Company and filial of the clicked chief, used only to reposition cbEmpresa and cbFilial in
	''' TVChefias_NodeClick.
	''' </summary>
	Dim sEmpResp As String = ""
	Dim iFilResp As Short


	''' <summary>
	''' Built in InitializeComponents. optVisualiza lists its controls in reverse, so index 0 is
	''' optVisualiza_001, and the same holds for cmdPlist, where index 0 is cmdPlist_002. The Index
	''' values tested in the click handlers refer to these array positions, not to the control name
	''' suffixes.
	''' </summary>
	Public optVisualiza As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opStatusChefia As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		optVisualiza = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optVisualiza_001, optVisualiza_000})
		opStatusChefia = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opStatusChefia_000, opStatusChefia_001})
		cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_002, cmdPlist_001, cmdPlist_000})
		MyBase.ObjectIsInitializing = False
	End Sub

	''' <summary>
	''' Returns the edit area to its neutral state: frames disabled, fields and combos emptied,
	''' liModoInclui back to 0 and lfChefiaSetada cleared. The toolbar offers Inclui only in the
	''' collaborator view, because lfOptVisualiza = 1 keeps the all-disabled bar. The grau and
	''' status controls are reset inside lfLoading so their change handlers do not re-enable Salva.
	''' </summary>
	Private Sub sLimpaTela()

        frMatric.Enabled = False
        frLotac.Enabled = False
        CRTBAR1.CR_SetBarra("2222200")
		cmdSubordinados.Enabled = False
		If lfOptVisualiza = 0 Then
			'Liga Inclui
            CRTBAR1.CR_SetBarra("1222201")
		End If

		txMatric.Text = ""
		txCodLotacao.Text = ""
        cbFilialLot.ListIndex = -1
        cbFilial.ListIndex = -1
        lblNome.Caption = ""
        lblLotac.Caption = ""
        liModoInclui = 0
        lfChefiaSetada = False
		'Libera a Escolha de outra Filial
        cbFilialLot.Enabled = True
		cmdPlist(1).Enabled = True
		'GrauChefia e StatusChefia
		lfLoading = True
		txGrauChefia.Text = ""
		opStatusChefia(0).Value = False
        opStatusChefia(1).Value = False
		lfLoading = False

	End Sub

	''' <summary>
	''' Loads the chiefs of the company (LOTACAO_RESPONSAVEL) into the tree. By collaborator (ordered by
	''' matrícula or, with chkOrdem, by name): each chief (key PES, Tag his person code, text
	''' "matrícula-name"), under him each of his filiais (FIL, Tag the filial) and under it each of his
	''' lotações (LOT, Tag the lotação code, text "code-name"). By lotação: each filial and lotação with
	''' its chiefs.
	''' </summary>
	Private Sub sCarregaChefias()
		Dim No As VBLibrary.VB6Node
		Dim sChavePes As String
		Dim sChaveFil As String
		Dim sChaveLot As String

		' Any failure, including a node key that already exists, jumps to TrataErro, which reports
		' it and ends the load with whatever nodes were already added.
		On Error GoTo TrataErro

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		With TVChefias
			.Nodes.Clear()
			.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
			.ImageList = MDICadastros.ImageList1
			No = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Chefias", 0, 0)
			No.Image = 6
			No.Expanded = True
		End With

		' OrdemSet is 2 for the lotação view regardless of chkOrdem, 1 for alphabetical and 0 for
		' matrícula order. TotalSet = True asks for the whole set, unlike the single-record read
		' in TVChefias_NodeClick.
		With oChefias
			.CodEmpresa = HSIS.CodEmpresa
			.TotalSet = True
			If lfOptVisualiza = 1 Then
				.OrdemSet = 2
			ElseIf chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				.OrdemSet = 1
			Else
				.OrdemSet = 0
			End If
			.MontaSet(P_EmpLotac, HSIS.CustomID)
			' MontaSet positions on the first record and LeProximo advances; the loop ends as soon
			' as Retorno is non-zero, so an empty result leaves only the Root node.
			Do While .Retorno = 0
				' Keys carry the parent codes so that the same filial or lotação can appear under
				' different people. For example, person 15, filial 2 and lotação A10 give PES15,
				' FIL15_2 and LOT15_2_A10, and the later tests of these keys in
				' TVChefias_NodeClick depend on the three-letter prefixes.
				If lfOptVisualiza = 0 Then
					sChavePes = "PES" & .CodPessoa
					sChaveFil = "FIL" & .CodPessoa & "_" & .NroFilial
					sChaveLot = "LOT" & .CodPessoa & "_" & .NroFilial & "_" & .CodLotacao
					If fAchaNo(sChavePes) Is Nothing Then
						No = TVChefias.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChavePes, .Matricula & "-" & .NomePessoa, 0, 0)
						No.Tag = .CodPessoa
						' Icon 15 marks a person whose UltSituacao is "3", icon 7 everyone else;
						' the same rule is applied in the lotação view.
						No.Image = If(Trim(.UltSituacao) <> "3", 7, 15)
					End If
					If fAchaNo(sChaveFil) Is Nothing Then
						No = TVChefias.Nodes.Add(sChavePes, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChaveFil, "Filial " & VBLibrary.VB6Methods.Format6(.NroFilial, "0000", 0, 0), 0, 0)
						No.Tag = .NroFilial
					End If
					' The lotação node is added without a lookup, since each record yields one
					' person/filial/lotação triple.
					No = TVChefias.Nodes.Add(sChaveFil, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChaveLot, .CodLotacao & "-" & .DenomLotacao, 0, 0)
					No.Tag = .CodLotacao
				Else
					sChaveFil = "FIL" & .NroFilial
					sChaveLot = "LOT" & .NroFilial & "_" & .CodLotacao
					If fAchaNo(sChaveFil) Is Nothing Then
						No = TVChefias.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChaveFil, "Filial " & VBLibrary.VB6Methods.Format6(.NroFilial, "0000", 0, 0), 0, 0)
						No.Tag = .NroFilial
					End If
					If fAchaNo(sChaveLot) Is Nothing Then
						No = TVChefias.Nodes.Add(sChaveFil, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChaveLot, .CodLotacao & "-" & .DenomLotacao, 0, 0)
						No.Tag = .CodLotacao
					End If
					' The person's key is prefixed to the lotação key, as in PES15_LOT2_A10, so
					' one person can be listed under several lotações without a key clash.
					No = TVChefias.Nodes.Add(sChaveLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "PES" & .CodPessoa & "_" & sChaveLot, .Matricula & "-" & .NomePessoa, 0, 0)
					No.Tag = .CodPessoa
					No.Image = If(Trim(.UltSituacao) <> "3", 7, 15)
				End If
				.LeProximo(HSIS.CustomID, P_EmpLotac)
			Loop
		End With

TrataSaida:
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carga das Chefias")
		Resume TrataSaida
	End Sub

	''' <summary>The tree's node with key pChave; Nothing when there is none.</summary>
	Private Function fAchaNo(ByVal pChave As String) As VBLibrary.VB6Node
		' Looking up a key that is not in Nodes raises an error; Resume Next swallows it, leaving
		' the Nothing assigned just before.
		On Error Resume Next
		fAchaNo = Nothing
		fAchaNo = TVChefias.Nodes(pChave)
	End Function

    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
        Dim sTexto As String
        Dim iPos As Short


        ' Expects combo text of the form "code - name". The code is taken up to two characters
        ' before the hyphen and the name from two characters after it, and without a hyphen both
        ' are cleared.
        sTexto = cbEmpresa.Text
        iPos = InStr(sTexto, "-")

        If iPos = 0 Then
            sCodEmp = ""
            sNomEmp = ""
        Else
            sCodEmp = VB.Left(sTexto, iPos - 2)
            sNomEmp = Mid(sTexto, iPos + 2)
        End If

        ' Changing the company reloads cbFilial for that company, which also resets any filial
        ' chosen before.
        oModObj.CR_CodEmpresa = sCodEmp


        Call cbFilial.Clear()

        If P_InsNumMatr = 1 Then
            Call oModObj.CR_sCarregaFiliais(cbFilial, 0)
        Else
            Call oModObj.CR_sCarregaFiliais(cbFilial, 0)
        End If

    End Sub
    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' "TODAS" maps to 0, meaning no filial filter; any other entry is read by Val from its
        ' leading digits.
        If (cbFilial.Text = "TODAS") Then
            liNroFilial = 0
        Else
            liNroFilial = CShort(Val(cbFilial.Text))
        End If
    End Sub
    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim lsTpPess As String

        ' Without a hyphen in the text, Left gets a negative length and fails. Resume Next then
        ' keeps the empty lsTpPess, and the grouping is looked up for an empty type.
        On Error Resume Next

        lsTpPess = ""
        lsTpPess = VB.Left(cbTpPess.Text, InStr(cbTpPess.Text, "-") - 1)
        oFAD.CR_fGetAgrupMatricula(lsTpPess, lsCodAgrupMatr)

    End Sub
    Private Sub chkOrdem_Click() Handles chkOrdem.Click
        ' The caption names the order that a click will switch to, not the current one. Every
        ' click reloads the tree so the new order takes effect at once.
        If chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
            chkOrdem.Caption = "Ordem de Matrículas"
        Else
            chkOrdem.Caption = "Ordem Alfabética"
        End If
        sCarregaChefias()
    End Sub

	Private Sub cmdPlist_Click(ByRef Index As Short)

		Dim strSQLPri As String = ""

		' One PL1 serves three lists. The Index stored in .Indice comes back in PL1_Change and
		' selects which fields the picked values fill.
		With PL1
			.DBClasse = HSIS.BDClasse
			.DBConexao = HSIS.BDConexao

			.Indice = Index
			Select Case Index
				Case 0 'Colaboradores
					.Tipo = CRPLst80.crEnumTipoPickList.crPLPessoaM
					.Titulo = "Colaboradores"
					.Campo1 = "mteNroMatrExterno"
					.Campo2 = "mteNomeExtenso"
					' Active, non-candidate collaborators of the chosen company and grouping,
					' limited to liNroFilial when it is above 0. Single quotes in the codes are
					' doubled because they are pasted into the SQL text.
					strSQLPri = "MATRICULA_EXTERNA WHERE mteCodEmpresa='" & Replace(sCodEmp, "'", "''") & "'"
					If liNroFilial > 0 Then
						strSQLPri = strSQLPri & " AND mteNroFilial=" & liNroFilial
					End If
					strSQLPri = strSQLPri & " AND mteCodAgrupMatr='" & Replace(lsCodAgrupMatr, "'", "''") & "'"

					strSQLPri = strSQLPri & " AND mteUltSituacao<>'3'"

					strSQLPri = strSQLPri & " AND mteCandidato=0"

					.Sql = strSQLPri

                    ' When P_InsNumMatr is 1 the first filial argument is 0, the same convention
                    ' the matrícula lookups in PL1_Change and txMatric_KeyPress use.
                    .MatrInicial = oModObj.CR_fGetMatrInicial(sCodEmp, If(P_InsNumMatr = 1, 0, liNroFilial), liNroFilial, lsCodAgrupMatr, 0, False)

					.SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
					.SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"

				Case 1 'Lotacoes
					.Tipo = CRPLst80.crEnumTipoPickList.crPLCodigo
					.Titulo = "Lotações"
					.Campo1 = "lotCodLotacao"
					.Campo2 = "lotDenominacao"
					' Lotações come from the P_EmpLotac company rather than sCodEmp, matching the
					' company oChefias is read with, and only rows with lotHabilitado = 0.
					.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado =0"
					.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
					.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
				Case 2 'PickList de Grau de chefia
					PL1.Tipo = CType(1, CRPLst80.crEnumTipoPickList)
					PL1.Titulo = "Graus de Chefia"
					PL1.Sql = "GRCHEFIA"
			End Select

			.Ativa()
		End With
	End Sub



	''' <summary>
	''' Passes the selected chief and lotação to f77Subordinados through the shared P_chf and shows
	''' it modally. P_chf.ModoBusca, set on node click, is 1 after a person node and 0 after a
	''' lotação node. Prefixing "0" turns an empty filial combo into 0 instead of a conversion
	''' error.
	''' </summary>
	Private Sub cmdSubordinados_Click() Handles cmdSubordinados.Click
		'Subordinados Diretos
		With P_chf
			.CodPessoa = lCodPessoa
			.Matricula = CInt(txMatric.Text)
			.NomePessoa = lblNome.Caption
			.NroFilial = CShort("0" & VB.Trim(cbFilialLot.Text))
			.CodLotacao = lsCodLotac
			.NomeLotacao = lblLotac.Caption
		End With
		f77Subordinados.Show(1, Nothing)
	End Sub


	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

		On Error GoTo Trata_Erro

		' Every case except SAI falls through to Err_Clicado, which restores the mouse pointer;
		' errors go through Trata_Erro to the same exit.
		Select Case button.Key
			Case "SAI"
				Call VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub

			Case "INCLUI"
				'Checa Privilegios
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
					Exit Sub
				Else
					' Mode 0 (root or person node) opens both the person and lotação frames for a
					' new chief. Modes 1 and 2 keep the selected person and filial and only clear
					' the lotação, grau and status so another lotação can be added.
					If liModoInclui = 0 Then
						frMatric.Enabled = True
                        cbFilial.ListIndex = 0
						frLotac.Enabled = True
					Else
						frLotac.Enabled = True
						'Libera a Escolha de outra Filial
                        cbFilialLot.Enabled = True
						cmdPlist(1).Enabled = True

						lfLoading = True
                        lsCodLotac = ""
                        txCodLotacao.Text = ""
                        lblLotac.Caption = ""
						'GrauChefia e StatusChefia
						txGrauChefia.Text = ""
						opStatusChefia(0).Value = False
                        opStatusChefia(1).Value = False
						lfLoading = False
					End If
                    CRTBAR1.CR_SetBarra("2221100")
				End If

			Case "EXCLUI"
				'Checa Privilegios
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 3, 0) Then
					Exit Sub
				Else
					' Deletion needs the user's confirmation. liModoInclui is passed to Exclui, so
					' what is removed depends on the kind of node last clicked. CShort on the
					' filial text raises if the combo is empty, which ends in Trata_Erro.
					If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then
						Exit Sub
					End If
					MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

					With oChefias
						.CodPessoa = lCodPessoa
						.CodEmpresaChefia = HSIS.CodEmpresa
						.NroFilial = CShort(cbFilialLot.Text)
						.CodLotacao = lsCodLotac
						.Exclui(liModoInclui)
						If .Retorno = 0 Then
							Call oAudit.CR_Registra("Cad. Chefias/Exclui/Lot.:" & lsCodLotac)
							CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbBuscar)
						End If
					End With
				End If

			Case "SALVA"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
					Exit Sub
				Else
					' Person, filial and lotação are all required, each rejected with the same
					' message.
					If lCodPessoa <= 0 Then
						Call oErr.CR_Msg(24, 64, "Crítica")
						Exit Sub
					End If

					If VB.Trim(cbFilialLot.Text) = "" Then
						Call oErr.CR_Msg(24, 64, "Crítica")
						Exit Sub
					End If

					If VB.Trim(txCodLotacao.Text) = "" Then
						Call oErr.CR_Msg(24, 64, "Crítica")
						Exit Sub
					End If

					MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                    frLotac.Enabled = False
                    cbFilialLot.Enabled = True
					cmdPlist(1).Enabled = True

					With oChefias
						.CodPessoa = lCodPessoa
						.CodEmpresaChefia = HSIS.CodEmpresa
						.NroFilial = CShort(cbFilialLot.Text)
						.CodLotacao = lsCodLotac
						.GrauChefia = txGrauChefia.Text
						' Status is "T" for the first option, "I" for the second and empty when
						' neither is chosen.
						If opStatusChefia(0).Value Then
							.StatusChefia = "T"
						ElseIf opStatusChefia(1).Value Then
							.StatusChefia = "I"
						Else
							.StatusChefia = ""
						End If
						' BuscaChave decides between an update, Salva(2), and an insert, Salva(1).
						' Any Retorno above 2 is shown as a message code, 0 is audited and
						' refreshes through the search button, and 1 or 2 pass without a message.
						If .BuscaChave Then
							.Salva(2, HSIS.CustomID)
						Else
							.Salva(1, HSIS.CustomID)
						End If
						If .Retorno > 2 Then
							Call oErr.CR_Msg(.Retorno, 16, "Salva")
						ElseIf .Retorno = 0 Then
							Call oAudit.CR_Registra("Cad. Chefias/Inclui/Lot.:" & lsCodLotac)
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbBuscar)
                        End If
                    End With

                End If

			Case "CANCELA"
                ' Cancel clears the edit area and rebuilds the tree, discarding any unsaved input.
                Call sLimpaTela()
                sCarregaChefias()
                CRTBAR1.CR_SetBarra("1222201")

			Case "IMPRIME"
				'Checa Privilegios
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 4, 0) Then
					Exit Sub
				Else
					With P_chf
						' The report receives its filial and lotação through P_chf. It is shown
						' modeless, and DoEvents plus Refresh let it paint while this form stays
						' active.
						.NroFilial = CShort("0" & VB.Trim(cbFilialLot.Text))
						.CodLotacao = lsCodLotac
					End With
					f77CadChefiaImp.Show(0, Nothing)
					VBLibrary.VB6Methods.DoEvents6()
					Me.Refresh()
				End If

		End Select

Err_Clicado:
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

Trata_Erro:
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Operação", 0)
		Resume Err_Clicado
	End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        ' Placement and the per-user privileges are read before anything else, because the toolbar
        ' cases check lsUsrPrivInd.
        Me.Icon = FMDI.Icon
        Me.Top = 45
        Me.Left = 45

		'Guarda o Privilegio Global do Usuario
		lsUsrPrivInd = P_Priv.CadChefias

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1202201")

        With oChefias
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        'Carrega as Empresas
        Call CR_sCarregaEmpresas(cbEmpresa, HSIS.UsrNome, HSIS.UsrNivel, HSIS.CodEmpresa)

		'Verifica se o Parametro esta setado para algum agrupamento de Matricula
        lsCodAgrupMatr = oModObj.CR_fUnicoAgrupMatr()
        ' A single configured grouping disables cbTpPess and is used directly. Otherwise
        ' lsCodAgrupMatr stays empty until a person type is picked.
        If lsCodAgrupMatr <> "" Then
            cbTpPess.ListIndex = -1
            cbTpPess.Enabled = False
        Else
            Call oModObj.CR_sCarregaTpPess(cbTpPess, 4)
        End If

        Call oModObj.CR_sCarregaFiliais(cbFilialLot, 0)

        ' The grau and status frames are shown only for this custom ID, the same ID that makes
        ' TVChefias_NodeClick read them back.
        If HSIS.CustomID = "CST0042" Then
            frGrauChefia.Visible = True
            frStatusChefia.Visible = True
        Else
            frGrauChefia.Visible = False
            frStatusChefia.Visible = False
        End If

        'Carrega Chefias
        lfLoading = True
		' No direct call to sCarregaChefias is made here; the tree is filled when the option
		' change reaches optVisualiza_Click, which does not test lfLoading.
		optVisualiza(0).Value = True
        chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		lfLoading = False

	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

	Private Sub opStatusChefia_Click(ByRef Index As Short)
		' A user change of status marks the record as edited and enables saving. Programmatic
		' changes under lfLoading are ignored.
		If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2221100")
		End If
	End Sub


	Private Sub optVisualiza_Click(ByRef Index As Short)

		' The lotação view forces and locks alphabetical order, although sCarregaChefias then uses
		' its own order 2. It also disables the toolbar actions, since node clicks are ignored in
		' that view. The explicit chkOrdem_Click reloads the tree for the new view.
		If optVisualiza(1).Value Then
			chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked

			chkOrdem.Enabled = False

			lfOptVisualiza = 1
			CRTBAR1.CR_SetBarra("2222200")
		Else
			chkOrdem.Enabled = True
            CRTBAR1.CR_SetBarra("1222201")
			lfOptVisualiza = 0
		End If
        chkOrdem_Click()
	End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Status is False when the picklist is closed without a choice, leaving the fields
        ' unchanged. Indice matches the Index set in cmdPlist_Click.
        If Status = True Then
            Select Case Indice
                Case 0
                    txMatric.Text = CStr(PL1.Retorno1)
                    lblNome.Caption = CStr(PL1.Retorno2)
                    ' The picked matrícula is resolved to the person code. -1 means no match, and
                    ' the name is cleared while the shown matrícula stays.
                    lCodPessoa = oModObj.CR_fGetMatrOuPessoa(sCodEmp, CShort(If(P_InsNumMatr = 1, 0, liNroFilial)), lsCodAgrupMatr, 0, txMatric.Text, 3, 2)

                    If lCodPessoa = -1 Then
                        Call oErr.CR_Msg(45, 16, "Crítica")
                        lblNome.Caption = ""
                        Exit Sub
                    End If
                Case 1
                    lsCodLotac = CStr(PL1.Retorno1)
                    lblLotac.Caption = CStr(PL1.Retorno2)
                    txCodLotacao.Text = lsCodLotac
                Case 2
                    txGrauChefia.Text = CStr(PL1.Retorno1)
            End Select
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

	Private Sub TVChefias_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVChefias.NodeClick

		On Error Resume Next

		Dim Index As Integer

		'Somente se estiver Visualizando por Colaborador
		If lfOptVisualiza = 1 Then
			Exit Sub
		Else
			If Node.Parent Is Nothing Then
				'Limpa Tela
				Call sLimpaTela()
			Else
                frLotac.Enabled = False

				'Libera a Escolha de outra Filial
                cbFilialLot.Enabled = True
                cmdPlist(1).Enabled = True
				'GrauChefia e StatusChefia
                lfLoading = True
				txGrauChefia.Text = ""
                opStatusChefia(0).Value = False
                opStatusChefia(1).Value = False
                lfLoading = False

				cmdSubordinados.Enabled = False
				cmdSubordinados.Caption = "Su&bordinados"

				Select Case VB.Left(Node.Key, 3)
					' The person node text is "matrícula-name". The matrícula is taken before the
					' first hyphen and everything after it is kept as the name, so hyphens inside
					' names survive. Company and filial combos are moved to the person's own.
					Case "PES" 'Pessoa ou Matricula
                        liModoInclui = 0

                        lblStatus.Caption = "CHEFIA"
						txMatric.Text = VB.Left(Node.Text, InStr(Node.Text, "-") - 1)
						lblNome.Caption = Mid(Node.Text, InStr(Node.Text, "-") + 1)
						lCodPessoa = CInt(Node.Tag)
                        sEmpResp = oModObj.CR_fGetEmpresaPessoa(lCodPessoa)
                        iFilResp = oModObj.CR_fGetFilialPessoa(lCodPessoa)
                        Call CR_sSetCbEmpresa(sEmpResp, cbEmpresa)
                        Call CR_sSetCbFilial(iFilResp, cbFilial)

                        lfChefiaSetada = True

                        cbFilialLot.ListIndex = -1
                        txCodLotacao.Text = ""
                        lblLotac.Caption = ""

                        cmdSubordinados.Enabled = True
                        cmdSubordinados.Caption = "Su&bordinados Diretos"

                        P_chf.ModoBusca = 1

                    Case "FIL" 'Filiais
                        ' Mode 1: the person is read from the parent node, and the clicked filial
                        ' is placed in cbFilialLot so a new lotação can be added under it.
                        liModoInclui = 1
                        lblStatus.Caption = "FILIAL"
                        txMatric.Text = VB.Left(Node.Parent.Text, InStr(Node.Parent.Text, "-") - 1)
                        lblNome.Caption = Mid(Node.Parent.Text, InStr(Node.Parent.Text, "-") + 1)
                        lCodPessoa = CInt(Node.Parent.Tag)
                        sEmpResp = oModObj.CR_fGetEmpresaPessoa(lCodPessoa)
                        iFilResp = oModObj.CR_fGetFilialPessoa(lCodPessoa)
                        Call CR_sSetCbEmpresa(sEmpResp, cbEmpresa)
                        Call CR_sSetCbFilial(iFilResp, cbFilial)
                        lfChefiaSetada = True
                        Call CR_sSetCbFilial(CShort(Node.Tag), cbFilialLot)

                        txCodLotacao.Text = ""
                        lblLotac.Caption = ""

					Case "LOT" 'Lotacao
                        liModoInclui = 2

                        lblStatus.Caption = "LOTAÇÃO"
						' Mode 2: Node.Parent is the filial node and its parent is the person
						' node, two levels above the clicked lotação.
						Index = Node.Parent.Index
                        txMatric.Text = VB.Left(TVChefias.Nodes(Index).Parent.Text, InStr(TVChefias.Nodes(Index).Parent.Text, "-") - 1)
                        lblNome.Caption = Mid(TVChefias.Nodes(Index).Parent.Text, InStr(TVChefias.Nodes(Index).Parent.Text, "-") + 1)
                        lCodPessoa = CInt(TVChefias.Nodes(Index).Parent.Tag)
                        sEmpResp = oModObj.CR_fGetEmpresaPessoa(lCodPessoa)
                        iFilResp = oModObj.CR_fGetFilialPessoa(lCodPessoa)
                        Call CR_sSetCbEmpresa(sEmpResp, cbEmpresa)
                        Call CR_sSetCbFilial(iFilResp, cbFilial)
                        Call CR_sSetCbFilial(CShort(Node.Parent.Tag), cbFilialLot)

                        lsCodLotac = CStr(Node.Tag)
                        txCodLotacao.Text = lsCodLotac
                        lblLotac.Caption = Mid(Node.Text, InStr(Node.Text, "-") + 1)

                        cmdSubordinados.Enabled = True

                        P_chf.ModoBusca = 0

                        'Só carrega mais dados se o Cliente for "CST0042"
                        If HSIS.CustomID = "CST0042" Then
                            lfLoading = True
                            frLotac.Enabled = True
                            'Bloqueia a Escolha de outra Filial
                            cbFilialLot.Enabled = False
                            cmdPlist(1).Enabled = False
                            ' Reads the single assignment (TotalSet False) for this person, filial
                            ' and lotação to show grau and status. lfLoading stays raised
                            ' throughout so the filled values do not look like user edits. The
                            ' filial and lotação pickers are locked because the record's key is
                            ' fixed.
                            With oChefias
                                .CodEmpresa = HSIS.CodEmpresa
                                .TotalSet = False
                                .CodPessoa = lCodPessoa
                                .CodEmpresaChefia = HSIS.CodEmpresa
                                .NroFilial = CShort(Val(cbFilialLot.Text))
                                .CodLotacao = lsCodLotac

                                Call .MontaSet(P_EmpLotac, HSIS.CustomID)

                                If .Retorno = 0 Then
                                    txGrauChefia.Text = .GrauChefia
                                    If .StatusChefia = "T" Then
                                        opStatusChefia(0).Value = True
                                    ElseIf .StatusChefia = "I" Then
                                        opStatusChefia(1).Value = True
                                    Else
                                        opStatusChefia(0).Value = False
                                        opStatusChefia(1).Value = False
                                    End If
                                End If
                            End With
                            lfLoading = False
                        End If
                End Select
                CRTBAR1.CR_SetBarra("1212101")
			End If
		End If
	End Sub

	Private Sub txGrauChefia_Change() Handles txGrauChefia.Change
		' Same rule as opStatusChefia_Click: only a user edit of the grau enables saving.
		If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2221100")
        End If
	End Sub

    Private Sub txMatric_KeyPress(ByRef KeyAscii As Short) Handles txMatric.KeyPress

        ' Only Enter triggers the lookup; setting KeyAscii to 0 keeps the key from reaching the
        ' text box.
        If KeyAscii <> 13 Then
            Exit Sub
        End If
        KeyAscii = 0

        'Obtem o Código da Pessoa a partir da Matrícula
        If oLib.CR_fValidaMatricula(txMatric.Text) Then
            ' A valid matrícula is resolved within sCodEmp, the grouping and, unless P_InsNumMatr
            ' is 1, liNroFilial. On success cbFilialLot moves to the person's filial.
            lCodPessoa = oModObj.CR_fGetMatrOuPessoa(sCodEmp, CShort(If(P_InsNumMatr = 1, 0, liNroFilial)), lsCodAgrupMatr, 0, txMatric.Text, 3, 2)
            If lCodPessoa = -1 Then
                Call oErr.CR_Msg(45, 16, "Crítica")
                lblNome.Caption = ""
                Exit Sub
            Else
                Call CR_sSetCbFilial(oModObj.CR_fGetFilialPessoa(lCodPessoa), cbFilialLot)
            End If
        End If

    End Sub
End Class
