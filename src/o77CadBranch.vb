''' <summary>
''' Reads, inserts, updates and deletes rows of the CAD_BRANCH table, keyed by company code plus
''' branch code, and keeps one row's columns in private fields exposed through properties. A caller
''' assigns BDConexao and BDClasse first, because MontaSet and BuscaChave stop while the connection
''' is missing or the bank type is still -1. MontaSet opens a recordset and copies its first row
''' into the fields, and LeProximo walks forward through it. Salva needs a prior BuscaChave to
''' choose between insert and update. Each statement is written with $[text] and %number markers and
''' passed through CR_Traduz, then the generated SQL is executed, and most outcomes are reported
''' through Retorno.
''' </summary>
Friend Class o77CadBranch
    Implements IDisposable

Private Const ctObj As String = "o77CadBranch"
''' <summary>
''' Result of the last completed BuscaChave: True when a row with the current key was found. Salva
''' reads it to choose between INSERT and UPDATE.
''' </summary>
Private mChaveExiste As Boolean
''' <summary>
''' Reset to False at the start of every BuscaChave and on its errors, so Salva refuses to run after
''' a lookup that did not finish; changing CodEmpresa or CodBranch does not reset it.
''' </summary>
Private mBuscaChave As Boolean             'Indica se já foi executado o método BuscaChave

Private mCnx         As ADODB.Connection   'Conexão com o banco de dados
Private mDset        As ADODB.Recordset    'Resultado de consultas
''' <summary>
''' The methods set 0 on success, 1 when no row is available (empty result or end of the recordset)
''' and 2 on a rejected precondition, a translation failure or a runtime error; BuscaChave does not
''' touch it.
''' </summary>
Private mRetorno     As Short              'Codigo de retorno dos métodos
''' <summary>
''' False limits MontaSet to the one row matching the key; True lists every branch of the company.
''' Assigning BDConexao sets it back to True.
''' </summary>
Private mTotalSet    As Boolean            'Indica se o objeto retorna todos os dados ou apenas a chave
Private mOrdemSet    As Short              'Campo ordenador da lista de recordsets
''' <summary>
''' The constructor sets -1, and MontaSet and BuscaChave show error 1020 and stop until BDClasse
''' assigns another value.
''' </summary>
Private mTipoBanco   As Short              'Tipo de Banco

'Campos da Tabela
Private mbrhCodEmpresa               As String
''' <summary>
''' Together with mbrhCodEmpresa it forms the key used in every WHERE clause; it is written with a
''' %number marker, not a quoted $[ ] one.
''' </summary>
Private mbrhCodBranch                As Short
Private mbrhDescricao                As String
Private mbrhEndRua                   As String
Private mbrhEndNumero                As String
Private mbrhEndComplem               As String
Private mbrhEndBairro                As String
Private mbrhEndCidade                As String
Private mbrhEndEstado                As String
Private mbrhEndCEP                   As String
Private mbrhTelefone                 As String
Private mbrhRamal                    As String
Private mbrhFax                      As String
''' <summary>
''' Stored as a number with a % marker like the branch code; sMoveDados turns a NULL into 0.
''' </summary>
Private mbrhHabilitado               As Short
Private mbrhCodTipoLogradouro        As String
Private mbrhTipoLogradouro           As String

Public Property CodEmpresa() As String
   Get
      CodEmpresa = mbrhCodEmpresa
   End Get
   Set(Value As String)
      mbrhCodEmpresa = Value
   End Set
End Property

Public Property CodBranch() As Short
   Get
      CodBranch = mbrhCodBranch
   End Get
   Set(Value As Short)
      mbrhCodBranch = Value
   End Set
End Property

Public Property Descricao() As String
   Get
      Descricao = mbrhDescricao
   End Get
   Set(Value As String)
      mbrhDescricao = Value
   End Set
End Property

Public Property EndRua() As String
   Get
      EndRua = mbrhEndRua
   End Get
   Set(Value As String)
      mbrhEndRua = Value
   End Set
End Property

Public Property EndNumero() As String
   Get
      EndNumero = mbrhEndNumero
   End Get
   Set(Value As String)
      mbrhEndNumero = Value
   End Set
End Property

Public Property EndComplem() As String
   Get
      EndComplem = mbrhEndComplem
   End Get
   Set(Value As String)
      mbrhEndComplem = Value
   End Set
