' Reads and writes rows of UNIDADE_NEGOCIO_X_LOTACAO over an ADO connection. Rows are keyed by
' CodEmpresaLotacao plus CodLotacao, with CodEmpresaLotacaoUnidade and CodUnidade as the linked
' unit. Callers set BDConexao and BDClasse, fill the properties, call Inclui, Edita, Exclui or
' MontaSet, and then read Retorno. Each statement is built with $[...] placeholders and passed to
' CR_Traduz, and only the resulting CR_SQLGerado is executed; when CR_Traduz refuses, the message
' and generated text are shown through CR_ExibeErros. MontaSet leaves an open recordset in mRst,
' which LeProximo walks, copying each row into the four properties.
Option Strict Off
Option Explicit On
Imports ADODB
Friend Class o77UnidadeNegocioxLotacao
	Implements IDisposable
	'---------------------------------------------------------------------------------------
	' Module    : oUnidadeNegocioxLotacao
	' Purpose   : Manipula a tabela de UNIDADE_NEGOCIO_X_LOTACAO do MSSQL.
	'---------------------------------------------------------------------------------------
	
	'- Nome da Classe para Tratamento de erros
	Private Const ctObj As String = "o77UnidadeNegocioxLotacao"
	
	'- Buffer para guardar resultados
	Private mCnx As Connection = Nothing
	''' <summary>
	''' Holds the result set opened by MontaSet. It stays open between calls so LeProximo can
	''' advance it, and it is closed only by the next MontaSet or by Dispose.
	''' </summary>
	Private mRst As Recordset = Nothing
	''' <summary>
	''' Outcome of the last operation: 0 is success, 1 is no row or end of set, and 2 is an error
	''' already shown to the user. 15 means Inclui found the key already present, and 45 means Edita
	''' found no row for the key.
	''' </summary>
	Private mRetorno As Short
	
	'- Critérios e Ordenações
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means no database class has been chosen yet. MontaSet compares against this value and
	''' refuses to run until BDClasse replaces it.
	''' </summary>
	Private mTipoBanco As Short = -1
	
	'- PROPRIEDADES----------------------------------------------
	Private mCodEmpresaLotacao As String = ""
	Private mCodLotacao As String = ""
	''' <summary>
	''' Together with mCodUnidade, this is the pair Edita rewrites and the pair Exclui(0) deletes
	''' by.
	''' </summary>
	Private mCodEmpresaLotacaoUnidade As String = ""
	Private mCodUnidade As String = ""
	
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
	Public Property CodEmpresaLotacaoUnidade() As String
		Get
			CodEmpresaLotacaoUnidade = mCodEmpresaLotacaoUnidade
		End Get
		Set(ByVal Value As String)
			mCodEmpresaLotacaoUnidade = Value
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
			' Assigning a connection also turns on unfiltered mode. For MontaSet to filter by the
			' key, TotalSet must be set to False after BDConexao, not before.
			mTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' Read this after each public method, since the methods report failures through it instead of
	''' raising them to the caller.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	''' <summary>
	''' When True, MontaSet selects every row and ignores the key properties. Edita, Inclui and
	''' Exclui do not look at this flag.
	''' </summary>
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
		
		Dim pSql As String
		Dim pRs As Recordset
		Dim iRet As Short
		
		pSql = ""
		
		'- Recupera os dados do item que será alterado
		pSql = "SELECT CodEmpresaLotacao"
		pSql = pSql & " FROM " & "UNIDADE_NEGOCIO_X_LOTACAO"
		pSql = pSql & " WHERE "
		' The existence check uses the same key as the UPDATE's WHERE clause, so a result of 45
		' means no row matches the UPDATE's key.
		pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
		pSql = pSql & " AND " & "CodLotacao = $[" & mCodLotacao & "]"
		
		Dim oSQL As CRSql80.CRSql
		oSQL = CR77Lib.oSQL
		
		If oSQL.CR_Traduz(pSql, False) Then
			pRs = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			iRet = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Edita", 0)
			mRetorno = 2
			' Leaves before pRs has been assigned, so there is no recordset to close on this path.
			Exit Sub
		End If
		oSQL = Nothing
		
		'- Erro ao recuperar a linha a ser alterada
		If pRs.EOF Then
			' No row exists for this key, so nothing is updated and L0 still closes the check
			' recordset.
			mRetorno = 45
			GoTo L0
		End If
		
		'- Inicia a montagem do sql.
		pSql = "UPDATE UNIDADE_NEGOCIO_X_LOTACAO SET "
		' Only the linked unit columns change. The key columns serve as the WHERE criteria, so a
		' row's key cannot be altered through Edita.
		pSql = pSql & "CodEmpresaLotacaoUnidade = $[" & mCodEmpresaLotacaoUnidade & "]"
		pSql = pSql & ", CodUnidade = $[" & mCodUnidade & "]"
		pSql = pSql & " WHERE "
		pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
		pSql = pSql & " AND " & "CodLotacao = $[" & mCodLotacao & "]"
		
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
		' pRs is still Nothing when an error occurs before the check query returns, so it is
		' tested before its state is read.
		If Not pRs Is Nothing Then
			If pRs.State <> ObjectStateEnum.adStateClosed Then pRs.Close()
		End If
		pRs = Nothing
		Exit Sub
		
