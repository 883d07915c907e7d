' Loads municipalities from CAD_MUNICIPIO into a collection of o77Municipio objects and writes
' single records back as inserts, updates and deletes. Callers set BDConexao and BDClasse first:
' every data method raises when the connection is Nothing or the type is still -1. Each query is
' written with % before numbers and $[...] around text, passed to oSQL.CR_Traduz, and its
' CR_SQLGerado text is executed; a failed translation raises CR1019_MsgTraduz. Inclui and Edita
' call BuscaChave first to reject a duplicate or missing key, and Proximo suggests the next free
' code.
Option Strict Off
Option Explicit On

Imports VBLibrary

Friend Class o77CadMunicipio
  Implements IDisposable
  ''' <summary>
  ''' Put in front of the method name to form the Source of each raised error, for example
  ''' "o77CadMunicipio:Carrega".
  ''' </summary>
  Const ctObj As String = "o77CadMunicipio:"
  Const ctErr As String = "HUMANUS"

  ''' <summary>
  ''' Set to 15 by Inclui when the code already exists, or to 45 by Edita when it does not, just
  ''' before raising that number.
  ''' </summary>
  Private mCodErro As Integer
  Private mDescErro As String = ""
  Private mTipoErro As Short

  Private mCnx As ADODB.Connection = Nothing
  Private mDset As ADODB.Recordset = Nothing
  '
  Private mMunicipios As Collection
  Private mOrdemSet As Short
  '
  Private mTipoBanco As Short = -1

  Public Property BDConexao() As ADODB.Connection
    Get
      BDConexao = mCnx
    End Get
    Set(ByVal Value As ADODB.Connection)
      mCnx = New ADODB.Connection
      ' Only the caller's reference is kept, so this class and the caller share one connection
      ' object.
      mCnx = Value
    End Set
  End Property

  ''' <summary>
  ''' Until this is set, the type stays at its initial -1, which every data method rejects with
  ''' CR1020_MsgTipoClasse.
  ''' </summary>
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
  Public ReadOnly Property Municipios() As Collection
    Get
      Municipios = mMunicipios
    End Get
  End Property
  ''' <summary>
  ''' Collection indexes start at 1, so valid values run from 1 to Contador. Before the first
  ''' Carrega the collection is Nothing, so Item and Contador cannot be used.
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77Municipio
    Get
      Item = mMunicipios.Item(CInt(pIndice))
    End Get
  End Property

  Public ReadOnly Property Contador() As Short
    Get
      Contador = mMunicipios.Count
    End Get
  End Property

  ''' <summary>
  ''' A positive code loads only that municipality; zero or a negative code loads all of them,
  ''' ordered by state and then name. Each call builds a new collection, so objects from an earlier
  ''' load are no longer reachable through Item.
  ''' </summary>
  Public Sub Carrega(ByVal pCodigo As Integer)

    Dim mSql As String
    Dim mObjeto As o77Municipio

    If mCnx Is Nothing Then
      Err.Raise(CR1002_MsgConex, ctObj & "Carrega", , ctErr)
    End If

    If mTipoBanco = -1 Then
      Err.Raise(CR1020_MsgTipoClasse, ctObj & "Carrega", , ctErr)
    End If

    mDset = Nothing
    mDset = New ADODB.Recordset
    If Not mMunicipios Is Nothing Then mMunicipios = Nothing
    mMunicipios = New Collection

    Err.Clear()

    mSql = "SELECT * FROM CAD_MUNICIPIO"

    If pCodigo > 0 Then
      mSql = mSql & " WHERE Codigo = %" & pCodigo
    Else
      mSql = mSql & " Order By Estado, Denominacao ASC "
    End If

    With oSQL
      If .CR_Traduz(mSql, False) Then
        mDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(CR1019_MsgTraduz, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    While Not mDset.EOF
      mObjeto = New o77Municipio

      ' Joining with 0 or "" turns a null field into "0" or an empty string. A Codigo of 12
      ' becomes "012", which converts back to 12.
      mObjeto.Codigo = 0 & mDset.Fields("Codigo").Value
      mObjeto.Denominacao = "" & mDset.Fields("Denominacao").Value
      mObjeto.Estado = "" & mDset.Fields("Estado").Value
      mObjeto.CodMunIBGE = "" & mDset.Fields("CodMunIBGE").Value

      mMunicipios.Add(mObjeto)

      mDset.MoveNext()

      VB6Methods.DoEvents6()
    End While

    mDset.Close()
    mDset = Nothing

  End Sub
  Public Sub Inclui(ByVal pObjeto As o77Municipio)

    Dim mSql As String

    If mCnx Is Nothing Then
      Err.Raise(CR1002_MsgConex, ctObj & "Inclui", , ctErr)
    End If

    If mTipoBanco = -1 Then
      Err.Raise(CR1020_MsgTipoClasse, ctObj & "Inclui", , ctErr)
    End If

    ' Verificamos se ja existe
    If BuscaChave(pObjeto.Codigo) Then
      mCodErro = 15
      Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
    End If

    mSql = "INSERT INTO CAD_MUNICIPIO("
    mSql = mSql & "Codigo,"
    mSql = mSql & "Denominacao,"
    mSql = mSql & "Estado, CodMunIBGE)"
    mSql = mSql & " VALUES ("

    With pObjeto
      mSql = mSql & "%" & .Codigo & ","
      mSql = mSql & "$[" & .Denominacao & "],"
      mSql = mSql & "$[" & .Estado & "],"
      mSql = mSql & "$[" & .CodMunIBGE & "])"
    End With

    With oSQL
      If .CR_Traduz(mSql, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Err.Raise(CR1019_MsgTraduz, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

  End Sub
  Public Sub Edita(ByVal pObjeto As o77Municipio)

    Dim mSql As String

    If mCnx Is Nothing Then
      Err.Raise(CR1002_MsgConex, ctObj & "Edita", , ctErr)
    End If

    If mTipoBanco = -1 Then
      Err.Raise(CR1020_MsgTipoClasse, ctObj & "Edita", , ctErr)
    End If

    ' Codigo is never changed here; it only picks the row in the WHERE clause, so the other three
    ' fields are all that an edit can alter.
    If BuscaChave(pObjeto.Codigo) = False Then 'Não achou a chave
      mCodErro = 45
      Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
    End If

    With pObjeto

      mSql = "UPDATE CAD_MUNICIPIO SET "

      mSql = mSql & "Denominacao =$[" & .Denominacao & "],"
      mSql = mSql & "Estado =$[" & .Estado & "],"
      mSql = mSql & "CodMunIBGE =$[" & .CodMunIBGE & "]"

      mSql = mSql & " WHERE Codigo = %" & .Codigo

    End With

    With oSQL
      If .CR_Traduz(mSql, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Err.Raise(CR1019_MsgTraduz, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

  End Sub

  ''' <summary>
  ''' Returns True when at least one row has this code. Its recordset is closed before returning, so
  ''' nothing stays open between calls.
  ''' </summary>
  Private Function BuscaChave(ByVal pCodigo As Integer) As Boolean

    Dim mSql As String

    If mCnx Is Nothing Then
      Err.Raise(CR1002_MsgConex, ctObj & "BuscaChave", , ctErr)
    End If

    If mTipoBanco = -1 Then
      Err.Raise(CR1020_MsgTipoClasse, ctObj & "BuscaChave", , ctErr)
    End If

    mSql = "SELECT * FROM CAD_MUNICIPIO"
    mSql = mSql & " WHERE Codigo = %" & pCodigo

    Dim mdSet As ADODB.Recordset = Nothing

    With oSQL
      If .CR_Traduz(mSql, False) Then
        mdSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(CR1019_MsgTraduz, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With


    If mdSet.EOF Then
      BuscaChave = False
    Else
      BuscaChave = True
    End If

    mdSet.Close()
    mdSet = Nothing

  End Function
  ''' <summary>
  ''' No existence check is made; deleting a code with no row runs the statement and changes
  ''' nothing.
  ''' </summary>
  Public Sub Exclui(ByVal pObjeto As o77Municipio)

    Dim mSql As String

    If mCnx Is Nothing Then
      Err.Raise(CR1002_MsgConex, ctObj & "Exclui", , ctErr)
    End If

    If mTipoBanco = -1 Then
      Err.Raise(CR1020_MsgTipoClasse, ctObj & "Exclui", , ctErr)
    End If

    With pObjeto
      mSql = "DELETE FROM CAD_MUNICIPIO"
      mSql = mSql & " WHERE Codigo = %" & .Codigo
    End With

    With oSQL
      If .CR_Traduz(mSql, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Err.Raise(CR1019_MsgTraduz, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

  End Sub

  ''' <summary>
  ''' Returns MAX(Codigo) + 1. For example, a highest code of 41 gives 42, and an empty table gives
  ''' a null maximum and so returns 1. The value stays -1 only if the query returns no row. The
  ''' Short return type limits the result to 32767.
  ''' </summary>
  Public Function Proximo() As Short

    Dim mSql As String

    If mCnx Is Nothing Then
      Err.Raise(CR1002_MsgConex, ctObj & "Proximo", , ctErr)
    End If

    If mTipoBanco = -1 Then
      Err.Raise(CR1020_MsgTipoClasse, ctObj & "Proximo", , ctErr)
    End If

    Proximo = -1

    mSql = "SELECT MAX(Codigo) as M FROM CAD_MUNICIPIO"

    Dim mdSet As ADODB.Recordset = Nothing

    With oSQL
      If .CR_Traduz(mSql, False) Then
        mdSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(CR1019_MsgTraduz, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If mdSet.EOF = False Then
      If IsDBNull(mdSet.Fields("M").Value) Then
        Proximo = 1
      Else
        Proximo = mdSet.Fields("M").Value + 1
      End If
    End If

    mdSet.Close()
    mdSet = Nothing

  End Function

  Private Sub Class_Initialize_VB6()
  End Sub
  ''' <summary>
  ''' Only drops the references. The connection passed in through BDConexao is not closed, so it
  ''' stays open for the caller.
  ''' </summary>
  Private Sub Class_Terminate_VB6()
    On Error Resume Next
    mDset = Nothing
    mCnx = Nothing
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
