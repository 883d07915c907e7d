Option Strict Off
Option Explicit On

''' <summary>
''' Wraps the table LINHA_NEGOCIO_PROJETO, whose rows join four codes, each paired with its own
''' company code. The eight public code properties serve both as the key for queries and as the
''' buffer that reads load into. Callers set BDConexao and BDClasse first. They then use MontaSet
''' and LeProximo to browse, BuscaChave to test a key, Salva to insert and Exclui to delete.
''' </summary>
Friend Class o77LinhaNegocioCCxProj
	Implements IDisposable
	
	
	Private Const ctObj As String = "V77LinhaNegocioCCxProj"
	
	' *********************************************************************************
	' *  CLASSE DE ACESSO A TABELA LINHA_NEGOCIO_PROJETO                              *
	' *********************************************************************************
	
	
	
	'Indica se a chave foi encontrada
	Private mChaveExiste As Boolean
	
	'Indica se a pesquisa por chave ja foi efetuada
	Private mBuscaChave As Boolean
	
	
	''' <summary>
	''' Connection supplied by the caller and used by every query; the class never opens it and on
	''' teardown only drops its reference.
	''' </summary>
	Private mCnx As ADODB.Connection
	
	''' <summary>
	''' Recordset kept open between MontaSet and later LeProximo calls so the cursor position
	''' survives; each MontaSet closes and replaces it.
	''' </summary>
	Private mDset As ADODB.Recordset
	
	
	
	
	' *******************************************************************************
	' *                                                                             *
	' *                          DECLARACAO DAS VARIAVEIS DA CLASSE                 *
	' *                                                                             *
	' *******************************************************************************
	
	
	'Conterao o retorno do metodo CR_BDVerificaChave
	Private mRetorno As Short
	
	'Indica se a montagem do set retornara todos os dados da tabela
	Private mTotalSet As Boolean
	
	'Indica a ordem da montagem do set
	Private mOrdemSet As Short
	
	'Tipo de banco (conforme tabela sis_empresa)
	Private mTipoBanco As Short
	
	''' <summary>
	''' The key is eight columns in four pairs, each a company code plus the code it qualifies.
	''' CodEmpProj maps to the column CodEmpProjeto; every other field matches its column name.
	''' </summary>
	Private mCodEmpLotac As String
	Private mCodLotacao As String
	
	Private mCodEmpCCusto As String
	Private mCodCentroCusto As String
	
	Private mCodEmpLinha As String
	Private mCodLinha As String
	
	Private mCodEmpProj As String
	Private mCodProjeto As String
	
	
	Public Property CodEmpLotac() As String
		Get
			CodEmpLotac = mCodEmpLotac
		End Get
		Set(ByVal Value As String)
			mCodEmpLotac = Value
		End Set
	End Property
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	
	Public Property CodEmpCCusto() As String
		Get
			CodEmpCCusto = mCodEmpCCusto
		End Get
		Set(ByVal Value As String)
			mCodEmpCCusto = Value
		End Set
	End Property
	Public Property CodEmpLinha() As String
		Get
			CodEmpLinha = mCodEmpLinha
		End Get
		Set(ByVal Value As String)
			mCodEmpLinha = Value
		End Set
	End Property
	Public Property CodEmpProj() As String
		Get
			CodEmpProj = mCodEmpProj
		End Get
		Set(ByVal Value As String)
			mCodEmpProj = Value
		End Set
	End Property
	Public Property CodCentroCusto() As String
		Get
			CodCentroCusto = mCodCentroCusto
		End Get
		Set(ByVal Value As String)
			mCodCentroCusto = Value
		End Set
	End Property
	Public Property CodLinha() As String
		Get
			CodLinha = mCodLinha
		End Get
		Set(ByVal Value As String)
			mCodLinha = Value
		End Set
	End Property
	Public Property CodProjeto() As String
		Get
			CodProjeto = mCodProjeto
		End Get
		Set(ByVal Value As String)
			mCodProjeto = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Assigning a connection also turns mTotalSet on, so TotalSet must be set after BDConexao if a
	''' filtered set is wanted; assigning TotalSet first is silently undone.
	''' </summary>
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
			
		End Set
	End Property
	
	''' <summary>
	''' Result of the last MontaSet, LeProximo, Salva or Exclui: 0 when it succeeded, 1 when no row
	''' was found or the set ran out, 2 when an error was already shown. BuscaChave reports through
	''' its return value and leaves this unchanged.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	''' <summary>
	''' True makes MontaSet filter only by the four company codes, returning every row for them;
	''' False adds the four item codes, narrowing the set to one key.
	''' </summary>
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Must be set before MontaSet or BuscaChave, which reject the -1 placed here by the
	''' constructor.
	''' </summary>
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
	
	
	
	''' <summary>
	''' Opens mDset with the rows selected by the current properties and loads the first one into
	''' them. Example: with TotalSet True and the four company codes set, every row of those
	''' companies is returned, the first overwrites all eight properties, and LeProximo walks the
	''' rest.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo Trata_Erro
		
		
		Dim mSql As String
		'SET DE STRING DE CONEXAO
		Dim oSQL As CRSql80.CRSql
		
		mSql = ""
		
		
		'Testa se a conexao ja foi estabelecida
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
			mRetorno = 2
			' Leaves Retorno at 2 without opening a set; mDset keeps whatever it held before.
			Exit Sub
		End If
		
		'Testa se o tipo da classe ja foi definido
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Closing the previous set first lets MontaSet be called again after changing the filter
		' without leaving the old recordset open.
		If Not mDset Is Nothing Then
			If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		End If
		
		mDset = Nothing
		
		
		'Instancia o SET
		mDset = New ADODB.Recordset
		
		mSql = "SELECT * FROM LINHA_NEGOCIO_PROJETO"
		
		' Each value is wrapped in $[...] and the whole text goes to CR_Traduz; the statement
		' actually executed is read back from CR_SQLGerado. Every method here builds its SQL the
		' same way.
		mSql = mSql & " WHERE CodEmpLotac =$[" & mCodEmpLotac & "]"
		mSql = mSql & " AND CodEmpCCusto=$[" & mCodEmpCCusto & "]"
		mSql = mSql & " AND CodEmpLinha=$[" & mCodEmpLinha & "]"
		mSql = mSql & " AND CodEmpProjeto=$[" & mCodEmpProj & "]"
		
		
		' Without this block the set covers all rows of the four companies, whatever the item
		' codes hold.
		If Not mTotalSet Then
			mSql = mSql & " AND CodLotacao =$[" & mCodLotacao & "]"
			mSql = mSql & " AND CodCentroCusto =$[" & mCodCentroCusto & "]"
			mSql = mSql & " AND CodLinha =$[" & mCodLinha & "]"
			mSql = mSql & " AND CodProjeto =$[" & mCodProjeto & "]"
		End If
		
		
		'Instancia o objeto de acesso ao SQL
		oSQL = CR77Lib.oSQL
		
		
		'Traduz o Comando SQL  e lanca na propriedade SQLGerado
		If oSQL.CR_Traduz(mSql, False) Then
			mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, vbCritical, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		
		oSQL = Nothing
		
		
		' On an empty result the properties keep the values the caller set, and Retorno is 1.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		
		' sMoveDados sets Retorno to 0 after a successful copy, which is the only way MontaSet
		' reports success.
		Call sMoveDados()
		
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
		mRetorno = 2
		
		
	End Sub
	
	''' <summary>
	''' Returns True only when a row matches all eight codes exactly; it reads nothing into the
	''' properties and does not touch Retorno. mBuscaChave ends True only when the query actually
	''' ran, so False with mBuscaChave False means the check failed rather than the key being
	''' absent.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo Trata_Erro
		
		
		Dim mSql As String
		
		Dim mExec As ADODB.Recordset
		
		Dim oSQL As CRSql80.CRSql
		
		mSql = ""
		
		mBuscaChave = False
		
		BuscaChave = False
		
		
		'Testa se a conexao ja foi estabelecida
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		
		'Testa se o tipo da classe ja foi definido
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		mSql = "SELECT * FROM LINHA_NEGOCIO_PROJETO"
		
		mSql = mSql & " WHERE CodEmpLotac =$[" & mCodEmpLotac & "]"
		mSql = mSql & " AND CodEmpCCusto=$[" & mCodEmpCCusto & "]"
		mSql = mSql & " AND CodEmpLinha=$[" & mCodEmpLinha & "]"
		mSql = mSql & " AND CodEmpProjeto=$[" & mCodEmpProj & "]"
		mSql = mSql & " AND CodLotacao =$[" & mCodLotacao & "]"
		mSql = mSql & " AND CodCentroCusto =$[" & mCodCentroCusto & "]"
		mSql = mSql & " AND CodLinha =$[" & mCodLinha & "]"
		mSql = mSql & " AND CodProjeto =$[" & mCodProjeto & "]"
		
		'Instancia o objeto de acesso ao SQL
		oSQL = CR77Lib.oSQL
		
		'Traduz o Comando SQL  e lanca na propriedade SQLGerado
		If oSQL.CR_Traduz(mSql, False) Then
			mExec = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)
			' mExec is still Nothing on this path, which the cleanup below allows for.
			GoTo Sai_Funcao
		End If
		
		oSQL = Nothing
		
		
		If mExec.EOF() Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
		BuscaChave = mChaveExiste
		
