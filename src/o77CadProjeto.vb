''' <summary>
''' Maps one row of the PROJETO table, keyed by prjCodProjeto, onto four properties, and reads,
''' inserts, updates and deletes it over an ADODB connection supplied through BD. MontaSet opens a
''' recordset and copies its current row into the properties. That recordset holds the row for the
''' current code, or every project ordered by code when TotalSet is True. LeProximo then advances
''' that same recordset. Salva, Exclui and BuscaChave each issue their own statement on the current
''' CodProjeto. Most methods report through Retorno: 0 on success, 1 when no row is available, 2 on
''' error, and 15 or 45 from Salva when the key already exists or is missing.
''' </summary>
Friend Class o77CadProjeto
  Implements IDisposable

  Private mvarCn As ADODB.Connection = Nothing
  Private mvarDset As ADODB.Recordset = Nothing
  ''' <summary>
  ''' Set by BuscaChave to whether a row with the current code was found.
  ''' </summary>
  Private mChaveExiste As Boolean
  ''' <summary>
  ''' True only after BuscaChave finished its query; an error or a failed translation leaves it
  ''' False.
  ''' </summary>
  Private mBuscaChave As Boolean
  Private mvarRetorno As Short

  ''' <summary>
  ''' BuscaChave refuses to run while this is -1.
  ''' </summary>
  Private mvarTipoBanco As Short

  ''' <summary>
  ''' When True, MontaSet loads all projects ordered by code instead of the single row matching
  ''' CodProjeto; it starts False.
  ''' </summary>
  Private mvarTotalSet As Boolean
  
  
  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal RHS As Boolean)
      mvarTotalSet = RHS
    End Set
  End Property
  
  
  Private mprjCodProjeto As String = ""
  Private mprjDenominacao As String = ""
  Private mprjReserva As String = ""
  Private mprjHabilitado As Short
  
  Public Property Habilitado() As Short
    Get
      Habilitado = mprjHabilitado
    End Get
    Set(ByVal RHS As Short)
      mprjHabilitado = RHS
    End Set
  End Property
  
  Public Property CodProjeto() As String
    Get
      CodProjeto = mprjCodProjeto
    End Get
    Set(ByVal RHS As String)
      mprjCodProjeto = RHS
    End Set
  End Property
  
  Public Property Denominacao() As String
    Get
      Denominacao = mprjDenominacao
    End Get
    Set(ByVal RHS As String)
      mprjDenominacao = RHS
    End Set
  End Property
  
  Public Property Reserva() As String
    Get
      Reserva = mprjReserva
    End Get
    Set(ByVal RHS As String)
      mprjReserva = RHS
    End Set
  End Property
  
  
  Public Property BD() As ADODB.Connection
    Get
      BD = mvarCn
    End Get
    Set(ByVal RHS As ADODB.Connection)
      mvarCn = RHS
    End Set
  End Property
  
  Public ReadOnly Property Retorno() As Short
    Get
      Retorno = mvarRetorno
    End Get
  End Property
  
  Public WriteOnly Property TipoBanco() As Short
    Set(ByVal RHS As Short)
      mvarTipoBanco = RHS
    End Set
  End Property
  
  ''' <summary>
  ''' Returns True only if a PROJETO row with the current CodProjeto exists. The query carries a
  ''' $[...] marker and is executed only in the form oSQL.CR_Traduz produces. If translation fails,
  ''' the error is shown and False is returned. Retorno is not changed here.
  ''' </summary>
  Public Function BuscaChave() As Boolean
    On Error GoTo TrataErro

    Dim sSql As String = ""

    mBuscaChave = False

    BuscaChave = False
    If mvarCn Is Nothing Then
      Dim oVErr1 As Short = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
      Exit Function
    Else
      If mvarTipoBanco = -1 Then
        Dim oVErr2 As Short = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
        Exit Function
      End If
    End If

    sSql = "SELECT * FROM PROJETO"
    sSql &= " WHERE "
    sSql &= " prjCodProjeto =$[" & mprjCodProjeto & "]"

    Dim oDset As ADODB.Recordset
    With oSQL
      If .CR_Traduz(sSql, False) Then
        oDset = mvarCn.Execute(.CR_SQLGerado, , 0)
      Else
        Dim oVErr3 As Short = oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & Chr(13) & Chr(10) & oSQL.CR_SQLGerado, 16, "Método: BuscaChave", 0)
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
    GoTo TrataFim

TrataErro:
    Dim oVErr4 As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
    mBuscaChave = False
    BuscaChave = False
    ' Resume clears the error state and continues at TrataFim, where the temporary recordset is
    ' closed if it was opened.
    Resume TrataFim

