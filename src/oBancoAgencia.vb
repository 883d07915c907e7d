' Wraps one row of the BANCO_AGENCIA table. It works over an ADO connection that the caller
' supplies through BD, and each column is kept in a private field exposed as a property. MontaSet
' opens a recordset, holding either one row by key or every row in a chosen order, and copies the
' current row into the fields through sMoveDados. LeProximo then advances that same recordset, so
' a caller reads the first row with MontaSet and loops LeProximo until Retorno becomes 1. Salva
' and Exclui work the other way, building INSERT, UPDATE or DELETE text from the fields, keyed by
' CodBancoAgencia. MontaSet, Salva, Exclui and LeProximo report their outcome in Retorno rather
' than raising: 0 for success, 1 for no row, 2 for failure, and Salva adds 15 and 45.
Option Strict Off
Option Explicit On
Friend Class oBancoAgencia
  Implements IDisposable

  'PROPRIEDADES LOCAIS
  Private mvarCn As ADODB.Connection
  ''' <summary>
  ''' Recordset opened by MontaSet and shared with sMoveDados and LeProximo; it stays open between
  ''' calls and is closed only when MontaSet reopens it or when the object is disposed.
  ''' </summary>
  Private mvarDset As ADODB.Recordset
  ''' <summary>
  ''' Status of the last operation, read through Retorno; callers must check it after each call
  ''' because failures are caught and turned into 2 instead of propagating.
  ''' </summary>
  Private mvarRetorno As Short
  Private mvarTipoBanco As Short
  ''' <summary>
  ''' Query mode for MontaSet: 1 fetches the row matching mbcoCodBancoAgencia, any other value
  ''' fetches all rows.
  ''' </summary>
  Private mvarTpAcesso As Short
  ''' <summary>
  ''' Key column value, used in every WHERE clause and never written by the UPDATE.
  ''' </summary>
  Private mbcoCodBancoAgencia As String
  Private mbcoCodBanco As String
  Private mbcoNomeBanco As String
  Private mbcoNroAgenciaDigito As String
  Private mbcoNomeAgencia As String
  Private mbcoTipoBancoAgencia As Short
  Private mbcoPracaAgencia As String
  Private mbcoEndRua As String
  Private mbcoEndNumero As String
  Private mbcoEndComplem As String
  Private mbcoEndBairro As String
  Private mbcoEndCidade As String
  Private mbcoEndEstado As String
  Private mbcoEndCEP As String
  Private mbcoTelefone As String
  Private mbcoRamal As String
  Private mbcoFax As String
  Private mbcoReserva As String
  Private mbcoHabilitado As Short
  ''' <summary>
  ''' Chooses MontaSet's ordering when listing all rows: True sorts by bcoCodBanco, False by
  ''' bcoCodBancoAgencia.
  ''' </summary>
  Private mbcoOrdenaPorBacen As Boolean

  'PROPRIEDADES PUBLICA
  Public Property CodBancoAgencia() As String
    Get
      CodBancoAgencia = mbcoCodBancoAgencia
    End Get
    Set(ByVal Value As String)
      mbcoCodBancoAgencia = Value
    End Set
  End Property
  Public Property CodBanco() As String
    Get
      CodBanco = mbcoCodBanco
    End Get
    Set(ByVal Value As String)
      mbcoCodBanco = Value
    End Set
  End Property
  Public Property NomeBanco() As String
    Get
      NomeBanco = mbcoNomeBanco
    End Get
    Set(ByVal Value As String)
      mbcoNomeBanco = Value
    End Set
  End Property
  Public Property NroAgenciaDigito() As String
    Get
      NroAgenciaDigito = mbcoNroAgenciaDigito
    End Get
    Set(ByVal Value As String)
      mbcoNroAgenciaDigito = Value
    End Set
  End Property
  Public Property NomeAgencia() As String
    Get
      NomeAgencia = mbcoNomeAgencia
    End Get
    Set(ByVal Value As String)
      mbcoNomeAgencia = Value
    End Set
  End Property
  Public WriteOnly Property TpAcesso() As Short
    Set(ByVal Value As Short)
      mvarTpAcesso = Value
    End Set
  End Property
  Public Property TipoBancoAgencia() As Short
    Get
      TipoBancoAgencia = mbcoTipoBancoAgencia
    End Get
    Set(ByVal Value As Short)
      mbcoTipoBancoAgencia = Value
    End Set
  End Property
  Public Property PracaAgencia() As String
    Get
      PracaAgencia = mbcoPracaAgencia
    End Get
    Set(ByVal Value As String)
      mbcoPracaAgencia = Value
    End Set
  End Property
  Public Property EndRua() As String
    Get
      EndRua = mbcoEndRua
    End Get
    Set(ByVal Value As String)
      mbcoEndRua = Value
    End Set
  End Property
  Public Property EndNumero() As String
    Get
      EndNumero = mbcoEndNumero
    End Get
    Set(ByVal Value As String)
      mbcoEndNumero = Value
    End Set
  End Property
  Public Property EndComplem() As String
    Get
      EndComplem = mbcoEndComplem
    End Get
    Set(ByVal Value As String)
      mbcoEndComplem = Value
    End Set
  End Property
  Public Property EndBairro() As String
    Get
      EndBairro = mbcoEndBairro
    End Get
    Set(ByVal Value As String)
      mbcoEndBairro = Value
    End Set
  End Property
  Public Property EndCidade() As String
    Get
      EndCidade = mbcoEndCidade
    End Get
    Set(ByVal Value As String)
      mbcoEndCidade = Value
    End Set
  End Property
  Public Property EndEstado() As String
    Get
      EndEstado = mbcoEndEstado
    End Get
    Set(ByVal Value As String)
      mbcoEndEstado = Value
    End Set
  End Property
  Public Property EndCEP() As String
    Get
      EndCEP = mbcoEndCEP
    End Get
    Set(ByVal Value As String)
      mbcoEndCEP = Value
    End Set
  End Property
  Public Property Telefone() As String
    Get
      Telefone = mbcoTelefone
    End Get
    Set(ByVal Value As String)
      mbcoTelefone = Value
    End Set
  End Property
  Public Property Ramal() As String
    Get
      Ramal = mbcoRamal
    End Get
    Set(ByVal Value As String)
      mbcoRamal = Value
    End Set
  End Property
  Public Property Fax() As String
    Get
      Fax = mbcoFax
    End Get
    Set(ByVal Value As String)
      mbcoFax = Value
    End Set
  End Property
  Public Property Reserva() As String
    Get
      Reserva = mbcoReserva
    End Get
    Set(ByVal Value As String)
      mbcoReserva = Value
    End Set
  End Property

  'PADRÃO PARA PROPRIEDADES
  Public Property BD() As ADODB.Connection
    Get
      ' The connection is supplied and owned by the caller; nothing in this class opens or closes
      ' it.
      BD = mvarCn
    End Get
    Set(ByVal Value As ADODB.Connection)
      mvarCn = Value
    End Set
  End Property
  Public ReadOnly Property Retorno() As Short
    Get
      Retorno = mvarRetorno
    End Get
  End Property
  Public WriteOnly Property TipoBanco() As Short
    Set(ByVal Value As Short)
      mvarTipoBanco = Value
    End Set
  End Property
  Public Property Habilitado() As Short
    Get
      Habilitado = mbcoHabilitado
    End Get
    Set(ByVal Value As Short)
      mbcoHabilitado = Value
    End Set
  End Property

  Public Property OrdenaPorBacen() As Boolean
    Get
      OrdenaPorBacen = mbcoOrdenaPorBacen
    End Get
    Set(ByVal Value As Boolean)
      mbcoOrdenaPorBacen = Value
    End Set
  End Property

  'MÉTODOS
  Public Sub MontaSet()
    ' Opens the recordset for this object and loads its first row; Retorno ends as 0 with the
    ' fields filled, 1 when no row matches, or 2 on a missing connection or an error.
    Dim vSQL As String

    vSQL = ""

    'VERIFICA SE O CONECTOR DE BANCO DE DADOS FOI INFORMADO
    If mvarCn Is Nothing Then
      ' Checked before the error handler is armed, so a missing connection produces a message box
      ' and Retorno 2 without going through CR_TrataErros.
      VBLibrary.VB6Methods.MsgBox6("oBancoAgencia:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo MontaSet_Err

    ' A recordset left by a previous MontaSet is closed first, so repeated calls do not leave it
    ' open and LeProximo walks the newest result.
    If Not mvarDset Is Nothing Then mvarDset.Close()
    mvarDset = Nothing

    vSQL = "SELECT * FROM BANCO_AGENCIA"
    If mvarTpAcesso = 1 Then
      ' The key is written as a SQL literal with embedded apostrophes doubled, e.g. a key of 0'1
      ' becomes '0''1', so the quote cannot end the literal early.
      vSQL = vSQL & " WHERE bcoCodBancoAgencia = '" & Replace(mbcoCodBancoAgencia, "'", "''") & "'"
    Else
      If mbcoOrdenaPorBacen = True Then
        vSQL = vSQL & " ORDER BY bcoCodBanco"
      Else
        vSQL = vSQL & " ORDER BY bcoCodBancoAgencia"
      End If
    End If
    ' Connection.Execute returns a recordset positioned on its first row, or already at EOF when
    ' nothing matched.
    mvarDset = mvarCn.Execute(vSQL)

    'VERIFICA SE EXISTEM REGISTROS
    If mvarDset.EOF Then
      ' An empty result leaves the fields holding whatever values they had before the call.
      mvarRetorno = 1
      Exit Sub
    Else
      ' sMoveDados sets Retorno to 0, or to 2 if reading a column fails.
      Call sMoveDados()
    End If

    Exit Sub

MontaSet_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: MontaSet")
    mvarRetorno = 2
  End Sub
  ''' <summary>
  ''' pModo 1 inserts a new row; any other value updates the existing row with the same
  ''' CodBancoAgencia. Retorno ends as 0 when written, 15 when inserting a key that already exists,
  ''' 45 when updating a key that is missing, or 2 on error; in the 15 and 45 cases nothing is
  ''' written.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)
    Dim vSQL As String
    Dim vRs As ADODB.Recordset
    Dim vAcao As Short

    vSQL = ""

    On Error GoTo Salva_Err

    'VERIFICA SE JA EXISTE
    vSQL = "SELECT * FROM BANCO_AGENCIA"
    vSQL = vSQL & " WHERE "
    vSQL = vSQL & " bcoCodBancoAgencia ='" & Replace(mbcoCodBancoAgencia, "'", "''") & "'"
    ' The existence check uses its own recordset so the one MontaSet opened stays positioned for
    ' LeProximo.
    vRs = mvarCn.Execute(vSQL)

    'VERIFICA SE ENCONTROU
    If vRs.EOF Then
      ' For example pModo 1 with no matching row gives vAcao 1 (INSERT), while pModo 2 with a
      ' matching row gives vAcao 0 (UPDATE).
      If pModo = 1 Then
        vAcao = 1
      Else
        mvarRetorno = 45
        ' GoTo rather than Exit Sub so the cleanup at Sai_Salva still closes vRs.
        GoTo Sai_Salva
      End If
    Else
      If pModo = 1 Then
        mvarRetorno = 15
        GoTo Sai_Salva
      Else
        vAcao = 0
      End If
    End If

    'MONTA O STRING SQL
    If vAcao = 1 Then
      ' The column list and the VALUES list both hold 19 entries in the same order; a new column
      ' must be added to both and to the UPDATE branch.
      vSQL = "INSERT INTO BANCO_AGENCIA("
      vSQL = vSQL & " bcoCodBancoAgencia,"
      vSQL = vSQL & " bcoCodBanco,"
      vSQL = vSQL & " bcoNomeBanco,"
      vSQL = vSQL & " bcoNroAgenciaDigito,"
      vSQL = vSQL & " bcoNomeAgencia,"
      vSQL = vSQL & " bcoTipoBancoAgencia,"
      vSQL = vSQL & " bcoPracaAgencia,"
      vSQL = vSQL & " bcoEndRua,"
      vSQL = vSQL & " bcoEndNumero,"
      vSQL = vSQL & " bcoEndComplem,"
      vSQL = vSQL & " bcoEndBairro,"
      vSQL = vSQL & " bcoEndCidade,"
      vSQL = vSQL & " bcoEndEstado,"
      vSQL = vSQL & " bcoEndCEP,"
      vSQL = vSQL & " bcoTelefone,"
      vSQL = vSQL & " bcoRamal,"
      vSQL = vSQL & " bcoFax,"
      vSQL = vSQL & " bcoReserva,"
      vSQL = vSQL & " bcoHabilitado)"
      vSQL = vSQL & " VALUES ("
      vSQL = vSQL & "'" & Replace(mbcoCodBancoAgencia, "'", "''") & "',"
      vSQL = vSQL & "'" & Replace(mbcoCodBanco, "'", "''") & "',"
      ' Name, address and phone text goes through CR_fCheckTexto, while code-like columns only get
      ' apostrophes doubled; either way the result is wrapped in single quotes.
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbcoNomeBanco) & "',"
      vSQL = vSQL & "'" & Replace(mbcoNroAgenciaDigito, "'", "''") & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbcoNomeAgencia) & "',"
      ' Short columns are concatenated unquoted as numbers, e.g. a TipoBancoAgencia of 3 adds 3,
      ' to the list.
      vSQL = vSQL & mbcoTipoBancoAgencia & ","
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbcoPracaAgencia) & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbcoEndRua) & "',"
      vSQL = vSQL & "'" & Replace(mbcoEndNumero, "'", "''") & "',"
      vSQL = vSQL & "'" & Replace(mbcoEndComplem, "'", "''") & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbcoEndBairro) & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbcoEndCidade) & "',"
      vSQL = vSQL & "'" & Replace(mbcoEndEstado, "'", "''") & "',"
      vSQL = vSQL & "'" & Replace(mbcoEndCEP, "'", "''") & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbcoTelefone) & "',"
      vSQL = vSQL & "'" & Replace(mbcoRamal, "'", "''") & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbcoFax) & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbcoReserva) & "',"
      vSQL = vSQL & mbcoHabilitado & ")"
    Else
      ' The key column is left out of SET and used only in WHERE, so an update cannot change
      ' CodBancoAgencia.
      vSQL = "UPDATE BANCO_AGENCIA SET "
      vSQL = vSQL & "bcoCodBanco ='" & Replace(mbcoCodBanco, "'", "''") & "',"
      vSQL = vSQL & "bcoNomeBanco ='" & CR77Lib.oLib.CR_fCheckTexto(mbcoNomeBanco) & "',"
      vSQL = vSQL & "bcoNroAgenciaDigito ='" & Replace(mbcoNroAgenciaDigito, "'", "''") & "',"
      vSQL = vSQL & "bcoNomeAgencia ='" & CR77Lib.oLib.CR_fCheckTexto(mbcoNomeAgencia) & "',"
      vSQL = vSQL & "bcoTipoBancoAgencia = " & mbcoTipoBancoAgencia & ","
      vSQL = vSQL & "bcoPracaAgencia ='" & CR77Lib.oLib.CR_fCheckTexto(mbcoPracaAgencia) & "',"
      vSQL = vSQL & "bcoEndRua ='" & CR77Lib.oLib.CR_fCheckTexto(mbcoEndRua) & "',"
      vSQL = vSQL & "bcoEndNumero ='" & Replace(mbcoEndNumero, "'", "''") & "',"
      vSQL = vSQL & "bcoEndComplem ='" & Replace(mbcoEndComplem, "'", "''") & "',"
      vSQL = vSQL & "bcoEndBairro ='" & CR77Lib.oLib.CR_fCheckTexto(mbcoEndBairro) & "',"
      vSQL = vSQL & "bcoEndCidade ='" & CR77Lib.oLib.CR_fCheckTexto(mbcoEndCidade) & "',"
      vSQL = vSQL & "bcoEndEstado ='" & Replace(mbcoEndEstado, "'", "''") & "',"
      vSQL = vSQL & "bcoEndCEP ='" & Replace(mbcoEndCEP, "'", "''") & "',"
      vSQL = vSQL & "bcoTelefone ='" & CR77Lib.oLib.CR_fCheckTexto(mbcoTelefone) & "',"
      vSQL = vSQL & "bcoRamal ='" & Replace(mbcoRamal, "'", "''") & "',"
      vSQL = vSQL & "bcoFax ='" & CR77Lib.oLib.CR_fCheckTexto(mbcoFax) & "',"
      vSQL = vSQL & "bcoReserva ='" & CR77Lib.oLib.CR_fCheckTexto(mbcoReserva) & "',"
      vSQL = vSQL & "bcoHabilitado =" & mbcoHabilitado
      vSQL = vSQL & " WHERE "
      vSQL = vSQL & " bcoCodBancoAgencia ='" & Replace(mbcoCodBancoAgencia, "'", "''") & "'"

    End If

    'EXECUTAR O MONTADOR DE COMANDOS SQL
    mvarCn.Execute(vSQL, , ADODB.CommandTypeEnum.adCmdText + ADODB.ExecuteOptionEnum.adExecuteNoRecords)

    'RETORNA SEM PROBLEMAS
    mvarRetorno = 0
