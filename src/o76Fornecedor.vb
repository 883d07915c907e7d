' Holds one row of PRESTADOR_BENEFICIO in fields and moves it to and from the database through the
' ADO connection given in BD. A caller sets BD and the key fields, then calls MontaSet to open a
' recordset and load its first row; LeProximo loads each further row, and sMoveDados does the
' copying for both. Salva inserts or updates the row from the fields, Exclui deletes it, and both
' can clear the dependent link tables through Ajusta_HFornecedorBnfs77. Results are reported in
' Retorno rather than thrown: 0 for success, 1 for no row or end of set, 2 for an error, and 45
' for a missing-row case under CustomID "CST0021". Setting BD also sets TotalSet to True, so
' TotalSet must be set after BD for MontaSet to filter down to one prestador.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Data.SqlTypes
Imports VBLibrary

Friend Class o76Fornecedor
    Implements IDisposable

    ''' <summary>
    ''' Shared by every query in the class and supplied by the caller through BD; the class never
    ''' closes it.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo; it stays open between calls and is
    ''' closed by the next MontaSet or on dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status read through Retorno; each public method sets it, and a later call overwrites it.
    ''' </summary>
    Private mvarRetorno As Short

    ''' <summary>
    ''' In MontaSet, True lists every prestador of the company and False narrows the query by
    ''' prestador code or supplier type.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarTipoBanco As Short

    ''' <summary>
    ''' When "CST0021", Salva reports a missing or duplicate row by setting Retorno to 45 and shows
    ''' no message.
    ''' </summary>
    Private mCustomID As String

    ''' <summary>
    ''' The mprs fields mirror the prs columns of PRESTADOR_BENEFICIO one to one; CodEmpresa and
    ''' CodPrestador together form the key used in every WHERE clause.
    ''' </summary>
    Private mprsCodEmpresa As String
    Private mprsCodPrestador As String
    Private mprsRazaoSocial As String
    Private mprsNomeFantasia As String
    ''' <summary>
    ''' Written unquoted into SQL, as are mprsClinica and mprsHabilitado.
    ''' </summary>
    Private mprsTipoEmpresa As Short
    Private mprsCGCCompleto As String
    Private mprsCEINumero As String
    Private mprsCPFNumeroDigito As String
    Private mprsInscrEstadual As String
    Private mprsInscrMunicipal As String
    Private mprsEndRua As String
    Private mprsEndNumero As String
    Private mprsEndComplem As String
    Private mprsEndBairro As String
    Private mprsEndCidade As String
    Private mprsEndEstado As String
    Private mprsEndCEP As String
    Private mprsTelefone As String
    Private mprsRamal As String
    Private mprsFax As String
    Private mprsNomeContato As String
    Private mprsReserva As String
    Private mprsRegistroANS As String
    Private mprsClinica As Short
    Private mprsHabilitado As Short
    ''' <summary>
    ''' Compared with the stored value in Ajusta_HFornecedorBnfs77 to decide whether the link tables
    ''' are cleared.
    ''' </summary>
    Private mprsTipoFornecedor As String

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mprsCodEmpresa
        End Get
        Set(ByVal nNewValue As String)
            mprsCodEmpresa = nNewValue
        End Set
    End Property

    Public Property CodPrestador() As String
        Get
            CodPrestador = mprsCodPrestador
        End Get
        Set(ByVal nNewValue As String)
            mprsCodPrestador = nNewValue
        End Set
    End Property

    Public Property RazaoSocial() As String
        Get
            RazaoSocial = mprsRazaoSocial
        End Get
        Set(ByVal nNewValue As String)
            mprsRazaoSocial = nNewValue
        End Set
    End Property

    Public Property NomeFantasia() As String
        Get
            NomeFantasia = mprsNomeFantasia
        End Get
        Set(ByVal nNewValue As String)
            mprsNomeFantasia = nNewValue
        End Set
    End Property

    Public Property TipoEmpresa() As Short
        Get
            TipoEmpresa = mprsTipoEmpresa
        End Get
        Set(ByVal nNewValue As Short)
            mprsTipoEmpresa = nNewValue
        End Set
    End Property

    Public Property CGCCompleto() As String
        Get
            CGCCompleto = mprsCGCCompleto
        End Get
        Set(ByVal nNewValue As String)
            mprsCGCCompleto = nNewValue
        End Set
    End Property

    Public Property CEINumero() As String
        Get
            CEINumero = mprsCEINumero
        End Get
        Set(ByVal nNewValue As String)
            mprsCEINumero = nNewValue
        End Set
    End Property

    Public Property CPFNumeroDigito() As String
        Get
            CPFNumeroDigito = mprsCPFNumeroDigito
        End Get
        Set(ByVal nNewValue As String)
            mprsCPFNumeroDigito = nNewValue
        End Set
    End Property

    Public Property InscrEstadual() As String
        Get
            InscrEstadual = mprsInscrEstadual
        End Get
        Set(ByVal nNewValue As String)
            mprsInscrEstadual = nNewValue
        End Set
    End Property

    Public Property InscrMunicipal() As String
        Get
            InscrMunicipal = mprsInscrMunicipal
        End Get
        Set(ByVal nNewValue As String)
            mprsInscrMunicipal = nNewValue
        End Set
    End Property

    Public Property EndRua() As String
        Get
            EndRua = mprsEndRua
        End Get
        Set(ByVal nNewValue As String)
            mprsEndRua = nNewValue
        End Set
    End Property

    Public Property EndNumero() As String
        Get
            EndNumero = mprsEndNumero
        End Get
        Set(ByVal nNewValue As String)
            mprsEndNumero = nNewValue
        End Set
    End Property

    Public Property EndComplem() As String
        Get
            EndComplem = mprsEndComplem
        End Get
        Set(ByVal nNewValue As String)
            mprsEndComplem = nNewValue
        End Set
    End Property

    Public Property EndBairro() As String
        Get
            EndBairro = mprsEndBairro
        End Get
        Set(ByVal nNewValue As String)
            mprsEndBairro = nNewValue
        End Set
    End Property

    Public Property EndCidade() As String
        Get
            EndCidade = mprsEndCidade
        End Get
        Set(ByVal nNewValue As String)
            mprsEndCidade = nNewValue
        End Set
    End Property

    Public Property EndEstado() As String
        Get
            EndEstado = mprsEndEstado
        End Get
        Set(ByVal nNewValue As String)
            mprsEndEstado = nNewValue
        End Set
    End Property

    Public Property EndCEP() As String
        Get
            EndCEP = mprsEndCEP
        End Get
        Set(ByVal nNewValue As String)
            mprsEndCEP = nNewValue
        End Set
    End Property

    Public Property Telefone() As String
        Get
            Telefone = mprsTelefone
        End Get
        Set(ByVal nNewValue As String)
            mprsTelefone = nNewValue
        End Set
    End Property

    Public Property Ramal() As String
        Get
            Ramal = mprsRamal
        End Get
        Set(ByVal nNewValue As String)
            mprsRamal = nNewValue
        End Set
    End Property

    Public Property Fax() As String
        Get
            Fax = mprsFax
        End Get
        Set(ByVal nNewValue As String)
            mprsFax = nNewValue
        End Set
    End Property

    Public Property NomeContato() As String
        Get
            NomeContato = mprsNomeContato
        End Get
        Set(ByVal nNewValue As String)
            mprsNomeContato = nNewValue
        End Set
    End Property

    Public Property Reserva() As String
        Get
            Reserva = mprsReserva
        End Get
        Set(ByVal nNewValue As String)
            mprsReserva = nNewValue
        End Set
    End Property

    Public Property RegistroANS() As String
        Get
            RegistroANS = mprsRegistroANS
        End Get
        Set(ByVal nNewValue As String)
            mprsRegistroANS = nNewValue
        End Set
    End Property

    Public Property Clinica() As Short
        Get
            Clinica = mprsClinica
        End Get
        Set(ByVal nNewValue As Short)
            mprsClinica = nNewValue
        End Set
    End Property

    Public Property Habilitado() As Short
        Get
            Habilitado = mprsHabilitado
        End Get
        Set(ByVal nNewValue As Short)
            mprsHabilitado = nNewValue
        End Set
    End Property

    Public Property TipoFornecedor() As String
        Get
            TipoFornecedor = mprsTipoFornecedor
        End Get
        Set(ByVal nNewValue As String)
            mprsTipoFornecedor = nNewValue
        End Set
    End Property

    ''' <summary>
    ''' The setter also sets mvarTotalSet to True, so any TotalSet value given earlier is lost.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vData As ADODB.Connection)
            mvarCn = vData
            mvarTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' 0 success, 1 no row or end of set, 2 error, 45 missing row under CustomID "CST0021".
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>
    ''' Set this after BD; the BD setter forces it back to True.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal vData As Boolean)
            mvarTotalSet = vData
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal vData As Short)
            mvarTipoBanco = vData
        End Set
    End Property

    Public WriteOnly Property CustomID() As String
        Set(ByVal Value As String)
            mCustomID = Value
        End Set
    End Property

    ''' <summary>
    ''' Deletes the prestador's rows from five link tables keyed by CodEmpresaPrestador and
    ''' CodPrestador. It does nothing when oModObj.CR_f77ExisteColunaTabela returns false for
    ''' PRESTADOR_LINHA_DEPARA. pModo 1 never deletes, pModo 2 deletes only when the stored supplier
    ''' type differs from mprsTipoFornecedor, and pModo 3 always deletes. Any other pModo leaves
    ''' xReplace False.
    ''' </summary>
    Private Sub Ajusta_HFornecedorBnfs77(ByVal pModo As Short)
10000:  On Error GoTo trata_erro

10005:  Dim xReplace As Boolean

10010:  Dim xSQL As String = ""

10015:  Dim rs As ADODB.Recordset

10025:  If Not oModObj.CR_f77ExisteColunaTabela("PRESTADOR_LINHA_DEPARA", "*") Then Exit Sub

10030:  Select Case pModo
            ' Leaves xReplace at its default of False, so nothing is deleted.
            Case 1
10035:          xReplace = False
            ' Reads the type still stored in the database. If there is no row, xReplace stays
            ' False; a Null becomes "" before the comparison. Example: stored "A" and field "B"
            ' clear the link tables, while stored "A" and field "A" keep them.
            Case 2
10040:          xSQL = "SELECT prsTipoFornecedor"
10045:          xSQL = xSQL & " FROM "
10050:          xSQL = xSQL & "PRESTADOR_BENEFICIO"
10055:          xSQL = xSQL & " WHERE "
10060:          xSQL = xSQL & "prsCodEmpresa = '" & fSqlTexto(mprsCodEmpresa) & "'"
10065:          xSQL = xSQL & " AND "
10070:          xSQL = xSQL & "prsCodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"

10075:          rs = mvarCn.Execute(xSQL, , 0)

10080:          If Not rs.EOF Then
10085:              If "" & rs("prsTipoFornecedor").Value <> mprsTipoFornecedor Then
10090:                  xReplace = True
10095:              End If
10100:          End If

            ' Unconditional; Exclui uses it after the prestador row itself is gone.
            Case 3
10105:          xReplace = True
10110:  End Select

10115:  If xReplace Then
            'Removendo informações carregadas para o tipo de prestador atual...
10120:      xSQL = "DELETE FROM PRESTADOR_VINC_BNF_GRP_RUB"
10125:      xSQL = xSQL & " WHERE "
10130:      xSQL = xSQL & "CodEmpresaPrestador = '" & fSqlTexto(mprsCodEmpresa) & "'"
10135:      xSQL = xSQL & " AND "
10140:      xSQL = xSQL & "CodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"

10145:      mvarCn.Execute(xSQL, , -1)

10150:      xSQL = "DELETE FROM PRESTADOR_LINHA_DEPARA"
10155:      xSQL = xSQL & " WHERE "
10160:      xSQL = xSQL & "CodEmpresaPrestador = '" & fSqlTexto(mprsCodEmpresa) & "'"
10165:      xSQL = xSQL & " AND "
10170:      xSQL = xSQL & "CodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"

10175:      mvarCn.Execute(xSQL, , -1)

10180:      xSQL = "DELETE FROM PRESTADOR_VINC_LOCAL"
10185:      xSQL = xSQL & " WHERE "
10190:      xSQL = xSQL & "CodEmpresaPrestador = '" & fSqlTexto(mprsCodEmpresa) & "'"
10195:      xSQL = xSQL & " AND "
10200:      xSQL = xSQL & "CodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"

10205:      mvarCn.Execute(xSQL, , -1)

10210:      xSQL = "DELETE FROM PRESTADOR_VINC_LOCAL_CAD_EFL"
10215:      xSQL = xSQL & " WHERE "
10220:      xSQL = xSQL & "CodEmpresaPrestador = '" & fSqlTexto(mprsCodEmpresa) & "'"
10225:      xSQL = xSQL & " AND "
10230:      xSQL = xSQL & "CodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"

10235:      mvarCn.Execute(xSQL, , -1)

10240:      xSQL = "DELETE FROM PRESTADOR_VINC_LOCAL_EFL"
10245:      xSQL = xSQL & " WHERE "
10250:      xSQL = xSQL & "CodEmpresaPrestador = '" & fSqlTexto(mprsCodEmpresa) & "'"
10255:      xSQL = xSQL & " AND "
10260:      xSQL = xSQL & "CodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"

10265:      mvarCn.Execute(xSQL, , -1)
10270:  End If

10275:
' rs is assigned only in mode 2, so it is closed only when that query ran.
trata_sai:

10280:  If Not rs Is Nothing Then
            ' Closes the recordset opened for the mode 2 type comparison.
            rs.Close()
        End If
        ' Releases the reference whether or not a recordset was opened.
        rs = Nothing

10285:  Exit Sub

10290:
' Logs the error with the failing SQL and the Erl label, sets Retorno to 2 and returns normally,
' so the caller must check Retorno to see the failure.
trata_erro:

10295:  oErr.CR_TrataErros(Err.Number, Err.Description & vbNewLine & "Sql: " & xSQL, 0, "Método: Ajusta_HFornecedorBnfs77 - Linha: " & Erl())

10300:  mvarRetorno = 2

10305:  GoTo trata_sai

10310:  Resume

    End Sub

    ''' <summary>
    ''' Deletes the prestador by company and prestador code, then clears its link tables. A key with
    ''' no match still ends with Retorno 0.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo trata_erro

        Dim xSQL As String

        xSQL = "DELETE FROM PRESTADOR_BENEFICIO"
        xSQL = xSQL & " WHERE "
        xSQL = xSQL & "prsCodEmpresa = '" & fSqlTexto(mprsCodEmpresa) & "'"
        xSQL = xSQL & " AND "
        xSQL = xSQL & "prsCodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"

        mvarCn.Execute(xSQL, , -1)

        mvarRetorno = 0

        ' Runs after Retorno is set to 0, so a failure in the cleanup leaves Retorno at 2 even
        ' though the main row was already deleted.
        Ajusta_HFornecedorBnfs77(3)

