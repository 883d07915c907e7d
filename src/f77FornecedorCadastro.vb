' Shows the company's suppliers in a tree and runs the toolbar's include, edit, delete, print and
' cancel actions against them. Clicking a supplier node puts its code and name into the shared
' P_CAD object, which the delete routine and the edit form then read. After an edit or delete, the
' form clicks the update button. The Cancela branch reloads the tree only when P_CAD.P_CodRetorno
' is nonzero, and delete sets it to -1 first. Form_Load must bind oFornec to the connection before
' the first load.
Option Strict Off
Option Explicit On

Imports CRCfgMgr80
Imports CRSegMgr80
Imports CRAudit80
Imports CRErro80
Imports CRToolBar80
Imports CRRelMgr80

Partial Friend Class f77FornecedorCadastro
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Data object used for both listing and deleting; CodEmpresa is set from P_EmpPrest before
    ''' each use.
    ''' </summary>
    Dim oFornec As New o76Fornecedor
	''' <summary>
	''' True only while the tree is being filled; the exit label resets it even after an error.
	''' </summary>
	Dim lfLoading As Boolean
    Dim lsUsrPrivInd As String = ""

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
	''' Returns True only when the user has delete privilege, no benefits or transport lines
	''' reference the supplier, the user confirms, and Exclui reports Retorno 0.
	''' </summary>
	Private Function fExcluiFornecedor() As Boolean
		On Error GoTo Trata_Erro
        Dim lsSql As String = ""

        fExcluiFornecedor = False
		
		'
		'checa privilegio
		'
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.priExclui, 0) Then Exit Function

        Me.MousePointer = 11
        '
        'checa se existe beneficios
        '
        lsSql = "SELECT bnfCodPrestador FROM BENEFICIO WHERE"
        ' Single quotes are doubled so the value stays inside the SQL literal, e.g. O'Neil becomes
        ' O''Neil.
        lsSql = lsSql & " bnfCodEmpresa = '" & Replace(P_EmpBenef, "'", "''") & "'"
        lsSql = lsSql & " AND bnfCodPrestador='" & Replace(P_CAD.P_CodFornecedor, "'", "''") & "'"

        ' A nonzero result means dependent rows exist, so the deletion is refused.
        If oModObj.CR_fNaoPodeExcluir(lsSql, "Benefícios") <> 0 Then _
            Exit Function

        '
        'checa se existe linhas de transporte
        '
        lsSql = "SELECT linCodPrestador FROM LINHA WHERE"
        lsSql = lsSql & " linCodPrestador='" & Replace(P_CAD.P_CodFornecedor, "'", "''") & "'"

        If oModObj.CR_fNaoPodeExcluir(lsSql, "Linhas de Transporte") <> 0 Then _
            Exit Function

        '
        'exclui cadastro
        '
        If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
			With oFornec
				.CodEmpresa = P_EmpPrest
				.CodPrestador = P_CAD.P_CodFornecedor
				.Exclui()
				
				' Only a zero Retorno counts as success, so the audit entry and the True result
				' happen only then.
				If .Retorno = 0 Then
                    oAudit.CR_Registra("Cad. Fornecedores/Exclui: " & P_CAD.P_CodFornecedor)
                    fExcluiFornecedor = True
                End If
			End With
		End If
		
Saida_Funcao: 
		Me.MousePointer = 0
        Exit Function
