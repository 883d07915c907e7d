Partial Class f77DlgRelatEspecial
	Inherits VBLibrary.VB6Form

	Private components As System.ComponentModel.IContainer
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents lstRelatorios As VBLibrary.VB6ListBox
	Public WithEvents cmdImprime As VBLibrary.VB6CommandButton
	Public WithEvents cmdFecha As VBLibrary.VB6CommandButton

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
		Me.lstRelatorios = New VBLibrary.VB6ListBox
		Me.cmdImprime = New VBLibrary.VB6CommandButton
		Me.cmdFecha = New VBLibrary.VB6CommandButton
		Me.SuspendLayout()
		Me.Label1.Location = New System.Drawing.Point(12, 10)
		Me.Label1.Size = New System.Drawing.Size(360, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.Text = "Relatórios especiais do módulo"
		Me.lstRelatorios.Location = New System.Drawing.Point(12, 32)
		Me.lstRelatorios.Size = New System.Drawing.Size(360, 160)
		Me.lstRelatorios.Name = "lstRelatorios"
		Me.cmdImprime.Location = New System.Drawing.Point(196, 202)
		Me.cmdImprime.Size = New System.Drawing.Size(85, 25)
		Me.cmdImprime.Name = "cmdImprime"
		Me.cmdImprime.Text = "&Imprimir"
		Me.cmdFecha.Location = New System.Drawing.Point(287, 202)
		Me.cmdFecha.Size = New System.Drawing.Size(85, 25)
		Me.cmdFecha.Name = "cmdFecha"
		Me.cmdFecha.Text = "&Fechar"
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lstRelatorios)
		Me.Controls.Add(Me.cmdImprime)
		Me.Controls.Add(Me.cmdFecha)
		Me.ClientSize = New System.Drawing.Size(384, 238)
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedDialog
		Me.MaxButton = False
		Me.MinButton = False
		Me.MDIChild = True
		Me.Name = "f77DlgRelatEspecial"
		Me.Text = "Relatórios Especiais"
		Me.ResumeLayout(False)
	End Sub
End Class
