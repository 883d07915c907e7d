''' <summary>
''' Shows a hierarchy of chefias as a tree and fills detail fields for the person picked in it.
''' Form_Load sets the tab state, the privilege key and the database connection on oCadChf. Exibe
''' then builds the tree through sCarregaChefias, which loads every record with Carrega(0). A node
''' click stores the person's code in lCodPessoa, and sCarregaObjeto reloads oCadChf for that person
''' alone, so the shared object holds whatever the latest Carrega call produced. cmdGera regenerates
''' the tree data and rebuilds the view, and every error is routed to sExibeMsg.
''' </summary>
Friend Class f77CadChefiaWeb
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' Shared data object: Carrega replaces its contents, and the tree build and the detail view
	''' both read from it.
	''' </summary>
	Dim oCadChf As New o77CadChefia
	''' <summary>
	''' Serves as the loop variable while the tree is built, and holds the record shown in the
	''' detail fields.
	''' </summary>
	Dim oChf As New o77Pessoa
    Private sUsrPrivInd As String = ""

    Private fLoading As Boolean
    Private fInclusao As Boolean
    Private fModoExibe As Boolean
    Private fErroCarga As Boolean
    ''' <summary>
    ''' Set from a tree node's Tag and read by sCarregaObjeto.
    ''' </summary>
    Private lCodPessoa As Integer
    Private lCodChefe As Integer
    Private lMatricula As Integer
    Private sNomeChefe As String = ""
    Private sCodEmpresa As String = ""
    Private sRzSocial As String = ""
    ''' <summary>
    ''' Privilege key set in Form_Load and checked before editing is allowed.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    Public Event Selecao(ByVal oPessoa As o77Pessoa)

	'************************************************************
	'Ponto de entrada da classe
	'************************************************************
	Public Sub Exibe(ByVal ModoSelecao As Boolean)

		fModoExibe = ModoSelecao
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		
		' CANCELA passes the same string, which returns the toolbar to this setting.
		Call CRTBAR1.CR_SetBarra("020020")
		
		' The tree is built before Show, so the form first appears already populated.
		Call sCarregaChefias()
		
		MyBase.Show()
	End Sub

	Private Sub cmdGera_Click() Handles cmdGera.Click
		
		On Error GoTo SelErro
		
		' DefaultButton2 makes No the default, so pressing Enter does not start a regeneration.
		If VBLibrary.VB6Methods.MsgBox6("Tem certeza de que deseja regerar a Arvore de Chefias", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirma" & ChrW(231) & ChrW(227) & "o") = MsgBoxResult.Yes Then
			MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
			Call oCadChf.GeraArvoreInicial()
			Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr_ConOK)
			
			' Rebuilds the tree so it reflects the freshly generated data.
			Call sCarregaChefias()
			
		End If
		
SelSai: 
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
SelErro: 
		
		Call sExibeMsg(Err, "Gera" & ChrW(231) & ChrW(227) & "o/Reger" & ChrW(231) & ChrW(227) & "o")
		Resume SelSai
		Resume
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo SelErro
		
		' Keys other than these three only fall through to the cursor reset at SelSai.
		Select Case button.Key
			
			Case "SAI"
				Call VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "EDITA" 
				' When the privilege check fails, the handler leaves quietly and the tabs stay
				' unchanged.
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEditar, 0) Then Exit Sub
				fInclusao = False
				SSTab1.Tab = 1
				SSTab1.TabCaption(1) = "Edição"
				SSTab1.TabEnabled(1) = True
				Call CRTBAR1.CR_SetBarra("010010")
				
			Case "CANCELA" 
				Call CRTBAR1.CR_SetBarra("020020")
				SSTab1.Tab = 0
				SSTab1.TabCaption(1) = "..."
				SSTab1.TabEnabled(1) = False
				' Lets the UI repaint after the tab switch back.
				Call VBLibrary.VB6Methods.DoEvents6()
				
		End Select
		
SelSai: 
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
SelErro: 
		
		Call sExibeMsg(Err, "Opera" & ChrW(231) & ChrW(227) & "o")
		Resume SelSai
	End Sub

	'************************************************************
	'carrega as informacoes contidas no objeto classe para
	'dentro dos controles
	'************************************************************
	Private Sub sCarregaObjeto()
		
		Dim sLotac As String
		Dim sDesc As String
		
		On Error GoTo SelErro
		
		sLotac = ""
		sDesc = ""
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True
		
		With oCadChf
			' Reloads oCadChf with only this person, so item 1 below is that person's record.
			Call .Carrega((lCodPessoa))
			If Not .Chefias Is Nothing Then
				oChf = oCadChf(1)
				With oChf
					txCodEmpresa.Text = .CodEmpresa
					lblEmpresa.Caption = oModObj.CR_fBuscaEmpNome(txCodEmpresa.Text)
					
					' A CodChefe of zero or less means the person has no chefe, and both chefe
					' fields are blanked.
					If .CodChefe > 0 Then
						txMatrChefe.Text = CStr(oModObj.CR_fGetMatrExterna(.CodChefe))
						lblChefe.Caption = oModObj.CR_fGetNomePessoa(.CodChefe)
					Else
						txMatrChefe.Text = ""
						lblChefe.Caption = ""
					End If
					
					txMatrSubord.Text = CStr(.Matricula)
					lblSubord.Caption = .Nome
					' When the lookup returns False, the lotação label keeps whatever text it
					' already had.
					If oModObj.CR_fGetLotacaoPessoa(lCodPessoa, P_EmpLotac, sLotac, sDesc) Then
						lblLotacao.Caption = sLotac & "-" & sDesc
					End If
				End With
			End If
		End With
		
SelSai: 
		
		' Reached on both the normal path and the error path, so the flag and the cursor are
		' always reset.
		fLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
SelErro: 
		
		Call sExibeMsg(Err, "Busca Dados")
		Resume SelSai
	End Sub

	Private Sub sLimpaTela()
		
		On Error GoTo SelErro
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True
		
		'limpa os controles que recebem dados
        txCodEmpresa.Text = ""
        lblEmpresa.Caption = ""
        txMatrChefe.Text = ""
        lblChefe.Caption = ""
        txMatrSubord.Text = ""
        lblSubord.Caption = ""
        lblLotacao.Caption = ""
		
SelSai: 
		
		fLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
SelErro: 
		
		Call sExibeMsg(Err, "Limpeza da Tela")
		Resume SelSai
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)

		Me.Icon = FMDI.Icon
        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        ' The privilege key is read once here and reused by every EDITA click.
        lsUsrPrivInd = P_CAD.P_Priv.CadChefias
		
		Call sLimpaTela()
		
		fErroCarga = False
		
		' The connection must be set before any Carrega call on oCadChf.
		With oCadChf
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
		End With
		
	End Sub


	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
		'UPGRADE_NOTE: Object oCadChf may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		oCadChf = Nothing
		'UPGRADE_NOTE: Object oChf may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		oChf = Nothing
		
	End Sub

	'*******************************************************************
	'Carrega as chefias
	'*******************************************************************
	Private Sub sCarregaChefias()
		
		Dim vKey As String
		Dim No As VBLibrary.VB6Node
		
		On Error GoTo SelErro
        vKey = ""
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Call sLimpaTela()
		
		'limpa treeview
		With tvChefias
			.Nodes.Clear()
			.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
			.ImageList = ImageList1
			' Level-1 records hang from this "Root" key, and every other node uses "PES" plus a
			' person code.
			No = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Chefias", 0, 0)
			No.Image = 1
			No.Expanded = True
		End With
		
		With oCadChf
			Call .Carrega(0)
			For	Each oChf In .Chefias
				If oChf.Nivel = 1 Then
					vKey = "Root"
				Else
					' Each node's parent is its chefe's node, e.g. CodPessoa 15 with CodChefe 7
					' becomes "PES15" under "PES7". A chefe must therefore come before its
					' subordinates in .Chefias, because adding under a missing key raises an error
					' and ends the load at SelErro.
					vKey = "PES" & CStr(oChf.CodChefe)
				End If
				With tvChefias.Nodes.Add(vKey, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "PES" & CStr(oChf.CodPessoa), CStr(oChf.Matricula) & " - " & oChf.Nome, 0, 0)
					' The Tag carries CodPessoa back to TVChefias_NodeClick.
					.Tag = oChf.CodPessoa
					.Expanded = False
					.Image = 3
				End With
			Next oChf
		End With
		' Nodes are 1-based and node 1 is Root, so index 2 is the first person, selected only when
		' one exists.
		If tvChefias.Nodes.Count > 1 Then tvChefias.SelectedItem = tvChefias.Nodes(2)
		SSTab1.Enabled = True
		Call tvChefias.SetFocus()
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
SelErro: 
		
		' On this path SSTab1 is not re-enabled and the tree may be only partly built.
		Call sExibeMsg(Err, "Carga das Chefias")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
	End Sub

	''' <summary>
	''' Exibicao das mensagens de erro
	''' </summary>
	''' <param name="objErr">Objeto de erro disparado</param>
	''' <param name="Titulo">Titulo da mensagem na caixa de dialogo</param>
	Private Function sExibeMsg(ByVal objErr As ErrObject, ByVal Titulo As String)
		
		Dim bImportErro As Short
		Dim sTitulo As String
		
		sTitulo = ""
		
		'*** tratamento do erro de relacionamentos quando
		'*** da deleção do objeto no DB
		'*** na mensagem emitida pelo BD é sempre utilizado o nome da
		'*** tabela no singular
		If objErr.HelpFile = "HUMANUS" Then
			bImportErro = 1
		Else
			bImportErro = 0
		End If
		
		sTitulo = Titulo & " [" & objErr.Source & "]"
		
		' Number -1 with that marker is shown as the fixed "object in use, cannot be deleted"
		' message instead of the original description.
		If objErr.Number = -1 And bImportErro = 1 Then
			Call oErr.CR_ExibeErros(-1, "Objeto em uso. N" & ChrW(227) & "o pode ser exclu" & ChrW(237) & "do!", vbCritical, sTitulo, 1)
			
		Else
			Call oErr.CR_ExibeErros(objErr.Number, objErr.Description, vbCritical, sTitulo, bImportErro)
			
		End If
	End Function

	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		
		' Returning to the first tab presses the OK button on the toolbar.
		If SSTab1.Tab = 0 Then
			Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr_ConOK)
		End If
	End Sub

	Private Sub TVChefias_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles tvChefias.NodeClick
        On Error Resume Next
		
		SSTab1.TabEnabled(2) = False

        ' Only the Root node has no parent, so clicking it just clears the fields.
        If Node.Parent Is Nothing Then
            Call sLimpaTela()
        Else
            ' Only person nodes, whose keys start with "PES", load details.
            If Strings.Left(Node.Key, 3) = "PES" Then
                lCodPessoa = Node.Tag
                Call sCarregaObjeto()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr_ConAvanca)
            End If
        End If

	End Sub

    Private Sub SSTab1_TabPage1_Click(sender As Object, e As EventArgs) Handles SSTab1_TabPage1.Click

    End Sub
End Class