TrataFim:
    If Not oDset Is Nothing Then
      oDset.Close()
    End If
    oDset = Nothing

  End Function
  
  Public Sub MontaSet()
    Dim sSQL As String = ""

    If mvarCn Is Nothing Then
      VBLibrary.VB6Methods.MsgBox6("oProjejto:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo TrataErro

    ' A previous MontaSet result is closed before being replaced, so repeated calls do not leave
    ' recordsets open.
    If Not mvarDset Is Nothing Then
      mvarDset.Close()
      mvarDset = Nothing
    End If

    sSQL = "SELECT * FROM PROJETO"
    If Not mvarTotalSet Then
      ' The code passes through oLib.CR_fCheckTexto before being placed between quotes, the same
      ' way as in Salva and Exclui.
      sSQL = sSQL & " WHERE prjCodProjeto='" & oLib.CR_fCheckTexto(mprjCodProjeto) & "'"
    Else
      sSQL = sSQL & " ORDER BY prjCodProjeto"
    End If

    With mvarCn
      mvarDset = .Execute(sSQL, , 0)
    End With

    ' Empty result: Retorno becomes 1 and the properties keep their current values. Otherwise the
    ' first row is copied in and sMoveDados sets Retorno to 0.
    If mvarDset.EOF Then
      mvarRetorno = 1
    Else
      sMoveDados()
    End If

    GoTo TrataFim

TrataErro:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
    mvarRetorno = 2
    GoTo TrataFim

TrataFim:
  End Sub
  
  ''' <summary>
  ''' pModo 1 inserts a new row; any other value updates the row with the current code. The key is
  ''' checked first with its own SELECT. An insert on a found code stops with Retorno 15, an update
  ''' on a missing code stops with Retorno 45, and neither writes anything. Example: pModo 2 with no
  ''' matching row gives Retorno 45.
  ''' </summary>
  Public Sub Salva(pModo As Short)
    On Error GoTo TrataErro

    Dim sSql As String = ""
    Dim iMododeSalva As Short


    sSql = "SELECT * FROM PROJETO"
    sSql &= " WHERE "
    sSql &= " prjCodProjeto ='" & oLib.CR_fCheckTexto(mprjCodProjeto) & "'"

    Dim oDset As ADODB.Recordset
    With mvarCn
      oDset = .Execute(sSql, , 0)
    End With

    If oDset.EOF Then
      If pModo = 1 Then
        iMododeSalva = 1
      Else
        mvarRetorno = 45
        GoTo TrataFim
      End If
    Else
      If pModo = 1 Then
        mvarRetorno = 15 'Chave já existente    
        GoTo TrataFim
      Else
        iMododeSalva = 0
      End If
    End If

    If iMododeSalva = 1 Then
      sSql = "INSERT INTO PROJETO("
      sSql &= " prjCodProjeto,"
      sSql &= " prjDenominacao,"
      sSql &= "prjReserva, prjHabilitado)"

      sSql &= " VALUES ("
      sSql &= "'" & oLib.CR_fCheckTexto(mprjCodProjeto) & "',"
      sSql &= "'" & oLib.CR_fCheckTexto(mprjDenominacao) & "',"
      sSql &= "'" & oLib.CR_fCheckTexto(mprjReserva) & "',"
      ' prjHabilitado is written as an unquoted number in the insert.
      sSql &= mprjHabilitado & ")"

    Else
      sSql = "UPDATE PROJETO SET "
      sSql &= "prjDenominacao ='" & oLib.CR_fCheckTexto(mprjDenominacao) & "',"
      sSql &= "prjReserva ='" & oLib.CR_fCheckTexto(mprjReserva) & "',"
      sSql &= "prjHabilitado ='" & mprjHabilitado & "'"

      sSql &= " WHERE "
      sSql &= " prjCodProjeto ='" & oLib.CR_fCheckTexto(mprjCodProjeto) & "'"

    End If

    With mvarCn
      .Execute(sSql)
    End With
    mvarRetorno = 0

    GoTo TrataFim

TrataErro:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
    mvarRetorno = 2
    Resume TrataFim

TrataFim:
    If Not oDset Is Nothing Then
      oDset.Close()
    End If
    oDset = Nothing

  End Sub
  
  
  ''' <summary>
  ''' Copies the recordset's current row into the property fields, turning DBNull into an empty
  ''' string or 0. Only prjDenominacao is trimmed. On a missing or exhausted recordset it sets
  ''' Retorno to 1 and leaves the fields unchanged.
  ''' </summary>
  Private Sub sMoveDados()

    On Error GoTo TrataErro

    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If

    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If


    If IsDBNull(mvarDset.Fields("prjCodProjeto").Value) Then
      mprjCodProjeto = ""
    Else
      mprjCodProjeto = mvarDset.Fields("prjCodProjeto").Value
    End If

    If IsDBNull(mvarDset.Fields("prjDenominacao").Value) Then
      mprjDenominacao = ""
    Else
      mprjDenominacao = Trim(mvarDset.Fields("prjDenominacao").Value)
    End If

    If IsDBNull(mvarDset.Fields("prjReserva").Value) Then
      mprjReserva = ""
    Else
      mprjReserva = mvarDset.Fields("prjReserva").Value
    End If

    If IsDBNull(mvarDset.Fields("prjHabilitado").Value) Then
      mprjHabilitado = 0
    Else
      mprjHabilitado = mvarDset.Fields("prjHabilitado").Value
    End If

    mvarRetorno = 0
    GoTo TrataFim

TrataErro:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
    mvarRetorno = 2
    GoTo TrataFim

TrataFim:
  End Sub
  
  Public Sub Exclui()
    On Error GoTo TrataErro

    Dim sSql As String = ""

    ' Deletes by the current code alone. Retorno becomes 0 whenever the statement runs, even if no
    ' row matched.
    sSql = "DELETE FROM PROJETO WHERE prjCodProjeto='" & oLib.CR_fCheckTexto(mprjCodProjeto) & "'"
    mvarCn.Execute(sSql)
    mvarRetorno = 0


    GoTo TrataFim

TrataErro:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
    mvarRetorno = 2
    GoTo TrataFim

TrataFim:

  End Sub
  
  ''' <summary>
  ''' Advances the recordset opened by MontaSet and loads the next row, or sets Retorno to 1 at the
  ''' end. Errors are ignored here, so a call before MontaSet, or past the end, only yields Retorno
  ''' 1.
  ''' </summary>
  Public Sub LeProximo()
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
  ''' Errors while closing are ignored, and the connection set through BD is left open.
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
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  ''' <summary>
  ''' The disposing flag is not consulted; the recordset is released whenever this runs.
  ''' </summary>
  Protected Overridable Sub Dispose(disposing As Boolean)
    Class_Terminate_VB6()
  End Sub
End Class