End Property

Public Property EndBairro() As String
   Get
      EndBairro = mbrhEndBairro
   End Get
   Set(Value As String)
      mbrhEndBairro = Value
   End Set
End Property

Public Property EndCidade() As String
   Get
      EndCidade = mbrhEndCidade
   End Get
   Set(Value As String)
      mbrhEndCidade = Value
   End Set
End Property

Public Property EndEstado() As String
   Get
      EndEstado = mbrhEndEstado
   End Get
   Set(Value As String)
      mbrhEndEstado = Value
   End Set
End Property

Public Property EndCEP() As String
   Get
      EndCEP = mbrhEndCEP
   End Get
   Set(Value As String)
      mbrhEndCEP = Value
   End Set
End Property

Public Property Telefone() As String
   Get
      Telefone = mbrhTelefone
   End Get
   Set(Value As String)
      mbrhTelefone = Value
   End Set
End Property

Public Property Ramal() As String
   Get
      Ramal = mbrhRamal
   End Get
   Set(Value As String)
      mbrhRamal = Value
   End Set
End Property

Public Property Fax() As String
   Get
      Fax = mbrhFax
   End Get
   Set(Value As String)
      mbrhFax = Value
   End Set
End Property

Public Property Habilitado() As Short
   Get
      Habilitado = mbrhHabilitado
   End Get
   Set(Value As Short)
      mbrhHabilitado = Value
   End Set
End Property

Public Property CodTipoLogradouro() As String
   Get
      CodTipoLogradouro = mbrhCodTipoLogradouro
   End Get
   Set(Value As String)
      mbrhCodTipoLogradouro = Value
   End Set
End Property

Public Property TipoLogradouro() As String
   Get
      TipoLogradouro = mbrhTipoLogradouro
   End Get
   Set(Value As String)
      mbrhTipoLogradouro = Value
   End Set
End Property


''' <summary>
''' Setting the connection also switches mTotalSet to True, which overwrites any TotalSet(False)
''' made before it; assign TotalSet afterwards to fetch a single key.
''' </summary>
Public Property BDConexao() As ADODB.Connection
   Get
      BDConexao = mCnx
   End Get
   Set(Value As ADODB.Connection)
      ' The new Connection is replaced on the next line by the caller's instance, so the class
      ' runs its statements on the connection it was given.
      mCnx = New ADODB.Connection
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
   Set(Value As Boolean)
      mTotalSet = Value
   End Set
End Property

Public WriteOnly Property BDClasse() As Short
   Set(Value As Short)
      mTipoBanco = Value
   End Set
End Property

Public WriteOnly Property OrdemSet() As Short
   Set(Value As Short)
      mOrdemSet = Value
   End Set
End Property