' Shared exit for success, for the 15 and 45 early exits and for the error path via Resume, so the
' existence-check recordset is released in each case.
Sai_Salva:
    If Not vRs Is Nothing Then vRs.Close()
    vRs = Nothing
    Exit Sub

Salva_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: Salva")
    mvarRetorno = 2
    ' Resume clears the error state and continues at the cleanup label.
    Resume Sai_Salva
  End Sub
  ''' <summary>
  ''' Copies the current recordset row into the fields, turning each database NULL into an empty
  ''' string, or 0 for the two Short columns; Retorno becomes 1 when mvarDset is Nothing or at EOF,
  ''' so callers must have it positioned on a row.
  ''' </summary>
  Private Sub sMoveDados()

    On Error GoTo sMoveDados_Err

    'VERIFICA SE RECEBEU UM RECORDSET VÁLIDO
    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    Else
      mvarRetorno = 0
    End If
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    Else
      mvarRetorno = 0
    End If

    'PEGA OS DADOS DO RECORDSET
    If IsDBNull(mvarDset.Fields("bcoCodBancoAgencia").Value) Then
      mbcoCodBancoAgencia = ""
    Else
      ' With Option Strict Off the field Value is converted implicitly; a value that cannot
      ' convert jumps to the handler with Retorno 2 and leaves the fields after it unchanged.
      mbcoCodBancoAgencia = mvarDset.Fields("bcoCodBancoAgencia").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoCodBanco").Value) Then
      mbcoCodBanco = ""
    Else
      mbcoCodBanco = mvarDset.Fields("bcoCodBanco").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoNomeBanco").Value) Then
      mbcoNomeBanco = ""
    Else
      mbcoNomeBanco = mvarDset.Fields("bcoNomeBanco").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoNroAgenciaDigito").Value) Then
      mbcoNroAgenciaDigito = ""
    Else
      mbcoNroAgenciaDigito = mvarDset.Fields("bcoNroAgenciaDigito").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoNomeAgencia").Value) Then
      mbcoNomeAgencia = ""
    Else
      mbcoNomeAgencia = mvarDset.Fields("bcoNomeAgencia").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoTipoBancoAgencia").Value) Then
      mbcoTipoBancoAgencia = 0
    Else
      mbcoTipoBancoAgencia = mvarDset.Fields("bcoTipoBancoAgencia").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoPracaAgencia").Value) Then
      mbcoPracaAgencia = ""
    Else
      mbcoPracaAgencia = mvarDset.Fields("bcoPracaAgencia").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoEndRua").Value) Then
      mbcoEndRua = ""
    Else
      mbcoEndRua = mvarDset.Fields("bcoEndRua").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoEndNumero").Value) Then
      mbcoEndNumero = ""
    Else
      mbcoEndNumero = mvarDset.Fields("bcoEndNumero").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoEndComplem").Value) Then
      mbcoEndComplem = ""
    Else
      mbcoEndComplem = mvarDset.Fields("bcoEndComplem").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoEndBairro").Value) Then
      mbcoEndBairro = ""
    Else
      mbcoEndBairro = mvarDset.Fields("bcoEndBairro").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoEndCidade").Value) Then
      mbcoEndCidade = ""
    Else
      mbcoEndCidade = mvarDset.Fields("bcoEndCidade").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoEndEstado").Value) Then
      mbcoEndEstado = ""
    Else
      mbcoEndEstado = mvarDset.Fields("bcoEndEstado").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoEndCEP").Value) Then
      mbcoEndCEP = ""
    Else
      mbcoEndCEP = mvarDset.Fields("bcoEndCEP").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoTelefone").Value) Then
      mbcoTelefone = ""
    Else
      mbcoTelefone = mvarDset.Fields("bcoTelefone").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoRamal").Value) Then
      mbcoRamal = ""
    Else
      mbcoRamal = mvarDset.Fields("bcoRamal").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoFax").Value) Then
      mbcoFax = ""
    Else
      mbcoFax = mvarDset.Fields("bcoFax").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoReserva").Value) Then
      mbcoReserva = ""
    Else
      mbcoReserva = mvarDset.Fields("bcoReserva").Value
    End If
    If IsDBNull(mvarDset.Fields("bcoHabilitado").Value) Then
      mbcoHabilitado = 0
    Else
      mbcoHabilitado = mvarDset.Fields("bcoHabilitado").Value
    End If
    mvarRetorno = 0

    Exit Sub

sMoveDados_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: MoveDados")
    mvarRetorno = 2
  End Sub
  ''' <summary>
  ''' Deletes the row whose key is CodBancoAgencia; Retorno is 0 whenever the statement runs,
  ''' including when no row matched, since the affected count is not read.
  ''' </summary>
  Public Sub Exclui()
    Dim vSQL As String

    vSQL = ""

    'EXECUTA A EXCLUÇÃO
    On Error GoTo Exclui_Err

    vSQL = "DELETE FROM BANCO_AGENCIA"
    vSQL = vSQL & " WHERE bcoCodBancoAgencia = '" & Replace(mbcoCodBancoAgencia, "'", "''") & "'"
    mvarCn.Execute(vSQL, , ADODB.CommandTypeEnum.adCmdText + ADODB.ExecuteOptionEnum.adExecuteNoRecords)

    'RETORNA SEM PROBLEMAS
    mvarRetorno = 0
    Exit Sub

Exclui_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: Exclui")
    mvarRetorno = 2
    Exit Sub
  End Sub
  ''' <summary>
  ''' Advances the recordset opened by MontaSet and loads the next row; Retorno becomes 1 at EOF or
  ''' when MontaSet has not run. Under On Error Resume Next a failing MoveNext does not stop the
  ''' method, which goes on to the EOF check.
  ''' </summary>
  Public Sub LeProximo()

    On Error Resume Next

    'VERIFICA SE O RECORDSET É VÁLIDO
    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If

    'LÊ O PROXIMO
    mvarDset.MoveNext()
    If mvarDset.EOF Then
      mvarRetorno = 1
    Else
      Call sMoveDados()
    End If

  End Sub
  Private Sub Class_Initialize_VB6()
  End Sub
  ''' <summary>
  ''' Closes the recordset if one exists; On Error Resume Next makes an error from Close, such as on
  ''' an already closed recordset, pass silently.
  ''' </summary>
  Private Sub Class_Terminate_VB6()

    On Error Resume Next

    If Not mvarDset Is Nothing Then mvarDset.Close()
    mvarDset = Nothing

  End Sub

  ''' <summary>
  ''' Text fields start as empty strings rather than Nothing, and the Short fields take the language
  ''' default of 0.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    mvarCn = Nothing
    mvarDset = Nothing
    mbcoCodBancoAgencia = ""
    mbcoCodBanco = ""
    mbcoNomeBanco = ""
    mbcoNroAgenciaDigito = ""
    mbcoNomeAgencia = ""
    mbcoPracaAgencia = ""
    mbcoEndRua = ""
    mbcoEndNumero = ""
    mbcoEndComplem = ""
    mbcoEndBairro = ""
    mbcoEndCidade = ""
    mbcoEndEstado = ""
    mbcoEndCEP = ""
    mbcoTelefone = ""
    mbcoRamal = ""
    mbcoFax = ""
    mbcoReserva = ""
    Class_Initialize_VB6()
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    System.GC.SuppressFinalize(Me)
  End Sub
  ''' <summary>
  ''' Releases only the recordset; the connection from BD is left to its owner, and the disposing
  ''' flag is not consulted.
  ''' </summary>
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub
End Class
