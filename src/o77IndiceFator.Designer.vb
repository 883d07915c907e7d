Option Strict Off
Option Explicit On
Friend Class o77IndiceFator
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
	Private mifaCodIndicEconomico As String 'local copy
	Private mifaDtInicVigencia As Object 'local copy
	Private mifaValorIndice As Double 'local copy
	Private mifaFatorMultiplicacao As Double 'local copy
	Private mifaFatorDivisao As Double 'local copy
	Private mifaReserva As String 'local copy
	
	Private mifaDtInicio As String
	Private mifaDtFinal As String
	
	'** Propriedades Publicas do Objeto
	Public Property CodIndicEconomico() As String
		Get
			CodIndicEconomico = mifaCodIndicEconomico
		End Get
		Set(ByVal value As String)
			mifaCodIndicEconomico = value
		End Set
	End Property
	Public WriteOnly Property dtInicio() As String
		Set(ByVal Value As String)
			mifaDtInicio = Value
		End Set
	End Property
	Public WriteOnly Property DtFInal() As String
		Set(ByVal Value As String)
			mifaDtFinal = Value
		End Set
	End Property
	Public Property DtInicVigencia() As String
		Get
			DtInicVigencia = CStr(mifaDtInicVigencia)
		End Get
		Set(ByVal value As String)
			mifaDtInicVigencia = value
		End Set
	End Property
	Public Property ValorIndice() As Double
		Get
			ValorIndice = mifaValorIndice
		End Get
		Set(ByVal value As Double)
			mifaValorIndice = value
		End Set
	End Property
	Public Property FatorMultiplicacao() As Double
		Get
			FatorMultiplicacao = mifaFatorMultiplicacao
		End Get
		Set(ByVal value As Double)
			mifaFatorMultiplicacao = value
		End Set
	End Property
	Public Property FatorDivisao() As Double
		Get
			FatorDivisao = mifaFatorDivisao
		End Get
		Set(ByVal value As Double)
			mifaFatorDivisao = value
		End Set
	End Property
	Public Property Reserva() As String
		Get
			Reserva = mifaReserva
		End Get
		Set(ByVal value As String)
			mifaReserva = value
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
			VBLibrary.VB6Methods.MsgBox6("oIndicFator:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		' Verifica se já montou algum recordset anteriormente e fecha-o
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		vSQL = "SELECT * FROM INDICE_FATOR "
		vSQL = vSQL & " WHERE ifaCodIndicEconomico = '" & Replace(mifaCodIndicEconomico, "'", "''") & "'"
		If Not mvarTotalSet Then
			vSQL = vSQL & " AND  ifaDtInicVigencia=" & oLib.CR_FormatData(mifaDtInicio, mvarTipoBanco)
		Else
			vSQL = vSQL & " AND  ifaDtInicVigencia BETWEEN " & oLib.CR_FormatData(mifaDtInicio, mvarTipoBanco)
			vSQL = vSQL & " AND " & oLib.CR_FormatData(mifaDtFinal, mvarTipoBanco)
			vSQL = vSQL & " ORDER BY ifaDtInicVigencia DESC"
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
		Exit Sub
		Resume 
	End Sub
	
	
	Public Sub Salva(ByVal pModo As Short)
		Dim vRow As ADODB.Recordset
		Dim vSQL As String
		Dim vBanco As Short
		vSQL = ""
		On Error GoTo TrataErro
		
		vSQL = "SELECT * FROM INDICE_FATOR"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " ifaCodIndicEconomico ='" & Replace(mifaCodIndicEconomico, "'", "''") & "'"
		
		vSQL = vSQL & " AND ifaDtInicVigencia = " & oLib.CR_FormatData(CStr(mifaDtInicVigencia), mvarTipoBanco)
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
			vSQL = "INSERT INTO INDICE_FATOR("
			vSQL = vSQL & " ifaCodIndicEconomico,"
			vSQL = vSQL & " ifaDtInicVigencia,"
			vSQL = vSQL & " ifaValorIndice,"
			vSQL = vSQL & " ifaFatorMultiplicacao,"
			vSQL = vSQL & " ifaFatorDivisao,"
			vSQL = vSQL & "ifaReserva)"
			vSQL = vSQL & " VALUES ("
			vSQL = vSQL & "'" & Replace(mifaCodIndicEconomico, "'", "''") & "',"
			If Trim(CStr(mifaDtInicVigencia)) = "" Then
				vSQL = vSQL & "NULL,"
			Else
				vSQL = vSQL & oLib.CR_FormatDataEdit(CStr(mifaDtInicVigencia), mvarTipoBanco, "") & ","
			End If
			vSQL = vSQL & oLib.CR_DesformatVlr(CStr(mifaValorIndice)) & ","
			vSQL = vSQL & oLib.CR_DesformatVlr(CStr(mifaFatorMultiplicacao)) & ","
			vSQL = vSQL & oLib.CR_DesformatVlr(CStr(mifaFatorDivisao)) & ","
			vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mifaReserva) & "')"
		Else 'update
			vSQL = "UPDATE INDICE_FATOR SET "
			vSQL = vSQL & "ifaValorIndice = " & oLib.CR_DesformatVlr(CStr(mifaValorIndice)) & ","
			vSQL = vSQL & "ifaFatorMultiplicacao = " & oLib.CR_DesformatVlr(CStr(mifaFatorMultiplicacao)) & ","
			vSQL = vSQL & "ifaFatorDivisao = " & oLib.CR_DesformatVlr(CStr(mifaFatorDivisao)) & ","
			vSQL = vSQL & "ifaReserva ='" & oLib.CR_fCheckTexto(mifaReserva) & "'"
			vSQL = vSQL & " WHERE "
			vSQL = vSQL & " ifaCodIndicEconomico ='" & Replace(mifaCodIndicEconomico, "'", "''") & "'"
			vSQL = vSQL & " AND ifaDtInicVigencia = " & oLib.CR_FormatData(CStr(mifaDtInicVigencia), mvarTipoBanco)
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
		If IsDbNull(mvarDset.Fields("ifaCodIndicEconomico").Value) Then
			mifaCodIndicEconomico = ""
		Else
			mifaCodIndicEconomico = CStr(mvarDset.Fields("ifaCodIndicEconomico").Value)
		End If
		If IsDbNull(mvarDset.Fields("ifaDtInicVigencia").Value) Then
			mifaDtInicVigencia = ""
		Else
			mifaDtInicVigencia = mvarDset.Fields("ifaDtInicVigencia").Value
		End If
		If IsDbNull(mvarDset.Fields("ifaValorIndice").Value) Then
			mifaValorIndice = 0
		Else
			mifaValorIndice = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("ifaValorIndice").Value))
		End If
		If IsDbNull(mvarDset.Fields("ifaFatorMultiplicacao").Value) Then
			mifaFatorMultiplicacao = 0
		Else
			mifaFatorMultiplicacao = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("ifaFatorMultiplicacao").Value))
		End If
		If IsDbNull(mvarDset.Fields("ifaFatorDivisao").Value) Then
			mifaFatorDivisao = 0
		Else
			mifaFatorDivisao = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("ifaFatorDivisao").Value))
		End If
		If IsDbNull(mvarDset.Fields("ifaReserva").Value) Then
			mifaReserva = ""
		Else
			mifaReserva = CStr(mvarDset.Fields("ifaReserva").Value)
		End If
		
		mvarRetorno = 0
		
		Exit Sub
TrataErro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		
	End Sub
	
	
	Public Sub Exclui()
		On Error GoTo TrataErro
		Dim vRow As Object
		
		Dim vSQL As String
		vSQL = "DELETE FROM INDICE_FATOR "
		vSQL = vSQL & " WHERE ifaCodIndicEconomico = '" & Replace(mifaCodIndicEconomico, "'", "''") & "'"
		vSQL = vSQL & " AND ifaDtInicVigencia = " & oLib.CR_FormatData(CStr(mifaDtInicVigencia), mvarTipoBanco)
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
		mifaCodIndicEconomico = ""
		mifaReserva = ""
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
