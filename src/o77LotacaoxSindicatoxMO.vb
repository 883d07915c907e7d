Option Strict Off
Option Explicit On
Imports ADODB
''' <summary>
''' Data access for LOTACAO_X_SINDICATO_X_MO (custom CST0083): the union and labour type of each
''' lotação. A row is keyed by all four codes, CodEmpresaLotacao, CodLotacao, CodSindicato and CodMO;
''' the names DenLotacao, DenSindicato and DenMO are read from LOTACAO, SINDICATO and MAOOBRA.
''' </summary>
Friend Class o77LotacaoxSindicatoxMO
	Implements IDisposable
	'---------------------------------------------------------------------------------------
	' Module    : o77LotacaoxSindicatoxMO
	' Purpose   : Manipula a tabela de LOTACAO_X_SINDICATO_X_MO.
	'---------------------------------------------------------------------------------------
	
	'- Nome da Classe para Tratamento de erros
	Private Const ctObj As String = "o77LotacaoxSindicatoxMO"
	
	'- Buffer para guardar resultados
	Private mCnx As Connection = Nothing
	Private mRst As Recordset = Nothing
	Private mRetorno As Short
	
	'- Critérios e Ordenações
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	Private mTipoBanco As Short = -1
	
	'- PROPRIEDADES----------------------------------------------
	Private mCodEmpresaLotacao As String = ""
	Private mCodLotacao As String = ""
	Private mCodSindicato As String = ""
	Private mCodMO As String = ""
	Private mDenLotacao As String = ""
	Private mDenSindicato As String = ""
	Private mDenMO As String = ""
	
	'Tipo de Dados da Coluna: VarChar
	Public Property CodEmpresaLotacao() As String
		Get
			CodEmpresaLotacao = mCodEmpresaLotacao
		End Get
		Set(ByVal Value As String)
			mCodEmpresaLotacao = Value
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
	Public Property CodSindicato() As String
		Get
			CodSindicato = mCodSindicato
		End Get
		Set(ByVal Value As String)
			mCodSindicato = Value
		End Set
	End Property
	
	'Tipo de Dados da Coluna: VarChar
	Public Property CodMO() As String
		Get
			CodMO = mCodMO
		End Get
		Set(ByVal Value As String)
			mCodMO = Value
		End Set
	End Property
	
	'LOTACAO.lotDenominacao
	Public ReadOnly Property DenLotacao() As String
		Get
			DenLotacao = mDenLotacao
		End Get
	End Property
	
	'SINDICATO.sinNomeSindicato
	Public ReadOnly Property DenSindicato() As String
		Get
			DenSindicato = mDenSindicato
		End Get
	End Property
	
	'MAOOBRA.cadDenominacao
	Public ReadOnly Property DenMO() As String
		Get
			DenMO = mDenMO
		End Get
	End Property
	
	'- PROPRIEDADES DO OBJETO------------------------------------
	'- Banco de dados em que o objeto esta conectado.
	Public Property BDConexao() As Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As Connection)
			mCnx = Value
			' Assigning a connection makes MontaSet read by its arguments until TotalSet = False
			' is set.
			mTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' 0 means success, 1 no row or end of set, 2 an error already shown, and 15 the link already
	''' exists.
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
	
	''' <summary>
	''' 1 makes MontaSet order by the four codes. Any other value adds no ORDER BY.
	''' </summary>
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	'- METODOS--------------------------------------------------------------------------------
	
	Public Sub Exclui()
		'---------------------------------------------------------------------------------------
		'- Exclui da entidade com código
		'---------------------------------------------------------------------------------------
		On Error GoTo L1
		
		' Removes the single link named by the four codes; mTotalSet is ignored (the screen deletes
		' before every save, with TotalSet still True from the grid). Retorno is 0 even when no
		' row matched.
		Dim pSql As String = ""
		Dim iRet As Short
		
		pSql = "DELETE FROM LOTACAO_X_SINDICATO_X_MO"
		pSql = pSql & " WHERE "
		pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
		pSql = pSql & " AND " & "CodLotacao = $[" & mCodLotacao & "]"
		pSql = pSql & " AND " & "CodSindicato = $[" & mCodSindicato & "]"
		pSql = pSql & " AND " & "CodMO = $[" & mCodMO & "]"
		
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
		
		' If the link already exists, Retorno is 15 and nothing is inserted.
		Dim pSql As String
		Dim pRs As Recordset
		Dim iRet As Short
		
		pSql = ""
		
		'- Verifica se já existe o codigo
		pSql = "SELECT CodLotacao"
		pSql = pSql & " FROM " & "LOTACAO_X_SINDICATO_X_MO"
		pSql = pSql & " WHERE "
		pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
		pSql = pSql & " AND " & "CodLotacao = $[" & mCodLotacao & "]"
		pSql = pSql & " AND " & "CodSindicato = $[" & mCodSindicato & "]"
		pSql = pSql & " AND " & "CodMO = $[" & mCodMO & "]"
		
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
		pSql = "INSERT INTO LOTACAO_X_SINDICATO_X_MO "
		pSql = pSql & "("
		pSql = pSql & "CodEmpresaLotacao"
		pSql = pSql & "," & "CodLotacao"
		pSql = pSql & "," & "CodSindicato"
		pSql = pSql & "," & "CodMO"
		pSql = pSql & ")"
		
		pSql = pSql & " VALUES "
		pSql = pSql & "("
		pSql = pSql & "$[" & mCodEmpresaLotacao & "]"
		pSql = pSql & ",$[" & mCodLotacao & "]"
		pSql = pSql & ",$[" & mCodSindicato & "]"
		pSql = pSql & ",$[" & mCodMO & "]"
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
	
	Public Sub LeProximo()
		'- Move o Recordset para o próximo registro
		On Error Resume Next
		If mRst Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		mRst.MoveNext()
		
		'- Guarda valores nas variáveis
		If mRst.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		MoveDados()
	End Sub
	
	''' <summary>
	''' With TotalSet False, reads the link named by the four code properties (the arguments are
	''' ignored). Otherwise reads the links that match the arguments, "" meaning any.
	''' </summary>
	Public Sub MontaSet(ByVal pCodEmpLot As String, ByVal pCodLot As String, ByVal pCodSind As String, ByVal pCodMO As String)
		'-----------------------------------------------------------------
		On Error GoTo L1
		'- Argumentos--------------------------------------------------
		Dim pSql As String
		Dim sWhere As String
		Dim iRet As Short
		
		pSql = ""
		sWhere = ""
		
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
		
		pSql = "SELECT X.CodEmpresaLotacao, X.CodLotacao, X.CodSindicato, X.CodMO"
		pSql = pSql & ", L.lotDenominacao AS DenLotacao, S.sinNomeSindicato AS DenSindicato, M.cadDenominacao AS DenMO"
		pSql = pSql & " FROM LOTACAO_X_SINDICATO_X_MO X"
		pSql = pSql & " LEFT JOIN LOTACAO L ON L.lotCodEmpresa = X.CodEmpresaLotacao AND L.lotCodLotacao = X.CodLotacao"
		pSql = pSql & " LEFT JOIN SINDICATO S ON S.sinCodSindicato = X.CodSindicato"
		pSql = pSql & " LEFT JOIN MAOOBRA M ON M.cadCodDetAssunto = X.CodMO"
		
		'-Restringe as linhas
		If Not (mTotalSet) Then
			sWhere = " AND X.CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
			sWhere = sWhere & " AND X.CodLotacao = $[" & mCodLotacao & "]"
			sWhere = sWhere & " AND X.CodSindicato = $[" & mCodSindicato & "]"
			sWhere = sWhere & " AND X.CodMO = $[" & mCodMO & "]"
		Else
			If pCodEmpLot <> "" Then sWhere = sWhere & " AND X.CodEmpresaLotacao = $[" & pCodEmpLot & "]"
			If pCodLot <> "" Then sWhere = sWhere & " AND X.CodLotacao = $[" & pCodLot & "]"
			If pCodSind <> "" Then sWhere = sWhere & " AND X.CodSindicato = $[" & pCodSind & "]"
			If pCodMO <> "" Then sWhere = sWhere & " AND X.CodMO = $[" & pCodMO & "]"
		End If
		If sWhere <> "" Then
			pSql = pSql & " WHERE " & Mid(sWhere, 6)
		End If
		
		'-Ordena os resultados
		If mOrdemSet = 1 Then
			pSql = pSql & " ORDER BY "
			pSql = pSql & "X.CodEmpresaLotacao ASC, X.CodLotacao ASC, X.CodSindicato ASC, X.CodMO ASC"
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
		
		' Null columns (a name whose code is no longer in its table) become empty strings.
		mCodEmpresaLotacao = "" & mRst.Fields("CodEmpresaLotacao").Value
		mCodLotacao = "" & mRst.Fields("CodLotacao").Value
		mCodSindicato = "" & mRst.Fields("CodSindicato").Value
		mCodMO = "" & mRst.Fields("CodMO").Value
		mDenLotacao = "" & mRst.Fields("DenLotacao").Value
		mDenSindicato = "" & mRst.Fields("DenSindicato").Value
		mDenMO = "" & mRst.Fields("DenMO").Value
		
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
		If Not mRst Is Nothing Then mRst.Close()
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
