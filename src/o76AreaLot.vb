Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' Wraps rows of CAD_AREA_LOTACAO keyed by company and lotação. Callers set BDConexao, BDClasse and
''' the key properties, then call MontaSet and LeProximo to read, BuscaChave to test whether the key
''' exists, Salva to insert or update, and Exclui to delete. They read Retorno afterwards: 0 means
''' success, 1 means no row or end of set, 2 means error.
''' </summary>
Friend Class o76AreaLot
	Implements System.IDisposable

	'--------------------------------------------------------------------------
	' #Class_Terminate# - MÉTODO VIRTUAL
	'	//@Todas as classes devem implementar
	'
	' Tipo: Private - Sub
	' Parametros:
	'
	'
	'--------------------------------------------------------------------------

	'--------------------------------------------------------------------------
	' #Class_Initialize# - MÉTODO VIRTUAL
	'	//@Todas as classes devem implementar
	'
	' Tipo: Private - Sub
	' Parametros:
	'
	'
	'--------------------------------------------------------------------------

	Private Const ctObj As String = "o76AreaLot" ' Constante com o Nome da Classe

	' Declaração dos Atributos do Recordset como Variaveis Privativas

	Private mChaveExiste As Boolean

	''' <summary>
	''' True only after BuscaChave has completed its query. It is reset to False at the start of
	''' each call and on error, while mChaveExiste holds the result itself.
	''' </summary>
	Private mBuscaChave As Boolean

	' Conexão inicialmente vazia
	Private mCnx As ADODB.Connection
	' Recordset inicialmente nulo
	Private mDset As ADODB.Recordset

	' Variavel que recebe o codigo de retorno dos métodos

	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet and Exclui leave CodArea out of their WHERE clause, so they act on every
	''' row for the company and lotação.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short

	'Novas Variaveis
	Private mTipoBanco As Short


	' Declaração dos Atributos da Classe como Variaveis Privativas
	Private mCodEmpresa As String
	Private mCodLotacao As String
	Private mCodArea As String


	' Atribuição dos Atributos como Propriedades da Classe
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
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


	Public Property CodArea() As String
		Get
			CodArea = mCodArea
		End Get
		Set(ByVal Value As String)
			mCodArea = Value
		End Set
	End Property


	' Propriedade que recebe a conexao vinda do Execdos
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.ConnectionClass
			mCnx = Value
			' Assigning a connection turns TotalSet on. A caller that wants the CodArea filter
			' must therefore set TotalSet = False after BDConexao, not before.
			mTotalSet = True
		End Set
	End Property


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


	''' <summary>
	''' Only the value -1 is tested. New starts at -1, and MontaSet and BuscaChave refuse to run
	''' (message 1020) until BDClasse supplies another value.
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

	'--------------------------------------------------------------------------
	' MontaSet()
	'
	' Tipo: Public - Sub
	' Parametros:
	'
	' Monta um recordset com vários dados
	'--------------------------------------------------------------------------
	Public Sub MontaSet()

		On Error GoTo MontaSet_Error

		Dim uSQL As CRSql80.CRSql
		Dim vSQLSelect As String
		Dim i As Short


		vSQLSelect = ""

		'Verifica se a conexão foi transmitida
		If mCnx Is Nothing Then
			i = oErr.CR_ExibeErros(1002, "", MsgBoxStyle.Critical, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If

		If mTipoBanco = -1 Then
			i = oErr.CR_ExibeErros(1020, "", MsgBoxStyle.Critical, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If

		'Torna nulo o recordset
		If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		mDset = Nothing

		mDset = New ADODB.Recordset
		vSQLSelect = "SELECT * FROM CAD_AREA_LOTACAO"
		vSQLSelect = vSQLSelect & " WHERE "
		vSQLSelect = vSQLSelect & " CodEmpresa =$[" & mCodEmpresa & "]"
		vSQLSelect = vSQLSelect & " AND CodLotacao =$[" & mCodLotacao & "]"
		' With TotalSet False and CodArea "A1", the filter matches that one area. With TotalSet
		' True, all areas of the company and lotação come back and LeProximo steps through them.
		If mTotalSet = False Then
			vSQLSelect = vSQLSelect & " AND CodArea =$[" & mCodArea & "]"
		End If

		uSQL = oSQL
		' The text with $[...] markers goes to CR_Traduz. Only when it returns True is
		' CR_SQLGerado executed; otherwise CR_MsgErro and the generated text are shown and
		' MontaSet_Exit sets Retorno = 2.
		If uSQL.CR_Traduz(vSQLSelect, False) = True Then
			' Abre o Set
			mDset = mCnx.Execute(uSQL.CR_SQLGerado, , 0)
		Else
			i = oErr.CR_ExibeErros(1019, uSQL.CR_MsgErro & vbCrLf & uSQL.CR_SQLGerado, MsgBoxStyle.Critical, "Método: MontaSet", 0)
			GoTo MontaSet_Exit
		End If

		uSQL = Nothing


		' An empty result gives Retorno = 1 and leaves the properties unchanged. Otherwise the
		' first row is copied into the properties by sMoveDados, which sets Retorno itself.
		If mDset.EOF = True Then
			mRetorno = 1
			GoTo MontaSet_Err
		Else
			Call sMoveDados()
		End If

' MontaSet_Err is the normal way out after the EOF branch and keeps Retorno = 1, while
' MontaSet_Exit marks a failure.
MontaSet_Err:
		Exit Sub
MontaSet_Exit:
		mRetorno = 2
		Exit Sub

MontaSet_Error:
		i = oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub

	'--------------------------------------------------------------------------
	' BuscaChave()
	'
	' Tipo: Public - Function
	' Parametros:
	'
	' Checa se já existe a chave dentro do banco de dados
	'--------------------------------------------------------------------------
	Public Function BuscaChave() As Boolean

		On Error GoTo BuscaChave_Error

		Dim uSQL As CRSql80.CRSql
		Dim vSQLSelect As String
		Dim vDset As ADODB.Recordset
		Dim i As Short

		vSQLSelect = ""

		mBuscaChave = False

		BuscaChave = False


		'Verifica se a conexão foi transmitida
		If mCnx Is Nothing Then
			i = oErr.CR_ExibeErros(1002, "", MsgBoxStyle.Critical, "Método: BuscaChave", 1)
			Exit Function
		End If

		If mTipoBanco = -1 Then
			i = oErr.CR_ExibeErros(1020, "", MsgBoxStyle.Critical, "Método: BuscaChave", 1)
			Exit Function
		End If

		' The search filters only on CodEmpresa and CodLotacao, so CodArea never affects whether
		' the key is found.
		vSQLSelect = "SELECT * FROM CAD_AREA_LOTACAO"
		vSQLSelect = vSQLSelect & " WHERE "
		vSQLSelect = vSQLSelect & " CodEmpresa =$[" & mCodEmpresa & "]"
		vSQLSelect = vSQLSelect & " AND CodLotacao =$[" & mCodLotacao & "]"

		uSQL = oSQL
		If uSQL.CR_Traduz(vSQLSelect, False) = True Then
			vDset = mCnx.Execute(uSQL.CR_SQLGerado, , 0)
		Else
			i = oErr.CR_ExibeErros(1019, uSQL.CR_MsgErro & vbCrLf & uSQL.CR_SQLGerado, MsgBoxStyle.Critical, "Método: BuscaChave", 0)
			GoTo BuscaChave_Exit
		End If

		uSQL = Nothing


		' The recordset is only tested for EOF. Retorno is not touched by BuscaChave; callers use
		' the Boolean result.
		If vDset.EOF = True Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If

		mBuscaChave = True

		BuscaChave = mChaveExiste

BuscaChave_Exit:
		If Not vDset Is Nothing AndAlso vDset.State <> ADODB.ObjectStateEnum.adStateClosed Then vDset.Close()
		vDset = Nothing
		Exit Function

BuscaChave_Error:
		i = oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: BuscaChave", 0)
		mBuscaChave = False

		BuscaChave = False
		' Resuming at BuscaChave_Exit closes and releases the local recordset after a failure as
		' well as on the normal path.
		Resume BuscaChave_Exit

	End Function

	'--------------------------------------------------------------------------
	' #Salva#
	'
	' Tipo: Public - Sub
	' Parametros:
	'
	' Salva dados em uma tabela
	'--------------------------------------------------------------------------
	Public Sub Salva(ByVal pModo As Short)

		On Error GoTo Salva_Error

		Dim uSQL As CRSql80.CRSql
		Dim vSQLSelect As String

		Dim vDset As ADODB.Recordset
		Dim vExiste As Short
		Dim vVazio As Boolean
		Dim i As Short


		' Salva first reads the key (company plus lotação) to choose between INSERT and UPDATE. A
		' pModo of 1 means a new record, and any other value means an edit.
		vSQLSelect = "SELECT * FROM CAD_AREA_LOTACAO"
		vSQLSelect = vSQLSelect & " WHERE "
		vSQLSelect = vSQLSelect & " CodEmpresa =$[" & mCodEmpresa & "]"
		vSQLSelect = vSQLSelect & " AND CodLotacao =$[" & mCodLotacao & "]"

		uSQL = oSQL
		If uSQL.CR_Traduz(vSQLSelect, False) = True Then
			vDset = mCnx.Execute(uSQL.CR_SQLGerado, , 0)
		Else
			i = oErr.CR_ExibeErros(1019, uSQL.CR_MsgErro, MsgBoxStyle.Critical, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If

		uSQL = Nothing

		vVazio = vDset.EOF
		vDset.Close()

		' No row with pModo 1 inserts, and no row otherwise shows message 45. A row with pModo 1
		' shows message 15, and a row otherwise updates. For example, pModo 2 with an existing row
		' sets vExiste = 0 and builds the UPDATE.
		If vVazio = True Then
			If pModo = 1 Then
				vExiste = 1
			Else
				i = oErr.CR_ExibeErros(45, "", MsgBoxStyle.Critical, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				i = oErr.CR_ExibeErros(15, "", MsgBoxStyle.Critical, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			Else
				vExiste = 0
			End If
		End If


' Salva_Grava is also the target of a Retry from the error handler. The write then runs again with
' the vExiste already chosen, without reading the key again.
Salva_Grava:
		If vExiste = 1 Then
			vSQLSelect = "INSERT INTO CAD_AREA_LOTACAO("
			vSQLSelect = vSQLSelect & "CodEmpresa,"
			vSQLSelect = vSQLSelect & "CodArea,"
			vSQLSelect = vSQLSelect & "CodLotacao)"
			vSQLSelect = vSQLSelect & " VALUES ("
			vSQLSelect = vSQLSelect & "$[" & mCodEmpresa & "],"
			vSQLSelect = vSQLSelect & "$[" & mCodArea & "],"
			vSQLSelect = vSQLSelect & "$[" & mCodLotacao & "])"
		Else
			' The UPDATE changes only CodArea. Company and lotação select the rows, so every row
			' with that key receives the new area.
			vSQLSelect = "UPDATE CAD_AREA_LOTACAO SET "
			vSQLSelect = vSQLSelect & "CodArea =$[" & mCodArea & "]"
			vSQLSelect = vSQLSelect & " WHERE "
			vSQLSelect = vSQLSelect & " CodEmpresa =$[" & mCodEmpresa & "]"
			vSQLSelect = vSQLSelect & " AND CodLotacao =$[" & mCodLotacao & "]"
		End If

		uSQL = oSQL
		If uSQL.CR_Traduz(vSQLSelect, False) = True Then
			mCnx.Execute(uSQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			i = oErr.CR_ExibeErros(1019, uSQL.CR_MsgErro & vbCrLf & uSQL.CR_SQLGerado, MsgBoxStyle.Critical, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If

		uSQL = Nothing

		mRetorno = 0
Salva_Err:
		Exit Sub

Salva_Error:
		i = oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: Salva", 0)
		' When the error dialog returns Retry, only the INSERT or UPDATE step is repeated. Any
		' other answer ends with Retorno = 2.
		If i = MsgBoxResult.Retry Then
			Resume Salva_Grava
		End If
		mRetorno = 2
		Resume Salva_Err
	End Sub

	'--------------------------------------------------------------------------
	' #MoveDados#
	'
	' Tipo: Private - Sub
	' Parametros:
	'
	' Move dados para as propriedades e anexos
	'--------------------------------------------------------------------------
	Private Sub sMoveDados()

		On Error GoTo MoveDados_Error

		Dim i As Short

		' MontaSet and LeProximo call this after positioning mDset. An absent set or EOF gives
		' Retorno = 1 without touching the properties.
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If

		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If


		' Null columns become empty strings. The values overwrite the key properties, so a
		' following Salva or Exclui acts on the row last read.
		If IsDBNull(mDset("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset("CodEmpresa").Value
		End If
		If IsDBNull(mDset("CodLotacao").Value) Then
			mCodLotacao = ""
		Else
			mCodLotacao = mDset("CodLotacao").Value
		End If
		If IsDBNull(mDset("CodArea").Value) Then
			mCodArea = ""
		Else
			mCodArea = mDset("CodArea").Value
		End If


		mRetorno = 0
		Exit Sub


MoveDados_Error:
		i = oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub

	'--------------------------------------------------------------------------
	' #Exclui#
	'
	' Tipo: Public - Sub
	' Parametros:
	'
	' Exclui o registro corrente no banco de dados
	'--------------------------------------------------------------------------
	Public Sub Exclui()
		On Error GoTo Exclui_Error

		Dim uSQL As CRSql80.CRSql
		Dim vSQLDelete As String
		Dim i As Short


		' With TotalSet True, the CodArea condition is left out, so every area row for the company
		' and lotação is deleted. Otherwise only the row matching all three codes is deleted.
		vSQLDelete = "DELETE FROM CAD_AREA_LOTACAO"
		vSQLDelete = vSQLDelete & " WHERE "
		vSQLDelete = vSQLDelete & " CodEmpresa =$[" & mCodEmpresa & "]"
		If mTotalSet = False Then
			vSQLDelete = vSQLDelete & " AND CodArea =$[" & mCodArea & "]"
		End If
		vSQLDelete = vSQLDelete & " AND CodLotacao =$[" & mCodLotacao & "]"


		uSQL = oSQL
		If uSQL.CR_Traduz(vSQLDelete, False) = True Then
			mCnx.Execute(uSQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			i = oErr.CR_ExibeErros(1019, uSQL.CR_MsgErro & vbCrLf & uSQL.CR_SQLGerado, MsgBoxStyle.Critical, "Método: Exclui", 0)
			mRetorno = 2
			Exit Sub
		End If

		uSQL = Nothing

		mRetorno = 0

Exclui_Exit:
		Exit Sub

Exclui_Error:
		i = oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: Exclui", 0)
		mRetorno = 2
	End Sub

	'--------------------------------------------------------------------------
	' #LeProximo#
	'
	' Tipo: Public - Sub
	' Parametros:
	'
	' Carrega o próximo registro do Set
	'--------------------------------------------------------------------------
	Public Sub LeProximo()

		' Errors are not sent to a handler here. Err.Number is checked by hand after MoveNext.
		On Error Resume Next

		' Calling LeProximo before MontaSet has built a set gives Retorno = 1.
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If

		mDset.MoveNext()

		If Err.Number <> 0 Then
			mRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: LeProximo", 0)
			mRetorno = 2
			Exit Sub
		End If

		' Reaching the end of the set gives Retorno = 1, which ends a read loop. Otherwise
		' sMoveDados loads the new row and sets Retorno to 0 or 2.
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If

		Call sMoveDados()

	End Sub

	'UPGRADE_NOTE: Class_Initialize foi atualizado para Class_Initialize_VB6.
	Private Sub Class_Initialize_VB6()
		' Evento Initialize

	End Sub

	'UPGRADE_NOTE: Class_Terminate foi atualizado para Class_Terminate_VB6.
	Private Sub Class_Terminate_VB6()
		' Evento Terminate
		On Error Resume Next
		' On Error Resume Next lets Close fail on an already closed set without stopping cleanup.
		' The connection reference is dropped, but the connection is not closed here.
		If Not mDset Is Nothing Then mDset.Close()
		mDset = Nothing
		mCnx = Nothing

	End Sub


	' Sub New foi inserido para inicializar variáveis
	Public Sub New()
		MyBase.New()

		' Atribuição dos valores iniciais das propriedades
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		' -1 stands for "no database type given" and is what the guards in MontaSet and BuscaChave
		' test.
		mTipoBanco = -1
		mCodEmpresa = ""
		mCodLotacao = ""
		mCodArea = ""

		Class_Initialize_VB6()

	End Sub

	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub

	''' <summary>
	''' The disposing flag is not read, so both Dispose paths run the same cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub

End Class
