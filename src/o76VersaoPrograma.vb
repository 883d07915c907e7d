Option Strict Off
Option Explicit On
Imports ADODB
Imports VBLibrary.VB6Methods
''' <summary>
''' Holds one SIS_VERSAO_PROGRAMA row, keyed by program name. MontaSet reads only the first matching
''' row, and there is no way to step further. Retorno uses 0 for success, 1 for not found and 2 for
''' an error.
''' </summary>
Friend Class o76VersaoPrograma
	'--------------------------------------------------------------------
	' VARIÁVEIS LOCAIS PARA ARMAZENAR OS PROPER TY VALUES
	'--------------------------------------------------------------------
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset 'local copy
	Private mvarRetorno As Short 'local copy
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	Private mvarTipoBanco As Short
	'--------------------------------------------------------------------
	Private mvpgNomePrograma As String
	'UPGRADE_NOTE: Version foi atualizada para mvpgVersao. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private mvpgVersao As String
	Private mvpgTamanho As Integer
	Private mvpgDataHora As String
	
	Public Property NomePrograma() As String
		Get
			NomePrograma = mvpgNomePrograma
		End Get
		Set(ByVal Value As String)
			mvpgNomePrograma = Value
		End Set
	End Property
	
	Public Property VERSAO() As String
		Get
			VERSAO = mvpgVersao
		End Get
		Set(ByVal Value As String)
			mvpgVersao = Value
		End Set
	End Property
	
	Public Property Tamanho() As Integer
		Get
			Tamanho = mvpgTamanho
		End Get
		Set(ByVal Value As Integer)
			mvpgTamanho = Value
		End Set
	End Property
	
	Public Property DataHora() As String
		Get
			DataHora = mvpgDataHora
		End Get
		Set(ByVal Value As String)
			mvpgDataHora = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Data As ADODB.Connection)
			mvarCn = Data
			' Setting BD also sets TotalSet to True, replacing any value set before it.
			mvarTotalSet = True
		End Set
	End Property
	
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	
	
	Public Sub MontaSet()
		Dim SQL As String
		On Error GoTo L_Erro
		
		SQL = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oVersaoPrograma:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If Not mvarDset Is Nothing AndAlso mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
		mvarDset = Nothing
		
		mvarDset = New ADODB.Recordset
		
		SQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"
		' As in Salva, only the first 8 characters of the name are used as the key.
		SQL = SQL & " WHERE vpgNomePrograma ='" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "'"
		
		mvarDset = mvarCn.Execute(SQL)
		If mvarDset.EOF Then
			mvarRetorno = 1
			mvarDset.Close()
			Exit Sub
		End If
		
		
		sMoveDados()
		If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
		
L_Sair: 
		Exit Sub
		
L_Erro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	Public Sub Salva()
		On Error GoTo L_Erro
		
		Dim SQL As String
		Dim mInclui As Short
		Dim mRset As ADODB.Recordset
		
		SQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"
		' Only the first 8 characters of the name are the key, both here and in the write below.
		' For example, "ABCDEFGHIJ" is stored as "ABCDEFGH", so names that share those 8
		' characters share one row.
		SQL = SQL & " WHERE vpgNomePrograma ='" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "'"
		
		mRset = mvarCn.Execute(SQL)
		
		' Salva has no mode: an existing row is updated, otherwise a new one is inserted.
		If mRset.EOF Then
			mInclui = 1
		Else
			mInclui = 0
		End If
		
L_Grava: 
		If mInclui = 1 Then
			
			SQL = "INSERT INTO SIS_VERSAO_PROGRAMA("
			SQL = SQL & "vpgNomePrograma,"
			SQL = SQL & "vpgVersao,"
			SQL = SQL & "vpgTamanho,"
			SQL = SQL & "vpgDataHora)"
			SQL = SQL & " VALUES ("
			SQL = SQL & "'" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "',"
			SQL = SQL & "'" & Replace(mvpgVersao, "'", "''") & "',"
			' Tamanho goes in unquoted as a number, while DataHora is stored as text rather than
			' as a database date.
			SQL = SQL & mvpgTamanho & ","
			SQL = SQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mvpgDataHora) & "')"
			
		Else
			
			SQL = "UPDATE SIS_VERSAO_PROGRAMA SET "
			SQL = SQL & "vpgVersao ='" & Replace(mvpgVersao, "'", "''") & "',"
			SQL = SQL & "vpgTamanho = " & mvpgTamanho & ","
			SQL = SQL & "vpgDataHora ='" & CR77Lib.oLib.CR_fCheckTexto(mvpgDataHora) & "'"
			SQL = SQL & " WHERE "
			SQL = SQL & " vpgNomePrograma ='" & Replace(Left(mvpgNomePrograma, 8), "'", "''") & "'"
		End If
		
		mvarCn.Execute(SQL)
		
		
		mvarRetorno = 0
		
L_Sair: 
		If Not IsNothing(mRset) Then mRset.Close()
		mRset = Nothing
		Exit Sub
		
L_Erro: 
		' When the handler returns 4, the write runs again from L_Grava. The program name is added
		' to the error context.
		If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva Programa: " & mvpgNomePrograma) = 4 Then
			Resume L_Grava
		End If
		mvarRetorno = 2
		Resume L_Sair
	End Sub
	
	
	Private Sub sMoveDados()
		On Error GoTo L_Erro
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'''Atribuir às variáveis locais os valores contidos no objeto RecordSet
		If IsDBNull(mvarDset.Fields("vpgNomePrograma").Value) Then
			mvpgNomePrograma = ""
		Else
			mvpgNomePrograma = mvarDset.Fields("vpgNomePrograma").Value
		End If
		
		If IsDBNull(mvarDset.Fields("vpgVersao").Value) Then
			mvpgVersao = ""
		Else
			mvpgVersao = mvarDset.Fields("vpgVersao").Value
		End If
		
		' Null columns become empty text or 0, so a stored null cannot be told apart from an empty
		' value or 0.
		If IsDBNull(mvarDset.Fields("vpgTamanho").Value) Then
			mvpgTamanho = 0
		Else
			mvpgTamanho = mvarDset.Fields("vpgTamanho").Value
		End If
		
		If IsDBNull(mvarDset.Fields("vpgDataHora").Value) Then
			mvpgDataHora = ""
		Else
			mvpgDataHora = mvarDset.Fields("vpgDataHora").Value
		End If
		
L_Fim: 
		mvarRetorno = 0
		Exit Sub
L_Erro: 
		' Any error while reading fields ends with Retorno 2. Fields read before the error keep
		' their new values.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
		'UPGRADE_NOTE: O objeto mvarCn não poderá ser destruído até que seja 'coletado' pelo Coletor de Lixo do .NET. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarCn = Nothing
		'UPGRADE_NOTE: O objeto mvarDset não poderá ser destruído até que seja 'coletado' pelo Coletor de Lixo do .NET. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarDset = Nothing
		mvarTipoBanco = -1 '-1 significa que o atributo TipoBanco não foi setado
	End Sub
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not IsNothing(mvarDset) And mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then
			mvarDset.Close()
		End If
		'UPGRADE_NOTE: O objeto mvarDset não poderá ser destruído até que seja 'coletado' pelo Coletor de Lixo do .NET. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mvarDset = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		mvarTipoBanco = -1 '-1 significa que o atributo TipoBanco não foi setado
		mvpgNomePrograma = ""
		mvpgVersao = ""
		mvpgDataHora = ""
		Class_Initialize_VB6()
	End Sub
	
End Class
