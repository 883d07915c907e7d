Option Explicit On

''' <summary>
''' The session of the module: the settings, the connection, the user, the licence, the global
''' objects and the company chosen.
''' </summary>
Module CR77LibLogin

	Public Enum eBancos As Short
		Access = 1
		SQLServer = 2
		Oracle = 3
		POSTGRES = 4
		Hana = 5
	End Enum

	Public Class TD_ConexLogin
		Public FonteDados As String = ""
		Public NroEstacao As String = ""
		Public UserID As String = ""
		Public UsrNivel As String = ""
	End Class

	Public Class TD_HSIS
		Public BDConexao As ADODB.Connection
		Public BDClasse As Short
		Public BDMetodo As Short
		Public CodEmpresa As String = ""
		Public NomeEmpresa As String = ""
		Public CustomID As String = ""
		Public MostraTituloTBar As Boolean
		Public NroModulo As Short
		Public NroChaveModKey As Integer
		Public NroEstacao As String = ""
		Public NomeEstacao As String = ""
		Public UsrNome As String = ""
		Public UsrNivel As Short
		Public UsrNomeNivel As String = ""
		Public UsrPrivilegioNivel As String = ""
		Public DiretorioRoot As String = ""
		Public DiretorioTemp As String = ""
		Public Drive As String = ""
		Public GeraTrilha As Boolean
		Public IndCandidato As Boolean
		Public TipoPessoaPadrao As String = ""
		Public VERSAO As String = ""
	End Class

	Public HSIS As New TD_HSIS
	Public HConexLoginAtivo As New TD_ConexLogin

	Public gsCommand As String = ""
	Public gVersaoLicenca As String = ""
	''' <summary>Minutes of inactivity after which the module locks; 0, never.</summary>
	Public I_TempoMaxInatividade As Integer
	''' <summary>1 when the user's access is restricted to certain hours (SEG_RESTRICAO_HORARIO).</summary>
	Public I_RestricaoHorario As Short
	''' <summary>True while the module is locked by the idle or time-restriction lock.</summary>
	Public I_ModBloqInatRestAcesso As Boolean
	''' <summary>The idle seconds seen on the last unlocked tick of the lock timer.</summary>
	Public I_TempoAnterior As Integer
	''' <summary>Above 0 while a generation process runs, which defers the unlock login.</summary>
	Public I_ProcGeracaoAtivo As Integer
	''' <summary>The date last picked in the calendar of the main toolbar.</summary>
	Public I_dArgRet As Object

	Public oLogin As CRLgnMgr80.CRGerenciadorLogin
	Public oRegistry As CRRegMgr80.CRGerenciadorRegistro
	Public CR_oLicencaUso As CRLicMgr80.CRLicencaUso

	Private msConexao As String = ""

	''' <summary>
	''' Reads the settings: the data source (the command line's, else the settings' FonteDados),
	''' its connection, the user and the folders.
	''' </summary>
	Public Function CR_f77BuscaConfiguracao() As Boolean
		Dim lSettings As System.Collections.Specialized.NameValueCollection = System.Configuration.ConfigurationManager.AppSettings

		If HConexLoginAtivo.FonteDados = "" Then HConexLoginAtivo.FonteDados = lSettings("FonteDados") & ""
		If HConexLoginAtivo.UserID = "" Then HConexLoginAtivo.UserID = lSettings("Usuario") & ""
		If HConexLoginAtivo.UsrNivel = "" Then HConexLoginAtivo.UsrNivel = "0" & lSettings("NivelUsuario")
		If HConexLoginAtivo.NroEstacao = "" Then HConexLoginAtivo.NroEstacao = "0"

		Dim lCnx As System.Configuration.ConnectionStringSettings = System.Configuration.ConfigurationManager.ConnectionStrings(HConexLoginAtivo.FonteDados)
		If lCnx Is Nothing Then
			MsgBox("Fonte de dados não configurada: " & HConexLoginAtivo.FonteDados, MsgBoxStyle.Critical, "Configuração")
			Return False
		End If
		msConexao = lCnx.ConnectionString

		With HSIS
			.NroEstacao = HConexLoginAtivo.NroEstacao
			.NomeEstacao = Environment.MachineName
			.UsrNome = HConexLoginAtivo.UserID
			.UsrNivel = CShort(Val(HConexLoginAtivo.UsrNivel))
			.CustomID = lSettings("CustomID") & ""
			.MostraTituloTBar = (lSettings("MostraTituloTBar") & "") = "1"
			.GeraTrilha = (lSettings("GeraTrilha") & "") = "1"
			.DiretorioRoot = System.AppDomain.CurrentDomain.BaseDirectory
			.DiretorioTemp = System.IO.Path.GetTempPath()
			.Drive = System.IO.Path.GetPathRoot(.DiretorioRoot)
		End With
		I_TempoMaxInatividade = CInt(Val(lSettings("TempoMaxInatividade") & ""))
		Return True
	End Function

	''' <summary>Opens HSIS.BDConexao on the configured data source and sets the engine's class.</summary>
	Public Function CR_f77AbreConexao(ByVal pModo As Short, ByVal pReconecta As Boolean, ByVal pTipo As Short, ByVal pExibe As Boolean, ByVal pUsuario As String, ByVal pSenha As String) As Boolean
		Try
			HSIS.BDConexao = New ADODB.Connection
			HSIS.BDConexao.Open(msConexao)
			Dim lNome As String = UCase(CStr(HSIS.BDConexao.Properties("DBMS Name").Value))
			If lNome.Contains("POSTGRES") Then
				HSIS.BDClasse = eBancos.POSTGRES
				HSIS.BDConexao.Execute("Set DateStyle='European'")
			ElseIf lNome.Contains("ORACLE") Then
				HSIS.BDClasse = eBancos.Oracle
			ElseIf lNome.Contains("SQL SERVER") Then
				HSIS.BDClasse = eBancos.SQLServer
			Else
				HSIS.BDClasse = eBancos.Access
			End If
			Return True
		Catch ex As Exception
			MsgBox("Falha ao conectar ao banco de dados: " & ex.Message, MsgBoxStyle.Critical, "Conexão")
			Return False
		End Try
	End Function

	''' <summary>Signs the user in through the sign-in service.</summary>
	Public Function CR_f77Login(ByVal pTrocaSenha As Boolean, ByVal pInterno As Boolean, ByVal pUsuario As String) As Boolean
		oLogin = New CRLgnMgr80.CRGerenciadorLogin
		Dim lPerfil As CRLgnMgr80.CRPerfil = oLogin.CR_Login(HSIS.UsrNome, HSIS.UsrNivel)
		If lPerfil Is Nothing OrElse lPerfil.CR_UserID = "" Then
			MsgBox("Usuário não informado.", MsgBoxStyle.Critical, "Login")
			Return False
		End If
		HSIS.UsrNivel = lPerfil.CR_UserNivel
		HSIS.UsrPrivilegioNivel = lPerfil.CR_UserPrivilegioNivel
		Return True
	End Function

	''' <summary>Asks the licence service for the module's licence; a refusal is shown.</summary>
	Public Function CR_f77VerificaLicenca(ByVal pNroModulo As Long, ByVal pChave As Long) As Boolean
		CR_oLicencaUso = New CRLicMgr80.CRLicencaUso
		If CR_oLicencaUso.CR_VerificaLicenca(HSIS.NroModulo, HSIS.NroChaveModKey) Then
			gVersaoLicenca = CR_oLicencaUso.CR_Licenca
			Return True
		End If
		MsgBox(CR_oLicencaUso.CR_MsgErro, MsgBoxStyle.Critical, "Licença")
		Return False
	End Function

	''' <summary>Creates the module's global objects and joins them to the connection.</summary>
	Public Function CR_f77BootUp() As Boolean
		CR77Lib.oErr = New CR_ERRO80.crError
		CR77Lib.oSQL = New CRSql80.CRSql
		CR77Lib.oLib = New CRLib80.CRBiblioteca
		CR77Lib.oModObj = New CRLib80.CRModObj With {.CR_BDConexao = HSIS.BDConexao, .CR_BDClasse = HSIS.BDClasse}
		CR77Lib.oFAD = New CRLib80.CRFAD With {.CR_BDConexao = HSIS.BDConexao}
		CR77Lib.oSegMgr = New CRSegMgr80.CRGerenciadorSeguranca With {.CR_Conexao = HSIS.BDConexao}
		CR77Lib.oAudit = New CRAudit80.CRAuditoria With {.CR_aConexao = HSIS.BDConexao, .CR_aNroModulo = HSIS.NroModulo,
			.CR_aUserID = HSIS.UsrNome, .CR_aAtiva = HSIS.GeraTrilha}
		CR77Lib.oProgresso = New CRLib80.CRProgresso
		CR77Lib.oCalend = New CRLib80.CRCalendario
		CRSelMat80.CRMATR.Conexao = HSIS.BDConexao
		CR77Lib.CR_oRegConexao = New CRCnxMgr80.CRRegConexao With {.FonteDados = HConexLoginAtivo.FonteDados, .UserID = HSIS.UsrNome}
		oRegistry = New CRRegMgr80.CRGerenciadorRegistro
		If oLogin Is Nothing Then oLogin = New CRLgnMgr80.CRGerenciadorLogin
		Return True
	End Function

	''' <summary>
	''' Starts the module's session: recorded in the audit trail; the lock timer of the main window
	''' runs when the module has an inactivity limit or the user an hour restriction.
	''' </summary>
	Public Function CR_f77Inicializa(ByVal pPrevInstance As Short, ByVal pCommand As String, ByVal pNroModulo As Short) As Boolean
		CR77Lib.oAudit.CR_Registra("Início da sessão " & pCommand)
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = HSIS.BDConexao
		lCmd.CommandText = "SELECT COUNT(*) FROM SEG_RESTRICAO_HORARIO WHERE CodUsuario = ?"
		lCmd.Parameters.Append(lCmd.CreateParameter("u", ADODB.DataTypeEnum.adVarChar, , , HSIS.UsrNome))
		I_RestricaoHorario = CShort(If(CInt(lCmd.Execute().Fields(0).Value) > 0, 1, 0))
		I_ModBloqInatRestAcesso = False
		If I_TempoMaxInatividade > 0 Or I_RestricaoHorario = 1 Then
			CR77LibView.FMDI.Timer1.Interval = 1000
			CR77LibView.FMDI.Timer1.Enabled = True
		End If
		Return True
	End Function

	''' <summary>0: the module is up to date.</summary>
	Public Function CR_f77VerificaAtualizacao() As Short
		Return 0
	End Function

	''' <summary>
	''' Lists the companies of the register in the picker and shows it; a company whose flag
	''' "Suprimir Exibição da Empresa nas Seleções" is set (EMPRESA.empReserva "1") is left out.
	''' </summary>
	Public Function CR_f76CarregaEmpresasUsuario() As Boolean
		Dim oEmp As New CREmpMgr80.CRGerenciadorEmpresas
		Dim lOcultas As New List(Of String)
		Dim lRs As ADODB.Recordset = HSIS.BDConexao.Execute("SELECT empCodEmpresa FROM EMPRESA WHERE TRIM(empReserva) = '1'")
		Do While Not lRs.EOF
			lOcultas.Add(Trim(CStr(lRs.Fields(0).Value)))
			lRs.MoveNext()
		Loop
		With CR77LibView.FMDI
			.cbEmpresa.Clear()
			oEmp.CR_BDConexao = HSIS.BDConexao
			oEmp.CR_TotalSet = True
			oEmp.CR_BuscaEmpresas()
			Do While oEmp.CR_Retorno = 0
				If Not lOcultas.Contains(oEmp.CR_CodEmpresa) Then .cbEmpresa.AddItem(oEmp.CR_CodEmpresa & " - " & oEmp.CR_RazaoSocial)
				oEmp.CR_LeProximo()
			Loop
			.picSelEmp.Visible = True
		End With
		Return True
	End Function

	''' <summary>Starts the work on the company in HSIS.CodEmpresa.</summary>
	Public Function CR_f77IniciaEmpresa() As Boolean
		If HSIS.CodEmpresa = "" Then Return False
		CR77Lib.oAudit.CR_aCodEmpresa = HSIS.CodEmpresa
		CR77Lib.P_EmpLotac = HSIS.CodEmpresa
		CR77Lib.P_EmpCCusto = HSIS.CodEmpresa
		CR77Lib.P_EmpExMed = HSIS.CodEmpresa
		CR77Lib.P_EmpPrest = HSIS.CodEmpresa
		CR77Lib.P_EmpCargo = HSIS.CodEmpresa
		CR77Lib.P_EmpPlnContbl = HSIS.CodEmpresa
		CR77Lib.P_EmpBenef = HSIS.CodEmpresa
		Return True
	End Function

End Module
