''' <summary>
''' The days of a union that are left out of collective vacations (SINDICATO_DIAS_EXCL_FCOLET), keyed by
''' union code plus day. MontaSet lists the union's days between DtInicio and DtFinal (TotalSet True) or
''' reads the one day in DiaExcluido (TotalSet False). Retorno: 0 ok, 1 none / end of list or, in Salva,
''' the day already exists, 2 error or, in Salva, the day is missing for an update.
''' </summary>
Friend Class o77SindDiasExcFerCol
    Implements IDisposable

Private mChaveExiste As Boolean
Private mBuscaChave As Boolean             'Indica se já foi executado o método BuscaChave

Private mCnx         As ADODB.Connection   'Conexão com o banco de dados
Private mDset        As ADODB.Recordset    'Resultado de consultas
Private mRetorno     As Short              'Codigo de retorno dos métodos
Private mTotalSet    As Boolean            'Indica se o objeto retorna todos os dados ou apenas a chave
Private mTipoBanco   As Short              'Tipo de Banco

'Filtro do período
Private mDtInicio    As String
Private mDtFinal     As String

'Campos da Tabela
Private msdfCodSindicato             As String
Private msdfDiaExcluido              As String

Public Property CodSindicato() As String
   Get
      CodSindicato = msdfCodSindicato
   End Get
   Set(Value As String)
      msdfCodSindicato = Value
   End Set
End Property

