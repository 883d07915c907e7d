Partial Class MDICadastros
    Inherits VBLibrary.VB6MdiForm

#Region " Código gerado pelo Windows Form Designer "

    Public WithEvents mnuCadOpc_028 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_032 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_034 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_038 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_040 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_042 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_044 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_048 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuParametros As VBLibrary.VB6Menu
    Public WithEvents mnuOpcoes As VBLibrary.VB6Menu
    Public WithEvents mnuRelat As VBLibrary.VB6Menu
    Public WithEvents mnuCustom As VBLibrary.VB6Menu
    Public WithEvents mnuAjuda As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents stBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel5 As System.Windows.Forms.ToolStripStatusLabel
#End Region

End Class
