' Reads and writes rows of MGA_DEPARA, which pair a composite key (mgaChaveComposta) with a target
' value (mgaPara), over an ADODB connection the caller supplies. Callers set BDConexao and
' BDClasse first. MontaSet then opens a recordset by exact key or by key prefix and copies the
' current row into the two properties, and LeProximo walks the rest. For writes, BuscaChave must
' run before Salva, which uses the existence flag it leaves to pick INSERT or UPDATE. Each query
' passes through oSQL.CR_Traduz and then fExecutaComando with positional parameters, and results
' are left in Retorno.
Option Strict Off
Option Explicit On
Imports System.Linq

Friend Class o77MgaDePara
    Implements IDisposable

    Const ctObj As String = "o77MgaDePara"
    ''' <summary>
    ''' Set by BuscaChave to record whether a row with the current key was found; Salva reads it to
    ''' choose insert or update and does not change it.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' True only after BuscaChave has run its query; while it is False, Salva stops with error
    ''' 1024.
    ''' </summary>
    Private mBuscaChave As Boolean = False
    Private mCnx As ADODB.Connection = Nothing
    Private mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Outcome code of the last operation: 0 for success, 1 for no row or end of the recordset, 2
    ''' for an error.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' Chooses how MontaSet matches the key: False for equality, True for a prefix LIKE with
    ''' ascending order.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse was never set; MontaSet and BuscaChave stop with error 1020 while it stays
    ''' -1, and here the value is only compared with -1.
    ''' </summary>
    Private mTipoBanco As Short = -1
    Private mmgaChaveComposta As String = ""
    Private mmgaPara As String = ""

    Public Property mgaChaveComposta() As String
        Get
            mgaChaveComposta = mmgaChaveComposta
        End Get
        Set(ByVal Value As String)
            mmgaChaveComposta = Value
        End Set
    End Property

    Public Property mgaPara() As String
        Get
            mgaPara = mmgaPara
        End Get
        Set(ByVal Value As String)
            mmgaPara = Value
        End Set
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection also switches on prefix mode, so a caller who wants an
            ' exact-key MontaSet must set TotalSet to False after BDConexao, not before.
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    Public Sub MontaSet()
        On Error GoTo Trata_erro
        Dim slSQL As String = ""

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        ' Closes any recordset left open by an earlier MontaSet before replacing it, so repeated
        ' calls do not leave the old one open.
        If mDset IsNot Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset
        slSQL = "SELECT * FROM MGA_DEPARA"
        slSQL = slSQL & " WHERE "
        ' Prefix mode appends % to the key further down; for key AB, the rows AB, AB1 and ABX all
        ' match and come back in ascending key order.
        If mTotalSet = False Then
            slSQL = slSQL & " mgaChaveComposta = ?"
        Else
            slSQL = slSQL & " mgaChaveComposta LIKE ?"
            slSQL = slSQL & " ORDER BY mgaChaveComposta ASC"
        End If
        With oSQL
            If .CR_Traduz(slSQL, False) = True Then
                If mTotalSet = False Then
                    mDset = fExecutaComando(.CR_SQLGerado, mmgaChaveComposta)
                Else
                    mDset = fExecutaComando(.CR_SQLGerado, mmgaChaveComposta & "%")
                End If
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        ' On an empty result the properties keep their previous values and Retorno is 1; otherwise
        ' the first row is copied in and sMoveDados sets Retorno.
        If mDset.EOF = True Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub

Trata_erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
    End Sub

    Public Function BuscaChave() As Boolean
        On Error GoTo Trata_erro
        Dim slSQL As String = ""
        Dim rstBusca As ADODB.Recordset
        ' Both flags are cleared up front, so a search that fails or exits early leaves Salva
        ' blocked.
        mBuscaChave = False
        BuscaChave = False
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        slSQL = "SELECT * FROM MGA_DEPARA"
        slSQL = slSQL & " WHERE "
        slSQL = slSQL & " mgaChaveComposta = ?"
        With oSQL
            If .CR_Traduz(slSQL, False) = True Then
                rstBusca = fExecutaComando(.CR_SQLGerado, mmgaChaveComposta)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo TerminaBusca
            End If
        End With
        If rstBusca.EOF = True Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
        ' Reached only when the query actually ran, whether or not it found a row, which is the
        ' condition Salva checks for.
        mBuscaChave = True
TerminaBusca:
        ' Shared exit for success, translation failure and, through Resume, runtime errors, so the
        ' temporary recordset is closed on every path; the Nothing test covers the case where no
        ' query ran.
        If rstBusca IsNot Nothing AndAlso rstBusca.State = ADODB.ObjectStateEnum.adStateOpen Then rstBusca.Close()
        rstBusca = Nothing
        Exit Function

Trata_erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume TerminaBusca
    End Function

    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Trata_erro
        Dim slSQL As String = ""
        Dim iModo As Short
        If mBuscaChave = False Then
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        ' Combines the stored existence flag with the requested mode: a missing key with Incluir
        ' inserts, a missing key with any other mode fails with error 45, an existing key with
        ' Incluir fails with error 15, and an existing key with any other mode updates.
        If mChaveExiste = False Then
            If pModo = eModoDeSalvar.Incluir Then
                iModo = eModoDeSalvar.Incluir
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = eModoDeSalvar.Incluir Then
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                iModo = eModoDeSalvar.Alterar
            End If
        End If
' The error handler jumps back here when oErr.CR_ExibeErros returns 4, which rebuilds and re-runs
' the same statement with the same values.
Monta_comando:
        If iModo = eModoDeSalvar.Incluir Then
            slSQL = "INSERT INTO MGA_DEPARA("
            slSQL = slSQL & "mgaChaveComposta,"
            slSQL = slSQL & "mgaPara)"
            slSQL = slSQL & " VALUES ("
            slSQL = slSQL & "?,"
            slSQL = slSQL & "?)"
        Else
            slSQL = "UPDATE MGA_DEPARA SET "
            slSQL = slSQL & "mgaPara = ?"
            slSQL = slSQL & " WHERE "
            slSQL = slSQL & " mgaChaveComposta = ?"
        End If
        With oSQL
            If .CR_Traduz(slSQL, False) = True Then
                ' Values are bound by position, so their order must follow the placeholders: key
                ' then target for INSERT, target then key for UPDATE.
                If iModo = eModoDeSalvar.Incluir Then
                    Call fExecutaComando(.CR_SQLGerado, mmgaChaveComposta, mmgaPara)
                Else
                    Call fExecutaComando(.CR_SQLGerado, mmgaPara, mmgaChaveComposta)
                End If
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
Trata_erro_continua:
        Exit Sub
Trata_erro:
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Monta_comando
        End If
        mRetorno = 2
        Resume Trata_erro_continua
    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the two backing fields and turns database nulls into
    ''' empty strings; Retorno becomes 0, or 1 when there is no current row.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_erro
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        If mDset.EOF = True Then
            mRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mDset.Fields("mgaChaveComposta").Value) = True Then
            mmgaChaveComposta = ""
        Else
            mmgaChaveComposta = mDset.Fields("mgaChaveComposta").Value
        End If

        If IsDBNull(mDset.Fields("mgaPara").Value) = True Then
            mmgaPara = ""
        Else
            mmgaPara = mDset.Fields("mgaPara").Value
        End If

        mRetorno = 0
        Exit Sub
