Partial Friend Class MDICadastros
	Inherits VBLibrary.VB6MdiForm
#Region "Windows Form Designer generated code "
	Public WithEvents ImageList1 As VBLibrary.VB6ImageList
	Public WithEvents ImageList2 As VBLibrary.VB6ImageList
    Public WithEvents Timer1 As VBLibrary.VB6Timer
    Public WithEvents Toolbar As VBLibrary.VB6Toolbar
    Public WithEvents picSelEmp As VBLibrary.VB6PictureBox
    Public WithEvents cmdFecha As VBLibrary.VB6CommandButton
    Public WithEvents cbEmpresa As VBLibrary.VB6ComboBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents Toolbar_Control As System.Windows.Forms.ToolStrip
    Public WithEvents Toolbar_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button5 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button6 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button8 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button9 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button10 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button11 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button12 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button99 As System.Windows.Forms.ToolStripButton
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ImageList2_Control As System.Windows.Forms.ImageList
    Public WithEvents ImageList1_Control As System.Windows.Forms.ImageList
    Public WithEvents MenuStrip1 As VBLibrary.VB6MainMenu
    Public WithEvents mnuArquivo As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuArqOpc_005 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadastros As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_012 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_016 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_018 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_020 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_022 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_024 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_026 As System.Windows.Forms.ToolStripSeparator
#End Region 
End Class
