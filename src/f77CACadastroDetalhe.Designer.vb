Partial Class f77CACadastroDetalhe
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CACadastroDetalhe))
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.stBar = New VBLibrary.VB6StatusBar()
		Me.stBar_Control = New System.Windows.Forms.StatusStrip()
		Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.grCot = New VBLibrary.VB6MSFlexGrid()
		Me.frEdicao = New VBLibrary.VB6Frame()
		Me.frTpContrESocial = New VBLibrary.VB6Frame()
		Me.Label9 = New VBLibrary.VB6Label()
		Me.cmdPlstPr_003 = New VBLibrary.VB6CommandButton()
		Me.txCodCAGED = New VBLibrary.VB6TextBox()
		Me.cmdPlstPr_002 = New VBLibrary.VB6CommandButton()
		Me.txCodRsRAIS = New VBLibrary.VB6TextBox()
		Me.cmdPlstPr_001 = New VBLibrary.VB6CommandButton()
		Me.txCodFGTS = New VBLibrary.VB6TextBox()
		Me.txCodRAIS = New VBLibrary.VB6TextBox()
		Me.txDenom = New VBLibrary.VB6TextBox()
		Me.txCodCaract = New VBLibrary.VB6TextBox()
		Me.txCodNivel = New VBLibrary.VB6TextBox()
		Me.cmdPlstPr_000 = New VBLibrary.VB6CommandButton()
		Me.PL1_Placeholder = New VBLibrary.VB6Placeholder()
		Me.frAltSalarial = New VBLibrary.VB6Frame()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.frTpLocAcid = New VBLibrary.VB6Frame()
		Me.Label8 = New VBLibrary.VB6Label()
		Me.frCargosCipa = New VBLibrary.VB6Frame()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.frIdentEquip = New VBLibrary.VB6Frame()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.lblCodCAGED = New VBLibrary.VB6Label()
		Me.lblCAGED = New VBLibrary.VB6Label()
		Me.lblCodRsRAIS = New VBLibrary.VB6Label()
		Me.lblRsRAIS = New VBLibrary.VB6Label()
		Me.lblCodFGTS = New VBLibrary.VB6Label()
		Me.lblFGTS = New VBLibrary.VB6Label()
		Me.Label6 = New VBLibrary.VB6Label()
		Me.Label7 = New VBLibrary.VB6Label()
		Me.lblNivel = New VBLibrary.VB6Label()
		Me.lbCodRais = New VBLibrary.VB6Label()
		Me.lblCodNvl = New VBLibrary.VB6Label()
		Me.PL1 = New CRPLst80.PL()
		Me.txDescricao = New VBLibrary.VB6TextBox()
		Me.lblDescricao = New VBLibrary.VB6Label()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.stBar_Control.SuspendLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frEdicao.SuspendLayout()
		Me.frTpContrESocial.SuspendLayout()
		Me.frAltSalarial.SuspendLayout()
		Me.frTpLocAcid.SuspendLayout()
		Me.frCargosCipa.SuspendLayout()
		Me.frIdentEquip.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(715, 39)
		Me.CRTBAR1.TabIndex = 3
		'
		'stBar
		'
		Me.stBar.Location = New System.Drawing.Point(0, 88)
		Me.stBar.Name = "stBar"
		Me.stBar.Size = New System.Drawing.Size(2, 2)
		Me.stBar.StatusStrip = Me.stBar_Control
		'
		'stBar_Control
		'
		Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
		Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.None
		Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Control.ImageScalingSize = New System.Drawing.Size(24, 24)
		Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2})
		Me.stBar_Control.Location = New System.Drawing.Point(0, 88)
		Me.stBar_Control.Name = "stBar_Control"
		Me.stBar_Control.ShowItemToolTips = True
		Me.stBar_Control.Size = New System.Drawing.Size(213, 22)
		Me.stBar_Control.TabIndex = 2
		'
		'stBar_Panel1
		'
		Me.stBar_Panel1.AutoSize = False
		Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel1.DoubleClickEnabled = True
		Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.Name = "stBar_Panel1"
		Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.ToolTipText = "Código do Assunto (Header)"
		'
		'stBar_Panel2
		'
		Me.stBar_Panel2.AutoSize = False
		Me.stBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel2.DoubleClickEnabled = True
		Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.Name = "stBar_Panel2"
		Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel2.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.ToolTipText = "Denominação do Assunto"
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label1)
		Me.Picture1.Controls.Add(Me.Label2)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(715, 49)
		Me.Picture1.TabIndex = 1
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 4)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(227, 13)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Cadastro de Características - Detalhes"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(32, 24)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(301, 13)
		Me.Label2.TabIndex = 14
		Me.Label2.Text = "Códigos e respectiva descrição de uma Característica Auxiliar."
		'
		'grCot
		'
		Me.grCot.AllowBigSelection = False
		Me.grCot.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grCot.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grCot.BackColor = System.Drawing.Color.White
		Me.grCot.BackColorBkg = System.Drawing.Color.Empty
		Me.grCot.BackColorFixed = System.Drawing.Color.Empty
		Me.grCot.BackColorSel = System.Drawing.Color.Empty
		Me.grCot.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grCot.FixedCols = 0
		Me.grCot.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
		Me.grCot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grCot.ForeColorFixed = System.Drawing.Color.Empty
		Me.grCot.ForeColorSel = System.Drawing.Color.Red
		Me.grCot.FormatString = Nothing
		Me.grCot.GridColor = System.Drawing.Color.Empty
		Me.grCot.GridColorFixed = System.Drawing.Color.Empty
		Me.grCot.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grCot.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grCot.GridLineWidth = CType(0, Short)
		Me.grCot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
		Me.grCot.Location = New System.Drawing.Point(8, 116)
		Me.grCot.Name = "grCot"
		Me.grCot.Redraw = False
		Me.grCot.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grCot.Size = New System.Drawing.Size(701, 329)
		Me.grCot.TabIndex = 0
		'
		'frEdicao
		'
		Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
		Me.frEdicao.Controls.Add(Me.txDescricao)
		Me.frEdicao.Controls.Add(Me.lblDescricao)
		Me.frEdicao.Controls.Add(Me.frTpContrESocial)
		Me.frEdicao.Controls.Add(Me.cmdPlstPr_003)
		Me.frEdicao.Controls.Add(Me.txCodCAGED)
		Me.frEdicao.Controls.Add(Me.cmdPlstPr_002)
		Me.frEdicao.Controls.Add(Me.txCodRsRAIS)
		Me.frEdicao.Controls.Add(Me.cmdPlstPr_001)
		Me.frEdicao.Controls.Add(Me.txCodFGTS)
		Me.frEdicao.Controls.Add(Me.txCodRAIS)
		Me.frEdicao.Controls.Add(Me.txDenom)
		Me.frEdicao.Controls.Add(Me.txCodCaract)
		Me.frEdicao.Controls.Add(Me.txCodNivel)
		Me.frEdicao.Controls.Add(Me.cmdPlstPr_000)
		Me.frEdicao.Controls.Add(Me.PL1_Placeholder)
		Me.frEdicao.Controls.Add(Me.frAltSalarial)
		Me.frEdicao.Controls.Add(Me.frTpLocAcid)
		Me.frEdicao.Controls.Add(Me.frCargosCipa)
		Me.frEdicao.Controls.Add(Me.frIdentEquip)
		Me.frEdicao.Controls.Add(Me.lblCodCAGED)
		Me.frEdicao.Controls.Add(Me.lblCAGED)
		Me.frEdicao.Controls.Add(Me.lblCodRsRAIS)
		Me.frEdicao.Controls.Add(Me.lblRsRAIS)
		Me.frEdicao.Controls.Add(Me.lblCodFGTS)
		Me.frEdicao.Controls.Add(Me.lblFGTS)
		Me.frEdicao.Controls.Add(Me.Label6)
		Me.frEdicao.Controls.Add(Me.Label7)
		Me.frEdicao.Controls.Add(Me.lblNivel)
		Me.frEdicao.Controls.Add(Me.lbCodRais)
		Me.frEdicao.Controls.Add(Me.lblCodNvl)
		Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frEdicao.Location = New System.Drawing.Point(20, 120)
		Me.frEdicao.Name = "frEdicao"
		Me.frEdicao.Size = New System.Drawing.Size(677, 153)
		Me.frEdicao.TabIndex = 6
		Me.frEdicao.TabStop = False
		Me.frEdicao.Text = "<>"
		Me.frEdicao.Visible = False
		'
		'frTpContrESocial
		'
		Me.frTpContrESocial.BackColor = System.Drawing.SystemColors.Control
		Me.frTpContrESocial.Controls.Add(Me.Label9)
		Me.frTpContrESocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frTpContrESocial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frTpContrESocial.Location = New System.Drawing.Point(411, 80)
		Me.frTpContrESocial.Name = "frTpContrESocial"
		Me.frTpContrESocial.Size = New System.Drawing.Size(245, 61)
		Me.frTpContrESocial.TabIndex = 38
		Me.frTpContrESocial.TabStop = False
		Me.frTpContrESocial.Text = "eSocial - Tipo de Contrato de Trabalho"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.Blue
		Me.Label9.Location = New System.Drawing.Point(4, 16)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(233, 37)
		Me.Label9.TabIndex = 38
		Me.Label9.Text = "(1-Prazo Indeterminado 2-Prazo Determinado em dias 3-Prazo Determinado vinculado " &
	"à ocorrência de um fato)"
		'
		'cmdPlstPr_003
		'
		Me.cmdPlstPr_003.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlstPr_003.DisabledPicture = CType(resources.GetObject("cmdPlstPr_003.DisabledPicture"), System.Drawing.Image)
		Me.cmdPlstPr_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlstPr_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlstPr_003.Location = New System.Drawing.Point(172, 119)
		Me.cmdPlstPr_003.Name = "cmdPlstPr_003"
		Me.cmdPlstPr_003.Picture = CType(resources.GetObject("cmdPlstPr_003.Picture"), System.Drawing.Image)
		Me.cmdPlstPr_003.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlstPr_003.TabIndex = 26
		Me.cmdPlstPr_003.Text = "..."
		Me.cmdPlstPr_003.UseVisualStyleBackColor = False
		'
		'txCodCAGED
		'
		Me.txCodCAGED.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodCAGED.Location = New System.Drawing.Point(112, 120)
		Me.txCodCAGED.MaxLength = 2
		Me.txCodCAGED.Name = "txCodCAGED"
		Me.txCodCAGED.Size = New System.Drawing.Size(57, 20)
		Me.txCodCAGED.TabIndex = 25
		'
		'cmdPlstPr_002
		'
		Me.cmdPlstPr_002.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlstPr_002.DisabledPicture = CType(resources.GetObject("cmdPlstPr_002.DisabledPicture"), System.Drawing.Image)
		Me.cmdPlstPr_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlstPr_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlstPr_002.Location = New System.Drawing.Point(172, 95)
		Me.cmdPlstPr_002.Name = "cmdPlstPr_002"
		Me.cmdPlstPr_002.Picture = CType(resources.GetObject("cmdPlstPr_002.Picture"), System.Drawing.Image)
		Me.cmdPlstPr_002.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlstPr_002.TabIndex = 22
		Me.cmdPlstPr_002.Text = "..."
		Me.cmdPlstPr_002.UseVisualStyleBackColor = False
		'
		'txCodRsRAIS
		'
		Me.txCodRsRAIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodRsRAIS.Location = New System.Drawing.Point(112, 96)
		Me.txCodRsRAIS.MaxLength = 2
		Me.txCodRsRAIS.Name = "txCodRsRAIS"
		Me.txCodRsRAIS.Size = New System.Drawing.Size(57, 20)
		Me.txCodRsRAIS.TabIndex = 21
		'
		'cmdPlstPr_001
		'
		Me.cmdPlstPr_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlstPr_001.DisabledPicture = CType(resources.GetObject("cmdPlstPr_001.DisabledPicture"), System.Drawing.Image)
		Me.cmdPlstPr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlstPr_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlstPr_001.Location = New System.Drawing.Point(172, 71)
		Me.cmdPlstPr_001.Name = "cmdPlstPr_001"
		Me.cmdPlstPr_001.Picture = CType(resources.GetObject("cmdPlstPr_001.Picture"), System.Drawing.Image)
		Me.cmdPlstPr_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlstPr_001.TabIndex = 18
		Me.cmdPlstPr_001.Text = "..."
		Me.cmdPlstPr_001.UseVisualStyleBackColor = False
		'
		'txCodFGTS
		'
		Me.txCodFGTS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodFGTS.Location = New System.Drawing.Point(112, 72)
		Me.txCodFGTS.MaxLength = 2
		Me.txCodFGTS.Name = "txCodFGTS"
		Me.txCodFGTS.Size = New System.Drawing.Size(57, 20)
		Me.txCodFGTS.TabIndex = 17
		'
		'txCodRAIS
		'
		Me.txCodRAIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodRAIS.Location = New System.Drawing.Point(112, 72)
		Me.txCodRAIS.MaxLength = 2
		Me.txCodRAIS.Name = "txCodRAIS"
		Me.txCodRAIS.Size = New System.Drawing.Size(57, 20)
		Me.txCodRAIS.TabIndex = 15
		'
		'txDenom
		'
		Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenom.Location = New System.Drawing.Point(224, 16)
		Me.txDenom.MaxLength = 30
		Me.txDenom.Multiline = True
		Me.txDenom.Name = "txDenom"
		Me.txDenom.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txDenom.Size = New System.Drawing.Size(441, 55)
		Me.txDenom.TabIndex = 9
		'
		'txCodCaract
		'
		Me.txCodCaract.Enabled = False
		Me.txCodCaract.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodCaract.Location = New System.Drawing.Point(52, 16)
		Me.txCodCaract.MaxLength = 10
		Me.txCodCaract.Name = "txCodCaract"
		Me.txCodCaract.Size = New System.Drawing.Size(89, 20)
		Me.txCodCaract.TabIndex = 8
		'
		'txCodNivel
		'
		Me.txCodNivel.Enabled = False
		Me.txCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodNivel.Location = New System.Drawing.Point(112, 72)
		Me.txCodNivel.Name = "txCodNivel"
		Me.txCodNivel.Size = New System.Drawing.Size(57, 20)
		Me.txCodNivel.TabIndex = 7
		'
		'cmdPlstPr_000
		'
		Me.cmdPlstPr_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlstPr_000.DisabledPicture = CType(resources.GetObject("cmdPlstPr_000.DisabledPicture"), System.Drawing.Image)
		Me.cmdPlstPr_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlstPr_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlstPr_000.Location = New System.Drawing.Point(172, 72)
		Me.cmdPlstPr_000.Name = "cmdPlstPr_000"
		Me.cmdPlstPr_000.Picture = CType(resources.GetObject("cmdPlstPr_000.Picture"), System.Drawing.Image)
		Me.cmdPlstPr_000.Size = New System.Drawing.Size(19, 19)
		Me.cmdPlstPr_000.TabIndex = 6
		Me.cmdPlstPr_000.Text = "..."
		Me.cmdPlstPr_000.UseVisualStyleBackColor = False
		'
		'PL1_Placeholder
		'
		Me.PL1_Placeholder.BackColor = System.Drawing.Color.Red
		Me.PL1_Placeholder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1_Placeholder.Location = New System.Drawing.Point(636, 80)
		Me.PL1_Placeholder.Name = "PL1_Placeholder"
		Me.PL1_Placeholder.Size = New System.Drawing.Size(0, 0)
		Me.PL1_Placeholder.TabIndex = 27
		'
		'frAltSalarial
		'
		Me.frAltSalarial.BackColor = System.Drawing.SystemColors.Control
		Me.frAltSalarial.Controls.Add(Me.Label5)
		Me.frAltSalarial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frAltSalarial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAltSalarial.Location = New System.Drawing.Point(411, 80)
		Me.frAltSalarial.Name = "frAltSalarial"
		Me.frAltSalarial.Size = New System.Drawing.Size(259, 66)
		Me.frAltSalarial.TabIndex = 33
		Me.frAltSalarial.TabStop = False
		Me.frAltSalarial.Text = "eSocial - Motivo Alteração Cargo"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Blue
		Me.Label5.Location = New System.Drawing.Point(12, 16)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(241, 42)
		Me.Label5.TabIndex = 35
		Me.Label5.Text = "(1-Promoção 2-Readaptação 3-Aproveitamento 4-Enquadramento 5-Exoneração e nomeaçã" &
	"o no mesmo ato 8-Outros 9-Não Alterado)"
		'
		'frTpLocAcid
		'
		Me.frTpLocAcid.BackColor = System.Drawing.SystemColors.Control
		Me.frTpLocAcid.Controls.Add(Me.Label8)
		Me.frTpLocAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frTpLocAcid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frTpLocAcid.Location = New System.Drawing.Point(412, 84)
		Me.frTpLocAcid.Name = "frTpLocAcid"
		Me.frTpLocAcid.Size = New System.Drawing.Size(257, 61)
		Me.frTpLocAcid.TabIndex = 35
		Me.frTpLocAcid.TabStop = False
		Me.frTpLocAcid.Text = "Tipos de Local Acidente (eSocial)"
		Me.frTpLocAcid.Visible = False
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Blue
		Me.Label8.Location = New System.Drawing.Point(8, 16)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(229, 37)
		Me.Label8.TabIndex = 36
		Me.Label8.Text = "(1-Estab.Empregador Brasil 2-Estab.Empregador Exterior 3-Estab.Terceiros 4-Via P" &
	"ública 5-Área Rural 6-Embarcação 9-Outros)"
		'
		'frCargosCipa
		'
		Me.frCargosCipa.BackColor = System.Drawing.SystemColors.Control
		Me.frCargosCipa.Controls.Add(Me.Label3)
		Me.frCargosCipa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frCargosCipa.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frCargosCipa.Location = New System.Drawing.Point(412, 88)
		Me.frCargosCipa.Name = "frCargosCipa"
		Me.frCargosCipa.Size = New System.Drawing.Size(257, 53)
		Me.frCargosCipa.TabIndex = 29
		Me.frCargosCipa.TabStop = False
		Me.frCargosCipa.Text = "Identificação Cargos CIPA"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Blue
		Me.Label3.Location = New System.Drawing.Point(12, 20)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(221, 29)
		Me.Label3.TabIndex = 30
		Me.Label3.Text = "(1-Presidente  2- Vice-Presidente  3-Secretário  4-Vice-Secretário  5-Membro)"
		'
		'frIdentEquip
		'
		Me.frIdentEquip.BackColor = System.Drawing.SystemColors.Control
		Me.frIdentEquip.Controls.Add(Me.Label4)
		Me.frIdentEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frIdentEquip.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frIdentEquip.Location = New System.Drawing.Point(456, 96)
		Me.frIdentEquip.Name = "frIdentEquip"
		Me.frIdentEquip.Size = New System.Drawing.Size(193, 41)
		Me.frIdentEquip.TabIndex = 31
		Me.frIdentEquip.TabStop = False
		Me.frIdentEquip.Text = "Cód. Identificação Equipamentos"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Blue
		Me.Label4.Location = New System.Drawing.Point(28, 20)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(145, 13)
		Me.Label4.TabIndex = 32
		Me.Label4.Text = "(1-EPI    2-EPC    9-Outros)"
		'
		'lblCodCAGED
		'
		Me.lblCodCAGED.AutoSize = True
		Me.lblCodCAGED.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodCAGED.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodCAGED.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCodCAGED.Location = New System.Drawing.Point(19, 120)
		Me.lblCodCAGED.Name = "lblCodCAGED"
		Me.lblCodCAGED.Size = New System.Drawing.Size(69, 13)
		Me.lblCodCAGED.TabIndex = 28
		Me.lblCodCAGED.Text = "Cód. CAGED"
		Me.lblCodCAGED.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCAGED
		'
		Me.lblCAGED.BackColor = System.Drawing.SystemColors.Control
		Me.lblCAGED.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCAGED.ForeColor = System.Drawing.Color.Blue
		Me.lblCAGED.Location = New System.Drawing.Point(206, 124)
		Me.lblCAGED.Name = "lblCAGED"
		Me.lblCAGED.Size = New System.Drawing.Size(218, 13)
		Me.lblCAGED.TabIndex = 27
		Me.lblCAGED.Text = "lblCAGED"
		'
		'lblCodRsRAIS
		'
		Me.lblCodRsRAIS.AutoSize = True
		Me.lblCodRsRAIS.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodRsRAIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodRsRAIS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCodRsRAIS.Location = New System.Drawing.Point(31, 96)
		Me.lblCodRsRAIS.Name = "lblCodRsRAIS"
		Me.lblCodRsRAIS.Size = New System.Drawing.Size(57, 13)
		Me.lblCodRsRAIS.TabIndex = 24
		Me.lblCodRsRAIS.Text = "Cód. RAIS"
		Me.lblCodRsRAIS.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblRsRAIS
		'
		Me.lblRsRAIS.BackColor = System.Drawing.SystemColors.Control
		Me.lblRsRAIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRsRAIS.ForeColor = System.Drawing.Color.Blue
		Me.lblRsRAIS.Location = New System.Drawing.Point(206, 100)
		Me.lblRsRAIS.Name = "lblRsRAIS"
		Me.lblRsRAIS.Size = New System.Drawing.Size(218, 13)
		Me.lblRsRAIS.TabIndex = 23
		Me.lblRsRAIS.Text = "lblRsRAIS"
		'
		'lblCodFGTS
		'
		Me.lblCodFGTS.AutoSize = True
		Me.lblCodFGTS.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodFGTS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodFGTS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCodFGTS.Location = New System.Drawing.Point(28, 72)
		Me.lblCodFGTS.Name = "lblCodFGTS"
		Me.lblCodFGTS.Size = New System.Drawing.Size(60, 13)
		Me.lblCodFGTS.TabIndex = 20
		Me.lblCodFGTS.Text = "Cód. FGTS"
		Me.lblCodFGTS.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblFGTS
		'
		Me.lblFGTS.BackColor = System.Drawing.SystemColors.Control
		Me.lblFGTS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFGTS.ForeColor = System.Drawing.Color.Blue
		Me.lblFGTS.Location = New System.Drawing.Point(206, 76)
		Me.lblFGTS.Name = "lblFGTS"
		Me.lblFGTS.Size = New System.Drawing.Size(218, 13)
		Me.lblFGTS.TabIndex = 19
		Me.lblFGTS.Text = "lblFGTS"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 19)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(40, 13)
		Me.Label6.TabIndex = 13
		Me.Label6.Text = "Código"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(148, 19)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(73, 13)
		Me.Label7.TabIndex = 12
		Me.Label7.Text = "Denominação"
		'
		'lblNivel
		'
		Me.lblNivel.BackColor = System.Drawing.SystemColors.Control
		Me.lblNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNivel.ForeColor = System.Drawing.Color.Blue
		Me.lblNivel.Location = New System.Drawing.Point(207, 76)
		Me.lblNivel.Name = "lblNivel"
		Me.lblNivel.Size = New System.Drawing.Size(217, 13)
		Me.lblNivel.TabIndex = 10
		Me.lblNivel.Text = "Nivel"
		'
		'lbCodRais
		'
		Me.lbCodRais.AutoSize = True
		Me.lbCodRais.BackColor = System.Drawing.SystemColors.Control
		Me.lbCodRais.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lbCodRais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbCodRais.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbCodRais.Location = New System.Drawing.Point(31, 72)
		Me.lbCodRais.Name = "lbCodRais"
		Me.lbCodRais.Size = New System.Drawing.Size(57, 13)
		Me.lbCodRais.TabIndex = 16
		Me.lbCodRais.Text = "Cód. RAIS"
		Me.lbCodRais.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCodNvl
		'
		Me.lblCodNvl.AutoSize = True
		Me.lblCodNvl.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodNvl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodNvl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCodNvl.Location = New System.Drawing.Point(30, 72)
		Me.lblCodNvl.Name = "lblCodNvl"
		Me.lblCodNvl.Size = New System.Drawing.Size(58, 13)
		Me.lblCodNvl.TabIndex = 11
		Me.lblCodNvl.Text = "Cód. Nível"
		Me.lblCodNvl.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(644, 97)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 51
		'
		'txDescricao
		'
		Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDescricao.Location = New System.Drawing.Point(224, 136)
		Me.txDescricao.MaxLength = 250
		Me.txDescricao.Multiline = True
		Me.txDescricao.Name = "txDescricao"
		Me.txDescricao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txDescricao.Size = New System.Drawing.Size(441, 55)
		Me.txDescricao.TabIndex = 39
		Me.txDescricao.Visible = False
		'
		'lblDescricao
		'
		Me.lblDescricao.AutoSize = True
		Me.lblDescricao.BackColor = System.Drawing.SystemColors.Control
		Me.lblDescricao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDescricao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDescricao.Location = New System.Drawing.Point(165, 139)
		Me.lblDescricao.Name = "lblDescricao"
		Me.lblDescricao.Size = New System.Drawing.Size(55, 13)
		Me.lblDescricao.TabIndex = 40
		Me.lblDescricao.Text = "Descrição"
		Me.lblDescricao.Visible = False
		'
		'f77CACadastroDetalhe
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(715, 453)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.frEdicao)
		Me.Controls.Add(Me.stBar)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.grCot)
		Me.Controls.Add(Me.stBar_Control)
		Me.HelpContextID = 10111100
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(8, 69)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77CACadastroDetalhe"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "1108000"
		Me.Text = "Características Auxiliares"
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.stBar_Control.ResumeLayout(False)
		Me.stBar_Control.PerformLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frEdicao.ResumeLayout(False)
		Me.frEdicao.PerformLayout()
		Me.frTpContrESocial.ResumeLayout(False)
		Me.frAltSalarial.ResumeLayout(False)
		Me.frTpLocAcid.ResumeLayout(False)
		Me.frCargosCipa.ResumeLayout(False)
		Me.frIdentEquip.ResumeLayout(False)
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