''' <summary>
''' Selects the current company's branches, either the one key or all of them. The recordset stays
''' open in mDset for LeProximo, and the first row is loaded through sMoveDados, which sets Retorno
''' 0; an empty result gives Retorno 1.
''' </summary>
Public Sub MontaSet()
    Dim sSQL    As String
    Dim oSQL    As CRSql80.CRSql
    'esta rotina efetua o select e move 1o registro

    On Error GoTo Trata_Erro

    sSQL = ""

    If mCnx Is Nothing Then
        oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
        mRetorno = 2
        Exit Sub
    End If

    If mTipoBanco = -1 Then
        oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
        mRetorno = 2
        Exit Sub
    End If

    ' Any recordset left by an earlier MontaSet is closed before it is replaced, so a repeated
    ' call restarts the listing from the first row.
    If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
    mDset = Nothing
    mDset = New ADODB.Recordset

   sSQL = "SELECT * FROM CAD_BRANCH"
   sSQL = sSQL & " WHERE "
   ' $[...] marks a text value and % a numeric one for CR_Traduz. Example: company ABC, branch 3
   ' and TotalSet False give ...WHERE brhCodEmpresa =$[ABC] AND brhCodBranch = %3 before
   ' translation.
   sSQL = sSQL & " brhCodEmpresa =$[" & mbrhCodEmpresa & "]"

   ' The single-key form has no ORDER BY; the full list comes back by ascending branch code, which
   ' is the order LeProximo follows.
   If mTotalSet = False Then 'Retorna apenas a chave
        sSQL = sSQL & " AND brhCodBranch = %" & CStr(mbrhCodBranch)
   Else
        sSQL = sSQL & " ORDER BY brhCodBranch ASC"
   End If

   oSQL = CR77Lib.oSQL
   ' When CR_Traduz returns False, its message and the generated text are shown and nothing is
   ' executed.
   If oSQL.CR_Traduz(sSQL, False) Then
      mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
   Else
      oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
      mRetorno = 2
      Exit Sub
   End If
   oSQL = Nothing

   ' Retorno 1 here means no branch matched, and the fields keep the values they held before the
   ' call.
   If mDset.EOF Then
      mRetorno = 1
      Exit Sub
   Else
      sMoveDados()                         'Move os valores lidos para as variáveis internas
      Exit Sub
   End If

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
   mRetorno = 2
End Sub


''' <summary>
''' Checks whether a row with the current CodEmpresa and CodBranch exists and stores the answer in
''' mChaveExiste for Salva. It returns False both for a missing key and for any failure and does not
''' set Retorno; mBuscaChave tells the two cases apart, since it is True only after a completed
''' lookup.
''' </summary>
Public Function BuscaChave() As Boolean
    Dim oSQL    As CRSql80.CRSql
    Dim sSQL    As String
    Dim rst     As ADODB.Recordset

   On Error GoTo Trata_Erro

   sSQL = ""
   ' Clearing the flag first means a lookup that stops on a precondition leaves Salva blocked.
   mBuscaChave = False
   BuscaChave = False

   If mCnx Is Nothing Then
        oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
        Exit Function
   End If

   If mTipoBanco = -1 Then
        oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
        Exit Function
   End If

   sSQL = "SELECT * FROM CAD_BRANCH"
   sSQL = sSQL & " WHERE "
   sSQL = sSQL & " brhCodEmpresa =$[" & mbrhCodEmpresa & "]"
   sSQL = sSQL & " AND brhCodBranch = %" & CStr(mbrhCodBranch)

   oSQL = CR77Lib.oSQL
   If oSQL.CR_Traduz(sSQL, False) Then
      rst = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
   Else
      oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: BuscaChave", 0)
      ' Jumps past the flag assignment, so a translation failure also leaves mBuscaChave False.
      GoTo Termina
   End If
   oSQL = Nothing

   If rst.EOF Then
      mChaveExiste = False       'chave não existe
      BuscaChave = False
   Else
      mChaveExiste = True        'chave já existe
      BuscaChave = True
   End If

   mBuscaChave = True
Termina:
   ' The lookup uses its own local recordset, closed here, so BuscaChave does not disturb a
   ' listing opened by MontaSet in mDset.
   If Not rst Is Nothing AndAlso rst.State <> ADODB.ObjectStateEnum.adStateClosed Then rst.Close()
   rst = Nothing

   Exit Function

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
   mBuscaChave = False
   BuscaChave = False
   ' Resume Termina clears the error state and reuses the cleanup, so the recordset is released
   ' after an exception too.
   Resume Termina
End Function

''' <summary>
''' pModo 1 asks for an insert and any other value for an update, and the request must match the
''' last BuscaChave result: error 45 is shown when the key was not found and pModo is not 1, error
''' 15 when it was found and pModo is 1. Example: BuscaChave finds branch 3, then Salva(2) runs the
''' UPDATE and Salva(1) is refused with Retorno 2.
''' </summary>
Public Sub Salva(pModo As Short)
    Dim sSQL    As String
    Dim oSQL    As CRSql80.CRSql
    Dim iInsert As Short

   On Error GoTo Trata_Erro


   sSQL = ""

   ' Without a completed BuscaChave the method cannot know whether the row exists, so it stops
   ' here.
   If mBuscaChave = False Then
        oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
        mRetorno = 2
        Exit Sub
   End If

   'Verifica modo
   If mChaveExiste = False Then           'não existe esta chave

        If pModo <> 1 Then
            oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
            mRetorno = 2
            Exit Sub
        End If

        iInsert = 1
   Else        'existe esta chave
        If pModo = 1 Then
            oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
            mRetorno = 2
            Exit Sub
        End If
        iInsert = 0
   End If

' Retry point for the error handler; each pass rebuilds the statement from the current field
' values.
Monta_SQL:
   'Monta o SQL
   If iInsert = 1 Then        'insert
      sSQL = "INSERT INTO CAD_BRANCH("
      sSQL = sSQL & "brhCodEmpresa,"
      sSQL = sSQL & "brhCodBranch,"
      sSQL = sSQL & "brhDescricao,"
      sSQL = sSQL & "brhEndRua,"
      sSQL = sSQL & "brhEndNumero,"
      sSQL = sSQL & "brhEndComplem,"
      sSQL = sSQL & "brhEndBairro,"
      sSQL = sSQL & "brhEndCidade,"
      sSQL = sSQL & "brhEndEstado,"
      sSQL = sSQL & "brhEndCEP,"
      sSQL = sSQL & "brhTelefone,"
      sSQL = sSQL & "brhRamal,"
      sSQL = sSQL & "brhFax,"
      sSQL = sSQL & "brhHabilitado,"
      sSQL = sSQL & "brhCodTipoLogradouro,"
      sSQL = sSQL & "brhTipoLogradouro)"
      sSQL = sSQL & " VALUES ("
      ' The value list follows the column list one to one; a new column needs an entry in both
      ' lists, in the UPDATE below and in sMoveDados.
      sSQL = sSQL & "$[" & mbrhCodEmpresa & "],"
      sSQL = sSQL & "%" & CStr(mbrhCodBranch) & ","
      sSQL = sSQL & "$[" & mbrhDescricao & "],"
      sSQL = sSQL & "$[" & mbrhEndRua & "],"
      sSQL = sSQL & "$[" & mbrhEndNumero & "],"
      sSQL = sSQL & "$[" & mbrhEndComplem & "],"
      sSQL = sSQL & "$[" & mbrhEndBairro & "],"
      sSQL = sSQL & "$[" & mbrhEndCidade & "],"
      sSQL = sSQL & "$[" & mbrhEndEstado & "],"
      sSQL = sSQL & "$[" & mbrhEndCEP & "],"
      sSQL = sSQL & "$[" & mbrhTelefone & "],"
      sSQL = sSQL & "$[" & mbrhRamal & "],"
      sSQL = sSQL & "$[" & mbrhFax & "],"
      sSQL = sSQL & "%" & CStr(mbrhHabilitado) & ","
      sSQL = sSQL & "$[" & mbrhCodTipoLogradouro & "],"
      sSQL = sSQL & "$[" & mbrhTipoLogradouro & "])"

   Else        'update
      ' The key columns appear only in WHERE, not in SET, so an update cannot change a branch's
      ' company or code.
      sSQL = "UPDATE CAD_BRANCH SET "
      sSQL = sSQL & "brhDescricao =$[" & mbrhDescricao & "],"
      sSQL = sSQL & "brhEndRua =$[" & mbrhEndRua & "],"
      sSQL = sSQL & "brhEndNumero =$[" & mbrhEndNumero & "],"
      sSQL = sSQL & "brhEndComplem =$[" & mbrhEndComplem & "],"
      sSQL = sSQL & "brhEndBairro =$[" & mbrhEndBairro & "],"
      sSQL = sSQL & "brhEndCidade =$[" & mbrhEndCidade & "],"
      sSQL = sSQL & "brhEndEstado =$[" & mbrhEndEstado & "],"
      sSQL = sSQL & "brhEndCEP =$[" & mbrhEndCEP & "],"
      sSQL = sSQL & "brhTelefone =$[" & mbrhTelefone & "],"
      sSQL = sSQL & "brhRamal =$[" & mbrhRamal & "],"
      sSQL = sSQL & "brhFax =$[" & mbrhFax & "],"
      sSQL = sSQL & "brhHabilitado = %" & CStr(mbrhHabilitado) & ","
      sSQL = sSQL & "brhCodTipoLogradouro =$[" & mbrhCodTipoLogradouro & "],"
      sSQL = sSQL & "brhTipoLogradouro =$[" & mbrhTipoLogradouro & "]"
      sSQL = sSQL & " WHERE "
      sSQL = sSQL & " brhCodEmpresa =$[" & mbrhCodEmpresa & "]"
      sSQL = sSQL & " AND brhCodBranch = %" & CStr(mbrhCodBranch)
   End If

   oSQL = CR77Lib.oSQL
   If oSQL.CR_Traduz(sSQL, False) Then
      ' Success leaves Retorno 0 but does not update mChaveExiste, so another Salva takes the same
      ' path until BuscaChave runs again.
      mCnx.Execute(oSQL.CR_SQLGerado)
   Else
      oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: Salva", 0)
      mRetorno = 2
      Exit Sub
   End If
   oSQL = Nothing

   mRetorno = 0
Termina:
   Exit Sub

Trata_Erro:
   ' When CR_ExibeErros returns 4, the statement is rebuilt and run again from Monta_SQL; any
   ' other answer ends with Retorno 2.
   If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
      Resume Monta_SQL
   End If
   mRetorno = 2
   Resume Termina
End Sub

''' <summary>
''' Copies the current mDset row into the fields, turning each NULL into an empty string or, for the
''' two numeric columns, 0, and sets Retorno 0. A missing or exhausted recordset gives Retorno 1 and
''' leaves the fields untouched.
''' </summary>
Private Sub sMoveDados()

   On Error GoTo Trata_Erro

   If mDset Is Nothing Then
       mRetorno = 1
       Exit Sub
   End If

   If mDset.EOF = True Then
       mRetorno = 1
       Exit Sub
   End If


   If IsDBNull(mDset.Fields("brhCodEmpresa").Value) Then
       mbrhCodEmpresa = ""
   Else
       mbrhCodEmpresa = CStr(mDset.Fields("brhCodEmpresa").Value)
   End If
   If IsDBNull(mDset.Fields("brhCodBranch").Value) Then
       mbrhCodBranch = 0
   Else
       ' CShort raises an error for a value outside the Short range, which the handler reports as
       ' Retorno 2; the fields copied before it keep their new values.
       mbrhCodBranch = CShort(mDset.Fields("brhCodBranch").Value)
   End If
   If IsDBNull(mDset.Fields("brhDescricao").Value) Then
       mbrhDescricao = ""
   Else
       mbrhDescricao = CStr(mDset.Fields("brhDescricao").Value)
   End If
   If IsDBNull(mDset.Fields("brhEndRua").Value) Then
       mbrhEndRua = ""
   Else
       mbrhEndRua = CStr(mDset.Fields("brhEndRua").Value)
   End If
   If IsDBNull(mDset.Fields("brhEndNumero").Value) Then
       mbrhEndNumero = ""
   Else
       mbrhEndNumero = CStr(mDset.Fields("brhEndNumero").Value)
   End If
   If IsDBNull(mDset.Fields("brhEndComplem").Value) Then
       mbrhEndComplem = ""
   Else
       mbrhEndComplem = CStr(mDset.Fields("brhEndComplem").Value)
   End If
   If IsDBNull(mDset.Fields("brhEndBairro").Value) Then
       mbrhEndBairro = ""
   Else
       mbrhEndBairro = CStr(mDset.Fields("brhEndBairro").Value)
   End If
   If IsDBNull(mDset.Fields("brhEndCidade").Value) Then
       mbrhEndCidade = ""
   Else
       mbrhEndCidade = CStr(mDset.Fields("brhEndCidade").Value)
   End If
   If IsDBNull(mDset.Fields("brhEndEstado").Value) Then
       mbrhEndEstado = ""
   Else
       mbrhEndEstado = CStr(mDset.Fields("brhEndEstado").Value)
   End If
   If IsDBNull(mDset.Fields("brhEndCEP").Value) Then
       mbrhEndCEP = ""
   Else
       mbrhEndCEP = CStr(mDset.Fields("brhEndCEP").Value)
   End If
   If IsDBNull(mDset.Fields("brhTelefone").Value) Then
       mbrhTelefone = ""
   Else
       mbrhTelefone = CStr(mDset.Fields("brhTelefone").Value)
   End If
   If IsDBNull(mDset.Fields("brhRamal").Value) Then
       mbrhRamal = ""
   Else
       mbrhRamal = CStr(mDset.Fields("brhRamal").Value)
   End If
   If IsDBNull(mDset.Fields("brhFax").Value) Then
       mbrhFax = ""
   Else
       mbrhFax = CStr(mDset.Fields("brhFax").Value)
   End If
   If IsDBNull(mDset.Fields("brhHabilitado").Value) Then
       mbrhHabilitado = 0
   Else
       mbrhHabilitado = CShort(mDset.Fields("brhHabilitado").Value)
   End If
   If IsDBNull(mDset.Fields("brhCodTipoLogradouro").Value) Then
       mbrhCodTipoLogradouro = ""
   Else
       mbrhCodTipoLogradouro = CStr(mDset.Fields("brhCodTipoLogradouro").Value)
   End If
   If IsDBNull(mDset.Fields("brhTipoLogradouro").Value) Then
       mbrhTipoLogradouro = ""
   Else
       mbrhTipoLogradouro = CStr(mDset.Fields("brhTipoLogradouro").Value)
   End If

   mRetorno = 0

   Exit Sub

