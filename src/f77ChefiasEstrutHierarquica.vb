' Keeps the register of which collaborators are chiefs of which lotações in each filial, and can
' rebuild each person's supervisor chain into ESTRUTURA_CHEFIAS. The tree is filled by
' sCarregaChefias, either by chief or by lotação. A node click in the by-chief view loads
' lCodPessoa, lsCodLotac and liModoInclui. The toolbar handler then uses those fields to save or
' delete through the shared oChefias object. Saves, deletes and the subordinates window set
' Modific, and only the Estruturação Hierárquica run clears it; QueryUnload uses it to warn on
' close. lfLoading wraps every programmatic fill of the grau and status fields so that their
' change handlers leave the toolbar alone.
Partial Friend Class f77ChefiasEstrutHierarquica
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' Matrícula grouping code: set in Form_Load when only one grouping exists, otherwise by
	''' cbTpPess_Click; it filters the colaborador picklist and the person lookups.
	''' </summary>
	Private lsCodAgrupMatr As String = ""
	''' <summary>
	''' Filial chosen in cbFilial, 0 for "TODAS"; when it is 0 the colaborador picklist drops its
	''' filial filter.
	''' </summary>
	Private liNroFilial As Short
	''' <summary>
	''' Person code of the chief on screen; SALVA refuses 0 and -1, and -1 is what the matrícula
	''' lookups leave when no person is found.
	''' </summary>
	Private lCodPessoa As Integer
	''' <summary>
	''' True while code sets the grau and status fields, so txGrauChefia_Change and
	''' opStatusChefia_Click do not change the toolbar.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' Lotação code on screen, taken from a LOT node's Tag or from the lotação picklist.
	''' </summary>
	Private lsCodLotac As String = ""
	''' <summary>
	''' Set to 0 for a chief node, 1 for a filial node and 2 for a lotação node; EXCLUI passes it to
	''' oChefias.Exclui.
	''' </summary>
	Private liModoInclui As Short 'Variável que define sob qual tipo de organização a chefia está sendo incluído
	Private lfChefiaSetada As Boolean
	Private lfOptVisualiza As Short 'Variável para set Option de Visualização do objeto TreeView (0=Por Matricula, 1= Por LOtacao)
	''' <summary>
	''' One instance is shared by the tree load, the per-lotação reload in TVChefias_NodeClick,
	''' SALVA and EXCLUI, so each caller sets every property it needs, TotalSet included.
	''' </summary>
	Private oChefias As New oLotChefias
	''' <summary>
	''' Privilege indicator read in Form_Load and checked before each include, delete, print and
	''' structuring action.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	''' <summary>
	''' Company code and name split out of the cbEmpresa text by cbEmpresa_Click.
	''' </summary>
	Private sCodEmp As String = ""
	Private sNomEmp As String = ""
	''' <summary>
	''' Company and filial of the clicked chief, looked up to position cbEmpresa and cbFilial.
	''' </summary>
	Private sEmpResp As String = ""
	Private iFilResp As Short
	''' <summary>
	''' Only given its connection in Form_Load; fAjustaEstruChefia works on its own local instance
	''' instead.
	''' </summary>
	Private oEstrChefia As New o77EstrutChefias
	''' <summary>
	''' Becomes True after SALVA, EXCLUI or the subordinates window; cleared on load and after a
	''' completed structuring run.
	''' </summary>
	Private Modific As Boolean
	''' <summary>
	''' Whether ESTRUTURA_CHEFIAS exists; when it does not, the structuring frame is hidden and no
	''' warning is shown on close.
	''' </summary>
	Private bExisteEstrChefia As Boolean

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
		' Wired here because cmdEstrutHierarq_Click has no Handles clause.
		AddHandler cmdEstrutHierarq.Click, AddressOf cmdEstrutHierarq_Click
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		optVisualiza = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optVisualiza_001, optVisualiza_000})
		opStatusChefia = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opStatusChefia_000, opStatusChefia_001})
		cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_002, cmdPlist_001, cmdPlist_000})
		MyBase.ObjectIsInitializing = False
	End Sub

#Region "Procedimentos para poder usar oClone.AjustaEstruChefia"
	''' <summary>
	''' Walks up the supervisor links from pCodPessoa and saves two 240-character strings, each made
	''' of 20 slots of 12 digits. Example: person 15 whose supervisor is 8, whose supervisor is 3,
	''' whose supervisor is 0. EstrutEspecifica becomes 15, 8, 3 zero-padded, followed by 17 empty
	''' slots. EstrutNavegacao becomes 3, 8, 15 followed by the same padding. NivelChefia is 3.
	''' </summary>
	Public Function fAjustaEstruChefia(ByVal pCodPessoa As Integer) As Boolean
		Dim lRegressiv As Short
		Dim li As Integer
		Dim lNivelChefia As Short
		Dim lEstrutHier As String = ""
		Dim lEstrutNav As String = ""
		Dim aChefias() As Integer
		Dim lSuperv As Integer
		' This local shadows the field and is fully set up here, so the function does not depend
		' on the form's connection setup.
		Dim oEstrChefia As New o77EstrutChefias

		On Error GoTo TrataErro
		oEstrChefia.BDConexao = HSIS.BDConexao
		oEstrChefia.BDClasse = HSIS.BDClasse
		oEstrChefia.CodEmpresa = HSIS.CodEmpresa
		oEstrChefia.EstrutBase = pCodPessoa
		' The stored structure is deleted first, with EstrutBase set to the person, and the
		' rebuilt row is saved at the end.
		oEstrChefia.Exclui()
		li = pCodPessoa
		lNivelChefia = 1
		lEstrutHier = VBLibrary.VB6Methods.Format6(li, "000000000000", 0, 0)
		lEstrutNav = ""
		' The array is used from index 1, so UBound always equals the number of levels, the person
		' himself included.
		ReDim aChefias(1)
		aChefias(1) = li
		Do
			lSuperv = oEstrChefia.BuscaSupervisor(li)
			' At the twentieth level the walk is forced to stop, because the strings have room for
			' only 20 slots. This also ends a chain whose supervisor links loop back. The person's
			' row is still saved after the message.
			If lNivelChefia = 20 Then
				lSuperv = 0
				VBLibrary.VB6Methods.MsgBox6("Níveis de hierarquia passou de 20! Revise a estrutura.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Seleção")
			End If
			If lSuperv = 0 Then Exit Do
			lEstrutHier = lEstrutHier & VBLibrary.VB6Methods.Format6(lSuperv, "000000000000", 0, 0)
			lNivelChefia = lNivelChefia + 1
			ReDim Preserve aChefias(lNivelChefia)
			aChefias(lNivelChefia) = lSuperv
			li = lSuperv
		Loop
		' Pads to 20 slots; with 3 levels this adds (20 - 3) * 12 = 204 zeros.
		lEstrutHier = lEstrutHier & VBLibrary.VB6Methods.String6((20 - lNivelChefia) * 12, "0")
		oEstrChefia.EstrutEspecifica = lEstrutHier
		' Reversed order: the topmost supervisor comes first and the person last.
		For lRegressiv = VBLibrary.VB6ArrayMethods.UBound6(aChefias, 1) To 1 Step -1
			lEstrutNav = lEstrutNav & VBLibrary.VB6Methods.Format6(aChefias(lRegressiv), "000000000000", 0, 0)
		Next lRegressiv
		lEstrutNav = lEstrutNav & VBLibrary.VB6Methods.String6((20 - VBLibrary.VB6ArrayMethods.UBound6(aChefias, 1)) * 12, "0")
		oEstrChefia.EstrutNavegacao = lEstrutNav
		oEstrChefia.CodPessoa = pCodPessoa
		' A person without a supervisor gets level 1.
		oEstrChefia.NivelChefia = CShort(VBLibrary.VB6ArrayMethods.UBound6(aChefias, 1))
		oEstrChefia.CodEmpresa = HSIS.CodEmpresa
		oEstrChefia.NroFilial = 1
		oEstrChefia.CodEmpLotac = P_EmpLotac
		oEstrChefia.CodLotacao = "1"
		oEstrChefia.Salva()
		fAjustaEstruChefia = True

TrataSaida:
		Exit Function
TrataErro:
		' Any error returns False, and cmdEstrutHierarq_Click then stops the whole run.
		oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "AjustaEstruturaChefia")
		fAjustaEstruChefia = False
		Resume TrataSaida
	End Function

#End Region

	''' <summary>
	''' Resets the entry area to the state before any node was chosen. The second toolbar call
	''' overrides the first in the by-chief view. liModoInclui returns to 0, so the next INCLUI
	''' opens the matrícula frame.
	''' </summary>
	Private Sub sLimpaTela()
		frMatric.Enabled = False
		frLotac.Enabled = False
		CRTBAR1.CR_SetBarra("2222200")
		cmdSubordinados.Enabled = False
		If lfOptVisualiza = 0 Then CRTBAR1.CR_SetBarra("1222201")
		txMatric.Text = ""
		txCodLotacao.Text = ""
		cbFilialLot.ListIndex = -1
		cbFilial.ListIndex = -1
		lblNome.Caption = ""
		lblLotac.Caption = ""
		liModoInclui = 0
		lfChefiaSetada = False
		cbFilialLot.Enabled = True
		cmdPlist(1).Enabled = True
		' The status options are cleared under lfLoading so that their click handler does not
		' change the toolbar.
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

		On Error GoTo TrataErro

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		With TVChefias
			.Nodes.Clear()
			.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
			.ImageList = MDICadastros.ImageList1
			' Every top-level node hangs from "Root"; TVChefias_NodeClick treats a node without a
			' parent as this root and clears the screen.
			No = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Chefias", 0, 0)
			No.Image = 6
			No.Expanded = True
		End With

		With oChefias
			.CodEmpresa = HSIS.CodEmpresa
			.TotalSet = True
			' The by-lotação view always uses OrdemSet 2, whatever chkOrdem says.
			If lfOptVisualiza = 1 Then
				.OrdemSet = 2
			ElseIf chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				.OrdemSet = 1
			Else
				.OrdemSet = 0
			End If
			.MontaSet(P_EmpLotac, HSIS.CustomID)
			' One row per chief and lotação is read until Retorno turns nonzero; LeProximo
			' advances the set.
			Do While .Retorno = 0
				If lfOptVisualiza = 0 Then
					' Keys join person, filial and lotação. Person 42, filial 3 and lotação A10
					' give PES42, FIL42_3 and LOT42_3_A10. The fAchaNo checks add each chief and
					' filial node once, however many rows repeat them.
					sChavePes = "PES" & .CodPessoa
					sChaveFil = "FIL" & .CodPessoa & "_" & .NroFilial
					sChaveLot = "LOT" & .CodPessoa & "_" & .NroFilial & "_" & .CodLotacao
					If fAchaNo(sChavePes) Is Nothing Then
						No = TVChefias.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChavePes, .Matricula & "-" & .NomePessoa, 0, 0)
						No.Tag = .CodPessoa
						No.Image = If(Trim(.UltSituacao) <> "3", 7, 15)
					End If
					If fAchaNo(sChaveFil) Is Nothing Then
						No = TVChefias.Nodes.Add(sChavePes, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sChaveFil, "Filial " & VBLibrary.VB6Methods.Format6(.NroFilial, "0000", 0, 0), 0, 0)
						No.Tag = .NroFilial
					End If
					' Added without a lookup, so each row's person, filial and lotação must be
					' distinct; a repeated key raises an error that ends the load through
					' TrataErro.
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
					' The person key is suffixed with the lotação key so that one person can
					' appear under several lotações.
					No = TVChefias.Nodes.Add(sChaveLot, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "PES" & .CodPessoa & "_" & sChaveLot, .Matricula & "-" & .NomePessoa, 0, 0)
					No.Tag = .CodPessoa
					No.Image = If(Trim(.UltSituacao) <> "3", 7, 15)
				End If
				.LeProximo(HSIS.CustomID, P_EmpLotac)
			Loop
		End With

