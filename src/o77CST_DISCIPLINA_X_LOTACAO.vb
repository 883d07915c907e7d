Option Strict Off
Option Explicit On
Imports ADODB
''' <summary>
''' Data access for CST_DISCIPLINA_X_LOTACAO (custom CST0047). Each row is keyed by the lotação,
''' CodEmpresaLotacao (the property P_EmpLotac) plus CodLotacao, and points to a discipline through
''' cadCodDetAssunto: a lotação belongs to one discipline at most.
''' </summary>
Friend Class o77CST_DISCIPLINA_X_LOTACAO
	Implements IDisposable
	'---------------------------------------------------------------------------------------
	' Module    : o77CST_DISCIPLINA_X_LOTACAO
	' Purpose   : Manipula a tabela de CST_DISCIPLINA_X_LOTACAO.
	'---------------------------------------------------------------------------------------
	
	'- Nome da Classe para Tratamento de erros
	Private Const ctObj As String = "o77CST_DISCIPLINA_X_LOTACAO"
	
	'- Buffer para guardar resultados
	Private mCnx As Connection = Nothing
	Private mRst As Recordset = Nothing
	Private mRetorno As Short
	
	'- Critérios e Ordenações
	Private mTotalSet As Boolean
	Private mTipoBanco As Short = -1
	
	'- PROPRIEDADES----------------------------------------------
	Private mP_EmpLotac As String = ""
	Private mCodLotacao As String = ""
	Private mcadCodDetAssunto As String = ""
	
	'Tipo de Dados da Coluna: VarChar (coluna CodEmpresaLotacao)
	Public Property P_EmpLotac() As String
		Get
			P_EmpLotac = mP_EmpLotac
		End Get
		Set(ByVal Value As String)
			mP_EmpLotac = Value
		End Set
	End Property
	
	'Tipo de Dados da Coluna: VarChar
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	
	'Tipo de Dados da Coluna: VarChar
	Public Property cadCodDetAssunto() As String
		Get
			cadCodDetAssunto = mcadCodDetAssunto
		End Get
		Set(ByVal Value As String)
			mcadCodDetAssunto = Value
		End Set
	End Property
	
	'- PROPRIEDADES DO OBJETO------------------------------------
	'- Banco de dados em que o objeto esta conectado.
	Public Property BDConexao() As Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As Connection)
			mCnx = Value
			' Assigning a connection makes MontaSet read all rows until TotalSet = False is set.
			mTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' 0 means success, 1 no row or end of set, 2 an error already shown, and 15 the lotação
	''' already has a link.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	'- METODOS--------------------------------------------------------------------------------
	
	Public Sub Exclui()
		'---------------------------------------------------------------------------------------
		'- Exclui da entidade com código
		'---------------------------------------------------------------------------------------
		On Error GoTo L1
		
		' Removes every link of the discipline in cadCodDetAssunto; mTotalSet is ignored. Retorno
		' is 0 even when no row matched.
		Dim pSql As String = ""
		Dim iRet As Short
		
		pSql = "DELETE FROM CST_DISCIPLINA_X_LOTACAO"
		pSql = pSql & " WHERE "
		pSql = pSql & "cadCodDetAssunto = $[" & mcadCodDetAssunto & "]"
		
		Dim oSQL As CRSql80.CRSql
		oSQL = CR77Lib.oSQL
		
		If oSQL.CR_Traduz(pSql, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado)
		Else
			iRet = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Exclui", 0)
			mRetorno = 2
			Exit Sub
		End If
		oSQL = Nothing
		mRetorno = 0
		
L0: 
		Exit Sub
		
