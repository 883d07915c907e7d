Module P_Main
' --------------------------------------------------------------
' Função....: Main Subrotina de Inicialização do Componente
' Módulo....: P_Main.vb
' Tipo......: Sub
' Objetivo..: Representar a Subrotina up do mero executor EXE
'			: exclusiva do Componente de Cadastro Geral
' Data Prog.: 11/09/1999 09:08
' --------------------------------------------------------------
<STAThread()>
Sub Main()

	Dim svCommand() As String

	Call VisualBasic6_Support.EnsureVB6LibraryInitialization()
    ' Visual styles must be enabled before any form is created.
    Call System.Windows.Forms.Application.EnableVisualStyles()

	'*** Instanciação global do Objeto
	oOpcMgr = New CROpcMgr80.CRGerenciadorOpcoes
	'*** Info para geração da Lib. que o Gerenc Preço será exe
	HSIS.NroModulo = 1
	HSIS.NroChaveModKey = 0

	' For example, Major 8 and Minor 0 give "8.0".
	HSIS.VERSAO = CStr(App6.Major) & "." & CStr(App6.Minor)

	' Resgata as informações caso seja passada via o Command
	ReDim svCommand(0)

	gsCommand = Command()
	' Backslash is tested first, so a command line holding both separators is split only on
	' backslash.
	If InStr(gsCommand, "\") > 0 Then
		svCommand = gsCommand.Split("\"c)
	ElseIf InStr(gsCommand, "/") > 0 Then
		svCommand = gsCommand.Split("/"c)
	End If
	If Not IsNothing(svCommand) Then
		' Part 0 is whatever precedes the first separator and is ignored. Parts 1 to 4 hold data
		' source, station, user and level.
		If UBound(svCommand) >= 4 Then
			HConexLoginAtivo.FonteDados = CStr(svCommand(1) & "")
			' Prefixing 0 turns an empty part into "0" instead of an empty string, and "5" becomes
			' "05".
			HConexLoginAtivo.NroEstacao = CStr(0 & svCommand(2))
			HConexLoginAtivo.UserID = CStr(svCommand(3) & "")
			HConexLoginAtivo.UsrNivel = CStr(0 & svCommand(4))
		End If
	End If

	' *** Inicializa as Configurações
	If CR_f77BuscaConfiguracao() Then

		' *** Faz a abertura de conexões com o Banco de Dados
		Try
			If Not CR_f77AbreConexao(0, False, 0, False, "", "") Then Exit Sub
		Catch ex As TypeInitializationException
			System.Windows.Forms.MessageBox.Show(ex.Message)
			Exit Sub
		End Try

		' *** Faz o processo de Login do Usuário do Sistema
		If CR_f77Login(False, False, "") Then

			' *** Faz a Verificação da Licença do Usuário
			If CR_f77VerificaLicenca(0L, 0L) Then

			' Realiza as inicializações do Sistema
				If CR_f77BootUp() Then

					' *** Carrega o MDI do Módulo
					Call VBLibrary.VB6Methods.Load6(MDICadastros)
				End If
			End If
		End If
	End If

End Sub

End Module
