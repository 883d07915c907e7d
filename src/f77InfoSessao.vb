Option Strict Off
Option Explicit On

''' <summary>Ajuda > Sobre: the session's user, station, company, database and version.</summary>
Friend Class f77InfoSessao
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' Each label is filled once, when the form loads; station and company each show their number
	''' or code and name joined by " - ".
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		lblUsuario.Caption = HSIS.UsrNome
		lblEstacao.Caption = HSIS.NroEstacao & " - " & HSIS.NomeEstacao
		lblEmpresa.Caption = HSIS.CodEmpresa & " - " & HSIS.NomeEmpresa
		' The database shown is the active login connection's data source, not a value from HSIS.
		lblBanco.Caption = HConexLoginAtivo.FonteDados
		lblVersao.Caption = HSIS.VERSAO
	End Sub

	Private Sub cmdOK_Click() Handles cmdOK.Click
		Unload6(Me)
	End Sub

End Class