L1: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Edita", 0)
		mRetorno = 2
		' Resume clears the error and still runs the cleanup at L0, so Retorno is 2 and the check
		' recordset is closed.
		Resume L0
	End Sub
	
	''' <summary>
	''' pTipo chooses the match: 0 deletes every row whose CodEmpresaLotacaoUnidade and CodUnidade
	''' match, however many keys they carry, and 1 deletes by CodEmpresaLotacao plus CodLotacao. No
	''' existence check runs first, so a delete that matches nothing still returns 0.
	''' </summary>
	Public Sub Exclui(Optional ByRef pTipo As Short = 0)
		'---------------------------------------------------------------------------------------
		'- Exclui da entidade com código
		'---------------------------------------------------------------------------------------
		On Error GoTo L1
		
		Dim pSql As String = ""
		Dim iRet As Short
		
		pSql = "DELETE FROM UNIDADE_NEGOCIO_X_LOTACAO"
		pSql = pSql & " WHERE "
		
		Select Case pTipo
			Case 0
				pSql = pSql & "CodEmpresaLotacaoUnidade = $[" & mCodEmpresaLotacaoUnidade & "]"
				pSql = pSql & " AND " & "CodUnidade = $[" & mCodUnidade & "]"
				
			Case 1
				pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
				pSql = pSql & " AND " & "CodLotacao = $[" & mCodLotacao & "]"
				
		End Select
		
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
		
		Dim pSql As String
		Dim pRs As Recordset
		Dim iRet As Short
		
		pSql = ""
		
		'- Verifica se já existe o codigo
		pSql = "SELECT CodEmpresaLotacao"
		pSql = pSql & " FROM " & "UNIDADE_NEGOCIO_X_LOTACAO"
		pSql = pSql & " WHERE "
		' The duplicate check looks at the key only, so the same key linked to a different unit
		' still returns 15.
		pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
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
			' The key is already present, so no INSERT is attempted and L0 closes the check
			' recordset.
			mRetorno = 15
			GoTo L0
		End If
		
		'- Inicia a montagem do sql.
		pSql = "INSERT INTO UNIDADE_NEGOCIO_X_LOTACAO "
		pSql = pSql & "("
		pSql = pSql & "CodEmpresaLotacao"
		pSql = pSql & "," & "CodLotacao"
		pSql = pSql & "," & "CodEmpresaLotacaoUnidade"
		pSql = pSql & "," & "CodUnidade"
		pSql = pSql & ")"
		
		pSql = pSql & " VALUES "
		pSql = pSql & "("
		' Values follow the column list above position by position; changing one list without the
		' other puts values in the wrong columns.
		pSql = pSql & "$[" & mCodEmpresaLotacao & "]"
		pSql = pSql & ",$[" & mCodLotacao & "]"
		pSql = pSql & ",$[" & mCodEmpresaLotacaoUnidade & "]"
		pSql = pSql & ",$[" & mCodUnidade & "]"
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
		If Not pRs Is Nothing Then
			If pRs.State <> ObjectStateEnum.adStateClosed Then pRs.Close()
		End If
		pRs = Nothing
		Exit Sub
		
L1: 
		' An error with this number is reported as 15, the same as the pre-check finding the key,
		' and no message is shown. Any other error is displayed and returns 2.
		If Err.Number = -2147217873 Then
			mRetorno = 15
			Resume L0
		End If
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Inclui", 0)
		mRetorno = 2
		Resume L0
	End Sub
	
	''' <summary>
	''' Advances the set opened by MontaSet and copies the next row into the properties. Retorno 1
	''' marks the end, so callers loop while Retorno is 0.
	''' </summary>
	Public Sub LeProximo()
		'- Move o Recordset para o próximo registro
		On Error Resume Next
		If mRst Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		' Errors are suppressed in this method, so a failing MoveNext falls through to the EOF
		' test instead of reaching a handler.
		mRst.MoveNext()
		
		'- Guarda valores nas variáveis
		If mRst.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		' On success, MoveDados sets Retorno back to 0.
		MoveDados()
	End Sub
	
	''' <summary>
	''' Replaces mRst with a fresh result set and loads its first row into the properties. With
	''' TotalSet False it filters by CodEmpresaLotacao and CodLotacao; otherwise it reads the whole
	''' table. No ORDER BY is added, so rows come in whatever order the database returns.
	''' </summary>
	Public Sub MontaSet()
		'-----------------------------------------------------------------
		On Error GoTo L1
		'- Argumentos--------------------------------------------------
		Dim pSql As String
		Dim iRet As Short
		
		'Para evitar warning
		pSql = ""
		
		'-Verifica se a base de dados foi definida----------------------
		If mCnx Is Nothing Then
			' Checked first, so a missing connection produces its own message rather than a
			' failure inside Execute.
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
		' Closing the old set here ends any LeProximo walk in progress, even if the new query then
		' fails.
		mRst = Nothing
		mRst = New Recordset
		
		pSql = "SELECT *"
		pSql = pSql & " FROM " & "UNIDADE_NEGOCIO_X_LOTACAO"
		
		'-Restringe as linhas
		If Not (mTotalSet) Then
			pSql = pSql & " WHERE "
			pSql = pSql & "CodEmpresaLotacao = $[" & mCodEmpresaLotacao & "]"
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
			' On an empty result the properties keep their previous values, including the filter
			' keys, and Retorno is 1.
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
	
	''' <summary>
	''' Copies the current row of mRst into the four fields. Prefixing an empty string turns a
	''' database null into "" instead of raising.
	''' </summary>
	Private Sub MoveDados()
		On Error GoTo L1
		
		Dim iRet As Short
		
		If mRst Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		' These guards repeat the callers' checks, so a direct call on a missing or exhausted set
		' returns 1 rather than reading past the end.
		If mRst.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		mCodEmpresaLotacao = "" & mRst.Fields("CodEmpresaLotacao").Value
		mCodLotacao = "" & mRst.Fields("CodLotacao").Value
		mCodEmpresaLotacaoUnidade = "" & mRst.Fields("CodEmpresaLotacaoUnidade").Value
		mCodUnidade = "" & mRst.Fields("CodUnidade").Value
		
		mRetorno = 0
		
L0: 
		Exit Sub
		
L1: 
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		Resume L0
	End Sub
	
	'- FUNCOES NATIVAS DA CLASSE======================================================================
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		'- Libera Recordsets
		On Error Resume Next
		' Errors are ignored here, so a Close that fails during disposal does not stop both
		' references from being cleared.
		If Not mRst Is Nothing Then mRst.Close()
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
	
	''' <summary>
	''' The disposing flag is not read; both paths run the same cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
