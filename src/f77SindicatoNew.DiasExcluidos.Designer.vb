Partial Friend Class f77SindicatoNew
    Inherits VBLibrary.VB6Form

    Public WithEvents txQtdeMeses13 As VBLibrary.VB6TextBox
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents opForApurBase13_001 As VBLibrary.VB6OptionButton
    Public WithEvents opForApurBase13_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opForCalcMed13_001 As VBLibrary.VB6OptionButton
    Public WithEvents opForCalcMed13_000 As VBLibrary.VB6OptionButton
    Public WithEvents Label23 As VBLibrary.VB6Label
    Public WithEvents Label22 As VBLibrary.VB6Label
    Public WithEvents SSTab2_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Frame9 As VBLibrary.VB6Frame
    Public WithEvents frDiaExcluido As VBLibrary.VB6Frame
    Public WithEvents cmdCancelaDiasExcl As VBLibrary.VB6CommandButton
    Public WithEvents cmdSalvaDiasExcl As VBLibrary.VB6CommandButton
    Public WithEvents CRDater1_001 As CRDater80.CRDater
    Public WithEvents txeDiaExcluido As VBLibrary.VB6MaskEdBox
    Public WithEvents cmdIncluiDiasExcl As VBLibrary.VB6CommandButton
    Public WithEvents cmdExcluiDiasExcl As VBLibrary.VB6CommandButton
    Public WithEvents Frame10 As VBLibrary.VB6Frame
    Public WithEvents txAno As VBLibrary.VB6TextBox
    Public WithEvents Label28 As VBLibrary.VB6Label
    Public WithEvents grDiasExcl As VBLibrary.VB6MSFlexGrid
    Public WithEvents txCodSindical As VBLibrary.VB6TextBox
    Public WithEvents txCodSind As VBLibrary.VB6TextBox
    Public WithEvents txNomeSind As VBLibrary.VB6TextBox
    Public WithEvents txDirigSind As VBLibrary.VB6TextBox
    Public WithEvents txMesContrib As VBLibrary.VB6TextBox
    Public WithEvents txEstMater As VBLibrary.VB6TextBox
    Public WithEvents txeDtUltDissidio As VBLibrary.VB6MaskEdBox
    Public WithEvents txeCGC As VBLibrary.VB6MaskEdBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Label30 As VBLibrary.VB6Label
    Public WithEvents Label29 As VBLibrary.VB6Label
    Public WithEvents Label21 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
