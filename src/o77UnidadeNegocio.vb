Option Strict Off
Option Explicit On
Imports ADODB
''' <summary>
''' Data access for UNIDADE_NEGOCIO, keyed by CodEmpresaLotacao plus CodUnidade. The key properties
''' serve as criteria before a call and hold the current row after MontaSet or LeProximo.
''' </summary>
Friend Class o77UnidadeNegocio
	Implements IDisposable
	'---------------------------------------------------------------------------------------
	' Module    : oUnidadeNegocio
	' Purpose   : Manipula a tabela de UNIDADE_NEGOCIO do MSSQL.
	'---------------------------------------------------------------------------------------
	
	'- Nome da Classe para Tratamento de erros
	Private Const ctObj As String = "oUnidadeNegocio"
	
	'- Buffer para guardar resultados
	Private mCnx As Connection = Nothing
	Private mRst As Recordset = Nothing
	Private mRetorno As Integer
	
	'- Critérios e Ordenações
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	Private mTipoBanco As Short = -1
	
	'- PROPRIEDADES----------------------------------------------
	Private mCodEmpresaLotacao As String = ""
	Private mCodUnidade As String = ""
	Private mDenominacao As String = ""
	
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
	Public Property CodUnidade() As String
		Get
			CodUnidade = mCodUnidade
		End Get
		Set(ByVal Value As String)
			mCodUnidade = Value
		End Set
	End Property
	
	'Tipo de Dados da Coluna: VarChar
	Public Property Denominacao() As String
		Get
			Denominacao = mDenominacao
		End Get
		Set(ByVal Value As String)
			mDenominacao = Value
		End Set
	End Property
	
	'- PROPRIEDADES DO OBJETO------------------------------------
	'- Banco de dados em que o objeto esta conectado.
	Public Property BDConexao() As Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As Connection)
			'-Cria uma nova instância do objeto conexao
			mCnx = New Connection
			mCnx = Value
			' Assigning a connection makes every criteria-aware call read or affect all rows. Set
			' TotalSet = False afterwards when the key properties should restrict the query.
			mTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' 0 means success, 1 no row or end of set, 2 an error already shown to the user, 15 key
	''' already exists, and 45 row to edit not found.
	''' </summary>
	Public ReadOnly Property Retorno() As Integer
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
	''' 0, the default, makes MontaSet order by the key columns. Any other value adds no ORDER BY.
	''' </summary>
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	'- METODOS--------------------------------------------------------------------------------
	
	Public Function CalcNroRegs() As Integer
		'---------------------------------------------------------------------------------------
		'- Retorna quantidade de registros de uma entidade
		' Obs: Caso não hajam critérios o SQL desprezará a clausula WHERE
		'---------------------------------------------------------------------------------------
		On Error GoTo L2
		
		' Counts all rows when mTotalSet is True. Otherwise it counts only the row with the
		' current key, so the result is 0 or 1. Any failure returns 0 after showing the error, so
		' 0 does not prove the table is empty. The "0" prefix turns a null count into 0; a count
		' of 12 becomes "012", which reads back as 12.
		Dim pSql As String
		Dim pRs As Recordset
		Dim iRet As Short
		
		pSql = ""
		'- Se o banco não foi especificado, retorna zero
		If mTipoBanco = -1 Then
			' Only the database type is checked here. The connection is used as it stands.
			iRet = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
			CalcNroRegs = 0
			Exit Function
		End If
		
		pSql = "SELECT COUNT(*) AS TotReg"
		pSql = pSql & " FROM " & "UNIDADE_NEGOCIO"
		'- Restringe as linhas a partir de critérios
		If Not (mTotalSet) Then
			pSql = pSql & " WHERE "
			pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
			pSql = pSql & " AND " & "CodUnidade = $[" & mCodUnidade & "]"
		End If
		
		Dim oSQL As CRSql80.CRSql
		oSQL = CR77Lib.oSQL
		
		' Values go inside $[...] markers, which CR_Traduz processes. Only its CR_SQLGerado output
		' is executed.
		If oSQL.CR_Traduz(pSql, False) Then
			pRs = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			iRet = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
			GoTo L1
		End If
		oSQL = Nothing
		
		'- Desconsidera um null do primeiro argumento e somatorio
		CalcNroRegs = CInt(0 & pRs.Fields("TotReg").Value)
		
L1: 
		If Not pRs Is Nothing AndAlso pRs.State <> ObjectStateEnum.adStateClosed Then pRs.Close()
		pRs = Nothing
		Exit Function
		
