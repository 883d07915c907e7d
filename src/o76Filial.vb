''' <summary>
''' Data access for FILIAL rows, the branches of a company, keyed by company code and branch number
''' (the address block as in o77CadBranch). Retorno is 0 when a row was read or written, 1 at the
''' end of the set or when nothing was found, 2 on error.
''' </summary>
Friend Class o76Filial
    Implements IDisposable

Private Const ctObj As String = "o76Filial"
''' <summary>
''' Answer of the last successful BuscaChave: True when the CodEmpresa/NroFilial key was found.
''' Salva picks INSERT or UPDATE from it without querying the table again.
''' </summary>
Private mChaveExiste As Boolean
''' <summary>
''' Cleared at the start of every BuscaChave and on its error, and set only after its query ran, so
''' a failed or missing check makes Salva refuse with message 1024. Nothing else clears it, so Salva
''' keeps acting on the most recent successful check.
''' </summary>
Private mBuscaChave As Boolean             'Indica se já foi executado o método BuscaChave

Private mCnx         As ADODB.Connection   'Conexão com o banco de dados
Private mDset        As ADODB.Recordset    'Resultado de consultas
Private mRetorno     As Short              'Codigo de retorno dos métodos
''' <summary>
''' Also set to True whenever BDConexao is assigned, so a caller wanting a single branch must set
''' TotalSet False after assigning the connection, not before.
''' </summary>
Private mTotalSet    As Boolean            'Indica se o objeto retorna todos os dados ou apenas a chave
Private mTipoBanco   As Short              'Tipo de Banco

'Campos da Tabela
Private mfilCodEmpresa                As String
''' <summary>
''' Part of the key with CodEmpresa. As a Short it goes through fComando as an adInteger parameter,
''' and sMoveDados reads it with CShort, so a stored number above 32767 overflows and ends the read
''' with Retorno 2.
''' </summary>
Private mfilNroFilial                 As Short
Private mfilNomeFilial                As String
Private mfilCGCCompleto               As String
Private mfilCEINumero                 As String
Private mfilCPFNumero                 As String
Private mfilCAEPFNumero               As String
Private mfilInscrEstadual             As String
Private mfilInscrMunicipal            As String
Private mfilEndRua                    As String
Private mfilEndNumero                 As String
Private mfilEndComplem                As String
Private mfilEndBairro                 As String
Private mfilEndCidade                 As String
Private mfilEndEstado                 As String
Private mfilEndCEP                    As String
Private mfilTelefone                  As String
Private mfilRamal                     As String
Private mfilFax                       As String
Private mfilCodMunIBGE                As String
Private mfilRegional                  As String
''' <summary>
''' Read as 0 when the column is null; like NroFilial it is bound as an integer, not as text.
''' </summary>
Private mfilHabilitado                As Short
Private mfilCodTipoLogradouro         As String
Private mfilTipoLogradouro            As String

Public Property CodEmpresa() As String
   Get
      CodEmpresa = mfilCodEmpresa
   End Get
   Set(Value As String)
      mfilCodEmpresa = Value
   End Set
End Property

Public Property NroFilial() As Short
   Get
      NroFilial = mfilNroFilial
   End Get
   Set(Value As Short)
      mfilNroFilial = Value
   End Set
End Property

Public Property NomeFilial() As String
   Get
      NomeFilial = mfilNomeFilial
   End Get
   Set(Value As String)
      mfilNomeFilial = Value
   End Set
End Property

Public Property CGCCompleto() As String
   Get
      CGCCompleto = mfilCGCCompleto
   End Get
   Set(Value As String)
      mfilCGCCompleto = Value
   End Set
End Property

Public Property CEINumero() As String
   Get
      CEINumero = mfilCEINumero
   End Get
   Set(Value As String)
      mfilCEINumero = Value
   End Set
End Property

Public Property CPFNumero() As String
   Get
      CPFNumero = mfilCPFNumero
   End Get
   Set(Value As String)
      mfilCPFNumero = Value
   End Set
End Property