trata_sai:
        Exit Sub

' A failure in the DELETE skips the link-table cleanup entirely.
trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        GoTo trata_sai
        Resume


    End Sub


    ''' <summary>
    ''' Advances the recordset opened by MontaSet and loads the next row into the fields. Errors are
    ''' ignored through Resume Next, so a failed MoveNext does not change Retorno here.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next

        ' LeProximo was called before MontaSet, or after MontaSet failed to open a set.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            ' Past the last row the fields keep the previous row's values and only Retorno changes
            ' to 1.
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Builds a SELECT on PRESTADOR_BENEFICIO, always filtered by company, opens it into mvarDset
    ''' and loads the first row. pTipo picks the extra filter and mvarTotalSet picks between one
    ''' record and a full ordered list. Any pTipo other than 0, 1 or 2 keeps only the company filter
    ''' and adds no ORDER BY.
    ''' </summary>
    Public Sub MontaSet(Optional ByVal pTipo As Short = 0)
        On Error GoTo trata_erro
        Dim xSQL As String = ""

        ' Without a connection it shows a message and returns 2 without running a query.
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oPrestador:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' Closes the previous set so that only one recordset is held at a time; any LeProximo
        ' position is lost.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        xSQL = "SELECT *"
        xSQL = xSQL & " FROM "
        xSQL = xSQL & "PRESTADOR_BENEFICIO"
        xSQL = xSQL & " WHERE "
        xSQL = xSQL & "prsCodEmpresa = '" & fSqlTexto(mprsCodEmpresa) & "'"

        Select Case pTipo
            ' TotalSet True lists the company's prestadores by code; False selects the single
            ' prestador in mprsCodPrestador.
            Case 0 'Pesquisa padrão
                If mvarTotalSet Then
                    xSQL = xSQL & " ORDER BY "
                    xSQL = xSQL & "PRESTADOR_BENEFICIO.prsCodPrestador"
                Else
                    xSQL = xSQL & " AND "
                    xSQL = xSQL & "PRESTADOR_BENEFICIO.prsCodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"
                End If

            ' TotalSet False filters by mprsTipoFornecedor alone; True lists only rows whose type
            ' is filled in.
            Case 1
                'Usado em locais que só precisam do prestador
                If Not mvarTotalSet Then
                    xSQL = xSQL & " AND "
                    xSQL = xSQL & "PRESTADOR_BENEFICIO.prsTipoFornecedor = '" & fSqlTexto(mprsTipoFornecedor) & "'"
                Else
                    xSQL = xSQL & " AND "
                    xSQL = xSQL & "("
                    xSQL = xSQL & "PRESTADOR_BENEFICIO.prsTipoFornecedor IS NOT NULL"
                    ' Access gets only the IS NOT NULL test, so there a blank but non-null type is
                    ' still listed.
                    If HSIS.BDClasse <> enumBDClasse.bdAcccess Then
                        xSQL = xSQL & " AND "
                        xSQL = xSQL & "LTRIM(RTRIM(PRESTADOR_BENEFICIO.prsTipoFornecedor)) <> ''"
                    End If
                    xSQL = xSQL & ")"
                    xSQL = xSQL & " ORDER BY "
                    xSQL = xSQL & "prsCodPrestador"
                End If
            ' Same as pTipo 1, except that TotalSet False also requires mprsCodPrestador, giving
            ' at most one prestador of that type.
            Case 2
                If Not mvarTotalSet Then
                    xSQL = xSQL & " AND "
                    xSQL = xSQL & "PRESTADOR_BENEFICIO.prsTipoFornecedor = '" & fSqlTexto(mprsTipoFornecedor) & "'"
                    xSQL = xSQL & " AND "
                    xSQL = xSQL & "PRESTADOR_BENEFICIO.prsCodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"
                Else
                    xSQL = xSQL & " AND "
                    xSQL = xSQL & "("
                    xSQL = xSQL & "PRESTADOR_BENEFICIO.prsTipoFornecedor IS NOT NULL"
                    If HSIS.BDClasse <> enumBDClasse.bdAcccess Then
                        xSQL = xSQL & " AND "
                        xSQL = xSQL & "LTRIM(RTRIM(PRESTADOR_BENEFICIO.prsTipoFornecedor)) <> ''"
                    End If
                    xSQL = xSQL & ")"
                    xSQL = xSQL & " ORDER BY "
                    xSQL = xSQL & "prsCodPrestador"
                End If

        End Select
        ' Replaces the set closed above; sMoveDados and LeProximo read from this one.
        mvarDset = mvarCn.Execute(xSQL, , 0)

        ' An empty result leaves every field as it was before the call.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

trata_sai:
        Exit Sub
' Errors are logged and reported as Retorno 2; mvarDset may then be Nothing or still hold the new
' set.
trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        GoTo trata_sai
        Resume
    End Sub

    ''' <summary>
    ''' pModo 1 inserts a new row and any other value updates an existing one. A lookup by key runs
    ''' first so that an insert never meets an existing row and an update never meets a missing one.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        On Error GoTo trata_erro

        Dim rs As ADODB.Recordset
        Dim xSQL As String = ""
        Dim xValidRetorno As Short

        xSQL = "SELECT *"
        xSQL = xSQL & " FROM "
        xSQL = xSQL & "PRESTADOR_BENEFICIO"
        xSQL = xSQL & " WHERE "
        xSQL = xSQL & "prsCodEmpresa = '" & fSqlTexto(mprsCodEmpresa) & "'"
        xSQL = xSQL & " AND "
        xSQL = xSQL & "prsCodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"

        rs = mvarCn.Execute(xSQL, , 0)

        ' No stored row: only an insert may go ahead. An update gives Retorno 45 under "CST0021",
        ' otherwise message 45 and Retorno 2.
        If rs.EOF Then
            If pModo = 1 Then
                xValidRetorno = 1
            Else
                Select Case mCustomID
                    Case "CST0021"
                        'Mensagem #45 passa a ser "Prestador não encontrado - Possível exclusão em outro terminal."
                        mvarRetorno = 45

                    Case Else
                        Call oErr.CR_Msg(45, 16, "Método: Salva")
                        mvarRetorno = 2
                End Select

                GoTo trata_sai
            End If
        Else
            ' Row already stored: an insert is refused, with Retorno 45 under "CST0021", otherwise
            ' message 15 and Retorno 2.
            If pModo = 1 Then
                Select Case mCustomID
                    Case "CST0021"
                        'Mensagem #45 passa a ser "Prestador não encontrado - Possível exclusão em outro terminal."
                        mvarRetorno = 45

                    Case Else
                        Call oErr.CR_Msg(15, 16, "Método: Salva")
                        mvarRetorno = 2
                End Select

                GoTo trata_sai
            Else
                xValidRetorno = 0
            End If
        End If

        ' From here on the row exists for an update and is missing for an insert.
        If xValidRetorno = 1 Then
            'inclusão
            xSQL = "INSERT INTO PRESTADOR_BENEFICIO"
            xSQL = xSQL & "("
            xSQL = xSQL & "prsCodEmpresa,"
            xSQL = xSQL & "prsCodPrestador,"
            xSQL = xSQL & "prsRazaoSocial,"
            xSQL = xSQL & "prsNomeFantasia,"
            xSQL = xSQL & "prsTipoEmpresa,"
            xSQL = xSQL & "prsCGCCompleto,"
            xSQL = xSQL & "prsCEINumero,"
            xSQL = xSQL & "prsCPFNumeroDigito,"
            xSQL = xSQL & "prsInscrEstadual,"
            xSQL = xSQL & "prsInscrMunicipal,"
            xSQL = xSQL & "prsEndRua,"
            xSQL = xSQL & "prsEndNumero,"
            xSQL = xSQL & "prsEndComplem,"
            xSQL = xSQL & "prsEndBairro,"
            xSQL = xSQL & "prsEndCidade,"
            xSQL = xSQL & "prsEndEstado,"
            xSQL = xSQL & "prsEndCEP,"
            xSQL = xSQL & "prsTelefone,"
            xSQL = xSQL & "prsRamal,"
            xSQL = xSQL & "prsFax,"
            xSQL = xSQL & "prsNomeContato,"
            xSQL = xSQL & "prsReserva,"
            xSQL = xSQL & "prsRegistroANS,"
            xSQL = xSQL & "prsClinica,"
            xSQL = xSQL & "prsHabilitado,"
            xSQL = xSQL & "prsTipoFornecedor"
            xSQL = xSQL & ")"
            xSQL = xSQL & " VALUES "
            xSQL = xSQL & "("
            ' The key columns are escaped with fSqlTexto; most other text columns pass through
            ' oLib.CR_fCheckTexto, and some short ones use fSqlTexto.
            xSQL = xSQL & "'" & "" & fSqlTexto(mprsCodEmpresa) & "',"
            xSQL = xSQL & "'" & "" & fSqlTexto(mprsCodPrestador) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsRazaoSocial) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsNomeFantasia) & "',"
            xSQL = xSQL & "" & "" & mprsTipoEmpresa & "" & ","
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsCGCCompleto) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsCEINumero) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsCPFNumeroDigito) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsInscrEstadual) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsInscrMunicipal) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsEndRua) & "',"
            xSQL = xSQL & "'" & "" & fSqlTexto(mprsEndNumero) & "',"
            xSQL = xSQL & "'" & "" & fSqlTexto(mprsEndComplem) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsEndBairro) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsEndCidade) & "',"
            xSQL = xSQL & "'" & "" & fSqlTexto(mprsEndEstado) & "',"
            xSQL = xSQL & "'" & "" & fSqlTexto(mprsEndCEP) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsTelefone) & "',"
            xSQL = xSQL & "'" & "" & fSqlTexto(mprsRamal) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsFax) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsNomeContato) & "',"
            xSQL = xSQL & "'" & "" & oLib.CR_fCheckTexto(mprsReserva) & "',"
            xSQL = xSQL & "'" & "" & fSqlTexto(mprsRegistroANS) & "',"
            xSQL = xSQL & "" & "" & mprsClinica & "" & ","
            xSQL = xSQL & "" & "" & mprsHabilitado & "" & ","
            xSQL = xSQL & "'" & "" & fSqlTexto(mprsTipoFornecedor) & "'"
            xSQL = xSQL & ")"
        Else
            ' The key columns are left out of SET because they are the WHERE key.
            xSQL = "UPDATE PRESTADOR_BENEFICIO SET "
            xSQL = xSQL & "prsRazaoSocial = '" & "" & oLib.CR_fCheckTexto(mprsRazaoSocial) & "',"
            xSQL = xSQL & "prsNomeFantasia = '" & "" & oLib.CR_fCheckTexto(mprsNomeFantasia) & "',"
            xSQL = xSQL & "prsTipoEmpresa = " & "" & mprsTipoEmpresa & "" & ","
            xSQL = xSQL & "prsCGCCompleto = '" & "" & oLib.CR_fCheckTexto(mprsCGCCompleto) & "',"
            xSQL = xSQL & "prsCEINumero = '" & "" & oLib.CR_fCheckTexto(mprsCEINumero) & "',"
            xSQL = xSQL & "prsCPFNumeroDigito = '" & "" & oLib.CR_fCheckTexto(mprsCPFNumeroDigito) & "',"
            xSQL = xSQL & "prsInscrEstadual = '" & "" & oLib.CR_fCheckTexto(mprsInscrEstadual) & "',"
            xSQL = xSQL & "prsInscrMunicipal = '" & "" & oLib.CR_fCheckTexto(mprsInscrMunicipal) & "',"
            xSQL = xSQL & "prsEndRua = '" & "" & oLib.CR_fCheckTexto(mprsEndRua) & "',"
            xSQL = xSQL & "prsEndNumero = '" & "" & fSqlTexto(mprsEndNumero) & "',"
            xSQL = xSQL & "prsEndComplem = '" & "" & fSqlTexto(mprsEndComplem) & "',"
            xSQL = xSQL & "prsEndBairro = '" & "" & oLib.CR_fCheckTexto(mprsEndBairro) & "',"
            xSQL = xSQL & "prsEndCidade = '" & "" & oLib.CR_fCheckTexto(mprsEndCidade) & "',"
            xSQL = xSQL & "prsEndEstado = '" & "" & fSqlTexto(mprsEndEstado) & "',"
            xSQL = xSQL & "prsEndCEP = '" & "" & fSqlTexto(mprsEndCEP) & "',"
            xSQL = xSQL & "prsTelefone = '" & "" & oLib.CR_fCheckTexto(mprsTelefone) & "',"
            xSQL = xSQL & "prsRamal = '" & "" & fSqlTexto(mprsRamal) & "',"
            xSQL = xSQL & "prsFax = '" & "" & oLib.CR_fCheckTexto(mprsFax) & "',"
            xSQL = xSQL & "prsNomeContato = '" & "" & oLib.CR_fCheckTexto(mprsNomeContato) & "',"
            xSQL = xSQL & "prsReserva = '" & "" & oLib.CR_fCheckTexto(mprsReserva) & "',"
            xSQL = xSQL & "prsRegistroANS = '" & "" & fSqlTexto(mprsRegistroANS) & "',"
            xSQL = xSQL & "prsClinica = " & "" & mprsClinica & "" & ","
            xSQL = xSQL & "prsHabilitado = " & "" & mprsHabilitado & "" & ","
            xSQL = xSQL & "prsTipoFornecedor = '" & "" & fSqlTexto(mprsTipoFornecedor) & "'"
            xSQL = xSQL & " WHERE "
            xSQL = xSQL & "prsCodEmpresa = '" & fSqlTexto(mprsCodEmpresa) & "'"
            xSQL = xSQL & " AND "
            xSQL = xSQL & "prsCodPrestador = '" & fSqlTexto(mprsCodPrestador) & "'"

            'Apesar desta auditoria em outro ponto, também é realizada aqui por "segurança".
            Ajusta_HFornecedorBnfs77(2)
        End If

        ' Runs whichever INSERT or UPDATE was built above.
        mvarCn.Execute(xSQL, , -1)

        mvarRetorno = 0