' Every exit after the checks above, normal or through the error handler, passes here so the
' recordset is closed and released.
Sai_Funcao: 
		If Not mExec Is Nothing Then
			If mExec.State <> ADODB.ObjectStateEnum.adStateClosed Then mExec.Close()
		End If
		mExec = Nothing
		
		Exit Function
Trata_Erro: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)
		
		mBuscaChave = False
		
		BuscaChave = False
		
		Resume Sai_Funcao
		
	End Function
	
	
	'Salvamento dos dados.
	'
	'Pmodo = 3 -> O metodo Serah definido
	'Pmodo = 4 -> O metodo incluso
	'
	Public Sub Salva(ByVal pModo As Short)
		
		' Inserts the current eight codes as a new row after confirming no row with the same key
		' exists.
		On Error GoTo Trata_Erro
		
		
		Dim mSql As String
		
		Dim mRS As ADODB.Recordset
		
		Dim oSQL As CRSql80.CRSql
		
		mSql = "SELECT * FROM LINHA_NEGOCIO_PROJETO"
		mSql = mSql & " WHERE CodEmpLotac =$[" & mCodEmpLotac & "]"
		mSql = mSql & " AND CodEmpCCusto=$[" & mCodEmpCCusto & "]"
		mSql = mSql & " AND CodEmpLinha=$[" & mCodEmpLinha & "]"
		mSql = mSql & " AND CodEmpProjeto=$[" & mCodEmpProj & "]"
		mSql = mSql & " AND CodLotacao =$[" & mCodLotacao & "]"
		mSql = mSql & " AND CodCentroCusto =$[" & mCodCentroCusto & "]"
		mSql = mSql & " AND CodLinha =$[" & mCodLinha & "]"
		mSql = mSql & " AND CodProjeto =$[" & mCodProjeto & "]"
		
		'Instancia o objeto de acesso ao SQL
		oSQL = CR77Lib.oSQL
		
		
		If oSQL.CR_Traduz(mSql, False) Then
			mRS = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro, vbCritical, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		oSQL = Nothing
		
		' An existing row is reported through message 15 and nothing is inserted, so Salva never
		' overwrites a row.
		If Not mRS.EOF Then
			mRS.Close()
			mRS = Nothing
			Call CR77Lib.oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		mRS.Close()
		mRS = Nothing
		
		'=========================================================================================
		'   INIFINI - INSERCAO DO VO
		