Trata_Erro:
     oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
     mRetorno = 2
End Sub

''' <summary>
''' Deletes the row matching the current key with no BuscaChave or connection check; a missing
''' connection reaches the handler as Retorno 2. A key with no row still ends with Retorno 0, and
''' the fields and mChaveExiste are left as they were.
''' </summary>
Public Sub Exclui()
   Dim sSQL   As String
   Dim oSQL   As CRSql80.CRSql

   On Error GoTo Trata_Erro

   sSQL = "DELETE FROM CAD_BRANCH"
   sSQL = sSQL & " WHERE "
   sSQL = sSQL & " brhCodEmpresa =$[" & mbrhCodEmpresa & "]"
   sSQL = sSQL & " AND brhCodBranch = %" & CStr(mbrhCodBranch)

   oSQL = CR77Lib.oSQL
   If oSQL.CR_Traduz(sSQL, False) Then
      mCnx.Execute(oSQL.CR_SQLGerado)
   Else
      oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: Exclui", 0)
      mRetorno = 2
      Exit Sub
   End If
   oSQL = Nothing

   mRetorno = 0

   Exit Sub

Trata_Erro:
     oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
     mRetorno = 2
End Sub

''' <summary>
''' Moves the recordset opened by MontaSet forward and reloads the fields; Retorno 1 marks the end
''' of the listing, so a caller can iterate while Retorno is 0. Errors here are suppressed instead
''' of being shown as in the other methods.
''' </summary>
Public Sub LeProximo()
    'Move o recordset para o próximo registro
    On Error Resume Next
    If mDset Is Nothing Then
        mRetorno = 1
    Else
        mDset.MoveNext()
        If mDset.EOF Then
             mRetorno = 1        'não foi possivel ler o próximo
        Else
             sMoveDados()        'Move os valores lidos para as variáveis internas
        End If
    End If
