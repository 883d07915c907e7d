Option Strict Off
Option Explicit On
Friend Class o77IndicadorEconomico
	Implements System.IDisposable
	
	'** Declaracoes de variaveis, recordsets, etc. para funcionar a classe
	Private mvarCn As ADODB.Connection 'local copy
	Private mvarDset As ADODB.Recordset 'local copy
	Private mvarRetorno As Short 'local copy
	Private mvarTipoBanco As Short
	Private mvarTotalSet As Boolean
	
	'** Objetos e Colecoes globais da Classe, privadas
	'** Definir propriedade de acordo com o que existe na tabela de banco de dados
	'** para fazer o mapeamento entre o modulo de classe e aquele
	Private miecCodIndicEconomico As String 'local copy
	Private miecSimboloIndicEconom As String 'local copy
	Private miecDenominacao As String 'local copy
	Private miecTipoIndicEconom As Short 'local copy
	Private miecMoeda As Short 'local copy
	Private miecReserva As String 'local copy
	
	'** Propriedades Publicas do Objeto
	Public Property CodIndicEconomico() As String
		Get
			CodIndicEconomico = miecCodIndicEconomico
		End Get
		Set(ByVal value As String)
			miecCodIndicEconomico = value
		End Set
	End Property
	Public Property SimboloIndicEconom() As String
		Get
			SimboloIndicEconom = miecSimboloIndicEconom
		End Get
		Set(ByVal value As String)
			miecSimboloIndicEconom = value
		End Set
	End Property
	Public Property Denominacao() As String
		Get
			Denominacao = miecDenominacao
		End Get
		Set(ByVal value As String)
			miecDenominacao = value
		End Set
	End Property
	Public Property TipoIndicEconom() As Short
		Get
			TipoIndicEconom = miecTipoIndicEconom
		End Get
		Set(ByVal value As Short)
			miecTipoIndicEconom = value
		End Set
	End Property
	Public Property Moeda() As Short
		Get
			Moeda = miecMoeda
		End Get
		Set(ByVal value As Short)
			miecMoeda = value
		End Set
	End Property
	Public Property Reserva() As String
		Get
			Reserva = miecReserva
		End Get
		Set(ByVal value As String)
			miecReserva = value
		End Set
	End Property
	Public Property BD() As ADODB.Connection
		Get
			' Este Objeto retorna a conexao de banco de dados instanciado anteriormente
			BD = mvarCn
		End Get
		Set(ByVal value As ADODB.Connection)
			' Recebe a string de Conexao de um objeto previamente criado
			mvarCn = value
		End Set
	End Property
	Public ReadOnly Property Retorno() As Short
		Get
			' Este Objeto retorna um valor inteiro para qualquer erro em geral, no acesso
			' a classe
			Retorno = mvarRetorno
		End Get
	End Property
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	
	Public Sub MontaSet()
		On Error GoTo TrataErro
		
		Dim vSQL As String
		vSQL = ""
		
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oIndicEcon:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		' Verifica se já montou algum recordset anteriormente e fecha-o
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		vSQL = "SELECT * FROM INDIC_ECONOMICO "
		If Not mvarTotalSet Then
			vSQL = vSQL & " WHERE iecCodIndicEconomico='" & Replace(miecCodIndicEconomico, "'", "''") & "'"
		Else
			vSQL = vSQL & " ORDER BY iecCodIndicEconomico"
		End If
		' Executa a consulta chamando uma stored procedure passando seus literais como parâmetro, ou um texto contendo SQL
		mvarDset = mvarCn.Execute(vSQL, , 0)
		If mvarDset.EOF Then 'Check for invalid data condition
			mvarRetorno = 1
			Exit Sub
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
TrataErro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo TrataErro
		' Salva os dados no Banco de Dados
		Dim vRow As ADODB.Recordset
		Dim vSQL As String
		Dim vBanco As Short

		' Verifica se o texto mantem a variavel separada de acordo COM BD
		
		vSQL = "SELECT * FROM INDIC_ECONOMICO"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " iecCodIndicEconomico ='" & Replace(miecCodIndicEconomico, "'", "''") & "'"
		' Executa a consulta chamando uma stored procedure passando seus literais como parâmetro, ou um texto contendo SQL
		vRow = mvarCn.Execute(vSQL, , 0)
		If vRow.EOF Then 'Nao está cadastrado
			' Verifica se é um insert
			If pModo = 1 Then
				vBanco = 1
			Else
				mvarRetorno = 45
				GoTo TrataSaida
			End If
		Else ' está cadastrado
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo TrataSaida
			Else
				vBanco = 0
			End If
		End If
		
		If vBanco = 1 Then 'INSERT
			vSQL = "INSERT INTO INDIC_ECONOMICO("
			vSQL = vSQL & " iecCodIndicEconomico,"
			vSQL = vSQL & " iecSimboloIndicEconom,"
			vSQL = vSQL & " iecDenominacao,"
			vSQL = vSQL & " iecTipoIndicEconom,"
			vSQL = vSQL & " iecMoeda,"
			vSQL = vSQL & "iecReserva)"
			vSQL = vSQL & " VALUES ("
			vSQL = vSQL & "'" & Replace(miecCodIndicEconomico, "'", "''") & "',"
			vSQL = vSQL & "'" & Replace(miecSimboloIndicEconom, "'", "''") & "',"
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(miecDenominacao) & "',"
			vSQL = vSQL & miecTipoIndicEconom & ","
			vSQL = vSQL & miecMoeda & ","
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(miecReserva) & "')"
		Else 'update
			vSQL = "UPDATE INDIC_ECONOMICO SET "
			vSQL = vSQL & "iecSimboloIndicEconom ='" & Replace(miecSimboloIndicEconom, "'", "''") & "',"
			vSQL = vSQL & "iecDenominacao ='" & oLib.CR_fCheckTexto(miecDenominacao) & "',"
			vSQL = vSQL & "iecTipoIndicEconom = " & miecTipoIndicEconom & ","
			vSQL = vSQL & "iecMoeda = " & miecMoeda & ","
			vSQL = vSQL & "iecReserva ='" & oLib.CR_fCheckTexto(miecReserva) & "'"
			vSQL = vSQL & " WHERE "
			vSQL = vSQL & " iecCodIndicEconomico ='" & Replace(miecCodIndicEconomico, "'", "''") & "'"
		End If
		
		mvarCn.Execute(vSQL)
		mvarRetorno = 0
		