Trata_erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes by the current key without consulting the BuscaChave flags; a key that matches no
    ''' row still ends with Retorno 0.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Trata_erro
        Dim slSQL As String = ""
        slSQL = "DELETE FROM MGA_DEPARA"
        slSQL = slSQL & " WHERE "
        slSQL = slSQL & " mgaChaveComposta = ?"
        With oSQL
            If .CR_Traduz(slSQL, False) = True Then
                Call fExecutaComando(.CR_SQLGerado, mmgaChaveComposta)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
        Exit Sub
Trata_erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Builds a text command on mCnx with one input varchar parameter per value, named p0, p1 and
    ''' so on in argument order, and returns what Execute gives back; callers that only write ignore
    ''' that result.
    ''' </summary>
    Private Function fExecutaComando(ByVal pSQL As String, ByVal ParamArray pValores() As String) As ADODB.Recordset
        Dim oCmd As New ADODB.Command
        Dim iInd As Integer
        Dim sValor As String
        oCmd.ActiveConnection = mCnx
        oCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        oCmd.CommandText = pSQL
        For iInd = 0 To pValores.Length - 1
            ' A Nothing value becomes an empty string, and the declared size is the value's length
            ' but never less than 1: abc gets size 3, and an empty value gets size 1.
            sValor = If(pValores(iInd), "")
            oCmd.Parameters.Append(oCmd.CreateParameter("p" & iInd, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sValor)), sValor))
        Next
        fExecutaComando = oCmd.Execute()
    End Function

    Public Sub LeProximo()
        ' Errors are suppressed here, so a failing MoveNext falls through to the EOF test instead
        ' of being reported through oErr.
        On Error Resume Next
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        mDset.MoveNext()
        If mDset.EOF = True Then
            mRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"
    ' IDisposable
    Protected Overrides Sub Finalize()
        Dispose(False)
        MyBase.Finalize()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the same cleanup whether it is called from Dispose or from the finalizer; the disposing
    ''' flag is not consulted.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
    ''' <summary>
    ''' The recordset is closed and both references are dropped. The connection is not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mDset Is Nothing Then mDset.Close()
        mDset = Nothing
        mCnx = Nothing
    End Sub

    ''' <summary>The modes of Salva: 1 inserts, 2 updates.</summary>
    Public Enum eModoDeSalvar As Short
        Incluir = 1
        Alterar = 2
    End Enum

End Class
