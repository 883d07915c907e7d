Option Strict Off
Option Explicit On
Imports ADODB
''' <summary>
''' Data access for CST_DISCIPLINA (disciplines, custom CST0047), keyed by cadCodDetAssunto. The key
''' property serves as the criterion before a call and holds the current row after MontaSet or
''' LeProximo.
''' </summary>
Friend Class o77CST_DISCIPLINA
	Implements IDisposable
	'---------------------------------------------------------------------------------------
	' Module    : o77CST_DISCIPLINA
	' Purpose   : Manipula a tabela de CST_DISCIPLINA.
	'---------------------------------------------------------------------------------------
	
	'- Nome da Classe para Tratamento de erros
	Private Const ctObj As String = "o77CST_DISCIPLINA"
	
	'- Buffer para guardar resultados
	Private mCnx As Connection = Nothing
	Private mRst As Recordset = Nothing
	Private mRetorno As Short
	
	'- Critérios e Ordenações
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	Private mTipoBanco As Short = -1
	
	'- PROPRIEDADES----------------------------------------------
	Private mcadCodDetAssunto As String = ""
	Private mcadDenominacao As String = ""
	
	'Tipo de Dados da Coluna: VarChar
	Public Property cadCodDetAssunto() As String
		Get
			cadCodDetAssunto = mcadCodDetAssunto
		End Get
		Set(ByVal Value As String)
			mcadCodDetAssunto = Value
		End Set
	End Property
	
	'Tipo de Dados da Coluna: VarChar
	Public Property cadDenominacao() As String
		Get
			cadDenominacao = mcadDenominacao
		End Get
		Set(ByVal Value As String)
			mcadDenominacao = Value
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
			' As in the family: a new connection makes MontaSet read all rows until TotalSet =
			' False is set.
			mTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' 0 means success, 1 no row or end of set, 2 an error already shown, 15 code already exists,
	''' and 45 row to edit not found.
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
	''' 1 makes MontaSet order by the code. Any other value adds no ORDER BY.
	''' </summary>
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	'- METODOS--------------------------------------------------------------------------------
	
	Public Sub Edita()
		'---------------------------------------------------------------------------------------
		'- Altera em uma entidade com código
		'---------------------------------------------------------------------------------------
		On Error GoTo L1
		
		' Always filters by the code and changes only cadDenominacao.
		Dim pSql As String
		Dim pRs As Recordset
		Dim iRet As Short
		
		pSql = ""
		
		'- Recupera os dados do item que será alterado
		pSql = "SELECT cadCodDetAssunto"
		pSql = pSql & " FROM " & "CST_DISCIPLINA"
		pSql = pSql & " WHERE "
		pSql = pSql & "cadCodDetAssunto = $[" & mcadCodDetAssunto & "]"
		
		Dim oSQL As CRSql80.CRSql
		oSQL = CR77Lib.oSQL
		
		If oSQL.CR_Traduz(pSql, False) Then
			pRs = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			iRet = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Edita", 0)
			mRetorno = 2
			Exit Sub
		End If
		oSQL = Nothing
		
		'- Erro ao recuperar a linha a ser alterada
		If pRs.EOF Then
			mRetorno = 45
			GoTo L0
		End If
		
		'- Inicia a montagem do sql.
		pSql = "UPDATE CST_DISCIPLINA SET "
		pSql = pSql & "cadDenominacao = $[" & mcadDenominacao & "]"
		pSql = pSql & " WHERE "
		pSql = pSql & "cadCodDetAssunto = $[" & mcadCodDetAssunto & "]"
		
		oSQL = CR77Lib.oSQL
		
		If oSQL.CR_Traduz(pSql, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado)
		Else
			iRet = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Edita", 0)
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
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Edita", 0)
		mRetorno = 2
		Resume L0
	End Sub
	
	Public Sub Exclui()
		'---------------------------------------------------------------------------------------
		'- Exclui da entidade com código
		'---------------------------------------------------------------------------------------
		On Error GoTo L1
		
		' With mTotalSet True the DELETE has no WHERE, as in the family: set TotalSet = False before
		' a keyed delete. Retorno is 0 even when no row matched.
		Dim pSql As String = ""
		Dim iRet As Short
		
		pSql = "DELETE FROM CST_DISCIPLINA"
		'- Restringe as linhas a partir de critérios
		If Not (mTotalSet) Then
			pSql = pSql & " WHERE "
			pSql = pSql & "cadCodDetAssunto = $[" & mcadCodDetAssunto & "]"
		End If
		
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
		
		' If the code already exists, Retorno is 15 and nothing is inserted.
		Dim pSql As String
		Dim pRs As Recordset
		Dim iRet As Short
		
		pSql = ""
		
		'- Verifica se já existe o codigo
		pSql = "SELECT cadCodDetAssunto"
		pSql = pSql & " FROM " & "CST_DISCIPLINA"
		pSql = pSql & " WHERE "
		pSql = pSql & "cadCodDetAssunto = $[" & mcadCodDetAssunto & "]"
		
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
		pSql = "INSERT INTO CST_DISCIPLINA "
		pSql = pSql & "("
		pSql = pSql & "cadCodDetAssunto"
		pSql = pSql & "," & "cadDenominacao"
		pSql = pSql & ")"
		
		pSql = pSql & " VALUES "
		pSql = pSql & "("
		pSql = pSql & "$[" & mcadCodDetAssunto & "]"
		pSql = pSql & ",$[" & mcadDenominacao & "]"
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
		
		sMoveDados()
	End Sub
	
	Public Sub MontaSet()
		'-----------------------------------------------------------------
		On Error GoTo L1
		'- Argumentos--------------------------------------------------
		Dim pSql As String
		' Requires BDConexao and BDClasse. An empty result gives Retorno 1 and leaves the
		' properties unchanged.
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
		pSql = pSql & " FROM " & "CST_DISCIPLINA"
		
		'-Restringe as linhas
		If Not (mTotalSet) Then
			pSql = pSql & " WHERE "
			pSql = pSql & "cadCodDetAssunto = $[" & mcadCodDetAssunto & "]"
		End If
		
		'-Ordena os resultados
		If mOrdemSet = 1 Then
			pSql = pSql & " ORDER BY "
			pSql = pSql & "cadCodDetAssunto ASC"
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
		
		sMoveDados()
		
L0: 
		Exit Sub
		
L1: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Resume L0
	End Sub
	
	Private Sub sMoveDados()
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
		
		' Concatenating with "" turns null columns into empty strings.
		mcadCodDetAssunto = "" & mRst.Fields("cadCodDetAssunto").Value
		mcadDenominacao = "" & mRst.Fields("cadDenominacao").Value
		
		mRetorno = 0
		
L0: 
		Exit Sub
		
L1: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: sMoveDados", 0)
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
