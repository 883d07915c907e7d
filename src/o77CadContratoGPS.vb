Option Strict Off
Option Explicit On

Imports VBLibrary

''' <summary>
''' Keeps one CONTRATO_GPS row, keyed by cttCodEmpresa plus cttCodContrato, in the properties below.
''' Most methods report through Retorno: 0 done, 1 no row or end of set, 2 error, 15 insert of an
''' existing key, 45 update of a missing key.
''' </summary>
Friend Class o77CadContratoGPS
  Implements IDisposable

  'Local variable(s) to hold property value(s)
  Private mvarCn As ADODB.Connection = Nothing
  Private mvarDset As ADODB.Recordset = Nothing
  Private mChaveExiste As Boolean
  Private mBuscaChave As Boolean
  Private mvarRetorno As Short
  Private mvarTipoBanco As Short
  ''' <summary>
  ''' When set, MontaSet reads every row in contract order for LeProximo to walk; when clear it
  ''' reads only the current key.
  ''' </summary>
  Private mvarTotalSet As Boolean

  Private mcttCodEmpresa As String = ""
  Private mcttCodContrato As String = ""
  Private mcttDenominacao As String = ""
  Private mcttCodEmpGPS As String = ""
  Private mcttCodGPSVinc As Integer
  Private mcttHabilitado As Short

  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal Value As Boolean)
      'used when assigning a value to the property, on the left side
      'of an assignment.
      'Syntax: X.TotalSet = 5
      mvarTotalSet = Value
    End Set
  End Property

  Public Property Habilitado() As Short
    Get
      'used when retrieving value of a property, on the right side
      'of an assignment.
      'Syntax: Debug.Print X.Habilitado
      Habilitado = mcttHabilitado

    End Get
    Set(ByVal Value As Short)
      'used when assigning a value to the property, on the left side
      'of an assignment.
      'Syntax: X.Habilitado = 5
      mcttHabilitado = Value
    End Set
  End Property

  Public Property CodEmpresa() As String
    Get
      'used when retrieving value of a property, on the right side
      'of an assignment.
      'Syntax: Debug.Print X.CodEmpresa
      CodEmpresa = mcttCodEmpresa
    End Get
    Set(ByVal Value As String)
      'used when assigning a value to the property, on the left side
      'of an assignment.
      'Syntax: X.CodEmpresa = 5
      mcttCodEmpresa = Value
    End Set
  End Property

  Public Property CodContrato() As String
    Get
      'used when retrieving value of a property, on the right side
      'of an assignment.
      'Syntax: Debug.Print X.CodContrato
      CodContrato = mcttCodContrato
    End Get
    Set(ByVal Value As String)
      'used when assigning a value to the property, on the left side
      'of an assignment.
      'Syntax: X.CodContrato = 5
      mcttCodContrato = Value
    End Set
  End Property

  Public Property Denominacao() As String
    Get
      'used when retrieving value of a property, on the right side
      'of an assignment.
      'Syntax: Debug.Print X.Denominacao
      Denominacao = mcttDenominacao
    End Get
    Set(ByVal Value As String)
      'used when assigning a value to the property, on the left side
      'of an assignment.
      'Syntax: X.Denominacao = 5
      mcttDenominacao = Value
    End Set
  End Property

  Public Property CodEmpGPS() As String
    Get
      'used when retrieving value of a property, on the right side
      'of an assignment.
      'Syntax: Debug.Print X.CodEmpGPS
      CodEmpGPS = mcttCodEmpGPS
    End Get
    Set(ByVal Value As String)
      'used when assigning a value to the property, on the left side
      'of an assignment.
      'Syntax: X.CodEmpGPS = 5
      mcttCodEmpGPS = Value
    End Set
  End Property

  Public Property CodGPSVinc() As Integer
    Get
      'used when retrieving value of a property, on the right side
      'of an assignment.
      'Syntax: Debug.Print X.CodGPSVinc
      CodGPSVinc = mcttCodGPSVinc
    End Get
    Set(ByVal Value As Integer)
      'used when assigning a value to the property, on the left side
      'of an assignment.
      'Syntax: X.CodGPSVinc = 5
      mcttCodGPSVinc = Value
    End Set
  End Property

  Public Property BD() As ADODB.Connection
    Get
      'used when retrieving value of a property, on the right side
      'of an assignment.
      'Syntax: Debug.Print X.BD
      BD = mvarCn

    End Get
    Set(ByVal Value As ADODB.Connection)
      'used when assigning a value to the property, on the left side
      'of an assignment.
      'Syntax: X.BD = Form1
      mvarCn = Value
    End Set
  End Property

  Public ReadOnly Property Retorno() As Short
    Get
      'used when retrieving value of a property, on the right side
      'of an assignment.
      'Syntax: Debug.Print X.Retorno
      Retorno = mvarRetorno
    End Get
  End Property
  Public WriteOnly Property TipoBanco() As Short
    Set(ByVal Value As Short)
      mvarTipoBanco = Value
    End Set
  End Property
  ''' <summary>
  ''' Returns whether a row with the current key exists and also keeps the answer in mChaveExiste.
  ''' False also comes back after an error. An empty or blank company code is looked up as 000.
  ''' </summary>
  Public Function BuscaChave() As Boolean

    Dim mSql As String
    On Error GoTo tBuscaChave
    mBuscaChave = False
    BuscaChave = False

    If mvarCn Is Nothing Then
      mvarRetorno = oErr.CR_ExibeErros(CR1002_MsgConex, "", 16, "Método: BuscaChave", CR1_Sistema)
      Exit Function
    End If

    If mvarTipoBanco = -1 Then
      mvarRetorno = oErr.CR_ExibeErros(CR1020_MsgTipoClasse, "", 16, "Método: BuscaChave", CR1_Sistema)
      Exit Function
    End If

    ' Text values go between $[ ] markers and the whole statement passes through oSQL.CR_Traduz;
    ' only CR_SQLGerado reaches the connection.
    mSql = "SELECT * FROM CONTRATO_GPS"
    mSql = mSql & " WHERE "
    mSql = mSql & " cttCodContrato =" & "$[" & mcttCodContrato & "]"

    If Trim(mcttCodEmpresa) = "" Then
      mSql = mSql & " AND cttCodEmpresa =$[000]"
    Else
      mSql = mSql & " AND cttCodEmpresa =$[" & mcttCodEmpresa & "]"
    End If

    Dim mdSet As ADODB.Recordset
    With oSQL
      If .CR_Traduz(mSql, False) Then
        mdSet = mvarCn.Execute(.CR_SQLGerado, , 0)
      Else
        mvarRetorno = oErr.CR_ExibeErros(CR1019_MsgTraduz, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", CR0_RDO)
        GoTo Sai
      End If
    End With

    If mdSet.EOF Then
      mChaveExiste = False
      BuscaChave = False
    Else
      mChaveExiste = True
      BuscaChave = True
    End If

    mBuscaChave = True

' Both the success path and the error handler come here, so the recordset is closed and its
' reference dropped either way.
Sai:
    If Not mdSet Is Nothing AndAlso mdSet.State = ADODB.ObjectStateEnum.adStateOpen Then mdSet.Close()
    mdSet = Nothing

    Exit Function

tBuscaChave:
    mvarRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", CR0_VB)
    mBuscaChave = False
    BuscaChave = False
    Resume Sai

  End Function
  ''' <summary>
  ''' Fills the properties from the first row found. With no row, Retorno becomes 1 and the
  ''' properties keep their previous values.
  ''' </summary>
  Public Sub MontaSet()

    Dim mSQL As String

    If mvarCn Is Nothing Then
      VB6Methods.MsgBox6("oProjejto:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo tMontaSet

    'Se já existir um recordset fechamos ele
    If Not mvarDset Is Nothing Then
      mvarDset.Close()
      mvarDset = Nothing
    End If

    mSQL = "SELECT * FROM CONTRATO_GPS"

    If Not mvarTotalSet Then
      ' Unlike BuscaChave, an empty company code is matched as empty here, not as 000. Single
      ' quotes are doubled so a quote inside a code stays part of the value.
      mSQL = mSQL & " WHERE cttCodContrato='" & Replace(mcttCodContrato, "'", "''") & "'"
      mSQL = mSQL & " AND cttCodEmpresa ='" & Replace(mcttCodEmpresa, "'", "''") & "'"
    Else
      mSQL = mSQL & " ORDER BY cttCodContrato"
    End If

    mvarDset = mvarCn.Execute(mSQL, , 0)

    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    Call sMoveDados()

    Exit Sub

tMontaSet:
    oErr.CR_TrataErros(Err.Number, Err.Description, CR0_VB, "Método: MontaSet")
    mvarRetorno = 2

  End Sub
  ''' <summary>
  ''' pModo 1 inserts; any other value updates. The key is looked up first, so inserting an existing
  ''' row returns 15 and updating a missing row returns 45, with nothing written.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)

    Dim rs As ADODB.Recordset
    Dim pInsert As Short
    Dim mSql As String

    On Error GoTo tSalva
    mSql = "SELECT * FROM CONTRATO_GPS"
    mSql = mSql & " WHERE "
    mSql = mSql & " cttCodContrato ='" & Replace(mcttCodContrato, "'", "''") & "'"
    mSql = mSql & " AND cttCodEmpresa ='" & Replace(mcttCodEmpresa, "'", "''") & "'"

    rs = mvarCn.Execute(mSql, , 0)

    If rs.EOF Then
      If pModo = 1 Then 'Inclusao
        pInsert = 1
      Else
        mvarRetorno = 45
        GoTo Sai
      End If
    Else
      If pModo <> 1 Then 'Edicao
        pInsert = 0
      Else
        mvarRetorno = 15
        GoTo Sai
      End If
    End If

    If pInsert = 1 Then

      mSql = "INSERT INTO CONTRATO_GPS("
      mSql = mSql & " cttCodEmpresa,"
      mSql = mSql & " cttCodContrato,"
      mSql = mSql & " cttDenominacao,"
      mSql = mSql & " cttHabilitado, "
      mSql = mSql & " cttCodEmpGPS, "
      mSql = mSql & " cttCodGPSVinc)"
      mSql = mSql & " VALUES ("
      mSql = mSql & "'" & Replace(mcttCodEmpresa, "'", "''") & "',"
      mSql = mSql & "'" & Replace(mcttCodContrato, "'", "''") & "',"
      ' The name goes through oLib.CR_fCheckTexto instead of the quote doubling used for the
      ' codes.
      mSql = mSql & "'" & oLib.CR_fCheckTexto(mcttDenominacao) & "',"
      mSql = mSql & mcttHabilitado & ","
      mSql = mSql & "'" & Replace(mcttCodEmpGPS, "'", "''") & "',"
      mSql = mSql & mcttCodGPSVinc & ")"
    Else

      ' The key columns appear only in the WHERE clause, so changing a contract code needs Exclui
      ' followed by an insert.
      mSql = "UPDATE CONTRATO_GPS SET "
      mSql = mSql & "cttDenominacao = '" & oLib.CR_fCheckTexto(mcttDenominacao) & "',"
      mSql = mSql & "cttHabilitado =" & mcttHabilitado & ","
      mSql = mSql & "cttCodEmpGPS ='" & Replace(mcttCodEmpGPS, "'", "''") & "',"
      mSql = mSql & "cttCodGPSVinc =" & mcttCodGPSVinc
      mSql = mSql & " WHERE "
      mSql = mSql & " cttCodContrato = '" & Replace(mcttCodContrato, "'", "''") & "'"
      mSql = mSql & " AND cttCodEmpresa = '" & Replace(mcttCodEmpresa, "'", "''") & "'"

    End If

    mvarCn.Execute(mSql)
    mvarRetorno = 0