End Sub


Private Sub Class_Initialize_VB6()
End Sub

''' <summary>
''' Closes the listing recordset and drops the references to it and to the connection; the
''' connection itself, supplied through BDConexao, is not closed.
''' </summary>
Private Sub Class_Terminate_VB6()
   'Finalizando
   On Error Resume Next
   If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
   mDset = Nothing         'fecha o recordset
   mCnx = Nothing
End Sub

''' <summary>
''' Starts with no connection and mTipoBanco at -1, so queries are refused until both are supplied;
''' the numeric key and Habilitado keep their default 0 and the text fields start empty.
''' </summary>
Public Sub New()
   MyBase.New()
   mChaveExiste = False
   mBuscaChave = False
   mCnx = Nothing
   mDset = Nothing
   mTipoBanco = -1
   mbrhCodEmpresa = ""
   mbrhDescricao = ""
   mbrhEndRua = ""
   mbrhEndNumero = ""
   mbrhEndComplem = ""
   mbrhEndBairro = ""
   mbrhEndCidade = ""
   mbrhEndEstado = ""
   mbrhEndCEP = ""
   mbrhTelefone = ""
   mbrhRamal = ""
   mbrhFax = ""
   mbrhCodTipoLogradouro = ""
   mbrhTipoLogradouro = ""
   Class_Initialize_VB6()
End Sub

Public Sub Dispose() Implements IDisposable.Dispose
   Dispose(True)
   GC.SuppressFinalize(Me)
End Sub

''' <summary>
''' Cleanup is the same whatever disposing is, and it can run more than once because the recordset
''' is checked before it is closed.
''' </summary>
Protected Overridable Sub Dispose(ByVal disposing As Boolean)
   Class_Terminate_VB6()
End Sub

End Class