Insert_Vo: 
		' Insert_Vo is also the resume point of the error handler, so the statement is rebuilt
		' from the fields each time it is reached.
		mSql = "INSERT INTO LINHA_NEGOCIO_PROJETO("
		mSql = mSql & " CodEmpLotac,"
		mSql = mSql & " CodEmpCCusto,"
		mSql = mSql & " CodEmpLinha,"
		mSql = mSql & " CodEmpProjeto,"
		mSql = mSql & " CodLotacao,"
		mSql = mSql & " CodCentroCusto,"
		mSql = mSql & " CodLinha,"
		mSql = mSql & " CodProjeto)"
		mSql = mSql & " VALUES ("
		mSql = mSql & "$[" & mCodEmpLotac & "],"
		mSql = mSql & "$[" & mCodEmpCCusto & "],"
		mSql = mSql & "$[" & mCodEmpLinha & "],"
		mSql = mSql & "$[" & mCodEmpProj & "],"
		mSql = mSql & "$[" & mCodLotacao & "],"
		mSql = mSql & "$[" & mCodCentroCusto & "],"
		mSql = mSql & "$[" & mCodLinha & "],"
		mSql = mSql & "$[" & mCodProjeto & "])"
		
		'Instancia o objeto de acesso ao SQL
		oSQL = CR77Lib.oSQL
		
		If oSQL.CR_Traduz(mSql, False) Then
			Call mCnx.Execute(oSQL.CR_SQLGerado, , -1)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, vbCritical, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		oSQL = Nothing
		
		mRetorno = 0
		
		'   FINI - INSERCAO DO VO
		'=========================================================================================
		
Fim_Sub: 
		Exit Sub
		
