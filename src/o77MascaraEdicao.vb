' Loads, inserts, updates and deletes rows of the MASCARA_EDICAO table through an ADODB connection
' the caller supplies in BD, keyed by the pair masNroCampo plus masCampoDesemp. The public
' properties serve both as the key for each statement and as the buffer that sMoveDados fills from
' the current recordset row. A caller sets BD and the key, optionally sets TotalSet, calls
' MontaSet, then calls LeProximo repeatedly while Retorno stays 0. Salva and Exclui build their
' SQL from whatever the properties hold at call time, and every method reports its outcome through
' Retorno.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class o77MascaraEdicao
    Implements IDisposable
  
  ''' <summary>
  ''' Connection supplied through BD; no method in this class closes it, so the caller keeps
  ''' ownership of it.
  ''' </summary>
  Private mvarCn As ADODB.Connection = Nothing
  ''' <summary>
  ''' Recordset opened by MontaSet and walked by LeProximo; it stays open between calls and is
  ''' closed by the next MontaSet or by Dispose.
  ''' </summary>
  Private mvarDset As ADODB.Recordset = Nothing
  Private mvarRetorno As Short
  Private mvarTipoBanco As Short
  ''' <summary>
  ''' False (the default) makes MontaSet read the single row matching the current key; True makes it
  ''' read the whole table in key order.
  ''' </summary>
  Private mvarTotalSet As Boolean

  ' ==================================================================
  ' PROPRIEDADES
  Private mmasNroCampo As Short
  ''' <summary>
  ''' First half of the key used by MontaSet, Salva and Exclui; it goes into the SQL unquoted
  ''' through CStr, and it is overwritten by every row that sMoveDados loads.
  ''' </summary>
  Public Property NroCampo() As Short
    Get
      ' ======
      NroCampo = mmasNroCampo
    End Get
    Set(ByVal Value As Short)
      ' ======
      mmasNroCampo = Value
    End Set
    End Property

  Private mmasCampoDesemp As String = ""
  ''' <summary>
  ''' Second half of the key; each WHERE clause doubles its single quotes, so a value of AB'C is
  ''' sent as 'AB''C'. Values loaded from the table are trimmed.
  ''' </summary>
  Public Property CampoDesemp() As String
    Get
      ' ======
      CampoDesemp = mmasCampoDesemp
    End Get
    Set(ByVal Value As String)
      ' ======
      mmasCampoDesemp = Value
    End Set
    End Property

  Private mmasDenominacaoCampo As String = ""
  Public Property DenominacaoCampo() As String
    Get
      ' ======
      DenominacaoCampo = mmasDenominacaoCampo
    End Get
    Set(ByVal Value As String)
      ' ======
      mmasDenominacaoCampo = Value
    End Set
    End Property

  Private mmasEdicao As String = ""
  Public Property Edicao() As String
    Get
      ' ======
      Edicao = mmasEdicao
    End Get
    Set(ByVal Value As String)
      ' ======
      mmasEdicao = Value
    End Set
    End Property

  Private mmasEdicaoFormat As String = ""
  Public Property EdicaoFormat() As String
    Get
      ' ======
      EdicaoFormat = mmasEdicaoFormat
    End Get
    Set(ByVal Value As String)
      ' ======
      mmasEdicaoFormat = Value
    End Set
    End Property

  Private mmasEdicaoMask As String = ""
  Public Property EdicaoMask() As String
    Get
      ' ======
      EdicaoMask = mmasEdicaoMask
    End Get
    Set(ByVal Value As String)
      ' ======
      mmasEdicaoMask = Value
    End Set
    End Property

  Private mmasReserva As String = ""
  Public Property Reserva() As String
    Get
      ' ======
      Reserva = mmasReserva
    End Get
    Set(ByVal Value As String)
      ' ======
      mmasReserva = Value
    End Set
    End Property
  ' ==================================================================
  ' OBJETOS
  Public Property BD() As ADODB.Connection
    Get
      ' ======
      BD = mvarCn
    End Get
    Set(ByVal Value As ADODB.Connection)
      ' ======
      mvarCn = Value
    End Set
  End Property
  ''' <summary>
  ''' Besides the three listed codes, Salva leaves 15 when asked to insert a key that already exists
  ''' and 45 when asked to update a key that does not.
  ''' </summary>
  Public ReadOnly Property Retorno() As Short
    Get
      ' ======================
      ' 0 = Operação OK
      ' 1 = Registro não encontrado
      ' 2 = Erro no Banco de Dados
      ' ======================
      ' ======
      Retorno = mvarRetorno
    End Get
  End Property

  Public WriteOnly Property TipoBanco() As Short
    Set(ByVal Value As Short)
      ' ======
      mvarTipoBanco = Value
    End Set
  End Property

  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal Value As Boolean)
      ' ======
      mvarTotalSet = Value
    End Set
  End Property
  ''' <summary>
  ''' Runs the SELECT for the current mode and copies the first row into the properties; if nothing
  ''' matches, Retorno becomes 1 and the properties keep their previous values.
  ''' </summary>
  Public Sub MontaSet()
    On Error GoTo Trata_Erro
    ' Declaracoes
    Dim wSQL As String = ""
    ' Inicializacoes
    If (mvarCn Is Nothing) Then
      VBLibrary.VB6Methods.MsgBox6("oMascEdic:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If
    ' Closing the previous recordset first lets the same instance call MontaSet repeatedly without
    ' leaving recordsets open.
    If Not (mvarDset Is Nothing) Then
      mvarDset.Close()
      mvarDset = Nothing
    End If
    wSQL = "SELECT * FROM MASCARA_EDICAO"
    ' For example, NroCampo 3 and CampoDesemp X give SELECT * FROM MASCARA_EDICAO WHERE
    ' masNroCampo=3 AND masCampoDesemp='X'.
    If (mvarTotalSet = False) Then
      wSQL = wSQL & " WHERE masNroCampo=" & CStr(mmasNroCampo)
      wSQL = wSQL & " AND masCampoDesemp='" & Replace(mmasCampoDesemp, "'", "''") & "'"
    Else
      ' In full-table mode the key properties are ignored, and the ordering by key lets LeProximo
      ' walk the rows in a stable order.
      wSQL = wSQL & " ORDER BY masNroCampo, masCampoDesemp ASC"
    End If
    mvarDset = mvarCn.Execute(wSQL, , 0)
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If
    sMoveDados()
    Exit Sub

Trata_Erro:
    ' Any error while building, running or reading sets Retorno to 2 after the shared handler
    ' reports it.
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
    mvarRetorno = 2
  End Sub
    ''' <summary>
    ''' A pModo of 1 asks for an insert and any other value asks for an update; a probe SELECT on
    ''' the current key decides whether the request can proceed.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Trata_Erro
        Dim wModo As Short
        Dim wT As ADODB.Recordset
        Dim wSQL As String
        wSQL = "SELECT * FROM MASCARA_EDICAO"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " masNroCampo = " & CStr(mmasNroCampo)
        wSQL = wSQL & " AND masCampoDesemp ='" & Replace(mmasCampoDesemp, "'", "''") & "'"
        wT = mvarCn.Execute(wSQL, , 0)
        ' No row plus insert goes on to insert, and a row plus update goes on to update; the two
        ' mismatched cases stop with 45 or 15 without touching the table.
        If wT.EOF Then
            If pModo = 1 Then
                wModo = 1
            Else
                mvarRetorno = 45
                GoTo Final
            End If
        Else
            If pModo <> 1 Then
                wModo = 0
            Else
                mvarRetorno = 15
                GoTo Final
            End If
        End If
        ' The insert writes all seven columns, passing every text value through
        ' oLib.CR_fCheckTexto before quoting it.
        If wModo = 1 Then
            wSQL = "INSERT INTO MASCARA_EDICAO("
            wSQL = wSQL & " masNroCampo,"
            wSQL = wSQL & " masCampoDesemp,"
            wSQL = wSQL & " masDenominacaoCampo,"
            wSQL = wSQL & " masEdicao,"
            wSQL = wSQL & " masEdicaoFormat,"
            wSQL = wSQL & " masEdicaoMask,"
            wSQL = wSQL & "masReserva)"
            wSQL = wSQL & " VALUES ("
            wSQL = wSQL & CStr(mmasNroCampo) & ","
            wSQL = wSQL & "'" & oLib.CR_fCheckTexto(CStr(mmasCampoDesemp)) & "',"
            wSQL = wSQL & "'" & oLib.CR_fCheckTexto(CStr(mmasDenominacaoCampo)) & "',"
            wSQL = wSQL & "'" & oLib.CR_fCheckTexto(CStr(mmasEdicao)) & "',"
            wSQL = wSQL & "'" & oLib.CR_fCheckTexto(CStr(mmasEdicaoFormat)) & "',"
            wSQL = wSQL & "'" & oLib.CR_fCheckTexto(CStr(mmasEdicaoMask)) & "',"
            wSQL = wSQL & "'" & oLib.CR_fCheckTexto(CStr(mmasReserva)) & "')"
        Else
            ' The update changes only the five non-key columns, so Salva cannot change a key;
            ' moving a row to another key takes Exclui followed by an insert.
            wSQL = "UPDATE MASCARA_EDICAO SET "
            wSQL = wSQL & "masDenominacaoCampo ='" & oLib.CR_fCheckTexto(CStr(mmasDenominacaoCampo)) & "',"
            wSQL = wSQL & "masEdicao ='" & oLib.CR_fCheckTexto(CStr(mmasEdicao)) & "',"
            wSQL = wSQL & "masEdicaoFormat ='" & oLib.CR_fCheckTexto(CStr(mmasEdicaoFormat)) & "',"
            wSQL = wSQL & "masEdicaoMask ='" & oLib.CR_fCheckTexto(CStr(mmasEdicaoMask)) & "',"
            wSQL = wSQL & "masReserva ='" & oLib.CR_fCheckTexto(CStr(mmasReserva)) & "'"
            wSQL = wSQL & " WHERE "
            wSQL = wSQL & " masNroCampo = " & CStr(mmasNroCampo)
            wSQL = wSQL & " AND masCampoDesemp ='" & Replace(mmasCampoDesemp, "'", "''") & "'"
        End If
        mvarCn.Execute(wSQL,, -1)
        mvarRetorno = 0
' Both early stops and the error handler land here, so the probe recordset is closed on every
' path.
Final:
        If Not wT Is Nothing Then
            wT.Close()
        End If
        wT = Nothing
        Exit Sub
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Final

    End Sub
  ''' <summary>
  ''' Copies the current recordset row into the property fields, turning DBNull into 0 or an empty
  ''' string; a missing or unreadable column sends Retorno to 2.
  ''' </summary>
  Private Sub sMoveDados()
    On Error GoTo Trata_Erro
    ' Se nao achou dados, retorna 'Nao Achado'
    If (mvarDset Is Nothing) Then
      mvarRetorno = 1
      Exit Sub
    ElseIf mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If
    ' Move os dados para a Classe
    If IsDBNull(mvarDset.Fields("masNroCampo").Value) Then mmasNroCampo = 0 Else mmasNroCampo = mvarDset.Fields("masNroCampo").Value
    If IsDBNull(mvarDset.Fields("masCampoDesemp").Value) Then mmasCampoDesemp = "" Else mmasCampoDesemp = Trim(mvarDset.Fields("masCampoDesemp").Value)
    If IsDBNull(mvarDset.Fields("masDenominacaoCampo").Value) Then mmasDenominacaoCampo = "" Else mmasDenominacaoCampo = Trim(mvarDset.Fields("masDenominacaoCampo").Value)
    If IsDBNull(mvarDset.Fields("masEdicao").Value) Then mmasEdicao = "" Else mmasEdicao = Trim(mvarDset.Fields("masEdicao").Value)
    If IsDBNull(mvarDset.Fields("masEdicaoFormat").Value) Then mmasEdicaoFormat = "" Else mmasEdicaoFormat = Trim(mvarDset.Fields("masEdicaoFormat").Value)
    If IsDBNull(mvarDset.Fields("masEdicaoMask").Value) Then mmasEdicaoMask = "" Else mmasEdicaoMask = Trim(mvarDset.Fields("masEdicaoMask").Value)
    ' Unlike the other text columns, masReserva is stored without Trim, so its padding survives a
    ' load and a later Salva.
    If IsDBNull(mvarDset.Fields("masReserva").Value) Then mmasReserva = "" Else mmasReserva = CStr(mvarDset.Fields("masReserva").Value)
    mvarRetorno = 0
    Exit Sub
Trata_Erro:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
    mvarRetorno = 2
  End Sub
  ''' <summary>
  ''' Deletes by the current key; Retorno is 0 even when no row matched, because the affected-row
  ''' count is not checked.
  ''' </summary>
  Public Sub Exclui()
    Dim wSQL As String = ""
    On Error GoTo Trata_Erro
    wSQL = "DELETE FROM MASCARA_EDICAO "
    wSQL = wSQL & " WHERE masNroCampo = " & CStr(mmasNroCampo)
    wSQL = wSQL & " AND masCampoDesemp = '" & Replace(mmasCampoDesemp, "'", "''") & "'"
    mvarCn.Execute(wSQL,, -1)
    mvarRetorno = 0
    Exit Sub
Trata_Erro:
    oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
    mvarRetorno = 2
  End Sub

  ''' <summary>
  ''' Advances to the next row and loads it, or sets Retorno to 1 at the end; calling it before
  ''' MontaSet also gives 1.
  ''' </summary>
  Public Sub LeProximo()
    ' Errors here are suppressed, so Retorno changes only through the checks below and sMoveDados.
    On Error Resume Next
    If mvarDset Is Nothing Then
      mvarRetorno = 1
    Else
      mvarDset.MoveNext()
      If mvarDset.EOF Then
        mvarRetorno = 1
      Else
        sMoveDados()
      End If
    End If
  End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the recordset and ignores any error, which lets Dispose run even when the recordset
    ''' is already closed.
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

    ''' <summary>
    ''' Disposing closes only the recordset; the connection given in BD stays open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
