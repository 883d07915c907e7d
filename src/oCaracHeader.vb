' Reads rows of CARACTERISTICA_HEADER one at a time into properties, through an ADO connection the
' caller supplies. MontaSet opens every row, ordered by cahCodAssunto when OrdemSet is 0 or by
' cahDenominacao otherwise, and loads the first. LeProximo advances the same recordset, so set BD
' and OrdemSet, call MontaSet, then loop LeProximo until Retorno is 1. Retorno is 0 for a loaded
' row, 1 for no row and 2 for errors, and no method writes to the table.
Option Strict Off
Option Explicit On
Friend Class oCaracHeader
  Implements IDisposable

  'DADOS PRIVADOS DA CLASSE
  Private mvarCn As ADODB.Connection
  ''' <summary>
  ''' Recordset shared by MontaSet, sMoveDados and LeProximo; closed on the next MontaSet or on
  ''' Dispose.
  ''' </summary>
  Private mvarDset As ADODB.Recordset
  Private mvarRetorno As Short
  Private mvarTipoBanco As Short
  ''' <summary>
  ''' Sort choice for MontaSet; left at its default 0 the rows come ordered by code.
  ''' </summary>
  Private mvarOrdemSet As Short
  Private mcahCodAssunto As String
  Private mcahDenominacao As String
  Private mcahIdManutencao As Short
  Private mcahReserva As String

  'DADOS PUBLICOS DA CLASSE
  Public Property CodAssunto() As String
    Get
      CodAssunto = mcahCodAssunto
    End Get
    Set(ByVal Value As String)
      mcahCodAssunto = Value
    End Set
  End Property
  Public Property Denominacao() As String
    Get
      Denominacao = mcahDenominacao
    End Get
    Set(ByVal Value As String)
      mcahDenominacao = Value
    End Set
  End Property
  Public Property IdManutencao() As Short
    Get
      IdManutencao = mcahIdManutencao
    End Get
    Set(ByVal Value As Short)
      mcahIdManutencao = Value
    End Set
  End Property
  Public Property Reserva() As String
    Get
      Reserva = mcahReserva
    End Get
    Set(ByVal Value As String)
      mcahReserva = Value
    End Set
  End Property

  'DADOS DESTA CLASSE
  Public Property BD() As ADODB.Connection
    Get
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
  Public Sub MontaSet()
    Dim vSQL As String

    vSQL = ""

    ' Checked before the error handler is armed, so a missing connection shows a message box and
    ' returns 2.
    If mvarCn Is Nothing Then
      VBLibrary.VB6Methods.MsgBox6("oCaracHeader:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo MontaSet_Err

    ' Closing the previous result first lets MontaSet be called again, e.g. after changing
    ' OrdemSet, to restart the listing.
    If Not mvarDset Is Nothing Then mvarDset.Close()
    mvarDset = Nothing

    vSQL = "SELECT * FROM CARACTERISTICA_HEADER"
    If mvarOrdemSet = 0 Then
      vSQL = vSQL & " ORDER BY cahCodAssunto ASC"
    Else
      vSQL = vSQL & " ORDER BY cahDenominacao ASC"
    End If
    mvarDset = mvarCn.Execute(vSQL)

    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    Else
      Call sMoveDados()
    End If

    Exit Sub

MontaSet_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: MontaSet")
    mvarRetorno = 2
  End Sub
  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal Value As Short)
      mvarOrdemSet = Value
    End Set
  End Property
  ''' <summary>
  ''' Copies the current row into the fields, mapping NULL to an empty string or 0; a conversion
  ''' failure goes to the handler with Retorno 2 and leaves later fields unchanged.
  ''' </summary>
  Private Sub sMoveDados()

    On Error GoTo sMoveDados_Err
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
    If IsDBNull(mvarDset.Fields("cahCodAssunto").Value) Then
      mcahCodAssunto = ""
    Else
      mcahCodAssunto = mvarDset.Fields("cahCodAssunto").Value
    End If
    If IsDBNull(mvarDset.Fields("cahDenominacao").Value) Then
      mcahDenominacao = ""
    Else
      ' Only the denomination is trimmed, so padding stored in that column does not reach callers;
      ' the other text columns come back as stored.
      mcahDenominacao = Trim(mvarDset.Fields("cahDenominacao").Value)
    End If
    If IsDBNull(mvarDset.Fields("cahIdManutencao").Value) Then
      mcahIdManutencao = 0
    Else
      mcahIdManutencao = mvarDset.Fields("cahIdManutencao").Value
    End If
    If IsDBNull(mvarDset.Fields("cahReserva").Value) Then
      mcahReserva = ""
    Else
      mcahReserva = mvarDset.Fields("cahReserva").Value
    End If

    mvarRetorno = 0
    Exit Sub

sMoveDados_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: MoveDados")
    mvarRetorno = 2
  End Sub
  ''' <summary>
  ''' On Error Resume Next lets a failing MoveNext fall through to the EOF check instead of stopping
  ''' the method.
  ''' </summary>
  Public Sub LeProximo()

    'VERIFICA SE O RECORDSET É VÁLIDO
    On Error Resume Next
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
  Private Sub Class_Terminate_VB6()

    On Error Resume Next
    If Not mvarDset Is Nothing Then mvarDset.Close()
    mvarDset = Nothing

  End Sub

  Public Sub New()
    MyBase.New()
    mvarCn = Nothing
    mvarDset = Nothing
    mcahCodAssunto = ""
    mcahDenominacao = ""
    mcahReserva = ""
    Class_Initialize_VB6()
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    System.GC.SuppressFinalize(Me)
  End Sub
  ''' <summary>
  ''' Releases only the recordset; the connection stays with the caller.
  ''' </summary>
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub
End Class