L2: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
		CalcNroRegs = 0
		Resume L1
	End Function
	
	Public Sub Edita()
		'---------------------------------------------------------------------------------------
		'- Altera em uma entidade com código
		'---------------------------------------------------------------------------------------
		On Error GoTo L1
		
		' Always filters by the key, whatever mTotalSet says, and changes only Denominacao. Keys
		' cannot be renamed here.
		Dim pSql As String
		Dim pRs As Recordset
		Dim iRet As Short
		
		pSql = ""
		
		'- Recupera os dados do item que será alterado
		pSql = "SELECT CodEmpresaLotacao"
		pSql = pSql & " FROM " & "UNIDADE_NEGOCIO"
		pSql = pSql & " WHERE "
		pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
		pSql = pSql & " AND " & "CodUnidade = $[" & mCodUnidade & "]"
		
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
			' Nothing is updated when the key has no row.
			mRetorno = 45
			GoTo L0
		End If
		
		'- Inicia a montagem do sql.
		pSql = "UPDATE UNIDADE_NEGOCIO SET "
		pSql = pSql & "Denominacao = $[" & mDenominacao & "]"
		
		pSql = pSql & " WHERE "
		pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
		pSql = pSql & " AND " & "CodUnidade = $[" & mCodUnidade & "]"
		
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
		
		' With mTotalSet True the DELETE has no WHERE and empties the table. Assigning BDConexao
		' sets it True, so set TotalSet = False before a keyed delete. Retorno is 0 even when no
		' row matched.
		Dim pSql As String = ""
		Dim iRet As Short
		
		pSql = "DELETE FROM UNIDADE_NEGOCIO"
		'- Restringe as linhas a partir de critérios
		If Not (mTotalSet) Then
			pSql = pSql & " WHERE "
			pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
			pSql = pSql & " AND " & "CodUnidade = $[" & mCodUnidade & "]"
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
		
		' If the key already exists, Retorno is 15 and nothing is inserted. The check and the
		' INSERT use the same key properties.
		Dim pSql As String
		Dim pRs As Recordset
		Dim iRet As Short
		
		pSql = ""
		
		'- Verifica se já existe o codigo
		pSql = "SELECT CodEmpresaLotacao"
		pSql = pSql & " FROM " & "UNIDADE_NEGOCIO"
		pSql = pSql & " WHERE "
		pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
		pSql = pSql & " AND " & "CodUnidade = $[" & mCodUnidade & "]"
		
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
			' Denominacao is left unsaved; the existing row keeps its own value.
			mRetorno = 15
			GoTo L0
		End If
		
		'- Inicia a montagem do sql.
		pSql = "INSERT INTO UNIDADE_NEGOCIO "
		pSql = pSql & "("
		pSql = pSql & "CodEmpresaLotacao"
		pSql = pSql & "," & "CodUnidade"
		pSql = pSql & "," & "Denominacao"
		pSql = pSql & ")"
		
		pSql = pSql & " VALUES "
		pSql = pSql & "("
		pSql = pSql & "$[" & mCodEmpresaLotacao & "]"
		pSql = pSql & ",$[" & mCodUnidade & "]"
		pSql = pSql & ",$[" & mDenominacao & "]"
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
		' Callers run MontaSet, then LeProximo while Retorno is 0, and read the properties for the
		' current row. Errors here are ignored rather than shown.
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
		' Requires BDConexao and BDClasse; each missing one gives Retorno 2 and a message. An
		' empty result gives Retorno 1 and leaves the properties unchanged.
		Dim iRet As Short
		
		'Para evitar warning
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
		
		'- Cria uma Instância do Objeto de RecordSet
		If Not mRst Is Nothing AndAlso mRst.State <> ObjectStateEnum.adStateClosed Then mRst.Close()
		mRst = Nothing
		' The previous result set is closed and dropped, so any ongoing LeProximo walk ends here.
		mRst = New Recordset
		
		pSql = "SELECT *"
		pSql = pSql & " FROM " & "UNIDADE_NEGOCIO"
		
		'-Restringe as linhas
		If Not (mTotalSet) Then
			pSql = pSql & " WHERE "
			pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
			pSql = pSql & " AND " & "CodUnidade = $[" & mCodUnidade & "]"
		End If
		
		'-Ordena os resultados
		If mOrdemSet = 0 Then
			pSql = pSql & " ORDER BY "
			pSql = pSql & "CodEmpresaLotacao ASC, CodUnidade ASC"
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
		mCodEmpresaLotacao = "" & mRst.Fields("CodEmpresaLotacao").Value
		mCodUnidade = "" & mRst.Fields("CodUnidade").Value
		mDenominacao = "" & mRst.Fields("Denominacao").Value
		
		mRetorno = 0
		
L0: 
		Exit Sub
		
L1: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: sMoveDados", 0)
		mRetorno = 2
		Resume L0
	End Sub
	
	'- FUNCOES NATIVAS DA CLASSE======================================================================
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		'- Libera Recordsets
		On Error Resume Next
		If Not mRst Is Nothing AndAlso mRst.State <> ObjectStateEnum.adStateClosed Then mRst.Close()
		mRst = Nothing
		mCnx = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		' The disposing flag is ignored. Both paths close the recordset and drop the recordset
		' and connection references.
		Class_Terminate_VB6()
	End Sub
End Class
