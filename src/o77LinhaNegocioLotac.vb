Option Strict Off
Option Explicit On

''' <summary>
''' The lotações linked to a business line (LINHA_NEGOCIO_LOTACAO: CodEmpresa, CodLinha, CodLotacao),
''' in the shape of o77LinhaNegocioCCxProj. MontaSet reads the link of the current key (TotalSet
''' False) or every link of the company (TotalSet True); Salva inserts the current key and refuses
''' one that is there (error 15, Retorno 2); Exclui deletes the current key. Retorno is 0 for success,
''' 1 for no row or end of set and 2 for an error.
''' </summary>
Friend Class o77LinhaNegocioLotac
	Implements IDisposable
	
	
	Private Const ctObj As String = "V77LinhaNegocioLotac"
	
	' *********************************************************************************
	' *  CLASSE DE ACESSO A TABELA LINHA_NEGOCIO_LOTACAO                              *
	' *********************************************************************************
	
	
	Private mCnx As ADODB.Connection
	
	Private mDset As ADODB.Recordset
	
	'Conterao o retorno dos metodos
	Private mRetorno As Short
	
	'Indica se a montagem do set retornara todos os dados da tabela
	Private mTotalSet As Boolean
	
	'Tipo de banco (conforme tabela sis_empresa)
	Private mTipoBanco As Short
	
	Private mCodEmpresa As String
	Private mCodLinha As String
	Private mCodLotacao As String
	
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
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
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = Value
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
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	
	Public Sub MontaSet()
		On Error GoTo Trata_Erro
		
		Dim mSql As String
		Dim oSQL As CRSql80.CRSql
		
		'Testa se a conexao ja foi estabelecida
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'Testa se o tipo da classe ja foi definido
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		mDset = Nothing
		
		mSql = "SELECT * FROM LINHA_NEGOCIO_LOTACAO"
		mSql = mSql & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
		
		If Not mTotalSet Then
			mSql = mSql & " AND CodLinha =$[" & mCodLinha & "]"
			mSql = mSql & " AND CodLotacao =$[" & mCodLotacao & "]"
		End If
		mSql = mSql & " ORDER BY CodLinha, CodLotacao"
		
		'Traduz o Comando SQL  e lanca na propriedade SQLGerado
		oSQL = CR77Lib.oSQL
		If oSQL.CR_Traduz(mSql, False) Then
			mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, vbCritical, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
		oSQL = Nothing
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	
	'Salvamento dos dados: inclui o vinculo da chave atual (pModo como em o77LinhaNegocioCCxProj).
	'
	Public Sub Salva(ByVal pModo As Short)
		
		On Error GoTo Trata_Erro
		
		Dim mSql As String
		Dim mRS As ADODB.Recordset
		Dim oSQL As CRSql80.CRSql
		
		mSql = "SELECT * FROM LINHA_NEGOCIO_LOTACAO"
		mSql = mSql & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
		mSql = mSql & " AND CodLinha =$[" & mCodLinha & "]"
		mSql = mSql & " AND CodLotacao =$[" & mCodLotacao & "]"
		
		oSQL = CR77Lib.oSQL
		If oSQL.CR_Traduz(mSql, False) Then
			mRS = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro, vbCritical, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		oSQL = Nothing
		
		If Not mRS.EOF Then
			mRS.Close()
			Call CR77Lib.oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		mRS.Close()
		
Insert_Vo: 
		mSql = "INSERT INTO LINHA_NEGOCIO_LOTACAO("
		mSql = mSql & " CodEmpresa,"
		mSql = mSql & " CodLinha,"
		mSql = mSql & " CodLotacao)"
		mSql = mSql & " VALUES ("
		mSql = mSql & "$[" & mCodEmpresa & "],"
		mSql = mSql & "$[" & mCodLinha & "],"
		mSql = mSql & "$[" & mCodLotacao & "])"
		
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
		
Fim_Sub: 
		Exit Sub
		
Trata_Erro: 
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0) = 4 Then
			Resume Insert_Vo
		End If
		mRetorno = 2
		Resume Fim_Sub
	End Sub
	
	
	'Move dados do set para a classe
	'
	Private Sub sMoveDados()
		
		On Error GoTo Trata_Erro
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset.Fields("CodEmpresa").Value
		End If
		If IsDBNull(mDset.Fields("CodLinha").Value) Then
			mCodLinha = ""
		Else
			mCodLinha = mDset.Fields("CodLinha").Value
		End If
		If IsDBNull(mDset.Fields("CodLotacao").Value) Then
			mCodLotacao = ""
		Else
			mCodLotacao = mDset.Fields("CodLotacao").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	Public Sub Exclui()
		On Error GoTo Trata_Erro
		
		Dim mSql As String
		Dim oSQL As CRSql80.CRSql
		
		mSql = "DELETE FROM LINHA_NEGOCIO_LOTACAO"
		mSql = mSql & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
		mSql = mSql & " AND CodLinha =$[" & mCodLinha & "]"
		mSql = mSql & " AND CodLotacao =$[" & mCodLotacao & "]"
		
		oSQL = CR77Lib.oSQL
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
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mDset Is Nothing Then mDset.Close()
		mDset = Nothing
		mCnx = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		mCodEmpresa = ""
		mCodLinha = ""
		mCodLotacao = ""
	End Sub
	
	' IDisposable impl da classe.
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class
