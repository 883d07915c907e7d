''' <summary>
''' Maps a PROJETO_ATIVIDADE row, keyed by the pair CodProjeto and CodAtividade, onto properties,
''' and reads, inserts, updates and deletes it through an ADODB connection set with BDConexao. Every
''' statement is written with $[...] or % markers and run only in the form oSQL.CR_Traduz generates.
''' A failed translation is reported through oErr and stops the method. MontaSet fills the
''' properties from the first matching row, and LeProximo walks the rest of the same recordset.
''' Salva depends on an earlier BuscaChave call for the same key, which records whether the row
''' exists. Retorno is 0 on success, 1 when no row is available and 2 on the errors these methods
''' report.
''' </summary>
Friend Class o77CadProjetoAtiv
  Implements IDisposable

  Private Const ctObj As String = "o77CadProjetoAtiv"

  Private mChaveExiste As Boolean = False
  Private mBuscaChave As Boolean = False

  Private mCnx As ADODB.Connection = Nothing   'local copy
  Private mDset As ADODB.Recordset = Nothing
  Private mRetorno As Short   'local copy
  Private mTotalSet As Boolean  'local copy
  Private mOrdemSet As Short   'local copy
  ''' <summary>
  ''' Starts at -1, which makes MontaSet and BuscaChave refuse to run until BDClasse sets another
  ''' value.
  ''' </summary>
  Private mTipoBanco As Short = -1

  Private mCodProjeto As String = "" 'local copy
  Private mCodAtividade As String = "" 'local copy
  Private mDenominacao As String = "" 'local copy
  Private mHabilitado As Short 'local copy
  Public Property CodProjeto() As String
    Get
      CodProjeto = mCodProjeto
    End Get
    Set(ByVal RHS As String)
      mCodProjeto = RHS
    End Set
  End Property

  Public Property CodAtividade() As String
    Get
      CodAtividade = mCodAtividade
    End Get
    Set(ByVal RHS As String)
      mCodAtividade = RHS
    End Set
  End Property

  Public Property Denominacao() As String
    Get
      Denominacao = mDenominacao
    End Get
    Set(ByVal RHS As String)
      mDenominacao = RHS
    End Set
  End Property

  Public Property Habilitado() As Short
    Get
      Habilitado = mHabilitado
    End Get
    Set(ByVal RHS As Short)
      mHabilitado = RHS
    End Set
  End Property

  ''' <summary>
  ''' Assigning a connection also turns TotalSet on. A single-activity MontaSet therefore needs
  ''' TotalSet = False set after this property.
  ''' </summary>
  Public Property BDConexao() As ADODB.Connection
    Get
      BDConexao = mCnx
    End Get
    Set(ByVal vData As ADODB.Connection)
      mCnx = New ADODB.Connection
      mCnx = vData
      mTotalSet = True
    End Set
  End Property


  Public ReadOnly Property Retorno() As Short
    Get
      Retorno = mRetorno
    End Get
  End Property


  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal RHS As Boolean)
      mTotalSet = RHS
    End Set
  End Property
  Public WriteOnly Property BDClasse() As Short
    Set(ByVal RHS As Short)
      mTipoBanco = RHS
    End Set
  End Property
  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal RHS As Short)
      mOrdemSet = RHS
    End Set
  End Property

  ''' <summary>
  ''' With TotalSet True, opens all activities of CodProjeto; otherwise it opens only the one
  ''' matching CodAtividade. Either way the rows are ordered by project and activity, and the first
  ''' is loaded into the properties. Example: CodProjeto 'P1' with TotalSet True returns every
  ''' activity of P1 and copies in the first.
  ''' </summary>
  Public Sub MontaSet()
    On Error GoTo TrataErro

    Dim sSQL As String = ""

    If mCnx Is Nothing Then
      'Banco de dados não foi inicializado
      Dim oVErr1 As Short = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mRetorno = 2
      Exit Sub
    Else
      If mTipoBanco = -1 Then
        Dim oVErr2 As Short = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
        mRetorno = 2
        Exit Sub
      End If
    End If

    ' The previous recordset is closed only while it is still open, since ADO raises an error when
    ' closing a recordset that is already closed.
    If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
    mDset = Nothing
    mDset = New ADODB.Recordset

    sSQL = "SELECT * FROM PROJETO_ATIVIDADE"
    sSQL &= " WHERE "
    sSQL &= " CodProjeto =$[" & mCodProjeto & "]"
    If Not mTotalSet Then
      ' Without this filter, every activity of the project is returned.
      sSQL &= " AND CodAtividade =$[" & mCodAtividade & "]"
    End If
    sSQL &= " Order by CodProjeto, CodAtividade"


    With oSQL
      If .CR_Traduz(sSQL, False) Then
        mDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Dim oVErr3 As Short = oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Exit Sub
      End If
    End With


    ' With no rows, Retorno becomes 1 and the property values stay as they were.
    If mDset.EOF Then
      mRetorno = 1
    Else
      sMoveDados()
    End If

    Exit Sub

