Partial Class f77InfoSessao
	Inherits VBLibrary.VB6Form

	Private components As System.ComponentModel.IContainer
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents lblUsuario As VBLibrary.VB6Label
	Public WithEvents lblEstacao As VBLibrary.VB6Label
	Public WithEvents lblEmpresa As VBLibrary.VB6Label
	Public WithEvents lblBanco As VBLibrary.VB6Label
	Public WithEvents lblVersao As VBLibrary.VB6Label
	Public WithEvents cmdOK As VBLibrary.VB6CommandButton

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub

	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.Label1 = New VBLibrary.VB6Label
		Me.Label2 = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.Label5 = New VBLibrary.VB6Label
		Me.lblUsuario = New VBLibrary.VB6Label
		Me.lblEstacao = New VBLibrary.VB6Label
		Me.lblEmpresa = New VBLibrary.VB6Label
		Me.lblBanco = New VBLibrary.VB6Label
		Me.lblVersao = New VBLibrary.VB6Label
		Me.cmdOK = New VBLibrary.VB6CommandButton
		Me.SuspendLayout()
		Dim lRotulos() As VBLibrary.VB6Label = {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5}
		Dim lValores() As VBLibrary.VB6Label = {Me.lblUsuario, Me.lblEstacao, Me.lblEmpresa, Me.lblBanco, Me.lblVersao}
		Dim lTextos() As String = {"Usuário:", "Estação:", "Empresa:", "Banco de dados:", "Versão:"}
		For i As Integer = 0 To 4
			lRotulos(i).Text = lTextos(i)
			lRotulos(i).Location = New System.Drawing.Point(12, 14 + i * 24)
			lRotulos(i).Size = New System.Drawing.Size(100, 18)
			lRotulos(i).Name = "Label" & (i + 1)
			lValores(i).Location = New System.Drawing.Point(116, 14 + i * 24)
			lValores(i).Size = New System.Drawing.Size(260, 18)
			Me.Controls.Add(lRotulos(i))
			Me.Controls.Add(lValores(i))
		Next
		Me.lblUsuario.Name = "lblUsuario"
		Me.lblEstacao.Name = "lblEstacao"
		Me.lblEmpresa.Name = "lblEmpresa"
		Me.lblBanco.Name = "lblBanco"
		Me.lblVersao.Name = "lblVersao"
		Me.cmdOK.Location = New System.Drawing.Point(150, 136)
		Me.cmdOK.Size = New System.Drawing.Size(85, 25)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Text = "&OK"
		Me.Controls.Add(Me.cmdOK)
		Me.AcceptButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(388, 172)
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedDialog
		Me.MaxButton = False
		Me.MinButton = False
		Me.Name = "f77InfoSessao"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Informações da Sessão"
		Me.ResumeLayout(False)
	End Sub
End Class