TrataSaida:
		' Reached both after a normal load and after an error, so the cursor is always restored.
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carga das Chefias")
		Resume TrataSaida
	End Sub

	''' <summary>The tree's node with key pChave; Nothing when there is none.</summary>
	Private Function fAchaNo(ByVal pChave As String) As VBLibrary.VB6Node
		' Indexing Nodes with an absent key raises an error; resuming past it leaves the Nothing
		' set just before.
		On Error Resume Next
		fAchaNo = Nothing
		fAchaNo = TVChefias.Nodes(pChave)
	End Function

	''' <summary>
	''' Estruturação Hierárquica: rebuilds the structure row of each collaborator of the company (of
	''' every company when "Estrutura Toda Base" is checked) from the supervisors in PESSOA_FUNC. The
	''' form may then be closed without the warning.
	''' </summary>
	Private Sub cmdEstrutHierarq_Click()
		Dim oCmd As New ADODB.Command
		Dim rst As ADODB.Recordset

		On Error GoTo TrataErro

		' Requires the alteration privilege, not the include privilege.
		If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crAlteracao, 0) Then
			Exit Sub
		End If

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		oCmd.ActiveConnection = HSIS.BDConexao
		' DISTINCT is needed because a person may have several MATRICULA_EXTERNA rows; candidates
		' are left out.
		oCmd.CommandText = "SELECT DISTINCT pfuCodPessoa FROM PESSOA_FUNC INNER JOIN MATRICULA_EXTERNA ON mteCodPessoa = pfuCodPessoa WHERE mteCandidato = 0"
		' Unless the whole base is chosen, only the current company is processed, passed as a
		' parameter.
		If chkEstrutBase.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
			oCmd.CommandText = oCmd.CommandText & " AND mteCodEmpresa = ?"
			oCmd.Parameters.Append(oCmd.CreateParameter("e", ADODB.DataTypeEnum.adVarChar, , , HSIS.CodEmpresa))
		End If
		oCmd.CommandText = oCmd.CommandText & " ORDER BY pfuCodPessoa"
		rst = oCmd.Execute()

		Do Until rst.EOF
			' Persons are rebuilt in code order. On the first failure the run stops, with no audit
			' entry, no completion message, and Modific left as it was.
			If Not fAjustaEstruChefia(CInt(rst.Fields("pfuCodPessoa").Value)) Then GoTo TrataSaida
			rst.MoveNext()
		Loop
		rst.Close()

		oAudit.CR_Registra("Cad. Chefias/Estruturação Hierárquica")
		' Clearing Modific is what lets the form close without the QueryUnload warning.
		Modific = False
		VBLibrary.VB6Methods.MsgBox6("Estruturação Hierárquica concluída!", MsgBoxStyle.Information, "Aviso")