TrataErro:
    Dim oVErr4 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
    mRetorno = 2
    Exit Sub


  End Sub
  ''' <summary>
  ''' Looks up the exact key pair and remembers both that the lookup ran and whether a row was
  ''' found; Salva requires both. Unlike MontaSet, it ignores TotalSet and always filters by
  ''' CodAtividade. Retorno is untouched, so the result is the return value.
  ''' </summary>
  Public Function BuscaChave() As Boolean
    On Error GoTo TrataErro

    Dim sSql As String = ""

    mBuscaChave = False
    BuscaChave = False


    If mCnx Is Nothing Then
      Dim oVErr1 As Short = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
      Exit Function
    Else
      If mTipoBanco = -1 Then
        Dim oVErr2 As Short = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
        Exit Function
      End If
    End If


    sSql = "SELECT * FROM PROJETO_ATIVIDADE"
    sSql &= " WHERE "
    sSql &= " CodProjeto =$[" & mCodProjeto & "]"
    sSql &= " AND CodAtividade =$[" & mCodAtividade & "]"

    Dim oDset As ADODB.Recordset
    With oSQL
      If .CR_Traduz(sSql, False) Then
        oDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Dim oVErr3 As Short = oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
        GoTo TrataFim
      End If
    End With


    If oDset.EOF Then
      mChaveExiste = False
      BuscaChave = False
    Else
      mChaveExiste = True
      BuscaChave = True
    End If

    mBuscaChave = True

' Reached both on normal completion and through Resume from the error handler. The state check
' avoids closing a recordset that was never opened.
TrataFim:

    If Not oDset Is Nothing AndAlso oDset.State = ADODB.ObjectStateEnum.adStateOpen Then oDset.Close()
    oDset = Nothing
    Exit Function

TrataErro:
    Dim oVErr4 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
    mBuscaChave = False
    BuscaChave = False
    Resume TrataFim

  End Function



  ''' <summary>
  ''' pModo 1 inserts and any other value updates. The choice rests on the last BuscaChave result,
  ''' not a fresh query. Changing the key properties afterwards does not reset that result, so the
  ''' lookup should be repeated for a new key. Example: BuscaChave found the row and pModo is 1, so
  ''' error 15 is shown and Retorno becomes 2 without writing.
  ''' </summary>
  Public Sub Salva(pModo As Short)
    On Error GoTo TrataErro

    Dim sSQL As String = ""
    Dim iMododeSalva As Short


    If Not mBuscaChave Then
      'Buscar Chave requerido pela funcao salva
      Dim oVErr1 As Short = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
      mRetorno = 2
      Exit Sub
    End If


    ' A missing row on an update shows error 45; an existing row on an insert shows error 15. Both
    ' end with Retorno 2.
    If mChaveExiste = False Then
      If pModo = 1 Then
        iMododeSalva = 1
      Else
        'Nao é foi encontrado o rgistro para ser alterado
        Dim oVErr2 As Short = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
        mRetorno = 2
        Exit Sub
      End If
    Else
      If pModo = 1 Then
        'Ja existe um registro com esta chave
        Dim oVErr3 As Short = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
        mRetorno = 2
        Exit Sub
      Else
        iMododeSalva = 0
      End If
    End If


' Retry target: the statement is rebuilt from the current property values and executed again.
MontaSQL:
    If iMododeSalva = 1 Then
      sSQL = "INSERT INTO PROJETO_ATIVIDADE("
      sSQL &= "CodProjeto,"
      sSQL &= "CodAtividade,"
      sSQL &= "Denominacao,"
      sSQL &= "Habilitado)"

      sSQL &= " VALUES ("
      sSQL &= "$[" & mCodProjeto & "]" & ","
      sSQL &= "$[" & mCodAtividade & "]" & ","
      sSQL &= "$[" & mDenominacao & "]" & ","
      sSQL &= "%" & mHabilitado & ")"

    Else
      sSQL = "UPDATE PROJETO_ATIVIDADE SET "
      sSQL &= "Denominacao =$[" & mDenominacao & "]" & ","
      sSQL &= "Habilitado = %" & mHabilitado


      sSQL &= " WHERE "
      sSQL &= " CodProjeto =$[" & mCodProjeto & "]"
      sSQL &= " AND CodAtividade =$[" & mCodAtividade & "]"
    End If


    With oSQL
      If .CR_Traduz(sSQL, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Dim oVErr4 As Short = oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: Salva", 0)
        mRetorno = 2
        Exit Sub
      End If
    End With
    mRetorno = 0

TrataFim:
    Exit Sub
TrataErro:
    ' Only a Retry answer from the error dialog loops back to MontaSQL; any other answer ends with
    ' Retorno 2.
    If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = vbRetry Then
      Resume MontaSQL
    End If
    mRetorno = 2
    Resume TrataFim

  End Sub
  ''' <summary>
  ''' Copies the current row into the fields, with DBNull becoming an empty string or 0. Unlike the
  ''' PROJETO class, no value is trimmed. Sets Retorno to 0 on success and to 1 when there is no
  ''' current row.
  ''' </summary>
  Private Sub sMoveDados()


    On Error GoTo TrataErro

    If mDset Is Nothing Then
      mRetorno = 1
      Exit Sub
    End If

    If mDset.EOF Then
      mRetorno = 1
      Exit Sub
    End If


    If IsDBNull(mDset.Fields("CodProjeto").Value) Then
      mCodProjeto = ""
    Else
      mCodProjeto = mDset.Fields("CodProjeto").Value
    End If

    If IsDBNull(mDset.Fields("CodAtividade").Value) Then
      mCodAtividade = ""
    Else
      mCodAtividade = mDset.Fields("CodAtividade").Value
    End If

    If IsDBNull(mDset.Fields("Denominacao").Value) Then
      mDenominacao = ""
    Else
      mDenominacao = mDset.Fields("Denominacao").Value
    End If

    If IsDBNull(mDset.Fields("Habilitado").Value) Then
      mHabilitado = 0
    Else
      mHabilitado = mDset.Fields("Habilitado").Value
    End If

    mRetorno = 0
    GoTo TrataFim

