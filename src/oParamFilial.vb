' Loads, browses, inserts, updates and deletes rows of the PARAMETRO_FILIAL table through an ADODB
' connection that the caller supplies in BD. The caller fills the key properties (company code,
' branch number, sequential number) and then calls one of four methods: MontaSet copies the first
' matching row into the properties, LeProximo steps to later rows, Salva writes the property
' values, and Exclui deletes the keyed row. Outcomes come back only through Retorno, so the caller
' reads it after each call. The open recordset is held between calls until Dispose closes it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Friend Class oParamFilial
	
	Implements System.IDisposable
	
	'objeto de conexão com o banco de dados
	Private mvarCn As ADODB.Connection = Nothing
	
	'objeto de conjunto de registros
	Private mvarDset As ADODB.Recordset = Nothing
	
	'variável de retorno do objeto
	Private mvarRetorno As Short
	
	'tipo de banco de dados a ser acessado
	Private mvarTipoBanco As Short
	
	'definicao das propriedades de campos
	Private mparFilCodEmpresa As String = ""
	Private mparFilNroFilial As Short
	Private mparFilNroSequencial As Short
	Private mparFilNomeParametro As String = ""
	Private mparFilConteudoParam As String = ""
	
	Public Property FilCodEmpresa() As String
		Get
			FilCodEmpresa = mparFilCodEmpresa
		End Get
		Set(ByVal Value As String)
			mparFilCodEmpresa = Value
		End Set
	End Property
	
	Public Property FilNroFilial() As Short
		Get
			FilNroFilial = mparFilNroFilial
		End Get
		Set(ByVal Value As Short)
			mparFilNroFilial = Value
		End Set
	End Property
	
	Public Property FilNroSequencial() As Short
		Get
			FilNroSequencial = mparFilNroSequencial
		End Get
		Set(ByVal Value As Short)
			mparFilNroSequencial = Value
		End Set
	End Property
	
	Public Property FilNomeParametro() As String
		Get
			FilNomeParametro = mparFilNomeParametro
		End Get
		Set(ByVal Value As String)
			mparFilNomeParametro = Value
		End Set
	End Property
	
	Public Property FilConteudoParam() As String
		Get
			FilConteudoParam = mparFilConteudoParam
		End Get
		Set(ByVal Value As String)
			mparFilConteudoParam = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
		End Set
	End Property
	
	''' <summary>
	''' Outcome of the last operation: 0 success, 1 no row found or end of the recordset, 2 error or
	''' no connection, 15 insert refused because the key exists, 45 update refused because the key
	''' is missing.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	''' <summary>
	''' Opens a recordset for the current company and branch and loads its first row; a nonzero
	''' FilNroSequencial narrows it to one row, while 0 returns every sequential of the branch in
	''' ascending order for LeProximo to walk.
	''' </summary>
	Public Sub MontaSet()
		Dim sSQL As String = ""
		
		'verifica se existe bd definido
		If mvarCn Is Nothing Then
			' This check runs before the error handler is set, so a missing connection shows a
			' message box instead of going through oErr, though Retorno is still 2.
			VBLibrary.VB6Methods.MsgBox6("oParamFilial:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo vTrata
		
		'verifica se tem dset ativo, se sim fecha
		If Not mvarDset Is Nothing Then
			' Only one recordset is kept, so the previous one is closed before the new query
			' replaces it.
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		'monta instrucao sql
		sSQL = "SELECT * FROM PARAMETRO_FILIAL WHERE parFilCodEmpresa = '" & Replace(mparFilCodEmpresa, "'", "''") & "'"
		sSQL = sSQL & " AND parFilNroFilial = " & mparFilNroFilial
		' For example company 'A', branch 2 and sequential 3 give WHERE parFilCodEmpresa = 'A' AND
		' parFilNroFilial = 2 AND parFilNroSequencial = 3, while sequential 0 drops the last
		' condition and appends ORDER BY parFilNroSequencial.
		If mparFilNroSequencial <> 0 Then
			sSQL = sSQL & " AND parFilNroSequencial = " & mparFilNroSequencial
		Else 
			sSQL = sSQL & " ORDER BY parFilNroSequencial"
		End If
		
		'monta o dynaset
		mvarDset = mvarCn.Execute(sSQL, , 0)
		' An empty result leaves the properties as they were and sets 1; otherwise sMoveDados sets
		' Retorno.
		If mvarDset.EOF Then
			'se não existe
			mvarRetorno = 1
			Exit Sub
		End If
		
		'move dados
		Call sMoveDados()
		
		Exit Sub
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' pModo 1 inserts and any other value updates. The existence query runs first, so an insert
	''' over an existing key returns 15 and an update of a missing key returns 45, in both cases
	''' without writing anything.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim sSQL As String = ""
		Dim Existe As Short
		Dim oRs As ADODB.Recordset
		
		'MODO 1 = INCLUSAO
		'MODO 2 = ALTERACAO
		
		On Error GoTo vTrata
		
		'verifica se ja existe
		sSQL = "SELECT * FROM PARAMETRO_FILIAL"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " parFilCodEmpresa ='" & Replace(mparFilCodEmpresa, "'", "''") & "'"
		sSQL = sSQL & " AND parFilNroFilial = " & mparFilNroFilial
		sSQL = sSQL & " AND parFilNroSequencial = " & mparFilNroSequencial
		oRs = mvarCn.Execute(sSQL, , 0)
		
		If oRs.EOF Then
			'se nao existe
			If pModo = 1 Then
				Existe = 1
			Else 
				mvarRetorno = 45
				GoTo vSaida
			End If
		Else 
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo vSaida
			Else 
				Existe = 0
			End If
		End If
		
		' Existe is 1 when an INSERT is built and 0 when an UPDATE is; the UPDATE never changes
		' the three key columns.
		If Existe = 1 Then
			
			sSQL = "INSERT INTO PARAMETRO_FILIAL("
			sSQL = sSQL & " parFilCodEmpresa,"
			sSQL = sSQL & " parFilNroFilial,"
			sSQL = sSQL & " parFilNroSequencial,"
			sSQL = sSQL & " parFilNomeParametro,"
			sSQL = sSQL & "parFilConteudoParam)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "'" & Replace(mparFilCodEmpresa, "'", "''") & "',"
			sSQL = sSQL & "" & mparFilNroFilial & ","
			sSQL = sSQL & "" & mparFilNroSequencial & ","
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mparFilNomeParametro) & "',"
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mparFilConteudoParam) & "')"
			
		Else 
			
			sSQL = "UPDATE PARAMETRO_FILIAL SET "
			sSQL = sSQL & "parFilNomeParametro ='" & oLib.CR_fCheckTexto(mparFilNomeParametro) & "',"
			sSQL = sSQL & "parFilConteudoParam ='" & oLib.CR_fCheckTexto(mparFilConteudoParam) & "'"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " parFilCodEmpresa ='" & Replace(mparFilCodEmpresa, "'", "''") & "'"
			sSQL = sSQL & " AND parFilNroFilial = " & mparFilNroFilial
			sSQL = sSQL & " AND parFilNroSequencial = " & mparFilNroSequencial
			
		End If
		
		'executa SQL
		mvarCn.Execute(sSQL)
		mvarRetorno = 0
		
' Both the normal and the error path end here, so the existence-check recordset is closed in every
' case; the Nothing test covers an error raised before oRs was assigned.
vSaida: 
		
		If Not oRs Is Nothing Then oRs.Close()
		oRs = Nothing
		Exit Sub
		
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume vSaida
		
	End Sub
	
	''' <summary>
	''' Copies the current row into the property fields, key fields included, so after a listing
	''' FilNroSequencial names the row just read and a later Salva or Exclui targets that row. NULL
	''' text becomes an empty string, NULL numbers become 0, and text is trimmed.
	''' </summary>
	Private Sub sMoveDados()
		
		'ENCONTROU DADOS
		
		On Error GoTo vTrata
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'PEGA DADOS E ARMAZENA NAS VARIAVEIS
		If IsDbNull(mvarDset.Fields("parFilCodEmpresa").Value) Then
			mparFilCodEmpresa = ""
		Else
			mparFilCodEmpresa = mvarDset.Fields("parFilCodEmpresa").Value
		End If
		If IsDbNull(mvarDset.Fields("parFilNroFilial").Value) Then
			mparFilNroFilial = 0
		Else
			mparFilNroFilial = mvarDset.Fields("parFilNroFilial").Value
		End If
		If IsDbNull(mvarDset.Fields("parFilNroSequencial").Value) Then
			mparFilNroSequencial = 0
		Else
			mparFilNroSequencial = mvarDset.Fields("parFilNroSequencial").Value
		End If
		If IsDbNull(mvarDset.Fields("parFilNomeParametro").Value) Then
			mparFilNomeParametro = ""
		Else
			mparFilNomeParametro = Trim(mvarDset.Fields("parFilNomeParametro").Value)
		End If
		If IsDbNull(mvarDset.Fields("parFilConteudoParam").Value) Then
			mparFilConteudoParam = ""
		Else
			mparFilConteudoParam = Trim(mvarDset.Fields("parFilConteudoParam").Value)
		End If
		
		'RETORNO = SUCESSO
		mvarRetorno = 0
		
		Exit Sub
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		
		Exit Sub
	End Sub
	
	''' <summary>
	''' Deletes by all three key properties without checking existence, so a missing row still
	''' reports 0.
	''' </summary>
	Public Sub Exclui()
		
		Dim sSQL As String = ""
		
		On Error GoTo vTrata
		
		sSQL = "DELETE FROM PARAMETRO_FILIAL WHERE parFilCodEmpresa = '" & Replace(mparFilCodEmpresa, "'", "''") & "'"
		sSQL = sSQL & " AND parFilNroFilial = " & mparFilNroFilial & " AND parFilNroSequencial = " & mparFilNroSequencial
		mvarCn.Execute(sSQL)
		
		mvarRetorno = 0
		Exit Sub
		
vTrata: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	Public Sub LeProximo()
		
		' Errors here are not sent to oErr; a failing MoveNext or EOF check is skipped rather than
		' reported as 2.
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes only the held recordset, ignoring errors; the BD connection is left open for whoever
	''' supplied it.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' The disposing flag is not consulted; both Dispose paths run the same recordset cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Call Class_Terminate_VB6()
	End Sub
End Class