TrataSaida: 
		If Not vRow Is Nothing Then
			vRow.Close()
		End If
		vRow = Nothing
		
		Exit Sub
		
TrataErro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume TrataSaida
		
	End Sub
	
	
	Private Sub sMoveDados()
		On Error GoTo TrataErro
		' Método MoveDados() manipula os dados do recordset para propriedades
		
		' Testando se o recordset é vazio
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		ElseIf mvarDset.EOF Then 'Check for invalid data condition
			mvarRetorno = 1
			Exit Sub
		End If
		
		'Move os dados
		If IsDbNull(mvarDset.Fields("iecCodIndicEconomico").Value) Then
			miecCodIndicEconomico = ""
		Else
			miecCodIndicEconomico = CStr(mvarDset.Fields("iecCodIndicEconomico").Value)
		End If
		If IsDbNull(mvarDset.Fields("iecSimboloIndicEconom").Value) Then
			miecSimboloIndicEconom = ""
		Else
			miecSimboloIndicEconom = Trim(CStr(mvarDset.Fields("iecSimboloIndicEconom").Value))
		End If
		If IsDbNull(mvarDset.Fields("iecDenominacao").Value) Then
			miecDenominacao = ""
		Else
			miecDenominacao = Trim(CStr(mvarDset.Fields("iecDenominacao").Value))
		End If
		If IsDbNull(mvarDset.Fields("iecTipoIndicEconom").Value) Then
			miecTipoIndicEconom = 0
		Else
			miecTipoIndicEconom = CShort(mvarDset.Fields("iecTipoIndicEconom").Value)
		End If
		If IsDbNull(mvarDset.Fields("iecMoeda").Value) Then
			miecMoeda = 0
		Else
			miecMoeda = CShort(mvarDset.Fields("iecMoeda").Value)
		End If
		If IsDbNull(mvarDset.Fields("iecReserva").Value) Then
			miecReserva = ""
		Else
			miecReserva = CStr(mvarDset.Fields("iecReserva").Value)
		End If
		
		mvarRetorno = 0
		
		Exit Sub
TrataErro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		
	End Sub
	
	
	Public Sub Exclui()
		Dim vRow As Object
		
		Dim vSQL As String
		vSQL = ""
		On Error GoTo TrataErro
		vSQL = "DELETE FROM INDIC_ECONOMICO WHERE iecCodIndicEconomico = '" & Replace(miecCodIndicEconomico, "'", "''") & "'"
		mvarCn.Execute(vSQL)
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	
	Public Sub LeProximo()
		' Executa o MoveNext() e trata Erros
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
	End Sub
	
	'** Metodos da Classe
	'** Eventos da Classe
	Private Sub Class_Initialize_VB6() ' Cria uma instancia do objeto
	End Sub
	
	Private Sub Class_Terminate_VB6() ' Destroi o objeto
		
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
	
	Public Sub New()
		
		MyBase.New()
		mvarCn = Nothing
		mvarDset = Nothing
		miecCodIndicEconomico = ""
		miecSimboloIndicEconom = ""
		miecDenominacao = ""
		miecReserva = ""
		Class_Initialize_VB6()
		
	End Sub
	
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal Disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class
