Option Strict Off
Option Explicit On
''' <summary>
''' The items of one auxiliary code table: the table named by CodAssunto (a CARACTERISTICA_HEADER
''' code), with cadCodDetAssunto and cadDenominacao plus the optional cad* columns that the Id*
''' flags switch on (the flags say which the open table has, as the screens set them from its
''' code). Same Retorno codes as oCaracHeader: 0 row loaded, 1 no row or end of list, 2 error;
''' Salva also gives 15 (code exists on insert) and 45 (code missing on update). Limpa_CaracDet
''' and SalvaCaracGeral fill CARACTERISTICA_DETALHE, the rows the report rpCara prints.
''' </summary>
Friend Class o76CaracDetalhe
  Implements IDisposable

  'DADOS PRIVADOS DA CLASSE
  Private mvarCn As ADODB.Connection
  ''' <summary>
  ''' Holds the rows MontaSet opened, positioned on the row last copied into the fields; LeProximo
  ''' moves it forward, and MontaSet and Dispose close it before it is dropped.
  ''' </summary>
  Private mvarDset As ADODB.Recordset
  Private mvarRetorno As Short
  Private mvarTipoBanco As Short
  Private mvarTotalSet As Boolean
  ''' <summary>
  ''' Names the detail table itself. fTabela upper-cases and checks this value before it is pasted
  ''' into any SQL text.
  ''' </summary>
  Private mcadCodAssunto As String
  Private mcadCodDetAssunto As String
  Private mcadDenominacao As String
  ''' <summary>
  ''' Shared by several flags: fColunas maps this one field to cadCodRAIS when IdTabRais, IdTpLograd
  ''' or IdGrauInst is True or IdCdAdm is 3, and CodRAISGrauInst and TpLograd read it back.
  ''' </summary>
  Private mcadCodRAIS As String
  Private mcadGrauInstESocial As String
  Private mcadCodTipoContrTRCT As String
  Private mcadCodTipoContrEsocial As String
  Private mcadCodCausaRescHumanus As String
  Private mcadCodCausaRescHumanusES As String
  Private mcadTipoSalHmlg As String
  Private mcadTipoSalESocial As String
  Private mcadPrazo As String
  Private mcadMatric As String
  Private mcadCodNivel As String
  Private mcadCodRsFGTS As String
  Private mcadCodRsRAIS As String
  Private mcadCodRsCAGED As String
  Private mcadReserva As String
  ''' <summary>
  ''' The Id flags and NvlIDM only choose which optional columns are read and written. A field whose
  ''' flag is off is never assigned by sMoveDados, so it keeps its earlier value (initially "")
  ''' across reads.
  ''' </summary>
  Private mvarIdTabRais As Boolean
  Private mvarIdTpCtrTRCT As Boolean
  Private mvarIdPrazo As Boolean
  Private mvarIdMatric As Boolean
  Private mvarIdTabNivel As Boolean
  Private mvarIdCdResc As Boolean
  ''' <summary>
  ''' A number, not a flag. Any non-zero value switches on the three cadCodRs* columns, and the
  ''' value 3 also switches on cadCodRAIS.
  ''' </summary>
  Private mvarIdCdAdm As Short
  Private mvarIdTpAfHomologNet As Boolean
  Private mvarIdTpRescEsocial As Boolean
  Private mvarIdTipoSalHmlg As Boolean
  Private mvarIdGrauInst As Boolean
  Private mvarIdTpLograd As Boolean
  Private mvarNvlIDM As Boolean

  'DADOS PUBLICOS DA CLASSE
  Public Property CodAssunto() As String
    Get
      CodAssunto = mcadCodAssunto
    End Get
    Set(ByVal Value As String)
      mcadCodAssunto = Value
    End Set
  End Property
  Public Property CodDetAssunto() As String
    Get
      CodDetAssunto = mcadCodDetAssunto
    End Get
    Set(ByVal Value As String)
      mcadCodDetAssunto = Value
    End Set
  End Property
  Public Property Denominacao() As String
    Get
      Denominacao = mcadDenominacao
    End Get
    Set(ByVal Value As String)
      mcadDenominacao = Value
    End Set
  End Property
  Public Property CodRAIS() As String
    Get
      CodRAIS = mcadCodRAIS
    End Get
    Set(ByVal Value As String)
      mcadCodRAIS = Value
    End Set
  End Property
  Public Property GrauInstESocial() As String
    Get
      GrauInstESocial = mcadGrauInstESocial
    End Get
    Set(ByVal Value As String)
      mcadGrauInstESocial = Value
    End Set
  End Property
  Public Property CodTipoContrTRCT() As String
    Get
      CodTipoContrTRCT = mcadCodTipoContrTRCT
    End Get
    Set(ByVal Value As String)
      mcadCodTipoContrTRCT = Value
    End Set
  End Property
  Public Property CodTipoContrEsocial() As String
    Get
      CodTipoContrEsocial = mcadCodTipoContrEsocial
    End Get
    Set(ByVal Value As String)
      mcadCodTipoContrEsocial = Value
    End Set
  End Property
  Public Property CodCausaRescHumanus() As String
    Get
      CodCausaRescHumanus = mcadCodCausaRescHumanus
    End Get
    Set(ByVal Value As String)
      mcadCodCausaRescHumanus = Value
    End Set
  End Property
  Public Property CodCausaRescHumanusES() As String
    Get
      CodCausaRescHumanusES = mcadCodCausaRescHumanusES
    End Get
    Set(ByVal Value As String)
      mcadCodCausaRescHumanusES = Value
    End Set
  End Property
  Public Property TipoSalHmlg() As String
    Get
      TipoSalHmlg = mcadTipoSalHmlg
    End Get
    Set(ByVal Value As String)
      mcadTipoSalHmlg = Value
    End Set
  End Property
  Public Property TipoSalESocial() As String
    Get
      TipoSalESocial = mcadTipoSalESocial
    End Get
    Set(ByVal Value As String)
      mcadTipoSalESocial = Value
    End Set
  End Property
  Public Property Prazo() As String
    Get
      Prazo = mcadPrazo
    End Get
    Set(ByVal Value As String)
      mcadPrazo = Value
    End Set
  End Property
  Public Property MATRIC() As String
    Get
      MATRIC = mcadMatric
    End Get
    Set(ByVal Value As String)
      mcadMatric = Value
    End Set
  End Property
  Public Property CodNivel() As String
    Get
      CodNivel = mcadCodNivel
    End Get
    Set(ByVal Value As String)
      mcadCodNivel = Value
    End Set
  End Property
  Public Property CodRsFGTS() As String
    Get
      CodRsFGTS = mcadCodRsFGTS
    End Get
    Set(ByVal Value As String)
      mcadCodRsFGTS = Value
    End Set
  End Property
  Public Property CodRsRAIS() As String
    Get
      CodRsRAIS = mcadCodRsRAIS
    End Get
    Set(ByVal Value As String)
      mcadCodRsRAIS = Value
    End Set
  End Property
  Public Property CodRsCAGED() As String
    Get
      CodRsCAGED = mcadCodRsCAGED
    End Get
    Set(ByVal Value As String)
      mcadCodRsCAGED = Value
    End Set
  End Property
  Public Property Reserva() As String
    Get
      Reserva = mcadReserva
    End Get
    Set(ByVal Value As String)
      mcadReserva = Value
    End Set
  End Property
  ' GRAUINST and TPLOGRAD keep their RAIS / eSocial code in the same column as CodRAIS.
  Public ReadOnly Property CodRAISGrauInst() As String
    Get
      CodRAISGrauInst = mcadCodRAIS
    End Get
  End Property
  Public ReadOnly Property TpLograd() As String
    Get
      TpLograd = mcadCodRAIS
    End Get
  End Property

  'INDICADORES DAS COLUNAS OPCIONAIS DA TABELA
  Public WriteOnly Property IdTabRais() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdTabRais = Value
    End Set
  End Property
  Public WriteOnly Property IdTpCtrTRCT() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdTpCtrTRCT = Value
    End Set
  End Property
  Public WriteOnly Property IdPrazo() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdPrazo = Value
    End Set
  End Property
  Public WriteOnly Property IdMatric() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdMatric = Value
    End Set
  End Property
  Public WriteOnly Property IdTabNivel() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdTabNivel = Value
    End Set
  End Property
  Public WriteOnly Property IdCdResc() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdCdResc = Value
    End Set
  End Property
  Public WriteOnly Property IdCdAdm() As Short
    Set(ByVal Value As Short)
      mvarIdCdAdm = Value
    End Set
  End Property
  Public WriteOnly Property IdTpAfHomologNet() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdTpAfHomologNet = Value
    End Set
  End Property
  Public WriteOnly Property IdTpRescEsocial() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdTpRescEsocial = Value
    End Set
  End Property
  Public WriteOnly Property IdTipoSalHmlg() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdTipoSalHmlg = Value
    End Set
  End Property
  Public WriteOnly Property IdGrauInst() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdGrauInst = Value
    End Set
  End Property
  Public WriteOnly Property IdTpLograd() As Boolean
    Set(ByVal Value As Boolean)
      mvarIdTpLograd = Value
    End Set
  End Property
  Public WriteOnly Property NvlIDM() As Boolean
    Set(ByVal Value As Boolean)
      mvarNvlIDM = Value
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
  ''' <summary>
  ''' True: MontaSet lists every item of the table; False: only the one in CodDetAssunto.
  ''' </summary>
  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal Value As Boolean)
      mvarTotalSet = Value
    End Set
  End Property

  ' The detail table, named by the subject code: only letters, digits and "_" may name it.
  Private Function fTabela() As String
    ' Example: " grauinst " becomes "GRAUINST". An empty code, or one with "-", spaces or quotes
    ' such as "AREA-X", fails the pattern.
    fTabela = UCase(Trim(mcadCodAssunto))
    If fTabela = "" Or Not System.Text.RegularExpressions.Regex.IsMatch(fTabela, "^[A-Z0-9_]+$") Then
      ' The name cannot be bound as a parameter, so this check is what keeps it to a plain
      ' identifier. Every caller calls this after its On Error GoTo, so the raised error 5 ends in
      ' that method's handler with Retorno 2.
      Err.Raise(5, "o76CaracDetalhe", "Tabela de características inválida: " & mcadCodAssunto)
    End If
  End Function

  ' The optional columns the flags switch on, each with the value that Salva writes to it.
  Private Function fColunas() As List(Of KeyValuePair(Of String, String))
    ' The order of this list fixes the column order, and with it the order of the ? values, in
    ' Salva's INSERT and UPDATE.
    Dim lCols As New List(Of KeyValuePair(Of String, String))
    ' The flags are joined in one If, so cadCodRAIS is added once even when several of them are
    ' set.
    If mvarIdTabRais Or mvarIdTpLograd Or mvarIdGrauInst Or mvarIdCdAdm = 3 Then lCols.Add(New KeyValuePair(Of String, String)("cadCodRAIS", mcadCodRAIS))
    If mvarIdGrauInst Then lCols.Add(New KeyValuePair(Of String, String)("cadGrauInstESocial", mcadGrauInstESocial))
    ' Example: with IdTpCtrTRCT and IdPrazo on and nothing else, the list is cadCodTipoContrTRCT,
    ' cadCodTipoContrEsocial, cadPrazo.
    If mvarIdTpCtrTRCT Then
      lCols.Add(New KeyValuePair(Of String, String)("cadCodTipoContrTRCT", mcadCodTipoContrTRCT))
      lCols.Add(New KeyValuePair(Of String, String)("cadCodTipoContrEsocial", mcadCodTipoContrEsocial))
    End If
    If mvarIdTpAfHomologNet Then lCols.Add(New KeyValuePair(Of String, String)("cadCodCausaRescHumanus", mcadCodCausaRescHumanus))
    If mvarIdTpRescEsocial Then lCols.Add(New KeyValuePair(Of String, String)("cadCodCausaRescHumanusES", mcadCodCausaRescHumanusES))
    If mvarIdTipoSalHmlg Then
      lCols.Add(New KeyValuePair(Of String, String)("cadTipoSalHmlg", mcadTipoSalHmlg))
      lCols.Add(New KeyValuePair(Of String, String)("cadTipoSalESocial", mcadTipoSalESocial))
    End If
    If mvarIdPrazo Then lCols.Add(New KeyValuePair(Of String, String)("cadPrazo", mcadPrazo))
    If mvarIdMatric Then lCols.Add(New KeyValuePair(Of String, String)("cadMatric", mcadMatric))
    If mvarIdTabNivel Then lCols.Add(New KeyValuePair(Of String, String)("cadCodNivel", mcadCodNivel))
    ' A negative IdCdAdm also counts as non-zero here.
    If mvarIdCdResc Or mvarIdCdAdm <> 0 Then
      lCols.Add(New KeyValuePair(Of String, String)("cadCodRsFGTS", mcadCodRsFGTS))
      lCols.Add(New KeyValuePair(Of String, String)("cadCodRsRAIS", mcadCodRsRAIS))
      lCols.Add(New KeyValuePair(Of String, String)("cadCodRsCAGED", mcadCodRsCAGED))
    End If
    If mvarNvlIDM Then lCols.Add(New KeyValuePair(Of String, String)("cadReserva", mcadReserva))
    fColunas = lCols
  End Function

  ' A command on the connection with its text values as parameters, in the order of the "?".
  Private Function fComando(ByVal pSql As String, ByVal ParamArray pValores() As String) As ADODB.Command
    Dim lCmd As New ADODB.Command
    lCmd.ActiveConnection = mvarCn
    lCmd.CommandText = pSql
    For Each lValor As String In pValores
      ' Each parameter has the same name "p", and they bind to the ? marks by position, so the
      ' order of pValores must match the order of the marks. Appending "" turns Nothing into an
      ' empty text.
      lCmd.Parameters.Append(lCmd.CreateParameter("p", ADODB.DataTypeEnum.adVarChar, , , lValor & ""))
    Next
    fComando = lCmd
  End Function

  ''' <summary>
  ''' Opens the items (all of them, or the one in CodDetAssunto when TotalSet is False) and loads
  ''' the first. pOrdem 0 lists by code, any other value by name.
  ''' </summary>
  Public Sub MontaSet(ByVal pOrdem As Short)
    Dim vSQL As String

    vSQL = ""

    ' This check comes before On Error, so a missing connection shows its own message box instead
    ' of going through CR_TrataErros.
    If mvarCn Is Nothing Then
      VBLibrary.VB6Methods.MsgBox6("o76CaracDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo MontaSet_Err

    ' Closing the old set first means a new MontaSet always restarts reading, and LeProximo then
    ' walks the new result.
    If Not mvarDset Is Nothing Then mvarDset.Close()
    mvarDset = Nothing

    vSQL = "SELECT * FROM " & fTabela()
    ' pOrdem is only looked at when the whole table is listed. A single-item lookup has no ORDER
    ' BY.
    If mvarTotalSet Then
      If pOrdem = 0 Then
        vSQL = vSQL & " ORDER BY cadCodDetAssunto ASC"
      Else
        vSQL = vSQL & " ORDER BY cadDenominacao ASC"
      End If
      mvarDset = fComando(vSQL).Execute()
    Else
      vSQL = vSQL & " WHERE cadCodDetAssunto = ?"
      ' The item code goes in as a parameter, and only the table name is concatenated.
      mvarDset = fComando(vSQL, mcadCodDetAssunto).Execute()
    End If

    ' An empty result leaves every property as it was before the call, and only Retorno 1 tells
    ' the caller no row was found.
    If mvarDset.EOF Then
      mvarRetorno = 1
    Else
      Call sMoveDados()
    End If
    Exit Sub

MontaSet_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: MontaSet")
    mvarRetorno = 2
  End Sub

  Private Sub sMoveDados()

    On Error GoTo sMoveDados_Err
    ' Guards direct calls at end of set, so the Fields reads below never run on EOF.
    If mvarDset Is Nothing OrElse mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    'PEGA OS DADOS DO RECORDSET: a chave, a denominação e as colunas que os indicadores ligam
    mcadCodDetAssunto = Trim(mvarDset.Fields("cadCodDetAssunto").Value & "")
    mcadDenominacao = Trim(mvarDset.Fields("cadDenominacao").Value & "")
    ' Only the columns the flags switch on are read. If a flag names a column the open table
    ' lacks, Fields raises, the handler sets Retorno 2, and the fields already copied keep their
    ' new values.
    For Each lCol As KeyValuePair(Of String, String) In fColunas()
      Dim lValor As String = Trim(mvarDset.Fields(lCol.Key).Value & "")
      ' The case texts must match the keys in fColunas exactly. A key with no case here would be
      ' read but stored nowhere.
      Select Case lCol.Key
        Case "cadCodRAIS" : mcadCodRAIS = lValor
        Case "cadGrauInstESocial" : mcadGrauInstESocial = lValor
        Case "cadCodTipoContrTRCT" : mcadCodTipoContrTRCT = lValor
        Case "cadCodTipoContrEsocial" : mcadCodTipoContrEsocial = lValor
        Case "cadCodCausaRescHumanus" : mcadCodCausaRescHumanus = lValor
        Case "cadCodCausaRescHumanusES" : mcadCodCausaRescHumanusES = lValor
        Case "cadTipoSalHmlg" : mcadTipoSalHmlg = lValor
        Case "cadTipoSalESocial" : mcadTipoSalESocial = lValor
        Case "cadPrazo" : mcadPrazo = lValor
        Case "cadMatric" : mcadMatric = lValor
        Case "cadCodNivel" : mcadCodNivel = lValor
        Case "cadCodRsFGTS" : mcadCodRsFGTS = lValor
        Case "cadCodRsRAIS" : mcadCodRsRAIS = lValor
        Case "cadCodRsCAGED" : mcadCodRsCAGED = lValor
        Case "cadReserva" : mcadReserva = lValor
      End Select
    Next

    mvarRetorno = 0
    Exit Sub

sMoveDados_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: MoveDados")
    mvarRetorno = 2
  End Sub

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

  ''' <summary>
  ''' pModo 1 inserts the item, any other value rewrites it; the optional columns written are
  ''' those the flags switch on.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)
    Dim vSQL As String
    Dim lCols As List(Of KeyValuePair(Of String, String))
    Dim lValores As New List(Of String)
    Dim dset As ADODB.Recordset

    vSQL = ""
    On Error GoTo Salva_Err

    ' The existence check uses the same code the write will use. Insert on an existing code gives
    ' 15, update on a missing one gives 45, and nothing is written in either case.
    dset = fComando("SELECT cadCodDetAssunto FROM " & fTabela() & " WHERE cadCodDetAssunto = ?", mcadCodDetAssunto).Execute()
    If Not dset.EOF And pModo = 1 Then
      mvarRetorno = 15
      Exit Sub
    ElseIf dset.EOF And pModo <> 1 Then
      mvarRetorno = 45
      Exit Sub
    End If

    ' Built once, so the column names and their values come from the same list and stay paired.
    lCols = fColunas()
    If pModo = 1 Then
      vSQL = "INSERT INTO " & fTabela() & " (cadCodDetAssunto, cadDenominacao"
      lValores.Add(mcadCodDetAssunto)
      lValores.Add(mcadDenominacao)
      For Each lCol As KeyValuePair(Of String, String) In lCols
        vSQL = vSQL & ", " & lCol.Key
        lValores.Add(lCol.Value)
      Next
      ' Example: code, name and cadPrazo make Count 3. Space(2) becomes ", ?, ?", giving "VALUES
      ' (?, ?, ?)", one mark per value.
      vSQL = vSQL & ") VALUES (?" & Replace(Space(lValores.Count - 1), " ", ", ?") & ")"
    Else
      ' The key column is never in the SET list, so an update cannot change an item's code. Only
      ' the name and the flagged columns are rewritten.
      vSQL = "UPDATE " & fTabela() & " SET cadDenominacao = ?"
      lValores.Add(mcadDenominacao)
      For Each lCol As KeyValuePair(Of String, String) In lCols
        vSQL = vSQL & ", " & lCol.Key & " = ?"
        lValores.Add(lCol.Value)
      Next
      vSQL = vSQL & " WHERE cadCodDetAssunto = ?"
      ' Added last because the WHERE ? is the last mark in the text. Example: with cadPrazo on,
      ' the values are name, prazo, code.
      lValores.Add(mcadCodDetAssunto)
    End If
    ' ToArray hands the list to the ParamArray, so the values bind in the order they were added.
    fComando(vSQL, lValores.ToArray()).Execute()

    mvarRetorno = 0
    Exit Sub

Salva_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: Salva")
    mvarRetorno = 2
  End Sub

  Public Sub Exclui()

    On Error GoTo Exclui_Err

    ' Retorno is 0 even when no row matched the code.
    fComando("DELETE FROM " & fTabela() & " WHERE cadCodDetAssunto = ?", mcadCodDetAssunto).Execute()
    mvarRetorno = 0
    Exit Sub

Exclui_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: Exclui")
    mvarRetorno = 2
  End Sub

  ''' <summary>
  ''' Empties CARACTERISTICA_DETALHE before the items to print are written to it again.
  ''' </summary>
  Public Sub Limpa_CaracDet()

    On Error GoTo Limpa_Err

    ' Deletes every row of the report table, whatever subject it was filled for.
    fComando("DELETE FROM CARACTERISTICA_DETALHE").Execute()
    mvarRetorno = 0
    Exit Sub

Limpa_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: Limpa_CaracDet")
    mvarRetorno = 2
  End Sub

  ''' <summary>
  ''' Writes the item last read, under CodAssunto, to CARACTERISTICA_DETALHE for the report.
  ''' </summary>
  Public Sub SalvaCaracGeral()

    On Error GoTo SalvaGeral_Err

    ' Writes only the subject, code and name as they stand in the fields, with no existence check,
    ' so calling it twice for the same item inserts two rows.
    fComando("INSERT INTO CARACTERISTICA_DETALHE (cadCodAssunto, cadCodDetAssunto, cadDenominacao) VALUES (?, ?, ?)", _
             mcadCodAssunto, mcadCodDetAssunto, mcadDenominacao).Execute()
    mvarRetorno = 0
    Exit Sub

SalvaGeral_Err:
    CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, Nothing, "Método: SalvaCaracGeral")
    mvarRetorno = 2
  End Sub

  Private Sub Class_Terminate_VB6()

    On Error Resume Next
    ' Only the recordset is closed. The connection belongs to the caller through BD.
    If Not mvarDset Is Nothing Then mvarDset.Close()
    ' Cleared after closing, so a second Dispose finds Nothing and does not close it again.
    mvarDset = Nothing

  End Sub

  Public Sub New()
    MyBase.New()
    ' Every text field starts as "", so the properties and the values bound in fComando never
    ' start as Nothing. The flags start False and IdCdAdm starts at 0, so fColunas is empty until
    ' the caller sets them.
    mvarCn = Nothing
    mvarDset = Nothing
    mcadCodAssunto = ""
    mcadCodDetAssunto = ""
    mcadDenominacao = ""
    mcadCodRAIS = ""
    mcadGrauInstESocial = ""
    mcadCodTipoContrTRCT = ""
    mcadCodTipoContrEsocial = ""
    mcadCodCausaRescHumanus = ""
    mcadCodCausaRescHumanusES = ""
    mcadTipoSalHmlg = ""
    mcadTipoSalESocial = ""
    mcadPrazo = ""
    mcadMatric = ""
    mcadCodNivel = ""
    mcadCodRsFGTS = ""
    mcadCodRsRAIS = ""
    mcadCodRsCAGED = ""
    mcadReserva = ""
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    ' The only cleanup is the recordset close in Class_Terminate_VB6, and finalization is
    ' suppressed once that has run.
    System.GC.SuppressFinalize(Me)
  End Sub
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    ' Both Dispose paths end here, so the disposing argument does not change what is released.
    Class_Terminate_VB6()
  End Sub
End Class