Public Property CAEPFNumero() As String
   Get
      CAEPFNumero = mfilCAEPFNumero
   End Get
   Set(Value As String)
      mfilCAEPFNumero = Value
   End Set
End Property

Public Property InscrEstadual() As String
   Get
      InscrEstadual = mfilInscrEstadual
   End Get
   Set(Value As String)
      mfilInscrEstadual = Value
   End Set
End Property

Public Property InscrMunicipal() As String
   Get
      InscrMunicipal = mfilInscrMunicipal
   End Get
   Set(Value As String)
      mfilInscrMunicipal = Value
   End Set
End Property

Public Property EndRua() As String
   Get
      EndRua = mfilEndRua
   End Get
   Set(Value As String)
      mfilEndRua = Value
   End Set
End Property

Public Property EndNumero() As String
   Get
      EndNumero = mfilEndNumero
   End Get
   Set(Value As String)
      mfilEndNumero = Value
   End Set
End Property

Public Property EndComplem() As String
   Get
      EndComplem = mfilEndComplem
   End Get
   Set(Value As String)
      mfilEndComplem = Value
   End Set
End Property

Public Property EndBairro() As String
   Get
      EndBairro = mfilEndBairro
   End Get
   Set(Value As String)
      mfilEndBairro = Value
   End Set
End Property

Public Property EndCidade() As String
   Get
      EndCidade = mfilEndCidade
   End Get
   Set(Value As String)
      mfilEndCidade = Value
   End Set
End Property

Public Property EndEstado() As String
   Get
      EndEstado = mfilEndEstado
   End Get
   Set(Value As String)
      mfilEndEstado = Value
   End Set
End Property

Public Property EndCEP() As String
   Get
      EndCEP = mfilEndCEP
   End Get
   Set(Value As String)
      mfilEndCEP = Value
   End Set
End Property

Public Property Telefone() As String
   Get
      Telefone = mfilTelefone
   End Get
   Set(Value As String)
      mfilTelefone = Value
   End Set
End Property

Public Property Ramal() As String
   Get
      Ramal = mfilRamal
   End Get
   Set(Value As String)
      mfilRamal = Value
   End Set
End Property

Public Property Fax() As String
   Get
      Fax = mfilFax
   End Get
   Set(Value As String)
      mfilFax = Value
   End Set
End Property

Public Property CodMunIBGE() As String
   Get
      CodMunIBGE = mfilCodMunIBGE
   End Get
   Set(Value As String)
      mfilCodMunIBGE = Value
   End Set
End Property

Public Property Regional() As String
   Get
      Regional = mfilRegional
   End Get
   Set(Value As String)
      mfilRegional = Value
   End Set
End Property

Public Property Habilitado() As Short
   Get
      Habilitado = mfilHabilitado
   End Get
   Set(Value As Short)
      mfilHabilitado = Value
   End Set
End Property

Public Property CodTipoLogradouro() As String
   Get
      CodTipoLogradouro = mfilCodTipoLogradouro
   End Get
   Set(Value As String)
      mfilCodTipoLogradouro = Value
   End Set
End Property

Public Property TipoLogradouro() As String
   Get
      TipoLogradouro = mfilTipoLogradouro
   End Get
   Set(Value As String)
      mfilTipoLogradouro = Value
   End Set
End Property


Public Property BDConexao() As ADODB.Connection
   Get
      BDConexao = mCnx
   End Get
   Set(Value As ADODB.Connection)
      mCnx = Value
      ' Assigning a connection resets the read mode to the whole company. For example, with
      ' TotalSet set to False before this line, MontaSet would still read every branch.
      mTotalSet = True
   End Set
End Property

Public ReadOnly Property Retorno() As Short
   Get
      Retorno = mRetorno
   End Get
End Property

