Partial Class f77CadNiveisAprovacao
    Inherits VBLibrary.VB6Form

    Public WithEvents optNivel8_001 As VBLibrary.VB6OptionButton
    Public WithEvents CRMATR_007 As CRSelMat80.CRMATR
    Public WithEvents SSTabNiveis_TabPage8 As System.Windows.Forms.TabPage
    Public WithEvents Frame10 As VBLibrary.VB6Frame
    Public WithEvents txSN_008 As VBLibrary.VB6TextBox
    Public WithEvents optNivel9_002 As VBLibrary.VB6OptionButton
    Public WithEvents optNivel9_000 As VBLibrary.VB6OptionButton
    Public WithEvents optNivel9_001 As VBLibrary.VB6OptionButton
    Public WithEvents CRMATR_008 As CRSelMat80.CRMATR
    Public WithEvents SSTabNiveis_TabPage9 As System.Windows.Forms.TabPage
    Public WithEvents Frame11 As VBLibrary.VB6Frame
    Public WithEvents txSN_009 As VBLibrary.VB6TextBox
    Public WithEvents optNivel10_002 As VBLibrary.VB6OptionButton
    Public WithEvents optNivel10_000 As VBLibrary.VB6OptionButton
    Public WithEvents optNivel10_001 As VBLibrary.VB6OptionButton
    Public WithEvents CRMATR_009 As CRSelMat80.CRMATR
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents cmdAcompanhaFluxo As VBLibrary.VB6CommandButton
    Public WithEvents cmdHistFluxo As VBLibrary.VB6CommandButton
    Public WithEvents cmdInconsistencias As VBLibrary.VB6CommandButton
End Class
