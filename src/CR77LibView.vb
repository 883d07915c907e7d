Option Explicit On

''' <summary>The module's main window and the services of its screens.</summary>
Module CR77LibView

	Public FMDI As MDICadastros

	Public Sub CR_s76SetMDI(ByRef pMDI As MDICadastros)
		FMDI = pMDI
	End Sub

	''' <summary>Centres a screen in the main window's client area.</summary>
	Public Sub CR_s76CenterForm(ByVal pForm As System.Windows.Forms.Form)
		If FMDI Is Nothing Then Return
		Dim lArea As System.Drawing.Size = FMDI.ClientSize
		pForm.Location = New System.Drawing.Point(Math.Max(0, (lArea.Width - pForm.Width) \ 2), Math.Max(0, (lArea.Height - pForm.Height) \ 2))
	End Sub

	''' <summary>Loads the customizations of the client in HSIS.CustomID; none ship with this module: 0.</summary>
	Public Function CR_f77CarregaCustomizacoes() As Short
		Return 0
	End Function

	Public Sub CR_s77FechaCustomizacoes()
	End Sub

	''' <summary>Asks whether to close the module: 0 closes, 1 keeps it open (a QueryUnload Cancel).</summary>
	Public Function CR_f76ConfirmaEncerramento() As Short
		If VBLibrary.VB6Methods.MsgBox6("Confirma o encerramento do módulo?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Encerramento") = MsgBoxResult.Yes Then
			Return 0
		End If
		Return 1
	End Function

	''' <summary>The full path of a help file in the module's folder.</summary>
	Public Function CR_f76SetCaminhoAjuda(ByVal pArquivo As String) As String
		Return System.IO.Path.Combine(HSIS.DiretorioRoot, pArquivo)
	End Function

	Public Sub CR_s77ObtemAjuda(ByVal pArquivo As String)
		System.Windows.Forms.Help.ShowHelp(FMDI, pArquivo)
	End Sub

End Module