''' <summary>
''' True: MontaSet reads every branch of CodEmpresa, by number; False: only NroFilial.
''' </summary>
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

'=========================================================
'Comando sobre a conexão, com os valores como parâmetros (?)
'=========================================================
Private Function fComando(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Command
   Dim oCmd As New ADODB.Command
   Dim lValor As Object
   oCmd.ActiveConnection = mCnx
   oCmd.CommandText = pSql
   ' Parameters are unnamed and appended in the order given, so they bind to the ? marks by
   ' position: each caller must list its values in the same order as the marks in pSql.
   For Each lValor In pValores
      ' A String, an empty one included, becomes adVarChar. A string property set to Nothing fails
      ' this test and is sent as integer 0 through CInt.
      If TypeOf lValor Is String Then
         oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, , , lValor))
      Else
         ' Everything else is converted with CInt, so the Short fields go as Integer. A value CInt
         ' cannot convert raises an error that the calling method's handler catches, since this
         ' function has none.
         oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, , , CInt(lValor)))
      End If
   Next
   fComando = oCmd
End Function

Public Sub MontaSet()
   'esta rotina efetua o select e move 1o registro

   On Error GoTo Trata_Erro

   ' Checked before any query so a missing connection shows message 1002 instead of an ADO error;
   ' Retorno 2 tells the caller nothing was read.
   If mCnx Is Nothing Then
      oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mRetorno = 2
      Exit Sub
   End If

   ' Cleared before the query so that, if Execute fails, no recordset from an earlier call remains
   ' and LeProximo returns 1 instead of walking old rows.
   mDset = Nothing

   ' False filters on both key parts. True filters on the company only and orders by filNroFilial,
   ' so LeProximo walks branches in number order, e.g. 1, 2, 5.
   If mTotalSet = False Then 'Retorna apenas a chave
      mDset = fComando("SELECT * FROM FILIAL WHERE filCodEmpresa = ? AND filNroFilial = ?", mfilCodEmpresa, mfilNroFilial).Execute()
   Else
      mDset = fComando("SELECT * FROM FILIAL WHERE filCodEmpresa = ? ORDER BY filNroFilial ASC", mfilCodEmpresa).Execute()
   End If

   ' With no row the properties keep whatever the caller set and Retorno is 1. Otherwise
   ' sMoveDados copies the first row and sets Retorno to 0, or 2 on a read error.
   If mDset.EOF Then
      mRetorno = 1
      Exit Sub
   Else
      sMoveDados()                         'Move os valores lidos para as variáveis internas
      Exit Sub
   End If

' Reached only by an error, since both branches above leave with Exit Sub.
Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
   mRetorno = 2
End Sub

''' <summary>
''' Whether CodEmpresa/NroFilial is in FILIAL; Salva needs it called first.
''' </summary>
Public Function BuscaChave() As Boolean
   Dim rst As ADODB.Recordset

   On Error GoTo Trata_Erro

   ' Both flags are cleared before anything can fail, so an earlier True does not survive a check
   ' that errors out.
   mBuscaChave = False
   BuscaChave = False

   ' With no connection the function returns False with mBuscaChave still False, so a later Salva
   ' stops at message 1024 rather than writing.
   If mCnx Is Nothing Then
      oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
      Exit Function
   End If

   rst = fComando("SELECT filNroFilial FROM FILIAL WHERE filCodEmpresa = ? AND filNroFilial = ?", mfilCodEmpresa, mfilNroFilial).Execute()
   ' Only whether a row exists matters; the selected column is never read.
   mChaveExiste = Not rst.EOF
   BuscaChave = mChaveExiste
   mBuscaChave = True
   rst = Nothing

   Exit Function

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
   mBuscaChave = False
   BuscaChave = False
End Function