Trata_Erro: 
        ' The error is shown and Resume jumps to the exit label so the mouse pointer is restored.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão", 0)
        Resume Saida_Funcao
    End Function
	
	Private Sub sCarregaFornecedores()
		On Error GoTo Trata_Erro
		Dim loNode As VBLibrary.VB6Node
		
		Me.MousePointer = 11
		
		'
        'define Root, limpa arvore
		'
        With Me.TVPrest
			' Clearing first means a reload does not add a second set of nodes with the same keys.
			.Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.ImageList = MDICadastros.ImageList1
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual

            ' Every supplier node is added under the key "Root".
            loNode = .Nodes.Add(Nothing, 2, "Root", "Fornecedores", 0, 0)
			loNode.Image = 14

            loNode.Expanded = True
		End With

        '
        'exibe fornecedores
        '
		lfLoading = True
		With oFornec
			.CodEmpresa = P_EmpPrest
			.TotalSet = True
			' MontaSet(0) positions on the first supplier; the loop runs while Retorno is 0, and
			' LeProximo moves on until a nonzero Retorno ends it.
			.MontaSet(0)
			
			Do While .Retorno = 0
				' Lets the form repaint during a long load.
				VBLibrary.VB6Methods.DoEvents6()
                If (oFornec.Habilitado = 1) Then
                    ' The "P" key prefix lets NodeClick recognise supplier nodes, and Tag keeps
                    ' the bare code.
                    loNode = Me.TVPrest.Nodes.Add("Root", 4, "P" & .CodPrestador, .CodPrestador & "-" & .RazaoSocial & " - " & "(Fornecedor Desabilitado)", 0, 0)
                Else
                    loNode = Me.TVPrest.Nodes.Add("Root", 4, "P" & .CodPrestador, .CodPrestador & "-" & .RazaoSocial, 0, 0)
                End If
                loNode.Tag = .CodPrestador
				loNode.Image = 8
				.LeProximo()
			Loop 
		End With
		
Saida_Trata_Erro: 
		lfLoading = False
		Me.MousePointer = 0
        Exit Sub
Trata_Erro: 
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Saida_Trata_Erro
    End Sub
    'Chamado no decorrer da aplicacao
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		
		Select Case button.Key
			Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
			Case "INCLUI"
				If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.priInclui, 0) Then
					P_CAD.P_ModoOperacao = 1
					f77FornecedorEdita.Show(1, Nothing)
					' Incluir is offered only while Cancelar is off, so it is switched on for the reload.
					CRTBAR1.CR_SetBotao(crEnumTBBotoes.tbbAtualiza, crEnumTBBotaoStatus.crTBHabilitado)
					CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbbAtualiza)
				End If
			Case "EXCLUI"
				If fExcluiFornecedor() Then
					' The -1 makes the Cancela branch reload the tree so the removed supplier
					' disappears.
					P_CAD.P_CodRetorno = -1
					CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbbAtualiza)
				End If
			Case "EDITA"
				P_CAD.P_ModoOperacao = 0
				f77FornecedorEdita.Show(1, Nothing)
				CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbbAtualiza)
			Case "CANCELA"
				' Restores the no-selection toolbar state used by Form_Load and by clicking the
				' root.
				CRTBAR1.CR_SetBarra("1220201")
				' With Option Strict Off, any nonzero code counts as True here.
				If P_CAD.P_CodRetorno Then
					sCarregaFornecedores()
				End If                
				P_CAD.P_CodFornecedor = ""
				lblFornec.Caption = ""
			Case "IMPRIME"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.priImprime, 0) Then
                    f77FornecedorImprime.Show(0, Nothing)
                End If
        End Select
		
Saida_Trata_Erro: 
        Me.MousePointer = 0
        Exit Sub
Trata_Erro: 
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida_Trata_Erro
    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		setaHelpContextID(Me)
        lsUsrPrivInd = P_CAD.P_Priv.Fornecedor
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1220201")
		lblFornec.Caption = ""
		
		With oFornec
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		Me.Left = 45
		Me.Top = 45
		
		Call sCarregaFornecedores()
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors while releasing the object are ignored so unloading continues.
        On Error Resume Next
        '
        'destroi objetos
        '
        oFornec = Nothing
    End Sub
	
	Private Sub TVPrest_DblClick() Handles TVPrest.DblClick
        ' Edita is enabled only after a supplier node is chosen, so double-clicking the root does
        ' nothing.
        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.tbbEdita) Then
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbbEdita)
        End If
	End Sub
	
	Private Sub TVPrest_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVPrest.NodeClick
		On Error Resume Next
		If Node.Parent Is Nothing Then
			lblFornec.Caption = ""
			CRTBAR1.CR_SetBarra("1220201")
		ElseIf Strings.Left(Node.Key, 1) = "P" Then 
			P_CAD.P_CodFornecedor = Node.Tag
			' The name is the text after the first hyphen: "12-Acme - (Fornecedor Desabilitado)"
			' gives "Acme - (Fornecedor Desabilitado)".
			P_CAD.P_NomeFornecedor = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))
			lblFornec.Caption = Node.Text
			CRTBAR1.CR_SetBarra("2110101")
		End If
	End Sub
End Class