TrataSaida:
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Estruturação Hierárquica", 0)
		Resume TrataSaida
	End Sub

	Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
		Dim lPos As Short
		Dim sInfoEmp As String

		' Expects "code - name" with one space on each side of the hyphen. "01 - Matriz" gives
		' lPos 4, code "01" and name "Matriz". Without a hyphen both are cleared.
		sInfoEmp = cbEmpresa.Text
		lPos = InStr(sInfoEmp, "-")
		If lPos = 0 Then
			sCodEmp = ""
			sNomEmp = ""
		Else
			sCodEmp = Microsoft.VisualBasic.Left(sInfoEmp, lPos - 2)
			sNomEmp = Mid(sInfoEmp, lPos + 2)
		End If
		oModObj.CR_CodEmpresa = sCodEmp
		' The filial list is reloaded, but liNroFilial keeps its old value until a filial is
		' clicked.
		cbFilial.Clear()
		If P_InsNumMatr = 1 Then
			oModObj.CR_sCarregaFiliais(cbFilial, 0)
		Else
			oModObj.CR_sCarregaFiliais(cbFilial, 0)
		End If
	End Sub

	Private Sub cbFilial_Click() Handles cbFilial.Click

		' "TODAS" maps to 0. Otherwise Val reads the leading digits, so "0003 - Centro" gives 3.
		If cbFilial.Text = "TODAS" Then
			liNroFilial = 0
		Else
			liNroFilial = CShort(Val(cbFilial.Text))
		End If

	End Sub

	Private Sub cbTpPess_Click() Handles cbTpPess.Click
		Dim lsCodTipoPessoa As String = ""

		On Error Resume Next
		' The person-type code is the text before the first hyphen. With no hyphen, Left gets -1
		' and raises an error; On Error Resume Next passes over it and the code stays "".
		lsCodTipoPessoa = Microsoft.VisualBasic.Left(cbTpPess.Text, InStr(cbTpPess.Text, "-") - 1)
		If oFAD.CR_fGetAgrupMatricula(lsCodTipoPessoa, lsCodAgrupMatr) Then

		End If
	End Sub

	Private Sub chkOrdem_Click() Handles chkOrdem.Click
		If chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
			chkOrdem.Caption = "Ordem de Matrículas"
		Else
			chkOrdem.Caption = "Ordem Alfabética"
		End If

		'Método que carrega as chefias
		sCarregaChefias()

	End Sub

	''' <summary>
	''' Opens the picklist for Index 0 (colaborador), 1 (lotação) or 2 (grau de chefia). PL1_Change
	''' receives the choice with the same index.
	''' </summary>
	Private Sub cmdPlist_Click(ByRef Index As Short)

		''' Inicializações
		Dim sCriterio As String = ""
		Dim lPL As CRPLst80.PL

		lPL = PL1
		lPL.DBClasse = HSIS.BDClasse
		lPL.DBConexao = HSIS.BDConexao
		lPL.Indice = Index

		'''
		Select Case Index
			Case 0

				''' Cliente (Colaborador)
				lPL.Tipo = CRPLst80.crEnumTipoPickList.crMATRICULA
				lPL.Titulo = "Colaboradores"
				lPL.Campo1 = "mteNroMatrExterno"
				lPL.Campo2 = "mteNomeExtenso"
				' The criterion starts with the table name. Quotes in the codes are doubled. It
				' keeps the selected company, the filial when one is chosen and the grouping, and
				' excludes situation '3' and candidates.
				sCriterio = "MATRICULA_EXTERNA WHERE mteCodEmpresa='" & Replace(sCodEmp, "'", "''") & "'"
				If liNroFilial > 0 Then sCriterio = sCriterio & " AND mteNroFilial=" & liNroFilial
				sCriterio = sCriterio & " AND mteCodAgrupMatr='" & Replace(lsCodAgrupMatr, "'", "''") & "'"
				sCriterio = sCriterio & " AND mteUltSituacao<>'3'"
				sCriterio = sCriterio & " AND mteCandidato=0"
				lPL.Sql = sCriterio
				lPL.MatrInicial = oModObj.CR_fGetMatrInicial(sCodEmp, If(P_InsNumMatr <> 1, liNroFilial, 0), liNroFilial, lsCodAgrupMatr, 0, False)
				lPL.SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
				lPL.SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
			Case 1

				''' Lotação
				lPL.Tipo = CRPLst80.crEnumTipoPickList.crLOTACAO
				lPL.Titulo = "Lotações"
				lPL.Campo1 = "lotCodLotacao"
				lPL.Campo2 = "lotDenominacao"
				' Lotações come from the P_EmpLotac company, not from the company chosen in
				' cbEmpresa.
				lPL.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado =0"
				lPL.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
				lPL.SqlOrdCod = "ORDER BY lotCodLotacao ASC"

			Case 2

				''' GrauChefia
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crGRAU_CHEFIA
				PL1.Titulo = "Graus de Chefia"
				PL1.Sql = "GRCHEFIA"
		End Select

		''' Ativa
		lPL.Ativa()
		lPL = Nothing
	End Sub

	Private Sub cmdSubordinados_Click() Handles cmdSubordinados.Click
		' Hands the current chief to the subordinates window through P_CAD.P_chf. ModoBusca was
		' already set by the node click: 1 for a chief node and 0 for a lotação node.
		With P_CAD.P_chf
			.CodPessoa = lCodPessoa
			' CInt needs a numeric matrícula; the button is enabled only after a chief or lotação
			' node fills it.
			.Matricula = CInt(txMatric.Text)
			.NomePessoa = lblNome.Caption
			' The leading 0 turns an empty filial combo into "0" instead of "".
			.NroFilial = 0 & Trim(cbFilialLot.Text)
			.CodLotacao = lsCodLotac
			.NomeLotacao = lblLotac.Caption
		End With
		f77Subordinados.Show(1, Nothing)
		' Set whether or not anything changed in the subordinates window.
		Modific = True
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

		On Error GoTo TrataErro

		Select Case button.Key

			Case "SAI"  ''''''sai''''''
				VBLibrary.VB6Methods.Unload6(Me)

				Exit Sub

			Case "INCLUI"  ''''''INCLUI'''''''

				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crINCLUI, 0) Then

					Exit Sub
				End If
				' With no node chosen, both frames open for a new chief. Otherwise the chosen
				' chief and filial are kept, and only the lotação, grau and status are cleared for
				' a new lotação.
				If liModoInclui = 0 Then

					frMatric.Enabled = True
					cbFilial.ListIndex = 0
					frLotac.Enabled = True

				Else

					frLotac.Enabled = True
					cbFilialLot.Enabled = True
					cmdPlist(1).Enabled = True
					lfLoading = True
					lsCodLotac = ""
					txCodLotacao.Text = ""
					lblLotac.Caption = ""
					txGrauChefia.Text = ""
					opStatusChefia(0).Value = False
					opStatusChefia(1).Value = False
					lfLoading = False

				End If
				CRTBAR1.CR_SetBarra("2221100")

			Case "EXCLUI"  '''''EXCLUI'''''''

				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEXCLUI, 0) Then

					Exit Sub
				End If
				' Deletes only after a Yes answer.
				If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
					Exit Sub
				End If

				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

				With oChefias
					.CodPessoa = lCodPessoa
					.CodEmpresaChefia = HSIS.CodEmpresa
					.NroFilial = cbFilialLot.Text
					.CodLotacao = lsCodLotac
					' The level of the last clicked node decides what Exclui receives.
					.Exclui(liModoInclui)
					If .Retorno = 0 Then

						oAudit.CR_Registra("Cad. Chefias/Exclui/Lot.:" & lsCodLotac)
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbLIMPA)

					End If
				End With
				' Set even when Exclui returned an error.
				Modific = True

			Case "SALVA"  '''''SALVA'''''

				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crINCLUI, 0) Then

					Exit Sub
				End If
				' Each of the three missing inputs shows the same message and stops the save.
				If lCodPessoa = 0 Or lCodPessoa = -1 Then
					oErr.CR_Msg(24, 64, "Crítica")
					Exit Sub
				End If
				If Trim(cbFilialLot.Text) = "" Then
					oErr.CR_Msg(24, 64, "Crítica")
					Exit Sub
				End If
				If Trim(txCodLotacao.Text) = "" Then
					oErr.CR_Msg(24, 64, "Crítica")
					Exit Sub
				End If

				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

				frLotac.Enabled = False
				cbFilialLot.Enabled = True
				cmdPlist(1).Enabled = True
				With oChefias
					.CodPessoa = lCodPessoa
					.CodEmpresaChefia = HSIS.CodEmpresa
					.NroFilial = cbFilialLot.Text
					.CodLotacao = lsCodLotac
					.GrauChefia = txGrauChefia.Text
					If opStatusChefia(0).Value Then
						.StatusChefia = "T"
					ElseIf opStatusChefia(1).Value Then
						.StatusChefia = "I"
					Else
						' Empty when neither option is chosen, as happens when the status frame is
						' hidden.
						.StatusChefia = ""
					End If
					' Saves in mode 2 when the key already exists and in mode 1 otherwise.
					If .BuscaChave Then
						.Salva(2, HSIS.CustomID)
					Else
						.Salva(1, HSIS.CustomID)
					End If
					' Only codes above 2 are reported; 1 and 2 leave the screen as it is, without
					' audit.
					If .Retorno > 2 Then
						oErr.CR_Msg(.Retorno, 16, "Salva")
					ElseIf .Retorno = 0 Then
						oAudit.CR_Registra("Cad. Chefias/Inclui/Lot.:" & lsCodLotac)
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbLIMPA)
					End If
				End With
				Modific = True

			Case "CANCELA"  '''''CANCELA'''''

				Call sLimpaTela()
				' Cancel clears the entry and rebuilds the tree from the database.
				Call sCarregaChefias()
				CRTBAR1.CR_SetBarra("1222201")

			Case "IMPRIME"  '''''IMPRIME'''''

				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIMPRIME, 0) Then

					Exit Sub
				End If

				With P_CAD.P_chf
					.NroFilial = 0 & Trim(cbFilialLot.Text)
					.CodLotacao = lsCodLotac
				End With
				' The report form opens non-modally; DoEvents lets it appear before this form
				' repaints.
				f77CadChefiaImp.Show(0, Nothing)
				VBLibrary.VB6Methods.DoEvents6()
				Me.Refresh()

		End Select

' Every branch that set the hourglass comes through here, errors included.
TrataSaida:
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

		Exit Sub

TrataErro:

		oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Operação", 0)
		Resume TrataSaida

	End Sub

	Private Sub Form_Load() Handles MyBase.Load

		''' Setando propriedades
		setaHelpContextID(Me)

		Me.Icon = FMDI.Icon
		Me.Top = 45
		Me.Left = 45

		'''
		lsUsrPrivInd = P_CAD.P_Priv.CadChefias

		'''
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1202201")

		'''
		With oChefias
			' Connections are given before anything can load the tree or save.
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		With oEstrChefia
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		' Structuring of the whole base is offered only when CR_Restricao is 0.
		If oSegMgr.CR_Restricao = 0 Then
			chkEstrutBase.Enabled = True
		Else
			chkEstrutBase.Enabled = False
		End If
		bExisteEstrChefia = oModObj.CR_f77ExisteColunaTabela("ESTRUTURA_CHEFIAS", "*")
		If bExisteEstrChefia = False Then
			frEstrHierarquica.Visible = False
		End If
		'''Filial e Empresa'''
		CR_sCarregaEmpresas(cbEmpresa, HSIS.UsrNome, HSIS.UsrNivel, HSIS.CodEmpresa)

		' When a single grouping exists, it is used directly and the person-type combo is
		' disabled.
		lsCodAgrupMatr = oModObj.CR_fUnicoAgrupMatr()
		If lsCodAgrupMatr <> "" Then
			cbTpPess.ListIndex = -1
			cbTpPess.Enabled = False
		Else
			oModObj.CR_sCarregaTpPess(cbTpPess, 2)
		End If

		'''
		oModObj.CR_sCarregaFiliais(cbFilialLot, 0)

		'''
		If HSIS.CustomID = "CST0042" Then
			frGrauChefia.Visible = True
			frStatusChefia.Visible = True
		Else
			frGrauChefia.Visible = False
			frStatusChefia.Visible = False
		End If

		'''
		lfLoading = True
		optVisualiza(0).Value = True
		chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Modific = False
		'''
		lfLoading = False

	End Sub

	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' The warning comes only when the structure table exists and something changed since load
		' or the last structuring run; Yes cancels the close.
		If bExisteEstrChefia Then
			If Modific Then
				If VBLibrary.VB6Methods.MsgBox6("É recomendado que seja cancelada a saída e executada a Estruturação Hierárquica." & Chr(13) & "Cancela a saida?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
					Cancel = True
				End If
			End If
		End If
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next

		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

	End Sub

	Private Sub opStatusChefia_Click(ByRef Index As Short)

		'''
		If Not lfLoading Then CRTBAR1.CR_SetBarra("2221100")

	End Sub

	Private Sub optVisualiza_Click(ByRef Index As Short)

		'''
		If optVisualiza(1).Value = True Then
			chkOrdem.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
			chkOrdem.Enabled = False
			lfOptVisualiza = 1
			CRTBAR1.CR_SetBarra("2222200")
		Else
			chkOrdem.Enabled = True
			CRTBAR1.CR_SetBarra("1222201")
			lfOptVisualiza = 0
		End If

		'''
		chkOrdem_Click()
	End Sub

	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

		''' Tratamento para os Picklists
		If Status Then
			'''
			Select Case Indice
				Case 0
					txMatric.Text = PL1.Retorno1
					lblNome.Caption = PL1.Retorno2
					' The picklist returns a matrícula; the person code is resolved from it with
					' the same arguments as txMatric_KeyPress.
					lCodPessoa = oModObj.CR_fGetMatrOuPessoa(sCodEmp, If(P_InsNumMatr <> 1, liNroFilial, 0), lsCodAgrupMatr, 0, txMatric.Text, crEnumMatr_Pessoa.crPESSOA, 2)
					If lCodPessoa = -1 Then
						oErr.CR_Msg(45, 16, "Crítica")
						lblNome.Caption = ""
						Exit Sub
					End If

				Case 1
					lsCodLotac = PL1.Retorno1
					lblLotac.Caption = PL1.Retorno2
					txCodLotacao.Text = lsCodLotac
				Case 2
					txGrauChefia.Text = PL1.Retorno1
			End Select
		End If
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

	End Sub

	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

		oErr.CR_TrataErros(CodErro, Descricao, crEnumMsgs.crMSG_ERRO, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


	End Sub

	Private Sub TVChefias_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVChefias.NodeClick
		'''

		On Error Resume Next


		'»»» Se a opção selecionada for visualização por Lotação
		If lfOptVisualiza = 1 Then Exit Sub

		'''
		If Node.Parent Is Nothing Then
			Call sLimpaTela()
		Else

			'''
			frLotac.Enabled = False
			cbFilialLot.Enabled = True
			cmdPlist(1).Enabled = True
			lfLoading = True
			txGrauChefia.Text = ""
			opStatusChefia(0).Value = False
			opStatusChefia(1).Value = False
			lfLoading = False
			cmdSubordinados.Enabled = False
			cmdSubordinados.Caption = "Su&bordinados"
			' The key prefix gives the node level. Chief text "123-João" splits at the first
			' hyphen into matrícula "123" and name "João".
			Select Case Microsoft.VisualBasic.Left(Node.Key, 3)
				Case "PES"
					liModoInclui = 0
					lblStatus.Caption = "CHEFIA"
					txMatric.Text = Microsoft.VisualBasic.Left(Node.Text, InStr(Node.Text, "-") - 1)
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
					P_CAD.P_chf.ModoBusca = 1
				Case "FIL"
					liModoInclui = 1
					lblStatus.Caption = "FILIAL"
					txMatric.Text = Microsoft.VisualBasic.Left(Node.Parent.Text, InStr(Node.Parent.Text, "-") - 1)
					lblNome.Caption = Mid(Node.Parent.Text, InStr(Node.Parent.Text, "-") + 1)
					lCodPessoa = CInt(Node.Parent.Tag)
					sEmpResp = oModObj.CR_fGetEmpresaPessoa(lCodPessoa)
					iFilResp = oModObj.CR_fGetFilialPessoa(lCodPessoa)
					Call CR_sSetCbEmpresa(sEmpResp, cbEmpresa)
					Call CR_sSetCbFilial(iFilResp, cbFilial)

					lfChefiaSetada = True
					' A filial node's Tag is its filial number, and it selects that filial in
					' cbFilialLot.
					Call CR_sSetCbFilial(Node.Tag, cbFilialLot)

					txCodLotacao.Text = ""
					lblLotac.Caption = ""

				Case "LOT"
					liModoInclui = 2
					lblStatus.Caption = "LOTAÇÃO"
					' The parent is the filial node, and its parent is the chief node, which holds
					' the person code and the name.
					Dim lConta As Integer = Node.Parent.Index
					txMatric.Text = Microsoft.VisualBasic.Left(TVChefias.Nodes(lConta).Parent.Text, InStr(TVChefias.Nodes(lConta).Parent.Text, "-") - 1)
					lblNome.Caption = Mid(TVChefias.Nodes(lConta).Parent.Text, InStr(TVChefias.Nodes(lConta).Parent.Text, "-") + 1)
					lCodPessoa = CInt(TVChefias.Nodes(lConta).Parent.Tag)

					sEmpResp = oModObj.CR_fGetEmpresaPessoa(lCodPessoa)
					iFilResp = oModObj.CR_fGetFilialPessoa(lCodPessoa)
					Call CR_sSetCbEmpresa(sEmpResp, cbEmpresa)
					Call CR_sSetCbFilial(iFilResp, cbFilial)
					Call CR_sSetCbFilial(Node.Parent.Tag, cbFilialLot)
					lsCodLotac = Node.Tag
					txCodLotacao.Text = lsCodLotac
					lblLotac.Caption = Mid(Node.Text, InStr(Node.Text, "-") + 1)
					cmdSubordinados.Enabled = True
					P_CAD.P_chf.ModoBusca = 0


					' The stored grau and status of this chief and lotação are read with TotalSet
					' off. The lotação frame opens, but the filial and the lotação picklist stay
					' locked, so only grau and status can be edited.
					If HSIS.CustomID = "CST0042" Then
						lfLoading = True
						frLotac.Enabled = True
						cbFilialLot.Enabled = False
						cmdPlist(1).Enabled = False


						With oChefias
							.CodEmpresa = HSIS.CodEmpresa
							.TotalSet = False
							.CodPessoa = lCodPessoa
							.CodEmpresaChefia = HSIS.CodEmpresa
							.NroFilial = Val(cbFilialLot.Text)
							.CodLotacao = lsCodLotac
							.MontaSet(P_EmpLotac, HSIS.CustomID)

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

			' The same toolbar state applies to chief, filial and lotação nodes.
			CRTBAR1.CR_SetBarra("1212101")

		End If
	End Sub

	Private Sub txGrauChefia_Change() Handles txGrauChefia.Change
		'''
		If Not lfLoading Then CRTBAR1.CR_SetBarra("2221100")
	End Sub

	''' <summary>
	''' Enter validates the typed matrícula, resolves the person code and selects that person's
	''' filial in cbFilialLot; the name label is not filled here.
	''' </summary>
	Private Sub txMatric_KeyPress(ByRef KeyAscii As Short) Handles txMatric.KeyPress
		If KeyAscii = 13 Then
			If oLib.CR_fValidaMatricula(txMatric.Text) Then


				lCodPessoa = oModObj.CR_fGetMatrOuPessoa(sCodEmp, If(P_InsNumMatr <> 1, liNroFilial, 0), lsCodAgrupMatr, 0, txMatric.Text, crEnumMatr_Pessoa.crPESSOA, 2)
				If lCodPessoa = -1 Then
					oErr.CR_Msg(45, 16, "Crítica")
					lblNome.Caption = ""
					Exit Sub
				End If

				Call CR_sSetCbFilial(oModObj.CR_fGetFilialPessoa(lCodPessoa), cbFilialLot)

			End If
		End If
	End Sub
End Class