''' <summary>The day as dd/mm/yyyy text.</summary>
Public Property DiaExcluido() As String
   Get
      DiaExcluido = msdfDiaExcluido
   End Get
   Set(Value As String)
      msdfDiaExcluido = Value
   End Set
End Property

Public WriteOnly Property DtInicio() As String
   Set(Value As String)
      mDtInicio = Value
   End Set
End Property

Public WriteOnly Property DtFinal() As String
   Set(Value As String)
      mDtFinal = Value
   End Set
End Property

Public WriteOnly Property BDConexao() As ADODB.Connection
   Set(Value As ADODB.Connection)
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
   Set(Value As Boolean)
      mTotalSet = Value
   End Set
End Property

Public WriteOnly Property BDClasse() As Short
   Set(Value As Short)
      mTipoBanco = Value
   End Set
End Property

' The translated SQL, or "" after showing why the translator refused it.
Private Function fTraduz(ByVal pSql As String, ByVal pMetodo As String) As String
   fTraduz = ""
   If CR77Lib.oSQL.CR_Traduz(pSql, False) Then
      fTraduz = CR77Lib.oSQL.CR_SQLGerado
   Else
      oErr.CR_ExibeErros(1019, CR77Lib.oSQL.CR_MsgErro & vbCrLf & CR77Lib.oSQL.CR_SQLGerado, 16, "Método: " & pMetodo, 0)
   End If
End Function

' The key of the day: union code and date (dates go to the database through CR_FormatData).
Private Function fChave() As String
   fChave = " sdfCodSindicato =$[" & msdfCodSindicato & "]"
   fChave = fChave & " AND sdfDiaExcluido = " & oLib.CR_FormatData(msdfDiaExcluido, mTipoBanco)
End Function

Public Sub MontaSet()
    Dim sSQL    As String
    'esta rotina efetua o select e move 1o registro

    On Error GoTo Trata_Erro

    If mCnx Is Nothing Then
        oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
        mRetorno = 2
        Exit Sub
    End If

    If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
    mDset = Nothing

   sSQL = "SELECT * FROM SINDICATO_DIAS_EXCL_FCOLET"
   sSQL = sSQL & " WHERE "

   If mTotalSet = False Then 'Retorna apenas a chave
        sSQL = sSQL & fChave()
   Else
        sSQL = sSQL & " sdfCodSindicato =$[" & msdfCodSindicato & "]"
        sSQL = sSQL & " AND sdfDiaExcluido BETWEEN " & oLib.CR_FormatData(mDtInicio, mTipoBanco)
        sSQL = sSQL & " AND " & oLib.CR_FormatData(mDtFinal, mTipoBanco)
        sSQL = sSQL & " ORDER BY sdfDiaExcluido ASC"
   End If

   sSQL = fTraduz(sSQL, "MontaSet")
   If sSQL = "" Then
      mRetorno = 2
      Exit Sub
   End If
   mDset = mCnx.Execute(sSQL, , 0)

   If mDset.EOF Then
      mRetorno = 1
   Else
      sMoveDados()                         'Move os valores lidos para as variáveis internas
   End If
   Exit Sub

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
   mRetorno = 2
End Sub

Public Function BuscaChave() As Boolean
    Dim sSQL    As String
    Dim rst     As ADODB.Recordset

   On Error GoTo Trata_Erro

   mBuscaChave = False
   BuscaChave = False

   If mCnx Is Nothing Then
        oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
        Exit Function
   End If

   sSQL = fTraduz("SELECT sdfCodSindicato FROM SINDICATO_DIAS_EXCL_FCOLET WHERE" & fChave(), "BuscaChave")
   If sSQL = "" Then Exit Function
   rst = mCnx.Execute(sSQL, , 0)

   mChaveExiste = Not rst.EOF
   rst.Close()
   BuscaChave = mChaveExiste
   mBuscaChave = True
   Exit Function

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
   mBuscaChave = False
   BuscaChave = False
End Function

''' <summary>
''' pModo 1 inserts the day, any other value rewrites it; BuscaChave must run first. A day already there
''' on insert is shown (message 15) and gives Retorno 1; a missing one on update gives Retorno 2.
''' </summary>
Public Sub Salva(pModo As Short)
    Dim sSQL    As String

   On Error GoTo Trata_Erro

   If mBuscaChave = False Then
        oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
        mRetorno = 2
        Exit Sub
   End If
   mBuscaChave = False

   If mChaveExiste And pModo = 1 Then
        oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
        mRetorno = 1
        Exit Sub
   ElseIf Not mChaveExiste And pModo <> 1 Then
        oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
        mRetorno = 2
        Exit Sub
   End If

   'A chave é toda a linha: só a inclusão grava algo
   If pModo = 1 Then
      sSQL = "INSERT INTO SINDICATO_DIAS_EXCL_FCOLET (sdfCodSindicato, sdfDiaExcluido)"
      sSQL = sSQL & " VALUES ($[" & msdfCodSindicato & "], " & oLib.CR_FormatData(msdfDiaExcluido, mTipoBanco) & ")"
      sSQL = fTraduz(sSQL, "Salva")
      If sSQL = "" Then
         mRetorno = 2
         Exit Sub
      End If
      mCnx.Execute(sSQL)
   End If

   mRetorno = 0
   Exit Sub

Trata_Erro:
   oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
   mRetorno = 2
End Sub

Private Sub sMoveDados()

   On Error GoTo Trata_Erro

   If mDset Is Nothing OrElse mDset.EOF Then
       mRetorno = 1
       Exit Sub
   End If

   If IsDBNull(mDset.Fields("sdfCodSindicato").Value) Then
       msdfCodSindicato = ""
   Else
       msdfCodSindicato = Trim(CStr(mDset.Fields("sdfCodSindicato").Value))
   End If
   If IsDBNull(mDset.Fields("sdfDiaExcluido").Value) Then
       msdfDiaExcluido = ""
   Else
       msdfDiaExcluido = Format(mDset.Fields("sdfDiaExcluido").Value, "dd/MM/yyyy")
   End If

   mRetorno = 0
   Exit Sub

Trata_Erro:
     oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
     mRetorno = 2
End Sub

Public Sub Exclui()
   Dim sSQL   As String

   On Error GoTo Trata_Erro

   sSQL = fTraduz("DELETE FROM SINDICATO_DIAS_EXCL_FCOLET WHERE" & fChave(), "Exclui")
   If sSQL = "" Then
      mRetorno = 2
      Exit Sub
   End If
   mCnx.Execute(sSQL)

   mRetorno = 0
   Exit Sub

Trata_Erro:
     oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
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
             sMoveDados()        'Move os valores lidos para as variáveis internas
        End If
    End If
End Sub

Public Sub New()
   MyBase.New()
   mChaveExiste = False
   mBuscaChave = False
   mCnx = Nothing
   mDset = Nothing
   mTipoBanco = -1
   mDtInicio = ""
   mDtFinal = ""
   msdfCodSindicato = ""
   msdfDiaExcluido = ""
End Sub

Public Sub Dispose() Implements IDisposable.Dispose
   Dispose(True)
   GC.SuppressFinalize(Me)
End Sub

Protected Overridable Sub Dispose(ByVal disposing As Boolean)
   'Finalizando
   mDset = Nothing         'fecha o recordset
   mCnx = Nothing
End Sub

End Class