L1: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		Resume L0
	End Sub
	
	Public Sub Inclui()
		'---------------------------------------------------------------------------------------
		'- Inclui uma nova entidade
		'---------------------------------------------------------------------------------------
		On Error GoTo L1
		
		' One link per lotação: a second insert for the same lotação is refused (Retorno 15) even
		' if it names another discipline.
		Dim pSql As String
		Dim pRs As Recordset
		Dim iRet As Short
		
		pSql = ""
		
		'- Verifica se já existe o codigo
		pSql = "SELECT CodLotacao"
		pSql = pSql & " FROM " & "CST_DISCIPLINA_X_LOTACAO"
		pSql = pSql & " WHERE "
		pSql = pSql & "CodEmpresaLotacao = $[" & mP_EmpLotac & "]"
		pSql = pSql & " AND " & "CodLotacao = $[" & mCodLotacao & "]"
		
		Dim oSQL As CRSql80.CRSql
		oSQL = CR77Lib.oSQL
		
		If oSQL.CR_Traduz(pSql, False) Then
			pRs = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			iRet = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Inclui", 0)
			mRetorno = 2
			Exit Sub
		End If
		oSQL = Nothing
		
		'- Codigo ja existe cancela
		If Not (pRs.EOF) Then
			mRetorno = 15
			GoTo L0
		End If
		
		'- Inicia a montagem do sql.
		pSql = "INSERT INTO CST_DISCIPLINA_X_LOTACAO "
		pSql = pSql & "("
		pSql = pSql & "CodEmpresaLotacao"
		pSql = pSql & "," & "CodLotacao"
		pSql = pSql & "," & "cadCodDetAssunto"
		pSql = pSql & ")"
		
		pSql = pSql & " VALUES "
		pSql = pSql & "("
		pSql = pSql & "$[" & mP_EmpLotac & "]"
		pSql = pSql & ",$[" & mCodLotacao & "]"
		pSql = pSql & ",$[" & mcadCodDetAssunto & "]"
		pSql = pSql & ")"
		
		oSQL = CR77Lib.oSQL
		
		If oSQL.CR_Traduz(pSql, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado)
		Else
			iRet = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Inclui", 0)
			mRetorno = 2
			GoTo L0
		End If
		oSQL = Nothing
		mRetorno = 0
		
L0: 
		If Not pRs Is Nothing AndAlso pRs.State <> ObjectStateEnum.adStateClosed Then pRs.Close()
		pRs = Nothing
		Exit Sub
		
L1: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Inclui", 0)
		mRetorno = 2
		Resume L0
	End Sub
	
	Public Sub MontaSet()
		'-----------------------------------------------------------------
		On Error GoTo L1
		'- Argumentos--------------------------------------------------
		Dim pSql As String
		' Requires BDConexao and BDClasse. With TotalSet False it reads the link of the lotação in
		' P_EmpLotac and CodLotacao. An empty result gives Retorno 1 and leaves the properties
		' unchanged.
		Dim iRet As Short
		
		pSql = ""
		
		'-Verifica se a base de dados foi definida----------------------
		If mCnx Is Nothing Then
			iRet = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: " & "MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'- Se o banco não foi especificado, cancela
		If mTipoBanco = -1 Then
			iRet = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'-Monta o SQL necessario para campos SELECT------------------
		If Not mRst Is Nothing AndAlso mRst.State <> ObjectStateEnum.adStateClosed Then mRst.Close()
		mRst = Nothing
		
		pSql = "SELECT *"
		pSql = pSql & " FROM " & "CST_DISCIPLINA_X_LOTACAO"
		
		'-Restringe as linhas
		If Not (mTotalSet) Then
			pSql = pSql & " WHERE "
			pSql = pSql & "CodEmpresaLotacao = $[" & mP_EmpLotac & "]"
			pSql = pSql & " AND " & "CodLotacao = $[" & mCodLotacao & "]"
		End If
		
		Dim oSQL As CRSql80.CRSql
		oSQL = CR77Lib.oSQL
		
		If oSQL.CR_Traduz(pSql, False) Then
			mRst = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			iRet = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
		oSQL = Nothing
		
		'- Guarda valores nas variáveis
		If mRst.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		MoveDados()
		
L0: 
		Exit Sub
		
L1: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Resume L0
	End Sub
	
	Private Sub MoveDados()
		On Error GoTo L1
		
		Dim iRet As Short
		
		If mRst Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mRst.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		' Null columns become empty strings.
		mP_EmpLotac = "" & mRst.Fields("CodEmpresaLotacao").Value
		mCodLotacao = "" & mRst.Fields("CodLotacao").Value
		mcadCodDetAssunto = "" & mRst.Fields("cadCodDetAssunto").Value
		
		mRetorno = 0
		
L0: 
		Exit Sub
		
L1: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		Resume L0
	End Sub
	
	'- FUNCOES NATIVAS DA CLASSE======================================================================
	
	Private Sub Class_Terminate_VB6()
		'- Libera Recordsets
		On Error Resume Next
		mRst = Nothing
		mCnx = Nothing
	End Sub
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
