Option Explicit On

Partial Friend Class MDICadastros

	''' <summary>Records the version of this program in the register of program versions.</summary>
	Private Sub VersaoAtualModulos()
		Dim oVersao As New o76VersaoPrograma
		Dim lArquivo As New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
		With oVersao
			.BD = HSIS.BDConexao
			.NomePrograma = System.IO.Path.GetFileNameWithoutExtension(lArquivo.Name)
			.VERSAO = HSIS.VERSAO
			.Tamanho = CInt(lArquivo.Length)
			.DataHora = Format(lArquivo.LastWriteTime, "dd/MM/yyyy HH:mm:ss")
			.Salva()
		End With
	End Sub

End Class
