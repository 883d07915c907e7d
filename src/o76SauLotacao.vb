Option Strict Off
Option Explicit On

''' <summary>
''' What the occupational-health registers kept per lotação share (o76SauLotCrgExm,
''' o76SauLotCrgExmPer, o76SauMapaRisco, oSauMpRsEqp, oSauLotacLocal): the rows of one lotação are
''' read with MontaSet/LeProximo and each can be written again under another lotação (CodLotacao
''' changed, and the registration date where the register has one) with BuscaChave and Salva(1).
''' Each register names its table and columns. Retorno is 0 for success, 1 for no row or end of
''' set and 2 for an error; Salva also gives 15 (row already there) and 45 (row not there).
''' </summary>
Friend MustInherit Class o76SauLotacao
    Implements IDisposable

    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short
    Private mvarTotalSet As Boolean
    ''' <summary>The columns of the current row, by name, as read (CodEmpresa, CodLotacao and the date apart).</summary>
    Private mvarLinha As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Private mCodEmpresa As String = ""
    Private mCodLotacao As String = ""
    ''' <summary>1 reads only the rows of CodLotacao (as TotalSet False does).</summary>
    Protected mHablLotacao As Short
    ''' <summary>The registration date typed (dd/MM/yyyy) that rows written again take; "" keeps theirs.</summary>
    Protected mDataRegistro As String = ""

    ''' <summary>The register's table.</summary>
    Protected MustOverride ReadOnly Property Tabela() As String
    ''' <summary>Its columns of the company and of the lotação.</summary>
    Protected MustOverride ReadOnly Property ColEmpresa() As String
    Protected MustOverride ReadOnly Property ColLotacao() As String
    ''' <summary>The other columns of its key.</summary>
    Protected MustOverride ReadOnly Property ColChave() As String()

    ''' <summary>Its column of the registration date, "" when it has none.</summary>
    Protected Overridable ReadOnly Property ColDataRegistro() As String
        Get
            Return ""
        End Get
    End Property

    ''' <summary>Its column of the company whose medicine register (exams, risks) its codes come from, "" when none.</summary>
    Protected Overridable ReadOnly Property ColEmpExMed() As String
        Get
            Return ""
        End Get
    End Property

    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>False reads only the rows of CodLotacao; True all the rows of CodEmpresa.</summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mCodLotacao
        End Get
        Set(ByVal Value As String)
            mCodLotacao = Value
        End Set
    End Property

    ''' <summary>A command over the connection with the values bound, in order, to the ? marks of pSql.</summary>
    Private Function fComando(ByVal pSql As String, ByVal pValores As List(Of Object)) As ADODB.Command
        Dim vCmd As New ADODB.Command
        vCmd.ActiveConnection = mvarCn
        vCmd.CommandText = pSql
        vCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each vValor As Object In pValores
            vCmd.Parameters.Append(vCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 0, vValor))
        Next
        Return vCmd
    End Function

    ''' <summary>The registration date typed, or Nothing when none (or no valid date) was typed.</summary>
    Private Function fDataRegistro() As Object
        If ColDataRegistro() = "" Then Return Nothing
        If Not VBLibrary.VB6Methods.IsDate6(mDataRegistro) Then Return Nothing
        Return VBLibrary.VB6Methods.CDate6(mDataRegistro)
    End Function

    ''' <summary>
    ''' Opens the rows of CodEmpresa (of CodLotacao only, when TotalSet is False or the register's
    ''' lotação switch is 1) whose lotação is in the lotação register of pEmpLotac and whose medicine
    ''' codes come from pEmpExMed, where given, and loads the first.
    ''' </summary>
    Protected Sub sMontaSet(ByVal pEmpLotac As String, ByVal pEmpExMed As String)
        Dim vSql As String
        Dim vValores As New List(Of Object)

        On Error GoTo MontaSet_Erro
        If mvarCn Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", MsgBoxStyle.Critical, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        mvarDset = Nothing
        vSql = "SELECT * FROM " & Tabela() & " WHERE " & ColEmpresa() & " = ?"
        vValores.Add(mCodEmpresa)
        If Not mvarTotalSet Or mHablLotacao = 1 Then
            vSql = vSql & " AND " & ColLotacao() & " = ?"
            vValores.Add(mCodLotacao)
        End If
        If pEmpLotac IsNot Nothing Then
            vSql = vSql & " AND " & ColLotacao() & " IN (SELECT lotCodLotacao FROM LOTACAO WHERE lotCodEmpresa = ?)"
            vValores.Add(pEmpLotac)
        End If
        If pEmpExMed IsNot Nothing And ColEmpExMed() <> "" Then
            vSql = vSql & " AND " & ColEmpExMed() & " = ?"
            vValores.Add(pEmpExMed)
        End If
        mvarDset = fComando(vSql, vValores).Execute()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDados()
        Exit Sub
MontaSet_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>Moves to the next row of the set MontaSet opened; Retorno 1 at its end.</summary>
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

    Private Sub sMoveDados()
        Dim i As Integer
        On Error GoTo MoveDados_Erro
        mvarLinha.Clear()
        For i = 0 To mvarDset.Fields.Count - 1
            mvarLinha(mvarDset.Fields(i).Name) = mvarDset.Fields(i).Value
        Next
        mCodEmpresa = Trim(mvarLinha(ColEmpresa()) & "")
        mCodLotacao = Trim(mvarLinha(ColLotacao()) & "")
        mvarRetorno = 0
        Exit Sub
MoveDados_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: MoveDados", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>The current row with CodEmpresa, CodLotacao and the date typed in place.</summary>
    Private Function fLinhaAtual() As Dictionary(Of String, Object)
        Dim vLinha As New Dictionary(Of String, Object)(mvarLinha, StringComparer.OrdinalIgnoreCase)
        Dim vData As Object = fDataRegistro()
        vLinha(ColEmpresa()) = mCodEmpresa
        vLinha(ColLotacao()) = mCodLotacao
        If vData IsNot Nothing Then vLinha(ColDataRegistro()) = vData
        Return vLinha
    End Function

    ''' <summary>True when the register holds the current row's key (under CodEmpresa and CodLotacao).</summary>
    Public Function BuscaChave() As Boolean
        Dim vLinha As Dictionary(Of String, Object)
        Dim vColunas As New List(Of String)
        Dim vValores As New List(Of Object)
        Dim vSql As String
        Dim vDset As ADODB.Recordset

        On Error GoTo BuscaChave_Erro
        BuscaChave = False
        vLinha = fLinhaAtual()
        vColunas.Add(ColEmpresa())
        vColunas.Add(ColLotacao())
        If ColDataRegistro() <> "" Then vColunas.Add(ColDataRegistro())
        vColunas.AddRange(ColChave())
        vSql = "SELECT * FROM " & Tabela() & " WHERE 1 = 1"
        For Each vColuna As String In vColunas
            If Not vLinha.ContainsKey(vColuna) OrElse IsDBNull(vLinha(vColuna)) Then
                vSql = vSql & " AND " & vColuna & " IS NULL"
            Else
                vSql = vSql & " AND " & vColuna & " = ?"
                vValores.Add(vLinha(vColuna))
            End If
        Next
        vDset = fComando(vSql, vValores).Execute()
        BuscaChave = Not vDset.EOF
        vDset.Close()
        mvarRetorno = 0
        Exit Function
BuscaChave_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: BuscaChave", 0)
        mvarRetorno = 2
    End Function

    ''' <summary>
    ''' pModo 1 writes the current row as a new one (under CodEmpresa and CodLotacao, with the date
    ''' typed); the register is not changed in place, so any other value gives 45.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vLinha As Dictionary(Of String, Object)
        Dim vValores As New List(Of Object)
        Dim vMarcas As New List(Of String)

        On Error GoTo Salva_Erro
        If pModo <> 1 Then
            mvarRetorno = 45
            Exit Sub
        End If
        If BuscaChave() Then
            mvarRetorno = 15
            Exit Sub
        End If
        vLinha = fLinhaAtual()
        For Each vColuna As String In vLinha.Keys
            vMarcas.Add("?")
            vValores.Add(If(IsDBNull(vLinha(vColuna)), Nothing, vLinha(vColuna)))
        Next
        fComando("INSERT INTO " & Tabela() & " (" & String.Join(", ", vLinha.Keys) & ") VALUES (" & String.Join(", ", vMarcas) & ")", vValores).Execute()
        mvarRetorno = 0
        Exit Sub
Salva_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Método: Salva", 0)
        mvarRetorno = 2
    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        mvarTipoBanco = -1
        mvarTotalSet = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