''' <summary>
''' pModo 1 inserts (refused with message 15 when the branch exists), else updates (refused with
''' message 45 when it does not).
''' </summary>
Public Sub Salva(pModo As Short)
   Dim sSQL    As String
   Dim iInsert As Short

   On Error GoTo Trata_Erro

   ' Salva does not query the key itself: it needs BuscaChave to have run with the same CodEmpresa
   ' and NroFilial that are about to be written.
   If mBuscaChave = False Then
      oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
      mRetorno = 2
      Exit Sub
   End If

   'Verifica modo
   If mChaveExiste = False Then           'não existe esta chave
      ' Missing key: only pModo 1 may go on, as an insert. For example, pModo 2 with no row shows
      ' 45 and writes nothing.
      If pModo <> 1 Then
         oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
         mRetorno = 2
         Exit Sub
      End If
      iInsert = 1
   Else        'existe esta chave
      ' Existing key: pModo 1 is refused with 15, and any other value, e.g. 0 or 2, updates.
      If pModo = 1 Then
         oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
         mRetorno = 2
         Exit Sub
      End If
      iInsert = 0
   End If

   'Monta o SQL
   If iInsert = 1 Then        'insert
      ' Both statements list the 22 data columns in one order and put filCodEmpresa and
      ' filNroFilial last, in VALUES for the insert and in the WHERE for the update. That lets the
      ' single fComando call below bind all 24 values for either statement.
      sSQL = "INSERT INTO FILIAL ("
      sSQL = sSQL & "filNomeFilial, filCGCCompleto, filCEINumero, filCPFNumero, filCAEPFNumero, filInscrEstadual, filInscrMunicipal, filEndRua, "
      sSQL = sSQL & "filEndNumero, filEndComplem, filEndBairro, filEndCidade, filEndEstado, filEndCEP, filTelefone, filRamal, "
      sSQL = sSQL & "filFax, filCodMunIBGE, filRegional, filHabilitado, filCodTipoLogradouro, filTipoLogradouro, filCodEmpresa, filNroFilial)"
      sSQL = sSQL & " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
   Else        'update
      sSQL = "UPDATE FILIAL SET "
      sSQL = sSQL & "filNomeFilial = ?, filCGCCompleto = ?, filCEINumero = ?, filCPFNumero = ?, filCAEPFNumero = ?, filInscrEstadual = ?, filInscrMunicipal = ?, filEndRua = ?, "
      sSQL = sSQL & "filEndNumero = ?, filEndComplem = ?, filEndBairro = ?, filEndCidade = ?, filEndEstado = ?, filEndCEP = ?, filTelefone = ?, filRamal = ?, "
      sSQL = sSQL & "filFax = ?, filCodMunIBGE = ?, filRegional = ?, filHabilitado = ?, filCodTipoLogradouro = ?, filTipoLogradouro = ?"
      sSQL = sSQL & " WHERE filCodEmpresa = ? AND filNroFilial = ?"
   End If

   ' The 24 values follow the column order of both statements. A new column must be added to both
   ' SQL texts and here at the same position, before the two key values.
   fComando(sSQL, mfilNomeFilial, mfilCGCCompleto, mfilCEINumero, mfilCPFNumero, mfilCAEPFNumero, mfilInscrEstadual, mfilInscrMunicipal, mfilEndRua, _
            mfilEndNumero, mfilEndComplem, mfilEndBairro, mfilEndCidade, mfilEndEstado, mfilEndCEP, mfilTelefone, mfilRamal, _
            mfilFax, mfilCodMunIBGE, mfilRegional, mfilHabilitado, mfilCodTipoLogradouro, mfilTipoLogradouro, mfilCodEmpresa, mfilNroFilial).Execute()

   ' Reached only when Execute raised no error.
   mRetorno = 0
   Exit Sub

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
   mRetorno = 2
End Sub

Private Sub sMoveDados()

   On Error GoTo Trata_Erro

   ' Guards against a call before MontaSet, or after a MontaSet whose query failed.
   If mDset Is Nothing Then
      mRetorno = 1
      Exit Sub
   End If

   If mDset.EOF = True Then
      mRetorno = 1
      Exit Sub
   End If

   ' Every column follows the same rule: null becomes "" for text or 0 for numbers, and text is
   ' trimmed, so leading and trailing spaces never reach the properties.
   If IsDBNull(mDset.Fields("filCodEmpresa").Value) Then
      mfilCodEmpresa = ""
   Else
      mfilCodEmpresa = Trim(CStr(mDset.Fields("filCodEmpresa").Value))
   End If
   If IsDBNull(mDset.Fields("filNroFilial").Value) Then
      mfilNroFilial = 0
   Else
      mfilNroFilial = CShort(mDset.Fields("filNroFilial").Value)
   End If
   If IsDBNull(mDset.Fields("filNomeFilial").Value) Then
      mfilNomeFilial = ""
   Else
      mfilNomeFilial = Trim(CStr(mDset.Fields("filNomeFilial").Value))
   End If
   If IsDBNull(mDset.Fields("filCGCCompleto").Value) Then
      mfilCGCCompleto = ""
   Else
      mfilCGCCompleto = Trim(CStr(mDset.Fields("filCGCCompleto").Value))
   End If
   If IsDBNull(mDset.Fields("filCEINumero").Value) Then
      mfilCEINumero = ""
   Else
      mfilCEINumero = Trim(CStr(mDset.Fields("filCEINumero").Value))
   End If
   If IsDBNull(mDset.Fields("filCPFNumero").Value) Then
      mfilCPFNumero = ""
   Else
      mfilCPFNumero = Trim(CStr(mDset.Fields("filCPFNumero").Value))
   End If
   If IsDBNull(mDset.Fields("filCAEPFNumero").Value) Then
      mfilCAEPFNumero = ""
   Else
      mfilCAEPFNumero = Trim(CStr(mDset.Fields("filCAEPFNumero").Value))
   End If
   If IsDBNull(mDset.Fields("filInscrEstadual").Value) Then
      mfilInscrEstadual = ""
   Else
      mfilInscrEstadual = Trim(CStr(mDset.Fields("filInscrEstadual").Value))
   End If
   If IsDBNull(mDset.Fields("filInscrMunicipal").Value) Then
      mfilInscrMunicipal = ""
   Else
      mfilInscrMunicipal = Trim(CStr(mDset.Fields("filInscrMunicipal").Value))
   End If
   If IsDBNull(mDset.Fields("filEndRua").Value) Then
      mfilEndRua = ""
   Else
      mfilEndRua = Trim(CStr(mDset.Fields("filEndRua").Value))
   End If
   If IsDBNull(mDset.Fields("filEndNumero").Value) Then
      mfilEndNumero = ""
   Else
      mfilEndNumero = Trim(CStr(mDset.Fields("filEndNumero").Value))
   End If
   If IsDBNull(mDset.Fields("filEndComplem").Value) Then
      mfilEndComplem = ""
   Else
      mfilEndComplem = Trim(CStr(mDset.Fields("filEndComplem").Value))
   End If
   If IsDBNull(mDset.Fields("filEndBairro").Value) Then
      mfilEndBairro = ""
   Else
      mfilEndBairro = Trim(CStr(mDset.Fields("filEndBairro").Value))
   End If
   If IsDBNull(mDset.Fields("filEndCidade").Value) Then
      mfilEndCidade = ""
   Else
      mfilEndCidade = Trim(CStr(mDset.Fields("filEndCidade").Value))
   End If
   If IsDBNull(mDset.Fields("filEndEstado").Value) Then
      mfilEndEstado = ""
   Else
      mfilEndEstado = Trim(CStr(mDset.Fields("filEndEstado").Value))
   End If
   If IsDBNull(mDset.Fields("filEndCEP").Value) Then
      mfilEndCEP = ""
   Else
      mfilEndCEP = Trim(CStr(mDset.Fields("filEndCEP").Value))
   End If
   If IsDBNull(mDset.Fields("filTelefone").Value) Then
      mfilTelefone = ""
   Else
      mfilTelefone = Trim(CStr(mDset.Fields("filTelefone").Value))
   End If
   If IsDBNull(mDset.Fields("filRamal").Value) Then
      mfilRamal = ""
   Else
      mfilRamal = Trim(CStr(mDset.Fields("filRamal").Value))
   End If
   If IsDBNull(mDset.Fields("filFax").Value) Then
      mfilFax = ""
   Else
      mfilFax = Trim(CStr(mDset.Fields("filFax").Value))
   End If
   If IsDBNull(mDset.Fields("filCodMunIBGE").Value) Then
      mfilCodMunIBGE = ""
   Else
      mfilCodMunIBGE = Trim(CStr(mDset.Fields("filCodMunIBGE").Value))
   End If
   If IsDBNull(mDset.Fields("filRegional").Value) Then
      mfilRegional = ""
   Else
      mfilRegional = Trim(CStr(mDset.Fields("filRegional").Value))
   End If
   If IsDBNull(mDset.Fields("filHabilitado").Value) Then
      mfilHabilitado = 0
   Else
      mfilHabilitado = CShort(mDset.Fields("filHabilitado").Value)
   End If
   If IsDBNull(mDset.Fields("filCodTipoLogradouro").Value) Then
      mfilCodTipoLogradouro = ""
   Else
      mfilCodTipoLogradouro = Trim(CStr(mDset.Fields("filCodTipoLogradouro").Value))
   End If
   If IsDBNull(mDset.Fields("filTipoLogradouro").Value) Then
      mfilTipoLogradouro = ""
   Else
      mfilTipoLogradouro = Trim(CStr(mDset.Fields("filTipoLogradouro").Value))
   End If

   ' Set only after every column was copied. An error partway leaves earlier fields with the new
   ' row's values, later ones with the old, and Retorno 2.
   mRetorno = 0

   Exit Sub

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
   mRetorno = 2
End Sub

Public Sub Exclui()

   On Error GoTo Trata_Erro

   ' Runs without checking the connection or the key first. A null connection errors into
   ' Trata_Erro, and deleting a key that has no row still ends with Retorno 0.
   fComando("DELETE FROM FILIAL WHERE filCodEmpresa = ? AND filNroFilial = ?", mfilCodEmpresa, mfilNroFilial).Execute()

   mRetorno = 0

   Exit Sub

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
   mRetorno = 2
End Sub

Public Sub LeProximo()
   'Move o recordset para o próximo registro
   On Error Resume Next
   ' Errors here are never shown. Retorno is 1 with no recordset or at the end of the set;
   ' otherwise sMoveDados sets it, and callers loop until it is no longer 0.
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

Private Sub Class_Terminate_VB6()
   'Finalizando
   On Error Resume Next
   ' Closing is needed only when MontaSet left a recordset open.
   If Not mDset Is Nothing Then mDset.Close()
   mDset = Nothing         'fecha o recordset
   ' Drops the reference to the connection without closing it, so the connection given through
   ' BDConexao stays open for its owner.
   mCnx = Nothing
End Sub

''' <summary>
''' Leaves NroFilial and Habilitado at 0 and TotalSet False. The strings start as "" so that
''' fComando binds them as text even when never set.
''' </summary>
Public Sub New()
   MyBase.New()
   mChaveExiste = False
   mBuscaChave = False
   mCnx = Nothing
   mDset = Nothing
   mTipoBanco = -1
   mfilCodEmpresa = ""
   mfilNomeFilial = ""
   mfilCGCCompleto = ""
   mfilCEINumero = ""
   mfilCPFNumero = ""
   mfilCAEPFNumero = ""
   mfilInscrEstadual = ""
   mfilInscrMunicipal = ""
   mfilEndRua = ""
   mfilEndNumero = ""
   mfilEndComplem = ""
   mfilEndBairro = ""
   mfilEndCidade = ""
   mfilEndEstado = ""
   mfilEndCEP = ""
   mfilTelefone = ""
   mfilRamal = ""
   mfilFax = ""
   mfilCodMunIBGE = ""
   mfilRegional = ""
   mfilCodTipoLogradouro = ""
   mfilTipoLogradouro = ""
End Sub

Public Sub Dispose() Implements IDisposable.Dispose
   Dispose(True)
   GC.SuppressFinalize(Me)
End Sub

''' <summary>
''' Runs the same cleanup whatever the disposing flag.
''' </summary>
Protected Overridable Sub Dispose(ByVal disposing As Boolean)
   Class_Terminate_VB6()
End Sub

End Class