' Reached on success, on a rejected mode and after errors, so the lookup recordset is always
' closed.
trata_sai:

        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing

        Exit Sub

' Resume clears the error state before the cleanup at trata_sai runs.
trata_erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mvarRetorno = 2
        Resume trata_sai
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields. Text columns use "" &amp; value so that
    ''' Null becomes an empty string.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo trata_erro

        ' Guards direct use when no set is open or it is already past the end.
        If mvarDset Is Nothing Then mvarRetorno = 1 : Exit Sub

        If mvarDset.EOF Then mvarRetorno = 1 : Exit Sub

        mprsCodEmpresa = "" & mvarDset("prsCodEmpresa").Value

        mprsCodPrestador = "" & mvarDset("prsCodPrestador").Value

        mprsRazaoSocial = "" & mvarDset("prsRazaoSocial").Value

        mprsNomeFantasia = "" & mvarDset("prsNomeFantasia").Value

        ' "0" & value concatenates, and Option Strict Off converts the result to Short. For
        ' example, 3 gives "03", which becomes 3, and Null gives "0", which becomes 0.
        mprsTipoEmpresa = 0 & mvarDset("prsTipoEmpresa").Value

        mprsCGCCompleto = "" & mvarDset("prsCGCCompleto").Value

        mprsCEINumero = "" & mvarDset("prsCEINumero").Value

        mprsCPFNumeroDigito = "" & mvarDset("prsCPFNumeroDigito").Value

        mprsInscrEstadual = "" & mvarDset("prsInscrEstadual").Value

        mprsInscrMunicipal = "" & mvarDset("prsInscrMunicipal").Value

        mprsEndRua = "" & mvarDset("prsEndRua").Value

        mprsEndNumero = "" & mvarDset("prsEndNumero").Value

        mprsEndComplem = "" & mvarDset("prsEndComplem").Value

        mprsEndBairro = "" & mvarDset("prsEndBairro").Value

        mprsEndCidade = "" & mvarDset("prsEndCidade").Value

        mprsEndEstado = "" & mvarDset("prsEndEstado").Value

        mprsEndCEP = "" & mvarDset("prsEndCEP").Value

        mprsTelefone = "" & mvarDset("prsTelefone").Value

        mprsRamal = "" & mvarDset("prsRamal").Value

        mprsFax = "" & mvarDset("prsFax").Value

        mprsNomeContato = "" & mvarDset("prsNomeContato").Value

        mprsReserva = "" & mvarDset("prsReserva").Value

        mprsRegistroANS = "" & mvarDset("prsRegistroANS").Value

        mprsClinica = 0 & mvarDset("prsClinica").Value

        mprsHabilitado = 0 & mvarDset("prsHabilitado").Value

        mprsTipoFornecedor = "" & mvarDset("prsTipoFornecedor").Value

        ' Set only when every column was read; a missing column jumps to trata_erro with Retorno 2
        ' and leaves the fields partly filled.
        mvarRetorno = 0

trata_sai:
        Exit Sub

trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: sMoveDados")
        mvarRetorno = 2
        GoTo trata_sai
        Resume

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. For example, O'Neil
    ''' becomes O''Neil, and Nothing becomes "" through the "" &amp; concatenation.
    ''' </summary>
    Private Function fSqlTexto(ByVal pValor As String) As String
        fSqlTexto = Replace("" & pValor, "'", "''")
    End Function

    Private Sub Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Every string field starts as "", so the SQL builders and comparisons never receive Nothing;
    ''' the Short fields keep their default of 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing

        mCustomID = ""

        mprsCodEmpresa = ""
        mprsCodPrestador = ""
        mprsRazaoSocial = ""
        mprsNomeFantasia = ""
        mprsCGCCompleto = ""
        mprsCEINumero = ""
        mprsCPFNumeroDigito = ""
        mprsInscrEstadual = ""
        mprsInscrMunicipal = ""
        mprsEndRua = ""
        mprsEndNumero = ""
        mprsEndComplem = ""
        mprsEndBairro = ""
        mprsEndCidade = ""
        mprsEndEstado = ""
        mprsEndCEP = ""
        mprsTelefone = ""
        mprsRamal = ""
        mprsFax = ""
        mprsNomeContato = ""
        mprsReserva = ""
        mprsRegistroANS = ""
        mprsTipoFornecedor = ""
        Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Closes only the recordset; mvarCn belongs to the caller and stays open. Errors such as
    ''' closing an already closed set are ignored.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

#Region "IDisposable Support"

    ' Este código foi adicionado por Visual Basic para permitir a implementação correta de descartável padrão
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Não altere este código. Coloque o código de limpeza no Dispose(ByVal disposing As Boolean).
        Dispose(True)
        ' Keeps the finalizer from running the same cleanup a second time after an explicit
        ' Dispose.
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the same cleanup whether it is called from Dispose or from the finalizer.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    ''' <summary>
    ''' Reached only when Dispose was never called; it then closes the recordset through
    ''' Dispose(False).
    ''' </summary>
    Protected Overrides Sub Finalize()
        ' não modifique este código. coloque o código de limpeza no destruidor(ByVal disposing As Boolean).
        Dispose(False)
        MyBase.Finalize()
    End Sub

#End Region

End Class
