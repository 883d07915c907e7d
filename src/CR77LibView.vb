Option Explicit On

''' <summary>The module's main window and the services of its screens.</summary>
Module CR77LibView

	Public FMDI As MDICadastros
	''' <summary>The screen the main window is on: 0 the first, 1 another.</summary>
	Public FMDINroTela As Short

	Public Sub CR_s76SetMDI(ByRef pMDI As MDICadastros)
		FMDI = pMDI
	End Sub

	''' <summary>Centres a screen in the main window's client area.</summary>
	Public Sub CR_s76CenterForm(ByVal pForm As System.Windows.Forms.Form)
		If FMDI Is Nothing Then Return
		Dim lArea As System.Drawing.Size = FMDI.ClientSize
		pForm.Location = New System.Drawing.Point(Math.Max(0, (lArea.Width - pForm.Width) \ 2), Math.Max(0, (lArea.Height - pForm.Height) \ 2))
	End Sub

	''' <summary>
	''' Loads the customizations of this module for the client in HSIS.CustomID (SIS_CUSTOMIZACAO) as
	''' items of the Customização menu, each item's Tag naming its customization; the menu is hidden
	''' when there is none. Returns how many were loaded.
	''' </summary>
	Public Function CR_f77CarregaCustomizacoes() As Short
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = HSIS.BDConexao
		lCmd.CommandText = "SELECT Tag, Descricao FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? AND CustomID = ? ORDER BY Tag"
		lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , CInt(HSIS.NroModulo)))
		lCmd.Parameters.Append(lCmd.CreateParameter("c", ADODB.DataTypeEnum.adVarChar, , , HSIS.CustomID))
		Dim lRs As ADODB.Recordset = lCmd.Execute()
		Dim lQtde As Short = 0
		Do While Not lRs.EOF
			Dim lItem As VBLibrary.VB6Menu = FMDI.mnuCustomOpc(0)
			If lQtde > 0 Then
				' Items past the first run their customization directly.
				lItem = New VBLibrary.VB6Menu
				FMDI.mnuCustom.DropDownItems.Add(lItem)
				AddHandler lItem.Click, Sub(sender As Object, e As EventArgs) CR_s77ExecutaCustomizacao(HSIS.NroModulo, CType(sender, VBLibrary.VB6Menu).Tag)
			End If
			lItem.Tag = Trim(CStr(lRs.Fields("Tag").Value))
			lItem.Caption = Trim(lRs.Fields("Descricao").Value & "")
			lQtde = CShort(lQtde + 1)
			lRs.MoveNext()
		Loop
		FMDI.mnuCustom.Visible = lQtde > 0
		Return lQtde
	End Function

	''' <summary>Runs the program of the customization named by pTag (SIS_CUSTOMIZACAO.Programa).</summary>
	Public Sub CR_s77ExecutaCustomizacao(ByVal pNroModulo As Short, ByVal pTag As Object)
		Dim lCmd As New ADODB.Command
		lCmd.ActiveConnection = HSIS.BDConexao
		lCmd.CommandText = "SELECT Programa FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? AND CustomID = ? AND Tag = ?"
		lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , CInt(pNroModulo)))
		lCmd.Parameters.Append(lCmd.CreateParameter("c", ADODB.DataTypeEnum.adVarChar, , , HSIS.CustomID))
		lCmd.Parameters.Append(lCmd.CreateParameter("t", ADODB.DataTypeEnum.adVarChar, , , CStr(pTag)))
		Dim lRs As ADODB.Recordset = lCmd.Execute()
		If lRs.EOF Then Return
		CR77Lib.oAudit.CR_Registra("Customização/Executa: " & CStr(pTag))
		Process.Start(Trim(CStr(lRs.Fields(0).Value)))
	End Sub

	''' <summary>The main window's background: the client's picture (Fundo&lt;CustomID&gt;.jpg in the module's folder), if there is one.</summary>
	Public Sub CR_s76SetaImgFundo(ByVal pCustomID As String)
		Dim lArquivo As String = System.IO.Path.Combine(HSIS.DiretorioRoot, "Fundo" & pCustomID & ".jpg")
		If System.IO.File.Exists(lArquivo) Then FMDI.BackgroundImage = System.Drawing.Image.FromFile(lArquivo)
	End Sub

	''' <summary>True when a program whose window title or name holds pNome is running.</summary>
	Public Function CR_f76Executando(ByVal pNome As String) As Boolean
		For Each lProcesso As Process In Process.GetProcesses()
			Try
				If lProcesso.MainWindowTitle.Contains(pNome) OrElse lProcesso.ProcessName.Contains(pNome) Then Return True
			Catch ex As Exception
			End Try
		Next
		Return False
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