' The early exits and the error handler all come here so the lookup recordset is closed.
Sai:
    If Not rs Is Nothing Then rs.Close()
    rs = Nothing
    Exit Sub

tSalva:
    oErr.CR_TrataErros(Err.Number, Err.Description, CR0_VB, "Método: Salva")
    mvarRetorno = 2
    Resume Sai
    Resume

  End Sub

  ''' <summary>
  ''' Copies the current row into the properties. NULL columns become an empty string or 0; only the
  ''' name is trimmed.
  ''' </summary>
  Private Sub sMoveDados()

    On Error GoTo tMonta

    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If

    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    If IsDBNull(mvarDset.Fields("cttCodEmpresa").Value) Then
      mcttCodEmpresa = ""
    Else
      mcttCodEmpresa = mvarDset.Fields("cttCodEmpresa").Value
    End If

    If IsDBNull(mvarDset.Fields("cttCodContrato").Value) Then
      mcttCodContrato = ""
    Else
      mcttCodContrato = mvarDset.Fields("cttCodContrato").Value
    End If

    If IsDBNull(mvarDset.Fields("cttDenominacao").Value) Then
      mcttDenominacao = ""
    Else
      mcttDenominacao = Trim(mvarDset.Fields("cttDenominacao").Value)
    End If

    If IsDBNull(mvarDset.Fields("cttHabilitado").Value) Then
      mcttHabilitado = 0
    Else
      mcttHabilitado = mvarDset.Fields("cttHabilitado").Value
    End If

    If IsDBNull(mvarDset.Fields("cttCodEmpGPS").Value) Then
      mcttCodEmpGPS = ""
    Else
      mcttCodEmpGPS = mvarDset.Fields("cttCodEmpGPS").Value
    End If

    If IsDBNull(mvarDset.Fields("cttCodGPSVinc").Value) Then
      mcttCodGPSVinc = 0
    Else
      mcttCodGPSVinc = mvarDset.Fields("cttCodGPSVinc").Value
    End If

    'Flag de Set Preenchido
    mvarRetorno = 0

    Exit Sub