TrataErro:
    Dim oVErr2 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
    mRetorno = 2
    GoTo TrataFim

TrataFim:

  End Sub
  ''' <summary>
  ''' Deletes the row for the key pair. Retorno is 0 whenever the statement runs, whether or not a
  ''' row matched, and BuscaChave is not needed first.
  ''' </summary>
  Public Sub Exclui()
    Dim sSql As String = ""
    On Error GoTo TrataErro

    sSql = "DELETE FROM PROJETO_ATIVIDADE"
    sSql &= " WHERE "
    sSql &= " CodProjeto =$[" & mCodProjeto & "]"
    sSql &= " AND CodAtividade =$[" & mCodAtividade & "]"
    With oSQL
      If .CR_Traduz(sSql, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Dim oVErr1 As Short = oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub
      End If
    End With

    mRetorno = 0
    Exit Sub

TrataErro:
    Dim oVErr2 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
    mRetorno = 2
    Exit Sub

  End Sub
  ''' <summary>
  ''' Advances the MontaSet recordset and loads the next row. Errors are ignored, so a call with no
  ''' recordset or past the end only leaves Retorno at 1.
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
      sMoveDados()
    End If

  End Sub
  Private Sub Class_Initialize_VB6()
  End Sub
  ''' <summary>
  ''' Closes the recordset and releases both references. The connection is not closed here.
  ''' </summary>
  Private Sub Class_Terminate_VB6()
    On Error Resume Next
    If Not mDset Is Nothing Then mDset.Close()
    mDset = Nothing
    mCnx = Nothing
  End Sub

  Public Sub New()
    MyBase.New()
    Class_Initialize_VB6()
  End Sub
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  ''' <summary>
  ''' Called from the public Dispose; the flag is not used.
  ''' </summary>
  Protected Overridable Sub Dispose(disposing As Boolean)
    Class_Terminate_VB6()
  End Sub

End Class