Trata_Erro: 
		
		' Any runtime error in Salva lands here, including one raised during the existence check.
		' When the message call returns 4, execution resumes at Insert_Vo and the INSERT is
		' attempted, skipping the duplicate check. Any other return sets Retorno to 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0) = 4 Then
			
			Resume Insert_Vo
			
		End If
		
		mRetorno = 2
		
		Resume Fim_Sub
	End Sub
	
	
	'Move dados do set para a classe
	'
	Private Sub sMoveDados()
		
		' Copies the current row of mDset into the eight fields, turning database nulls into empty
		' strings so the String fields never hold DBNull. Callers rely on it for Retorno: 0 after
		' a copy, 1 when there is no current row.
		On Error GoTo Trata_Erro
		
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset.Fields("CodEmpLotac").Value) Then
			mCodEmpLotac = ""
		Else
			mCodEmpLotac = mDset.Fields("CodEmpLotac").Value
		End If
		If IsDBNull(mDset.Fields("CodEmpCCusto").Value) Then
			mCodEmpCCusto = ""
		Else
			mCodEmpCCusto = mDset.Fields("CodEmpCCusto").Value
		End If
		
		If IsDBNull(mDset.Fields("CodEmpLinha").Value) Then
			mCodEmpLinha = ""
		Else
			mCodEmpLinha = mDset.Fields("CodEmpLinha").Value
		End If
		If IsDBNull(mDset.Fields("CodEmpProjeto").Value) Then
			mCodEmpProj = ""
		Else
			mCodEmpProj = mDset.Fields("CodEmpProjeto").Value
		End If
		
		If IsDBNull(mDset.Fields("CodLotacao").Value) Then
			mCodLotacao = ""
		Else
			mCodLotacao = mDset.Fields("CodLotacao").Value
		End If
		
		If IsDBNull(mDset.Fields("CodCentroCusto").Value) Then
			mCodCentroCusto = ""
		Else
			mCodCentroCusto = mDset.Fields("CodCentroCusto").Value
		End If
		
		If IsDBNull(mDset.Fields("CodLinha").Value) Then
			mCodLinha = ""
		Else
			mCodLinha = mDset.Fields("CodLinha").Value
		End If
		If IsDBNull(mDset.Fields("CodProjeto").Value) Then
			mCodProjeto = ""
		Else
			mCodProjeto = mDset.Fields("CodProjeto").Value
		End If
		
		
		mRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes the row matching all eight codes. Retorno becomes 0 once the statement runs, whether
	''' or not any row matched. With no connection, the call on mCnx raises an error that lands in
	''' the handler, leaving Retorno at 2.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo Trata_Erro
		
		
		Dim mSql As String
		
		
		Dim oSQL As CRSql80.CRSql
		
		
		
		mSql = "DELETE FROM LINHA_NEGOCIO_PROJETO"
		mSql = mSql & " WHERE CodEmpLotac =$[" & mCodEmpLotac & "]"
		mSql = mSql & " AND CodEmpCCusto=$[" & mCodEmpCCusto & "]"
		mSql = mSql & " AND CodEmpLinha=$[" & mCodEmpLinha & "]"
		mSql = mSql & " AND CodEmpProjeto=$[" & mCodEmpProj & "]"
		mSql = mSql & " AND CodLotacao =$[" & mCodLotacao & "]"
		mSql = mSql & " AND CodCentroCusto =$[" & mCodCentroCusto & "]"
		mSql = mSql & " AND CodLinha =$[" & mCodLinha & "]"
		mSql = mSql & " AND CodProjeto =$[" & mCodProjeto & "]"
		
		'Instancia o objeto de acesso ao SQL
		oSQL = CR77Lib.oSQL
		
		
		'Traduz o Comando SQL  e lanca na propriedade SQLGerado
		If oSQL.CR_Traduz(mSql, False) Then
			Call mCnx.Execute(oSQL.CR_SQLGerado, , -1)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, vbCritical, "Método: Exclui", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		oSQL = Nothing
		
		
		mRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	
	''' <summary>
	''' Advances the set opened by MontaSet and loads the new row. Errors are ignored, so calling it
	''' again at the end still finds EOF and sets Retorno to 1; a loop can stop as soon as Retorno
	''' is not 0.
	''' </summary>
	Public Sub LeProximo()
		
		On Error Resume Next
		
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		
		mDset.MoveNext()
		
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		
		
		On Error Resume Next
		
		
		' Errors are ignored here, so closing a set that is already closed does no harm.
		If Not mDset Is Nothing Then mDset.Close()
		
		mDset = Nothing
		
		' Only the reference is dropped; the connection belongs to the caller and stays open.
		mCnx = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		
		mChaveExiste = False
		
		mBuscaChave = False
		
		mCnx = Nothing
		
		mDset = Nothing
		
		' -1 marks the database type as not yet given; MontaSet and BuscaChave refuse to run until
		' BDClasse replaces it. mTotalSet is not set here, so it stays False until BDConexao is
		' assigned.
		mTipoBanco = -1
		
		' edicao dos codigos primarios
		mCodEmpLotac = ""
		mCodLotacao = ""
		mCodEmpCCusto = ""
		mCodCentroCusto = ""
		mCodEmpLinha = ""
		mCodLinha = ""
		mCodEmpProj = ""
		mCodProjeto = ""
		
		Class_Initialize_VB6()
	End Sub
	
	' IDisposable impl da classe.
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' Runs the same cleanup whatever the disposing flag says. Afterwards mDset and mCnx are
	''' Nothing, so the object needs a new BDConexao before it is used again.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class