tMonta:
    oErr.CR_TrataErros(Err.Number, Err.Description, CR0_VB, "Método: MoveDados")
    mvarRetorno = 2

  End Sub
  Public Sub Exclui()

    Dim mSql As String

    On Error GoTo tExclui

    ' Deleting a key that has no row raises no error, so Retorno is 0 in that case as well.
    mSql = "DELETE FROM CONTRATO_GPS WHERE cttCodContrato = '" & Replace(mcttCodContrato, "'", "''") & "'"
    mSql = mSql & " AND cttCodEmpresa = '" & Replace(mcttCodEmpresa, "'", "''") & "'"

    mvarCn.Execute(mSql)
    mvarRetorno = 0

    Exit Sub

tExclui:
    oErr.CR_TrataErros(Err.Number, Err.Description, CR0_VB, "Método: Exclui")
    mvarRetorno = 2

  End Sub
  ''' <summary>
  ''' Advances the set built by MontaSet and loads the next row. Errors are ignored here, so callers
  ''' loop while Retorno is 0 and stop on 1.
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
      Exit Sub
    End If

    sMoveDados()

  End Sub
  Private Sub Class_Initialize_VB6()
  End Sub
  ''' <summary>
  ''' Closes the recordset but leaves the connection open; the connection given through BD belongs
  ''' to the caller.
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

#Region " IDisposable Support "
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub

  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

End Class
