Partial Class f77CadNiveisAprovacao
    Inherits VBLibrary.VB6Form

#Region "Código gerado pelo Windows Form Designer"

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadNiveisAprovacao))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grGrid = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkDesativado = New VBLibrary.VB6CheckBox()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.CRMATRResp = New CRSelMat80.CRMATR()
        Me.cbNiveis = New VBLibrary.VB6ComboBox()
        Me.cbRotina = New VBLibrary.VB6ComboBox()
        Me.PL1 = New CRPLst80.PL()
        Me.SSTabNiveis = New VBLibrary.VB6SSTab()
        Me.SSTabNiveis_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txSN_000 = New VBLibrary.VB6TextBox()
        Me.optNivel1_002 = New VBLibrary.VB6OptionButton()
        Me.optNivel1_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel1_001 = New VBLibrary.VB6OptionButton()
        Me.CRMATR_000 = New CRSelMat80.CRMATR()
        Me.SSTabNiveis_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.optNivel2_001 = New VBLibrary.VB6OptionButton()
        Me.optNivel2_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel2_002 = New VBLibrary.VB6OptionButton()
        Me.txSN_001 = New VBLibrary.VB6TextBox()
        Me.CRMATR_001 = New CRSelMat80.CRMATR()
        Me.SSTabNiveis_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.txSN_002 = New VBLibrary.VB6TextBox()
        Me.optNivel3_002 = New VBLibrary.VB6OptionButton()
        Me.optNivel3_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel3_001 = New VBLibrary.VB6OptionButton()
        Me.CRMATR_002 = New CRSelMat80.CRMATR()
        Me.SSTabNiveis_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.txSN_003 = New VBLibrary.VB6TextBox()
        Me.optNivel4_002 = New VBLibrary.VB6OptionButton()
        Me.optNivel4_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel4_001 = New VBLibrary.VB6OptionButton()
        Me.CRMATR_003 = New CRSelMat80.CRMATR()
        Me.SSTabNiveis_TabPage4 = New System.Windows.Forms.TabPage()
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.txSN_004 = New VBLibrary.VB6TextBox()
        Me.optNivel5_002 = New VBLibrary.VB6OptionButton()
        Me.optNivel5_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel5_001 = New VBLibrary.VB6OptionButton()
        Me.CRMATR_004 = New CRSelMat80.CRMATR()
        Me.SSTabNiveis_TabPage5 = New System.Windows.Forms.TabPage()
        Me.Frame7 = New VBLibrary.VB6Frame()
        Me.txSN_005 = New VBLibrary.VB6TextBox()
        Me.optNivel6_002 = New VBLibrary.VB6OptionButton()
        Me.optNivel6_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel6_001 = New VBLibrary.VB6OptionButton()
        Me.CRMATR_005 = New CRSelMat80.CRMATR()
        Me.SSTabNiveis_TabPage6 = New System.Windows.Forms.TabPage()
        Me.Frame8 = New VBLibrary.VB6Frame()
        Me.txSN_006 = New VBLibrary.VB6TextBox()
        Me.optNivel7_002 = New VBLibrary.VB6OptionButton()
        Me.optNivel7_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel7_001 = New VBLibrary.VB6OptionButton()
        Me.CRMATR_006 = New CRSelMat80.CRMATR()
        Me.SSTabNiveis_TabPage7 = New System.Windows.Forms.TabPage()
        Me.Frame9 = New VBLibrary.VB6Frame()
        Me.txSN_007 = New VBLibrary.VB6TextBox()
        Me.optNivel8_002 = New VBLibrary.VB6OptionButton()
        Me.optNivel8_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel8_001 = New VBLibrary.VB6OptionButton()
        Me.CRMATR_007 = New CRSelMat80.CRMATR()
        Me.SSTabNiveis_TabPage8 = New System.Windows.Forms.TabPage()
        Me.Frame10 = New VBLibrary.VB6Frame()
        Me.txSN_008 = New VBLibrary.VB6TextBox()
        Me.optNivel9_002 = New VBLibrary.VB6OptionButton()
        Me.optNivel9_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel9_001 = New VBLibrary.VB6OptionButton()
        Me.CRMATR_008 = New CRSelMat80.CRMATR()
        Me.SSTabNiveis_TabPage9 = New System.Windows.Forms.TabPage()
        Me.Frame11 = New VBLibrary.VB6Frame()
        Me.txSN_009 = New VBLibrary.VB6TextBox()
        Me.optNivel10_002 = New VBLibrary.VB6OptionButton()
        Me.optNivel10_000 = New VBLibrary.VB6OptionButton()
        Me.optNivel10_001 = New VBLibrary.VB6OptionButton()
        Me.CRMATR_009 = New CRSelMat80.CRMATR()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.cmdAcompanhaFluxo = New VBLibrary.VB6CommandButton()
        Me.cmdHistFluxo = New VBLibrary.VB6CommandButton()
        Me.cmdInconsistencias = New VBLibrary.VB6CommandButton()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.CRMATRResp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTabNiveis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis.SuspendLayout()
        Me.SSTabNiveis_TabPage0.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRMATR_000, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis_TabPage1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.CRMATR_001, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis_TabPage2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.CRMATR_002, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis_TabPage3.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me.CRMATR_003, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis_TabPage4.SuspendLayout()
        Me.Frame6.SuspendLayout()
        CType(Me.CRMATR_004, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis_TabPage5.SuspendLayout()
        Me.Frame7.SuspendLayout()
        CType(Me.CRMATR_005, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis_TabPage6.SuspendLayout()
        Me.Frame8.SuspendLayout()
        CType(Me.CRMATR_006, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis_TabPage7.SuspendLayout()
        Me.Frame9.SuspendLayout()
        CType(Me.CRMATR_007, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis_TabPage8.SuspendLayout()
        Me.Frame10.SuspendLayout()
        CType(Me.CRMATR_008, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabNiveis_TabPage9.SuspendLayout()
        Me.Frame11.SuspendLayout()
        CType(Me.CRMATR_009, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label20)
        Me.Picture1.Controls.Add(Me.Label19)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(652, 49)
        Me.Picture1.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(12, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(199, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Cadastro de Níveis de Aprovação"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(20, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(337, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Permite cadastrar níveis de aprovação das rotinas do Portal Humanus"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 96)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(643, 397)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(1, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 0
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(635, 369)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = False
        Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
        Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
        Me.grGrid.BackColorSel = System.Drawing.Color.Empty
        Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grGrid.Cols = 3
        Me.grGrid.FixedCols = 0
        Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGrid.ForeColorSel = System.Drawing.Color.Red
        Me.grGrid.FormatString = Nothing
        Me.grGrid.GridColor = System.Drawing.Color.Empty
        Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLineWidth = CType(0, Short)
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(8, 8)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.Rows = 3
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(621, 361)
        Me.grGrid.TabIndex = 1
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.chkDesativado)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage1.Controls.Add(Me.cbNiveis)
        Me.SSTab1_TabPage1.Controls.Add(Me.cbRotina)
        Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
        Me.SSTab1_TabPage1.Controls.Add(Me.SSTabNiveis)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(635, 369)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "..."
        '
        'chkDesativado
        '
        Me.chkDesativado.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesativado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesativado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesativado.Location = New System.Drawing.Point(405, 12)
        Me.chkDesativado.Name = "chkDesativado"
        Me.chkDesativado.Size = New System.Drawing.Size(97, 17)
        Me.chkDesativado.TabIndex = 73
        Me.chkDesativado.Text = "Desativado"
        Me.chkDesativado.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.CRMATRResp)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 268)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(617, 97)
        Me.Frame2.TabIndex = 10
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Responsável"
        '
        'CRMATRResp
        '
        Me.CRMATRResp.AutoRedraw = True
        Me.CRMATRResp.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATRResp.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATRResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATRResp.Location = New System.Drawing.Point(8, 16)
        Me.CRMATRResp.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATRResp.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATRResp.Name = "CRMATRResp"
        Me.CRMATRResp.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATRResp.Size = New System.Drawing.Size(601, 76)
        Me.CRMATRResp.TabIndex = 11
        '
        'cbNiveis
        '
        Me.cbNiveis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNiveis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbNiveis.Location = New System.Drawing.Point(292, 9)
        Me.cbNiveis.Name = "cbNiveis"
        Me.cbNiveis.Size = New System.Drawing.Size(97, 21)
        Me.cbNiveis.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbNiveis.TabIndex = 9
        '
        'cbRotina
        '
        Me.cbRotina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRotina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRotina.Location = New System.Drawing.Point(50, 9)
        Me.cbRotina.Name = "cbRotina"
        Me.cbRotina.Size = New System.Drawing.Size(194, 21)
        Me.cbRotina.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbRotina.TabIndex = 7
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(608, -4)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 74
        '
        'SSTabNiveis
        '
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage0)
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage1)
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage2)
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage3)
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage4)
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage5)
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage6)
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage7)
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage8)
        Me.SSTabNiveis.Controls.Add(Me.SSTabNiveis_TabPage9)
        Me.SSTabNiveis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTabNiveis.Location = New System.Drawing.Point(8, 44)
        Me.SSTabNiveis.Multiline = True
        Me.SSTabNiveis.Name = "SSTabNiveis"
        Me.SSTabNiveis.SelectedIndex = 0
        Me.SSTabNiveis.ShowToolTips = True
        Me.SSTabNiveis.Size = New System.Drawing.Size(618, 209)
        Me.SSTabNiveis.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTabNiveis.Tab = CType(0, Short)
        Me.SSTabNiveis.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTabNiveis.TabIndex = 12
        Me.SSTabNiveis.TabMaxWidth = 0.0!
        '
        'SSTabNiveis_TabPage0
        '
        Me.SSTabNiveis_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage0.Controls.Add(Me.Frame1)
        Me.SSTabNiveis_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage0.Name = "SSTabNiveis_TabPage0"
        Me.SSTabNiveis_TabPage0.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage0.TabIndex = 0
        Me.SSTabNiveis_TabPage0.Text = "Nível 1"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txSN_000)
        Me.Frame1.Controls.Add(Me.optNivel1_002)
        Me.Frame1.Controls.Add(Me.optNivel1_000)
        Me.Frame1.Controls.Add(Me.optNivel1_001)
        Me.Frame1.Controls.Add(Me.CRMATR_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(601, 169)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Selecione um aprovador"
        '
        'txSN_000
        '
        Me.txSN_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_000.Location = New System.Drawing.Point(123, 40)
        Me.txSN_000.Name = "txSN_000"
        Me.txSN_000.Size = New System.Drawing.Size(33, 20)
        Me.txSN_000.TabIndex = 18
        '
        'optNivel1_002
        '
        Me.optNivel1_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel1_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel1_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel1_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel1_002.Name = "optNivel1_002"
        Me.optNivel1_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel1_002.TabIndex = 17
        Me.optNivel1_002.TabStop = True
        Me.optNivel1_002.Text = "Colab. Selecionado"
        Me.optNivel1_002.UseVisualStyleBackColor = False
        '
        'optNivel1_000
        '
        Me.optNivel1_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel1_000.Checked = True
        Me.optNivel1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel1_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel1_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel1_000.Name = "optNivel1_000"
        Me.optNivel1_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel1_000.TabIndex = 15
        Me.optNivel1_000.TabStop = True
        Me.optNivel1_000.Text = "Superv. Imediato"
        Me.optNivel1_000.UseVisualStyleBackColor = False
        '
        'optNivel1_001
        '
        Me.optNivel1_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel1_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel1_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel1_001.Name = "optNivel1_001"
        Me.optNivel1_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel1_001.TabIndex = 14
        Me.optNivel1_001.TabStop = True
        Me.optNivel1_001.Text = "Nível Superior"
        Me.optNivel1_001.UseVisualStyleBackColor = False
        '
        'CRMATR_000
        '
        Me.CRMATR_000.AutoRedraw = True
        Me.CRMATR_000.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_000.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_000.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_000.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_000.Name = "CRMATR_000"
        Me.CRMATR_000.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_000.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_000.TabIndex = 16
        '
        'SSTabNiveis_TabPage1
        '
        Me.SSTabNiveis_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage1.Controls.Add(Me.Frame3)
        Me.SSTabNiveis_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage1.Name = "SSTabNiveis_TabPage1"
        Me.SSTabNiveis_TabPage1.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage1.TabIndex = 1
        Me.SSTabNiveis_TabPage1.Text = "Nível 2"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.optNivel2_001)
        Me.Frame3.Controls.Add(Me.optNivel2_000)
        Me.Frame3.Controls.Add(Me.optNivel2_002)
        Me.Frame3.Controls.Add(Me.txSN_001)
        Me.Frame3.Controls.Add(Me.CRMATR_001)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(6, 6)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(601, 169)
        Me.Frame3.TabIndex = 19
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Selecione um aprovador"
        '
        'optNivel2_001
        '
        Me.optNivel2_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel2_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel2_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel2_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel2_001.Name = "optNivel2_001"
        Me.optNivel2_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel2_001.TabIndex = 23
        Me.optNivel2_001.TabStop = True
        Me.optNivel2_001.Text = "Nível Superior"
        Me.optNivel2_001.UseVisualStyleBackColor = False
        '
        'optNivel2_000
        '
        Me.optNivel2_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel2_000.Checked = True
        Me.optNivel2_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel2_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel2_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel2_000.Name = "optNivel2_000"
        Me.optNivel2_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel2_000.TabIndex = 22
        Me.optNivel2_000.TabStop = True
        Me.optNivel2_000.Text = "Superv. Imediato"
        Me.optNivel2_000.UseVisualStyleBackColor = False
        '
        'optNivel2_002
        '
        Me.optNivel2_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel2_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel2_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel2_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel2_002.Name = "optNivel2_002"
        Me.optNivel2_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel2_002.TabIndex = 21
        Me.optNivel2_002.TabStop = True
        Me.optNivel2_002.Text = "Colab. Selecionado"
        Me.optNivel2_002.UseVisualStyleBackColor = False
        '
        'txSN_001
        '
        Me.txSN_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_001.Location = New System.Drawing.Point(123, 40)
        Me.txSN_001.Name = "txSN_001"
        Me.txSN_001.Size = New System.Drawing.Size(33, 20)
        Me.txSN_001.TabIndex = 20
        '
        'CRMATR_001
        '
        Me.CRMATR_001.AutoRedraw = True
        Me.CRMATR_001.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_001.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_001.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_001.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_001.Name = "CRMATR_001"
        Me.CRMATR_001.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_001.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_001.TabIndex = 24
        '
        'SSTabNiveis_TabPage2
        '
        Me.SSTabNiveis_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage2.Controls.Add(Me.Frame4)
        Me.SSTabNiveis_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage2.Name = "SSTabNiveis_TabPage2"
        Me.SSTabNiveis_TabPage2.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage2.TabIndex = 2
        Me.SSTabNiveis_TabPage2.Text = "Nível 3"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txSN_002)
        Me.Frame4.Controls.Add(Me.optNivel3_002)
        Me.Frame4.Controls.Add(Me.optNivel3_000)
        Me.Frame4.Controls.Add(Me.optNivel3_001)
        Me.Frame4.Controls.Add(Me.CRMATR_002)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(6, 6)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(601, 169)
        Me.Frame4.TabIndex = 25
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Selecione um aprovador"
        '
        'txSN_002
        '
        Me.txSN_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_002.Location = New System.Drawing.Point(123, 40)
        Me.txSN_002.Name = "txSN_002"
        Me.txSN_002.Size = New System.Drawing.Size(33, 20)
        Me.txSN_002.TabIndex = 29
        '
        'optNivel3_002
        '
        Me.optNivel3_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel3_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel3_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel3_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel3_002.Name = "optNivel3_002"
        Me.optNivel3_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel3_002.TabIndex = 28
        Me.optNivel3_002.TabStop = True
        Me.optNivel3_002.Text = "Colab. Selecionado"
        Me.optNivel3_002.UseVisualStyleBackColor = False
        '
        'optNivel3_000
        '
        Me.optNivel3_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel3_000.Checked = True
        Me.optNivel3_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel3_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel3_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel3_000.Name = "optNivel3_000"
        Me.optNivel3_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel3_000.TabIndex = 27
        Me.optNivel3_000.TabStop = True
        Me.optNivel3_000.Text = "Superv. Imediato"
        Me.optNivel3_000.UseVisualStyleBackColor = False
        '
        'optNivel3_001
        '
        Me.optNivel3_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel3_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel3_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel3_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel3_001.Name = "optNivel3_001"
        Me.optNivel3_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel3_001.TabIndex = 26
        Me.optNivel3_001.TabStop = True
        Me.optNivel3_001.Text = "Nível Superior"
        Me.optNivel3_001.UseVisualStyleBackColor = False
        '
        'CRMATR_002
        '
        Me.CRMATR_002.AutoRedraw = True
        Me.CRMATR_002.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_002.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_002.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_002.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_002.Name = "CRMATR_002"
        Me.CRMATR_002.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_002.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_002.TabIndex = 30
        '
        'SSTabNiveis_TabPage3
        '
        Me.SSTabNiveis_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage3.Controls.Add(Me.Frame5)
        Me.SSTabNiveis_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage3.Name = "SSTabNiveis_TabPage3"
        Me.SSTabNiveis_TabPage3.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage3.TabIndex = 3
        Me.SSTabNiveis_TabPage3.Text = "Nível 4"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.txSN_003)
        Me.Frame5.Controls.Add(Me.optNivel4_002)
        Me.Frame5.Controls.Add(Me.optNivel4_000)
        Me.Frame5.Controls.Add(Me.optNivel4_001)
        Me.Frame5.Controls.Add(Me.CRMATR_003)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(6, 6)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(601, 169)
        Me.Frame5.TabIndex = 31
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Selecione um aprovador"
        '
        'txSN_003
        '
        Me.txSN_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_003.Location = New System.Drawing.Point(123, 40)
        Me.txSN_003.Name = "txSN_003"
        Me.txSN_003.Size = New System.Drawing.Size(33, 20)
        Me.txSN_003.TabIndex = 35
        '
        'optNivel4_002
        '
        Me.optNivel4_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel4_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel4_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel4_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel4_002.Name = "optNivel4_002"
        Me.optNivel4_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel4_002.TabIndex = 34
        Me.optNivel4_002.TabStop = True
        Me.optNivel4_002.Text = "Colab. Selecionado"
        Me.optNivel4_002.UseVisualStyleBackColor = False
        '
        'optNivel4_000
        '
        Me.optNivel4_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel4_000.Checked = True
        Me.optNivel4_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel4_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel4_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel4_000.Name = "optNivel4_000"
        Me.optNivel4_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel4_000.TabIndex = 33
        Me.optNivel4_000.TabStop = True
        Me.optNivel4_000.Text = "Superv. Imediato"
        Me.optNivel4_000.UseVisualStyleBackColor = False
        '
        'optNivel4_001
        '
        Me.optNivel4_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel4_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel4_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel4_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel4_001.Name = "optNivel4_001"
        Me.optNivel4_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel4_001.TabIndex = 32
        Me.optNivel4_001.TabStop = True
        Me.optNivel4_001.Text = "Nível Superior"
        Me.optNivel4_001.UseVisualStyleBackColor = False
        '
        'CRMATR_003
        '
        Me.CRMATR_003.AutoRedraw = True
        Me.CRMATR_003.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_003.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_003.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_003.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_003.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_003.Name = "CRMATR_003"
        Me.CRMATR_003.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_003.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_003.TabIndex = 36
        '
        'SSTabNiveis_TabPage4
        '
        Me.SSTabNiveis_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage4.Controls.Add(Me.Frame6)
        Me.SSTabNiveis_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage4.Name = "SSTabNiveis_TabPage4"
        Me.SSTabNiveis_TabPage4.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage4.TabIndex = 4
        Me.SSTabNiveis_TabPage4.Text = "Nível 5"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.txSN_004)
        Me.Frame6.Controls.Add(Me.optNivel5_002)
        Me.Frame6.Controls.Add(Me.optNivel5_000)
        Me.Frame6.Controls.Add(Me.optNivel5_001)
        Me.Frame6.Controls.Add(Me.CRMATR_004)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(6, 6)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(601, 169)
        Me.Frame6.TabIndex = 37
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Selecione um aprovador"
        '
        'txSN_004
        '
        Me.txSN_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_004.Location = New System.Drawing.Point(123, 40)
        Me.txSN_004.Name = "txSN_004"
        Me.txSN_004.Size = New System.Drawing.Size(33, 20)
        Me.txSN_004.TabIndex = 41
        '
        'optNivel5_002
        '
        Me.optNivel5_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel5_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel5_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel5_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel5_002.Name = "optNivel5_002"
        Me.optNivel5_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel5_002.TabIndex = 40
        Me.optNivel5_002.TabStop = True
        Me.optNivel5_002.Text = "Colab. Selecionado"
        Me.optNivel5_002.UseVisualStyleBackColor = False
        '
        'optNivel5_000
        '
        Me.optNivel5_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel5_000.Checked = True
        Me.optNivel5_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel5_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel5_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel5_000.Name = "optNivel5_000"
        Me.optNivel5_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel5_000.TabIndex = 39
        Me.optNivel5_000.TabStop = True
        Me.optNivel5_000.Text = "Superv. Imediato"
        Me.optNivel5_000.UseVisualStyleBackColor = False
        '
        'optNivel5_001
        '
        Me.optNivel5_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel5_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel5_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel5_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel5_001.Name = "optNivel5_001"
        Me.optNivel5_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel5_001.TabIndex = 38
        Me.optNivel5_001.TabStop = True
        Me.optNivel5_001.Text = "Nível Superior"
        Me.optNivel5_001.UseVisualStyleBackColor = False
        '
        'CRMATR_004
        '
        Me.CRMATR_004.AutoRedraw = True
        Me.CRMATR_004.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_004.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_004.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_004.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_004.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_004.Name = "CRMATR_004"
        Me.CRMATR_004.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_004.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_004.TabIndex = 42
        '
        'SSTabNiveis_TabPage5
        '
        Me.SSTabNiveis_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage5.Controls.Add(Me.Frame7)
        Me.SSTabNiveis_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage5.Name = "SSTabNiveis_TabPage5"
        Me.SSTabNiveis_TabPage5.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage5.TabIndex = 5
        Me.SSTabNiveis_TabPage5.Text = "Nível 6"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.txSN_005)
        Me.Frame7.Controls.Add(Me.optNivel6_002)
        Me.Frame7.Controls.Add(Me.optNivel6_000)
        Me.Frame7.Controls.Add(Me.optNivel6_001)
        Me.Frame7.Controls.Add(Me.CRMATR_005)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(6, 6)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(601, 169)
        Me.Frame7.TabIndex = 43
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Selecione um aprovador"
        '
        'txSN_005
        '
        Me.txSN_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_005.Location = New System.Drawing.Point(123, 40)
        Me.txSN_005.Name = "txSN_005"
        Me.txSN_005.Size = New System.Drawing.Size(33, 20)
        Me.txSN_005.TabIndex = 47
        '
        'optNivel6_002
        '
        Me.optNivel6_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel6_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel6_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel6_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel6_002.Name = "optNivel6_002"
        Me.optNivel6_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel6_002.TabIndex = 46
        Me.optNivel6_002.TabStop = True
        Me.optNivel6_002.Text = "Colab. Selecionado"
        Me.optNivel6_002.UseVisualStyleBackColor = False
        '
        'optNivel6_000
        '
        Me.optNivel6_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel6_000.Checked = True
        Me.optNivel6_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel6_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel6_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel6_000.Name = "optNivel6_000"
        Me.optNivel6_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel6_000.TabIndex = 45
        Me.optNivel6_000.TabStop = True
        Me.optNivel6_000.Text = "Superv. Imediato"
        Me.optNivel6_000.UseVisualStyleBackColor = False
        '
        'optNivel6_001
        '
        Me.optNivel6_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel6_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel6_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel6_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel6_001.Name = "optNivel6_001"
        Me.optNivel6_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel6_001.TabIndex = 44
        Me.optNivel6_001.TabStop = True
        Me.optNivel6_001.Text = "Nível Superior"
        Me.optNivel6_001.UseVisualStyleBackColor = False
        '
        'CRMATR_005
        '
        Me.CRMATR_005.AutoRedraw = True
        Me.CRMATR_005.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_005.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_005.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_005.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_005.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_005.Name = "CRMATR_005"
        Me.CRMATR_005.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_005.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_005.TabIndex = 48
        '
        'SSTabNiveis_TabPage6
        '
        Me.SSTabNiveis_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage6.Controls.Add(Me.Frame8)
        Me.SSTabNiveis_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage6.Name = "SSTabNiveis_TabPage6"
        Me.SSTabNiveis_TabPage6.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage6.TabIndex = 6
        Me.SSTabNiveis_TabPage6.Text = "Nível 7"
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.txSN_006)
        Me.Frame8.Controls.Add(Me.optNivel7_002)
        Me.Frame8.Controls.Add(Me.optNivel7_000)
        Me.Frame8.Controls.Add(Me.optNivel7_001)
        Me.Frame8.Controls.Add(Me.CRMATR_006)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(6, 6)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(601, 169)
        Me.Frame8.TabIndex = 49
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Selecione um aprovador"
        '
        'txSN_006
        '
        Me.txSN_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_006.Location = New System.Drawing.Point(123, 40)
        Me.txSN_006.Name = "txSN_006"
        Me.txSN_006.Size = New System.Drawing.Size(33, 20)
        Me.txSN_006.TabIndex = 53
        '
        'optNivel7_002
        '
        Me.optNivel7_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel7_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel7_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel7_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel7_002.Name = "optNivel7_002"
        Me.optNivel7_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel7_002.TabIndex = 52
        Me.optNivel7_002.TabStop = True
        Me.optNivel7_002.Text = "Colab. Selecionado"
        Me.optNivel7_002.UseVisualStyleBackColor = False
        '
        'optNivel7_000
        '
        Me.optNivel7_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel7_000.Checked = True
        Me.optNivel7_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel7_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel7_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel7_000.Name = "optNivel7_000"
        Me.optNivel7_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel7_000.TabIndex = 51
        Me.optNivel7_000.TabStop = True
        Me.optNivel7_000.Text = "Superv. Imediato"
        Me.optNivel7_000.UseVisualStyleBackColor = False
        '
        'optNivel7_001
        '
        Me.optNivel7_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel7_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel7_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel7_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel7_001.Name = "optNivel7_001"
        Me.optNivel7_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel7_001.TabIndex = 50
        Me.optNivel7_001.TabStop = True
        Me.optNivel7_001.Text = "Nível Superior"
        Me.optNivel7_001.UseVisualStyleBackColor = False
        '
        'CRMATR_006
        '
        Me.CRMATR_006.AutoRedraw = True
        Me.CRMATR_006.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_006.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_006.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_006.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_006.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_006.Name = "CRMATR_006"
        Me.CRMATR_006.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_006.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_006.TabIndex = 54
        '
        'SSTabNiveis_TabPage7
        '
        Me.SSTabNiveis_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage7.Controls.Add(Me.Frame9)
        Me.SSTabNiveis_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage7.Name = "SSTabNiveis_TabPage7"
        Me.SSTabNiveis_TabPage7.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage7.TabIndex = 7
        Me.SSTabNiveis_TabPage7.Text = "Nível 8"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.txSN_007)
        Me.Frame9.Controls.Add(Me.optNivel8_002)
        Me.Frame9.Controls.Add(Me.optNivel8_000)
        Me.Frame9.Controls.Add(Me.optNivel8_001)
        Me.Frame9.Controls.Add(Me.CRMATR_007)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(6, 6)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(601, 169)
        Me.Frame9.TabIndex = 55
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Selecione um aprovador"
        '
        'txSN_007
        '
        Me.txSN_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_007.Location = New System.Drawing.Point(123, 40)
        Me.txSN_007.Name = "txSN_007"
        Me.txSN_007.Size = New System.Drawing.Size(33, 20)
        Me.txSN_007.TabIndex = 59
        '
        'optNivel8_002
        '
        Me.optNivel8_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel8_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel8_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel8_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel8_002.Name = "optNivel8_002"
        Me.optNivel8_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel8_002.TabIndex = 58
        Me.optNivel8_002.TabStop = True
        Me.optNivel8_002.Text = "Colab. Selecionado"
        Me.optNivel8_002.UseVisualStyleBackColor = False
        '
        'optNivel8_000
        '
        Me.optNivel8_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel8_000.Checked = True
        Me.optNivel8_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel8_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel8_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel8_000.Name = "optNivel8_000"
        Me.optNivel8_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel8_000.TabIndex = 57
        Me.optNivel8_000.TabStop = True
        Me.optNivel8_000.Text = "Superv. Imediato"
        Me.optNivel8_000.UseVisualStyleBackColor = False
        '
        'optNivel8_001
        '
        Me.optNivel8_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel8_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel8_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel8_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel8_001.Name = "optNivel8_001"
        Me.optNivel8_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel8_001.TabIndex = 56
        Me.optNivel8_001.TabStop = True
        Me.optNivel8_001.Text = "Nível Superior"
        Me.optNivel8_001.UseVisualStyleBackColor = False
        '
        'CRMATR_007
        '
        Me.CRMATR_007.AutoRedraw = True
        Me.CRMATR_007.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_007.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_007.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_007.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_007.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_007.Name = "CRMATR_007"
        Me.CRMATR_007.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_007.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_007.TabIndex = 60
        '
        'SSTabNiveis_TabPage8
        '
        Me.SSTabNiveis_TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage8.Controls.Add(Me.Frame10)
        Me.SSTabNiveis_TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage8.Name = "SSTabNiveis_TabPage8"
        Me.SSTabNiveis_TabPage8.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage8.TabIndex = 8
        Me.SSTabNiveis_TabPage8.Text = "Nível 9"
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.txSN_008)
        Me.Frame10.Controls.Add(Me.optNivel9_002)
        Me.Frame10.Controls.Add(Me.optNivel9_000)
        Me.Frame10.Controls.Add(Me.optNivel9_001)
        Me.Frame10.Controls.Add(Me.CRMATR_008)
        Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(6, 6)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(601, 169)
        Me.Frame10.TabIndex = 61
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "Selecione um aprovador"
        '
        'txSN_008
        '
        Me.txSN_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_008.Location = New System.Drawing.Point(123, 40)
        Me.txSN_008.Name = "txSN_008"
        Me.txSN_008.Size = New System.Drawing.Size(33, 20)
        Me.txSN_008.TabIndex = 65
        '
        'optNivel9_002
        '
        Me.optNivel9_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel9_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel9_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel9_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel9_002.Name = "optNivel9_002"
        Me.optNivel9_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel9_002.TabIndex = 64
        Me.optNivel9_002.TabStop = True
        Me.optNivel9_002.Text = "Colab. Selecionado"
        Me.optNivel9_002.UseVisualStyleBackColor = False
        '
        'optNivel9_000
        '
        Me.optNivel9_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel9_000.Checked = True
        Me.optNivel9_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel9_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel9_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel9_000.Name = "optNivel9_000"
        Me.optNivel9_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel9_000.TabIndex = 63
        Me.optNivel9_000.TabStop = True
        Me.optNivel9_000.Text = "Superv. Imediato"
        Me.optNivel9_000.UseVisualStyleBackColor = False
        '
        'optNivel9_001
        '
        Me.optNivel9_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel9_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel9_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel9_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel9_001.Name = "optNivel9_001"
        Me.optNivel9_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel9_001.TabIndex = 62
        Me.optNivel9_001.TabStop = True
        Me.optNivel9_001.Text = "Nível Superior"
        Me.optNivel9_001.UseVisualStyleBackColor = False
        '
        'CRMATR_008
        '
        Me.CRMATR_008.AutoRedraw = True
        Me.CRMATR_008.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_008.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_008.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_008.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_008.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_008.Name = "CRMATR_008"
        Me.CRMATR_008.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_008.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_008.TabIndex = 66
        '
        'SSTabNiveis_TabPage9
        '
        Me.SSTabNiveis_TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabNiveis_TabPage9.Controls.Add(Me.Frame11)
        Me.SSTabNiveis_TabPage9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabNiveis_TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.SSTabNiveis_TabPage9.Name = "SSTabNiveis_TabPage9"
        Me.SSTabNiveis_TabPage9.Size = New System.Drawing.Size(610, 181)
        Me.SSTabNiveis_TabPage9.TabIndex = 9
        Me.SSTabNiveis_TabPage9.Text = "Nível 10"
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.txSN_009)
        Me.Frame11.Controls.Add(Me.optNivel10_002)
        Me.Frame11.Controls.Add(Me.optNivel10_000)
        Me.Frame11.Controls.Add(Me.optNivel10_001)
        Me.Frame11.Controls.Add(Me.CRMATR_009)
        Me.Frame11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(6, 6)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(601, 169)
        Me.Frame11.TabIndex = 67
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Selecione um aprovador"
        '
        'txSN_009
        '
        Me.txSN_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSN_009.Location = New System.Drawing.Point(123, 40)
        Me.txSN_009.Name = "txSN_009"
        Me.txSN_009.Size = New System.Drawing.Size(33, 20)
        Me.txSN_009.TabIndex = 71
        '
        'optNivel10_002
        '
        Me.optNivel10_002.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel10_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel10_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel10_002.Location = New System.Drawing.Point(24, 63)
        Me.optNivel10_002.Name = "optNivel10_002"
        Me.optNivel10_002.Size = New System.Drawing.Size(131, 18)
        Me.optNivel10_002.TabIndex = 70
        Me.optNivel10_002.TabStop = True
        Me.optNivel10_002.Text = "Colab. Selecionado"
        Me.optNivel10_002.UseVisualStyleBackColor = False
        '
        'optNivel10_000
        '
        Me.optNivel10_000.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel10_000.Checked = True
        Me.optNivel10_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel10_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel10_000.Location = New System.Drawing.Point(24, 16)
        Me.optNivel10_000.Name = "optNivel10_000"
        Me.optNivel10_000.Size = New System.Drawing.Size(110, 19)
        Me.optNivel10_000.TabIndex = 69
        Me.optNivel10_000.TabStop = True
        Me.optNivel10_000.Text = "Superv. Imediato"
        Me.optNivel10_000.UseVisualStyleBackColor = False
        '
        'optNivel10_001
        '
        Me.optNivel10_001.BackColor = System.Drawing.SystemColors.Control
        Me.optNivel10_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNivel10_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNivel10_001.Location = New System.Drawing.Point(24, 40)
        Me.optNivel10_001.Name = "optNivel10_001"
        Me.optNivel10_001.Size = New System.Drawing.Size(96, 18)
        Me.optNivel10_001.TabIndex = 68
        Me.optNivel10_001.TabStop = True
        Me.optNivel10_001.Text = "Nível Superior"
        Me.optNivel10_001.UseVisualStyleBackColor = False
        '
        'CRMATR_009
        '
        Me.CRMATR_009.AutoRedraw = True
        Me.CRMATR_009.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR_009.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR_009.Location = New System.Drawing.Point(24, 84)
        Me.CRMATR_009.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR_009.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR_009.Name = "CRMATR_009"
        Me.CRMATR_009.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR_009.Size = New System.Drawing.Size(574, 76)
        Me.CRMATR_009.TabIndex = 72
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(250, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Níveis"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Rotina"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(652, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'cmdAcompanhaFluxo
        '
        Me.cmdAcompanhaFluxo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAcompanhaFluxo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAcompanhaFluxo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAcompanhaFluxo.Location = New System.Drawing.Point(352, 504)
        Me.cmdAcompanhaFluxo.Name = "cmdAcompanhaFluxo"
        Me.cmdAcompanhaFluxo.Size = New System.Drawing.Size(157, 25)
        Me.cmdAcompanhaFluxo.TabIndex = 77
        Me.cmdAcompanhaFluxo.Text = "&Acompanhamento do Fluxo"
        Me.cmdAcompanhaFluxo.UseVisualStyleBackColor = False
        '
        'cmdHistFluxo
        '
        Me.cmdHistFluxo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHistFluxo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistFluxo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHistFluxo.Location = New System.Drawing.Point(520, 504)
        Me.cmdHistFluxo.Name = "cmdHistFluxo"
        Me.cmdHistFluxo.Size = New System.Drawing.Size(125, 25)
        Me.cmdHistFluxo.TabIndex = 76
        Me.cmdHistFluxo.Text = "&Histórico do Fluxo"
        Me.cmdHistFluxo.UseVisualStyleBackColor = False
        '
        'cmdInconsistencias
        '
        Me.cmdInconsistencias.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInconsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInconsistencias.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInconsistencias.Location = New System.Drawing.Point(9, 504)
        Me.cmdInconsistencias.Name = "cmdInconsistencias"
        Me.cmdInconsistencias.Size = New System.Drawing.Size(115, 25)
        Me.cmdInconsistencias.TabIndex = 77
        Me.cmdInconsistencias.Text = "&Inconsistências"
        Me.cmdInconsistencias.UseVisualStyleBackColor = False
        '
        'f77CadNiveisAprovacao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(652, 536)
        Me.Controls.Add(Me.cmdInconsistencias)
        Me.Controls.Add(Me.cmdAcompanhaFluxo)
        Me.Controls.Add(Me.cmdHistFluxo)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 10102000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(26, 84)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77CadNiveisAprovacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1102000"
        Me.Text = "Cadastros - Níveis de Aprovação"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.CRMATRResp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTabNiveis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis.ResumeLayout(False)
        Me.SSTabNiveis_TabPage0.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.CRMATR_000, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis_TabPage1.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.CRMATR_001, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis_TabPage2.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.CRMATR_002, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis_TabPage3.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.CRMATR_003, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis_TabPage4.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.CRMATR_004, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis_TabPage5.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        CType(Me.CRMATR_005, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis_TabPage6.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        CType(Me.CRMATR_006, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis_TabPage7.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        CType(Me.CRMATR_007, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis_TabPage8.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        CType(Me.CRMATR_008, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabNiveis_TabPage9.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        CType(Me.CRMATR_009, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


#End Region

End Class
