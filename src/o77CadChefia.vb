''' <summary>
''' Keeps the WEB_CHEFIA table of chief-to-subordinate links, each keyed by level, chief code and
''' subordinate code. It loads those links and the people assigned to a lotação into collections,
''' inserts, updates and deletes single links, and rebuilds the whole table from the supervisor
''' column of PESSOA_FUNC. The caller must set BDConexao and BDClasse before any data method.
''' Otherwise errors 1002 or 1020 are raised. Carrega fills the list read through Chefias, Item and
''' Contador. Inclui and Edita call BuscaChave first to test whether the key exists.
''' GeraArvoreInicial walks the supervisor hierarchy depth-first through the recursive ProcessaNodo.
''' </summary>
Friend Class o77CadChefia
	Implements IDisposable

	''' <summary>
	''' Stays Nothing until the first Carrega and is replaced by each later call; Item and Contador
	''' dereference it, so they need Carrega to have run.
	''' </summary>
	Private mChefias As Collection 'local copy
	''' <summary>
	''' Filled and replaced by CarregaLotados and returned as is by Subordinados.
	''' </summary>
	Private mSubordinados As Collection 'local copy
	Private mOrdemSet As Short 'local copy

	'local variable(s) to hold property value(s)
	Private Const ctObj As String = "o77CadChefia:" 
	Private Const ctErr As String = "HUMANUS" 
	Private mCodErro As Integer 
	Private mDescErro As String = ""
	Private mTipoErro As Short 
	Private mNivel As Short
	''' <summary>
	''' Holds the caller's connection; no method here opens it, and Class_Terminate_VB6 only drops
	''' the reference.
	''' </summary>
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Shared recordset used by Carrega and CarregaLotados; BuscaChave and BuscaOrganograma declare
	''' a local recordset of the same name, so they leave this one untouched.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing
	''' <summary>
	''' The value -1 means BDClasse has not been set; while it stays -1, most public methods raise
	''' error 1020.
	''' </summary>
	Private mTipoBanco As Short = -1

	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection()
			mCnx = Value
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


	Public ReadOnly Property Chefias() As Collection
		Get
			Chefias = mChefias
		End Get
	End Property


	Public ReadOnly Property Subordinados() As Collection
		Get
			Subordinados = mSubordinados
		End Get
	End Property


	''' <summary>
	''' The index goes to a VB Collection, which counts from 1, so Item(1) is the first row Carrega
	''' read.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77Pessoa
		Get
			Item = mChefias.Item(pIndice)
		End Get
	End Property


	Public ReadOnly Property Contador() As Short
		Get
			Contador = mChefias.Count
		End Get
	End Property


	''' <summary>
	''' With pCodPessoa above 0, only links where that person is the subordinate are loaded; 0 or a
	''' negative value loads every link, ordered by level, then chief, then subordinate.
	''' </summary>
	Public Sub Carrega(ByVal pCodPessoa As Integer)

		Dim mSQL As String 
		Dim mChefe As o77Pessoa

		mSQL = "" 

		If mCnx Is Nothing Then 
			Err.Raise(1002,"o77CadChefia:Carrega",,ctErr)
		End If

		If mTipoBanco = -1 Then 
			Err.Raise(1020,"o77CadChefia:Carrega",,ctErr)
		End If

		mDset = Nothing
		mDset = New ADODB.Recordset

		' Rebuilding the collection on each call drops earlier results, so Contador reflects only
		' the latest load.
		If Not mChefias Is Nothing Then
			mChefias = Nothing
		End If
		mChefias = New Collection	

		Err.Clear() 

		mSQL = "SELECT C.*, M.mteNroMatrExterno,M.mteNomeExtenso,M.mteCodEmpresa"
		mSQL = mSQL & " FROM WEB_CHEFIA C, MATRICULA_EXTERNA M"
		' This is an inner join, so a link whose subordinate has no MATRICULA_EXTERNA row is not
		' loaded.
		mSQL = mSQL & " WHERE C.CodSubordinado=M.mteCodPessoa"
		If pCodPessoa > 0 Then 
			mSQL = mSQL & " AND C.CodSubordinado =%" & pCodPessoa
		End If
		mSQL = mSQL & " ORDER By C.Nivel, C.CodChefe, C.CodSubordinado"
			
		With CR77Lib.oSQL
			' The text is passed through CR_Traduz and the generated SQL is executed; if
			' translation fails, error 1019 carries the translator message and the generated text.
			If .CR_Traduz(mSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019,"o77CadChefia:Carrega",.CR_MsgErro & vbCrLf & .CR_SQLGerado,ctErr)
			End If
		End With 

		While  (Not mDset.EOF)
			mChefe = New o77Pessoa
			' Prefixing "" or 0 turns a Null field into text before assignment; for example, Nivel
			' Null gives "0", and Nivel 3 gives "03".
			mChefe.CodEmpresa = "" & mDset.Fields("mteCodEmpresa").Value
			mChefe.Nivel = 0 & mDset.Fields("Nivel").Value
			mChefe.CodChefe = mDset.Fields("CodChefe").Value
			mChefe.CodPessoa = mDset.Fields("CodSubordinado").Value
			mChefe.Matricula = 0 & mDset.Fields("mteNroMatrExterno").Value
			mChefe.Nome = "" & mDset.Fields("mteNomeExtenso").Value
			mChefias.Add(mChefe)
			mDset.MoveNext()
			VBLibrary.VB6Methods.DoEvents6()
		End While

		mDset.Close() 
		mDset = Nothing
	End Sub


	''' <summary>
	''' Inserts one link with its company code; error 15 is raised when the same level, chief and
	''' subordinate already exist. The existence check and the insert are separate statements.
	''' </summary>
	Public Sub Inclui(ByVal pObjeto As o77Pessoa)

		Dim mSQL As String 

		mSQL = ""

		If mCnx Is Nothing Then 
			Err.Raise(1002,"o77CadChefia:Inclui",,ctErr)
		End If

		If mTipoBanco = -1 Then 
			Err.Raise(1020,"o77CadChefia:Inclui",,ctErr)
		End If

		If BuscaChave(pObjeto.Nivel, pObjeto.CodChefe, pObjeto.CodPessoa) Then
			mCodErro = 15
			Err.Raise(mCodErro,"o77CadChefia:Inclui",,ctErr)
		End If

		mSQL = "INSERT INTO WEB_CHEFIA("
		mSQL = mSQL & "Nivel,CodChefe,CodSubordinado,CodEmpresa)"
		mSQL = mSQL & " VALUES ("

    With pObjeto
      mSQL = mSQL & "%" & .Nivel
      mSQL = mSQL & ",%" & .CodChefe
      mSQL = mSQL & ",%" & .CodPessoa
      mSQL = mSQL & ",$[" & .CodEmpresa	& "])"
    End With

		With CR77Lib.oSQL
			If .CR_Traduz(mSQL, False) Then
				mCnx.Execute(.CR_SQLGerado,,ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019,"o77CadChefia:Inclui",.CR_MsgErro & vbCrLf & .CR_SQLGerado,ctErr)
			End If
		End With
	End Sub


	''' <summary>
	''' Only CodEmpresa is changed; the three key fields pick the row, and error 45 is raised when
	''' that key is not found.
	''' </summary>
	Public Sub Edita(ByVal pObjeto As o77Pessoa)

		Dim mSQL As String

		mSQL = ""

		If mCnx Is Nothing Then 
			Err.Raise(1002,"o77CadChefia:Edita",,ctErr)
		End If

		If mTipoBanco = -1 Then 
			Err.Raise(1020,"o77CadChefia:Edita",,ctErr)
		End If

		If Not BuscaChave(pObjeto.Nivel, pObjeto.CodChefe, pObjeto.CodPessoa) Then
			mCodErro = 45
			Err.Raise(mCodErro,"o77CadChefia:Edita",,ctErr)
		End If

    With pObjeto
      mSQL = "UPDATE WEB_CHEFIA SET"
      mSQL = mSQL & " CodEmpresa =$[" & .CodEmpresa & "]"
      mSQL = mSQL & " WHERE Nivel = % " & .Nivel
      mSQL = mSQL & " AND CodChefe =%" & .CodChefe
      mSQL = mSQL & " AND CodSubordinado = %" & .CodPessoa
    End With

		With CR77Lib.oSQL
			If .CR_Traduz(mSQL, False) Then
				mCnx.Execute(.CR_SQLGerado,,ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019,"o77CadChefia:Edita",.CR_MsgErro & vbCrLf & .CR_SQLGerado,ctErr)
			End If
		End With
	End Sub


  ''' <summary>
  ''' Returns True when at least one WEB_CHEFIA row has this level, chief and subordinate, and False
  ''' when the query returns no rows.
  ''' </summary>
  Private Function BuscaChave(ByVal pNivel As String, ByVal pCodChefe As Integer, ByVal pCodSubord As Integer) As Boolean

    Dim mSQL As String 
    Dim mDset As ADODB.Recordset

    mSQL = "" 

    If mCnx Is Nothing Then 
      Err.Raise(1002,"o77CadChefia:BuscaChave",,ctErr)
    End If

    If mTipoBanco = -1 Then 
      Err.Raise(1020,"o77CadChefia:BuscaChave",,ctErr)
    End If

    mSQL = "SELECT * FROM WEB_CHEFIA"
    mSQL = mSQL & " WHERE Nivel =%" & pNivel
    mSQL = mSQL & " AND CodChefe =%" & pCodChefe
    mSQL = mSQL & " AND CodSubordinado=%" & pCodSubord

    With CR77Lib.oSQL
      If .CR_Traduz(mSQL, False) Then
        mDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019,"o77CadChefia:BuscaChave",.CR_MsgErro & vbCrLf & .CR_SQLGerado,ctErr)
      End If
    End With

    If mDset.EOF Then
      BuscaChave = FALSE
    Else
      BuscaChave = TRUE
    End If

    mDset.Close()
    mDset = Nothing
	End Function


  ''' <summary>
  ''' Does not check for existence first, so a key with no matching row deletes nothing and raises
  ''' no error.
  ''' </summary>
  Public Sub Exclui(ByVal pObjeto As o77Pessoa)

    Dim mSQL As String

    mSQL = ""

    If mCnx Is Nothing Then 
      Err.Raise(1002,"o77CadChefia:Exclui",,ctErr)
    End If

    If mTipoBanco = -1 Then 
      Err.Raise(1020,"o77CadChefia:Exclui",,ctErr)
    End If

    With pObjeto
      mSQL = "DELETE FROM WEB_CHEFIA"
      mSQL = mSQL & " WHERE Nivel = % " & .Nivel
      mSQL = mSQL & " AND CodChefe =%" & .CodChefe
      mSQL = mSQL & " AND CodSubordinado = %" & .CodPessoa
    End With

    With CR77Lib.oSQL
      If .CR_Traduz(mSQL, False) Then
        mCnx.Execute(.CR_SQLGerado,,ADODB.ExecuteOptionEnum.adOptionUnspecified)
      Else
        Err.Raise(1019,"o77CadChefia:Exclui",.CR_MsgErro & vbCrLf & .CR_SQLGerado,ctErr)
      End If
    End With
	End Sub

  ''' <summary>
  ''' Loads the people in lotação pCodLotacao whose external registration belongs to company
  ''' pCodEmp, replacing mSubordinados; with no matches the collection is left empty.
  ''' </summary>
  Public Sub CarregaLotados(ByVal pCodEmp As String, ByVal pCodLotacao As String)

    Dim mSubordinado As o77Subordinado
    Dim mSQL As String 

    mSQL = ""

    If mCnx Is Nothing Then 
      Err.Raise(1002,"o77CadChefia:CarregaLotados",,ctErr)
    End If

    If mTipoBanco = -1 Then 
      Err.Raise(1020,"o77CadChefia:CarregaLotados",,ctErr)
    End If

    mDset = Nothing
    mDset = New ADODB.Recordset

    If Not mSubordinados Is Nothing Then
      mSubordinados = Nothing
    End If
    mSubordinados = New Collection	

    Err.Clear()

    mSQL = "SELECT M.mteCodPessoa, M.mteNroMatrExterno,M.mteNomeExtenso"
    mSQL = mSQL & " FROM WEB_PESSOA_LOTACAO L, MATRICULA_EXTERNA M"
    mSQL = mSQL & " WHERE L.CodPessoa = M.mteCodPessoa"
    mSQL = mSQL & " AND M.mteCodEmpresa =$[" & pCodEmp & "]"
    mSQL = mSQL & " AND L.CodLotacao=$[" & pCodLotacao & "]"

    With CR77Lib.oSQL
      If .CR_Traduz(mSQL, False) Then
        mDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019,"o77CadChefia:CarregaLotados",.CR_MsgErro & vbCrLf & .CR_SQLGerado,ctErr)
      End If
    End With

    While  (Not mDset.EOF)
      mSubordinado = New o77Subordinado
      mSubordinado.CodPessoa = 0 & mDset.Fields("mteCodPessoa").Value
      mSubordinado.Matricula = 0 & mDset.Fields("mteNroMatrExterno").Value
      mSubordinado.Nome = "" & mDset.Fields("mteNomeExtenso").Value
      mSubordinados.Add(mSubordinado)
      mDset.MoveNext()
      VBLibrary.VB6Methods.DoEvents6()
    End While

    mDset.Close()
    mDset = Nothing
  End Sub

	''' <summary>
	''' Rebuilds WEB_CHEFIA from scratch. Missing supervisors (NULL or 0) are first set to -1, so a
	''' single predicate finds the roots. Each root is then stored at level 1 under chief -1, and
	''' its subtree starts at level 2. Example: 10 has no supervisor, 20 reports to 10 and 30
	''' reports to 20; this yields (1,-1,10), (2,10,20) and (3,20,30).
	''' </summary>
	Public Sub GeraArvoreInicial()

    Dim mSQL As String

    Dim mIUP As ADODB.Recordset
    mSQL = ""

    If mCnx Is Nothing Then 
      Err.Raise(1002,"o77CadChefia:GeraArvoreInicial",,ctErr)
    End If

    If mTipoBanco = -1 Then 
      Err.Raise(1020,"o77CadChefia:GeraArvoreInicial",,ctErr)
    End If

    mSQL = "DELETE FROM WEB_CHEFIA"
    ' These statements run on CR77LibLogin.HSIS.BDConexao without passing through CR_Traduz, so
    ' they are written directly in SQL.
    CR77LibLogin.HSIS.BDConexao.Execute(mSQL,,ADODB.ExecuteOptionEnum.adOptionUnspecified)

    mSQL = "UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = -1"
    mSQL = mSQL & " WHERE pfuCodPessoaSuperv IS NULL OR pfuCodPessoaSuperv=0"
    CR77LibLogin.HSIS.BDConexao.Execute(mSQL,,ADODB.ExecuteOptionEnum.adOptionUnspecified)

    mSQL = "SELECT P.pfuCodPessoaSuperv,P.pfuCodPessoa,M.mteCodEmpresa "
    mSQL = mSQL & " FROM PESSOA_FUNC P, MATRICULA_EXTERNA M "
    mSQL = mSQL & " WHERE P.pfuCodPessoa=M.mteCodPessoa"
    mSQL = mSQL & " AND P.pfuCodPessoaSuperv=-1"
    mSQL = mSQL & " ORDER BY P.pfuCodPessoaSuperv,P.pfuCodPessoa"
    mIUP = CR77LibLogin.HSIS.BDConexao.Execute(mSQL, , 0)

    While  (Not mIUP.EOF)
      ' The positional VALUES list relies on WEB_CHEFIA columns being ordered Nivel, CodChefe,
      ' CodSubordinado, CodEmpresa, as listed in Inclui; doubling single quotes lets a company
      ' code contain an apostrophe.
      mSQL = "INSERT INTO WEB_CHEFIA VALUES (1,-1," _
      & mIUP.Fields("pfuCodPessoa").Value & ",'" _
      & Replace("" & mIUP.Fields("mteCodEmpresa").Value, "'", "''") & "')"

      CR77LibLogin.HSIS.BDConexao.Execute(mSQL,,ADODB.ExecuteOptionEnum.adOptionUnspecified)
      ' The whole subtree of a root is written before the loop moves to the next root.
      ProcessaNodo(mIUP.Fields("pfuCodPessoa").Value, 2)
      mIUP.MoveNext()
      VBLibrary.VB6Methods.DoEvents6()
    End While
    mIUP.Close()

	End Sub

	''' <summary>
	''' Inserts each direct report of pIUP at level pNivel with pIUP as chief, then recurses into
	''' that report at pNivel + 1. Each level of recursion keeps its own recordset open until its
	''' children are done.
	''' </summary>
	Private Sub ProcessaNodo(ByVal pIUP As Integer, ByVal pNivel As Short)

    Dim mSQL As String
    Dim mIUP As ADODB.Recordset = New ADODB.Recordset

    mSQL = "SELECT P.pfuCodPessoaSuperv,P.pfuCodPessoa,M.mteCodEmpresa"
    mSQL = mSQL & " FROM PESSOA_FUNC P, MATRICULA_EXTERNA M"
    mSQL = mSQL & " WHERE P.pfuCodPessoa=M.mteCodPessoa"
    mSQL = mSQL & " AND P.pfuCodPessoaSuperv=" & pIUP
    mSQL = mSQL & " ORDER BY P.pfuCodPessoaSuperv,P.pfuCodPessoa"
    mIUP = CR77LibLogin.HSIS.BDConexao.Execute(mSQL, , 0)

    While  (Not mIUP.EOF)
      mSQL = "INSERT INTO WEB_CHEFIA VALUES ("
      mSQL = mSQL & pNivel
      mSQL = mSQL & "," & mIUP.Fields("pfuCodPessoaSuperv").Value
      mSQL = mSQL & "," & mIUP.Fields("pfuCodPessoa").Value
      mSQL = mSQL & "," & "'" & Replace("" & mIUP.Fields("mteCodEmpresa").Value, "'", "''") & "')"
      CR77LibLogin.HSIS.BDConexao.Execute(mSQL,,ADODB.ExecuteOptionEnum.adOptionUnspecified)
      ProcessaNodo(mIUP.Fields("pfuCodPessoa").Value, pNivel + 1 )
      mIUP.MoveNext()
      VBLibrary.VB6Methods.DoEvents6()
    End While
    mIUP.Close()
	End Sub

	Public Function BuscaChefia(ByVal pIUP As Integer, ByVal pCodLot As String) As o77PosicaoLotacao
    Return new o77PosicaoLotacao()
	End Function


	''' <summary>
	''' Returns a new collection of lotações for the company. The company is mapped through
	''' EMPRESA_DESCRITOR to the company code used by LOTACAO, and results are ordered by
	''' lotChaveAcesso. Each entry gets CodLotacao and NodoPai; nothing is kept in the fields, and
	''' no rows give an empty collection.
	''' </summary>
	Public Function BuscaOrganograma(ByVal pCodEmpresa As String) As Collection

    Dim mSQL As String
    Dim mDset As ADODB.Recordset
    Dim mCol As Collection = new Collection()
    Dim mLotacao As o77PosicaoLotacao

    mSQL = ""

    If mCnx Is Nothing Then 
      Err.Raise(1002,"o77CadChefia:BuscaOrganograma",,ctErr)
    End If

    mSQL = "SELECT  L.lotCodLotacao,L.lotDenominacao,L.lotNodoPai"
    mSQL = mSQL & " FROM LOTACAO L,EMPRESA_DESCRITOR ED"
    mSQL = mSQL & " WHERE L.lotCodEmpresa=ED.dcrCodEmpLotac"
    mSQL = mSQL & " AND ED.dcrCodEmpresa=$[" & pCodEmpresa & "]"
    mSQL = mSQL & " ORDER BY L.lotChaveAcesso"

    With CR77Lib.oSQL
      If .CR_Traduz(mSQL, False) Then
        mDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019,"o77CadChefia:BuscaOrganograma",.CR_MsgErro & vbCrLf & .CR_SQLGerado,ctErr)
      End If
    End With

    While  (Not mDset.EOF)
      mLotacao = new o77PosicaoLotacao
      mLotacao.CodLotacao = mDset.Fields("lotCodLotacao").Value
      mLotacao.NodoPai = mDset.Fields("lotNodoPai").Value
      mCol.Add(mLotacao)
      mDset.MoveNext()
    End While

    mDset.Close()
    mDset = Nothing
    Return mCol
  End Function

	Private Sub Class_Initialize_VB6()
	End Sub

	Private Sub Class_Terminate_VB6()
		' Errors are ignored so that releasing references never throws from Dispose or the
		' finalizer.
		On Error Resume Next
		mDset = Nothing 
		mCnx = Nothing 
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' Runs the same release as Dispose when the object is collected without having been disposed.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub

#Region "IDisposable Support"
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    ' After Dispose, the finalizer is suppressed, so Class_Terminate_VB6 is not run a second time
    ' by the collector.
    GC.SuppressFinalize(Me)
  End Sub

  ' IDisposable
  Protected Overridable Sub Dispose(disposing As Boolean)
    ' The disposing flag is not consulted; both paths do the same reference release.
    Class_Terminate_VB6()
  End Sub

#End Region

End Class
