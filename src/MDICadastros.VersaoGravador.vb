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

	''' <summary>Toolbar GRAVATELA: records a picture of the main window in the temporary folder.</summary>
	Private Sub sAbreGravador()
		' What the screen shows inside the main window (DrawToBitmap draws nothing under Mono).
		Dim lArea As System.Drawing.Rectangle = Me.RectangleToScreen(Me.ClientRectangle)
		Dim lImagem As New System.Drawing.Bitmap(lArea.Width, lArea.Height)
		Using lTela As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(lImagem)
			lTela.CopyFromScreen(lArea.Location, System.Drawing.Point.Empty, lArea.Size)
		End Using
		Dim lArquivo As String = System.IO.Path.Combine(HSIS.DiretorioTemp, "Tela_" & Format(Now, "yyyyMMdd_HHmmss") & ".png")
		lImagem.Save(lArquivo, System.Drawing.Imaging.ImageFormat.Png)
		oAudit.CR_Registra("Gravação da tela: " & lArquivo)
		VBLibrary.VB6Methods.MsgBox6("Tela gravada em " & lArquivo, MsgBoxStyle.Information, "Grava Tela")
	End Sub

End Class
