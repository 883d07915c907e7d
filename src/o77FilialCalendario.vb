''' <summary>
''' Data access for FILIAL_CALENDARIO, the marked days of a branch's calendar (TipoOcorrencia 2
''' feriado, 3 ponto facultativo; normal days are not stored), keyed by company code, branch number
''' and date. Dates go in and come out as "dd/mm/yyyy" text. Retorno is 0 when a row was read or
''' written, 1 at the end of the set or when nothing was found, 2 on error. The colour of each day
''' type (GetCorDia/SetCorDia) is kept for the session.
''' </summary>
Friend Class o77FilialCalendario
    Implements IDisposable

Private mCnx         As ADODB.Connection   'Conexão com o banco de dados
Private mDset        As ADODB.Recordset    'Resultado de consultas
Private mRetorno     As Short              'Codigo de retorno dos métodos
Private mTipoBanco   As Short              'Tipo de Banco

'Campos da Tabela
Private mfcaCodEmpresa       As String
Private mfcaNroFilial        As Short
Private mfcaData             As String
Private mfcaTipoOcorrencia   As Short

'Cores dos tipos de dia (OLE): 1 feriado, 2 normal, 3 ponto facultativo
Private Shared mCores() As Integer = {&HFFFFFF, &HFF&, &HFFFFFF, &HFFFF&, &HFFFFFF, &HFFFFFF}

Public Property CodEmpresa() As String
   Get
      CodEmpresa = mfcaCodEmpresa
   End Get
   Set(Value As String)
      mfcaCodEmpresa = Value
   End Set
End Property

Public Property NroFilial() As Short
   Get
      NroFilial = mfcaNroFilial
   End Get
   Set(Value As Short)
      mfcaNroFilial = Value
   End Set
End Property

''' <summary>
''' The day as "dd/mm/yyyy".
''' </summary>
Public Property Data() As String
   Get
      Data = mfcaData
   End Get
   Set(Value As String)
      mfcaData = Value
   End Set
End Property

Public Property TipoOcorrencia() As Short
   Get
      TipoOcorrencia = mfcaTipoOcorrencia
   End Get
   Set(Value As Short)
      mfcaTipoOcorrencia = Value
   End Set
End Property

Public WriteOnly Property BDConexao() As ADODB.Connection
   Set(Value As ADODB.Connection)
      mCnx = Value
   End Set
End Property

Public WriteOnly Property BDClasse() As Short
   Set(Value As Short)
      mTipoBanco = Value
   End Set
End Property

Public ReadOnly Property Retorno() As Short
   Get
      Retorno = mRetorno
   End Get
End Property

''' <summary>
''' The colour of day type pTipo (an OLE colour).
''' </summary>
Public Function GetCorDia(ByVal pTipo As Short) As Integer
   GetCorDia = mCores(pTipo)
End Function

Public Sub SetCorDia(ByVal pTipo As Short, ByVal pCor As Integer)
   mCores(pTipo) = pCor
End Sub

'=========================================================
'Data "dd/mm/yyyy" como valor de data
'=========================================================
Private Function fData(ByVal pData As Object) As Date
   fData = Date.ParseExact(Trim(CStr(pData)), New String() {"dd/MM/yyyy", "d/M/yyyy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None)
End Function

'=========================================================
'Comando sobre a conexão, com a empresa, a filial e os valores dados (datas, números) como
'parâmetros (?)
'=========================================================
Private Function fComando(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Command
   Dim oCmd As New ADODB.Command
   Dim lValor As Object
   oCmd.ActiveConnection = mCnx
   oCmd.CommandText = pSql
   oCmd.Parameters.Append(oCmd.CreateParameter("e", ADODB.DataTypeEnum.adVarChar, , , mfcaCodEmpresa))
   oCmd.Parameters.Append(oCmd.CreateParameter("f", ADODB.DataTypeEnum.adInteger, , , CInt(mfcaNroFilial)))
   For Each lValor In pValores
      If TypeOf lValor Is Date Then
         oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adDate, , , lValor))
      Else
         oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, , , CInt(lValor)))
      End If
   Next
   fComando = oCmd
End Function

''' <summary>
''' Reads the marked days from pDataIni to pDataFim ("dd/mm/yyyy"), by date, and moves the first.
''' </summary>
Public Sub MontaSet(ByVal pDataIni As String, ByVal pDataFim As String)

   On Error GoTo Trata_Erro

   If mCnx Is Nothing Then
      oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mRetorno = 2
      Exit Sub
   End If

   mDset = Nothing
   mDset = fComando("SELECT * FROM FILIAL_CALENDARIO WHERE fcaCodEmpresa = ? AND fcaNroFilial = ? AND fcaData BETWEEN ? AND ? ORDER BY fcaData", _
                    fData(pDataIni), fData(pDataFim)).Execute()

   If mDset.EOF Then
      mRetorno = 1
   Else
      sMoveDados()
   End If
   Exit Sub

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
   mRetorno = 2
End Sub

''' <summary>
''' Writes the day Data with TipoOcorrencia, replacing the type of a day already marked.
''' </summary>
Public Sub Salva()

   On Error GoTo Trata_Erro

   fComando("DELETE FROM FILIAL_CALENDARIO WHERE fcaCodEmpresa = ? AND fcaNroFilial = ? AND fcaData = ?", fData(mfcaData)).Execute()
   fComando("INSERT INTO FILIAL_CALENDARIO (fcaCodEmpresa, fcaNroFilial, fcaData, fcaTipoOcorrencia) VALUES (?, ?, ?, ?)", fData(mfcaData), mfcaTipoOcorrencia).Execute()

   mRetorno = 0
   Exit Sub

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
   mRetorno = 2
End Sub

''' <summary>
''' Deletes the marked days from pDataIni to pDataFim ("dd/mm/yyyy").
''' </summary>
Public Sub Exclui(ByVal pDataIni As Object, ByVal pDataFim As Object)

   On Error GoTo Trata_Erro

   fComando("DELETE FROM FILIAL_CALENDARIO WHERE fcaCodEmpresa = ? AND fcaNroFilial = ? AND fcaData BETWEEN ? AND ?", fData(pDataIni), fData(pDataFim)).Execute()

   mRetorno = 0
   Exit Sub

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
   mRetorno = 2
End Sub

Private Sub sMoveDados()

   On Error GoTo Trata_Erro

   If mDset Is Nothing OrElse mDset.EOF Then
      mRetorno = 1
      Exit Sub
   End If

   mfcaCodEmpresa = Trim(CStr(mDset.Fields("fcaCodEmpresa").Value))
   mfcaNroFilial = CShort(mDset.Fields("fcaNroFilial").Value)
   mfcaData = CDate(mDset.Fields("fcaData").Value).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
   If IsDBNull(mDset.Fields("fcaTipoOcorrencia").Value) Then
      mfcaTipoOcorrencia = 0
   Else
      mfcaTipoOcorrencia = CShort(mDset.Fields("fcaTipoOcorrencia").Value)
   End If

   mRetorno = 0
   Exit Sub

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
   mRetorno = 2
End Sub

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
         sMoveDados()
      End If
   End If
End Sub

Public Sub New()
   MyBase.New()
   mCnx = Nothing
   mDset = Nothing
   mTipoBanco = -1
   mfcaCodEmpresa = ""
   mfcaData = ""
End Sub

Public Sub Dispose() Implements IDisposable.Dispose
   Dispose(True)
   GC.SuppressFinalize(Me)
End Sub

Protected Overridable Sub Dispose(ByVal disposing As Boolean)
   On Error Resume Next
   mDset = Nothing
   mCnx = Nothing
End Sub

End Class
