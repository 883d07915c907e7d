Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77Filiais
#Region "Windows Form Designer generated code "
	Public WithEvents frTransporte As VBLibrary.VB6Frame
	Public WithEvents cmdPList_003 As VBLibrary.VB6CommandButton
	Public WithEvents txEmpresaOrigem As VBLibrary.VB6TextBox
    Public WithEvents cmdTransporte As VBLibrary.VB6CommandButton
	Public WithEvents txFilialOrigem As VBLibrary.VB6TextBox
	Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
	Public WithEvents lblEmpresaOrigem As VBLibrary.VB6Label
	Public WithEvents Label24 As VBLibrary.VB6Label
	Public WithEvents Label22 As VBLibrary.VB6Label
	Public WithEvents Label23 As VBLibrary.VB6Label
	Public WithEvents lblFilialOrigem As VBLibrary.VB6Label
	Public WithEvents stBar As VBLibrary.VB6StatusBar
	Public WithEvents grFilial As VBLibrary.VB6MSFlexGrid
	Public WithEvents SSTab1 As VBLibrary.VB6SSTab
	Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents chkHabilitado As VBLibrary.VB6CheckBox
	Public WithEvents cmdPList_002 As VBLibrary.VB6CommandButton
    Public WithEvents txRegional As VBLibrary.VB6TextBox
    Public WithEvents txNroFilial As VBLibrary.VB6TextBox
    Public WithEvents txNomeFilial As VBLibrary.VB6TextBox
    Public WithEvents txeInscrMun As VBLibrary.VB6MaskEdBox
	Public WithEvents txeInscrEst As VBLibrary.VB6MaskEdBox
	Public WithEvents txeCEI As VBLibrary.VB6MaskEdBox
	Public WithEvents txeCPF As VBLibrary.VB6MaskEdBox
    Public WithEvents txeCGC As VBLibrary.VB6MaskEdBox
	Public WithEvents txeCAEPF As VBLibrary.VB6MaskEdBox
	Public WithEvents Label25 As VBLibrary.VB6Label
    Public WithEvents lblRegional As VBLibrary.VB6Label
	Public WithEvents Label21 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Label18 As VBLibrary.VB6Label
	Public WithEvents Label19 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents txESDenTpLograd As VBLibrary.VB6TextBox
	Public WithEvents cmdPList_004 As VBLibrary.VB6CommandButton
	Public WithEvents txESCodTpLograd As VBLibrary.VB6TextBox
	Public WithEvents txTelefone As VBLibrary.VB6TextBox
	Public WithEvents txFax As VBLibrary.VB6TextBox
	Public WithEvents txRamal As VBLibrary.VB6TextBox
	Public WithEvents txEndEstado As VBLibrary.VB6TextBox
	Public WithEvents txEndCidade As VBLibrary.VB6TextBox
	Public WithEvents txEndBairro As VBLibrary.VB6TextBox
	Public WithEvents txEndComplem As VBLibrary.VB6TextBox
	Public WithEvents txEndNumero As VBLibrary.VB6TextBox
	Public WithEvents txEndRua As VBLibrary.VB6TextBox
	Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
	Public WithEvents txeCodMunIBGE As VBLibrary.VB6MaskEdBox
	Public WithEvents txeEndCep As VBLibrary.VB6MaskEdBox
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents Label16 As VBLibrary.VB6Label
	Public WithEvents Label15 As VBLibrary.VB6Label
	Public WithEvents Label14 As VBLibrary.VB6Label
	Public WithEvents Label13 As VBLibrary.VB6Label
	Public WithEvents Label12 As VBLibrary.VB6Label
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label20 As VBLibrary.VB6Label
	Public WithEvents Label17 As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents cmdCalendario As VBLibrary.VB6CommandButton
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdPList_003, Me.cmdPList_000, Me.cmdPList_004, Me.cmdPList_002, Me.cmdPList_001})
        Me.ObjectIsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Filiais))
        Me.frTransporte = New VBLibrary.VB6Frame()
        Me.cmdPList_003 = New VBLibrary.VB6CommandButton()
        Me.txEmpresaOrigem = New VBLibrary.VB6TextBox()
        Me.cmdTransporte = New VBLibrary.VB6CommandButton()
        Me.txFilialOrigem = New VBLibrary.VB6TextBox()
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
        Me.lblEmpresaOrigem = New VBLibrary.VB6Label()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.lblFilialOrigem = New VBLibrary.VB6Label()
        Me.stBar = New VBLibrary.VB6StatusBar()
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grFilial = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.chkHabilitado = New VBLibrary.VB6CheckBox()
        Me.cmdPList_002 = New VBLibrary.VB6CommandButton()
        Me.txRegional = New VBLibrary.VB6TextBox()
        Me.txNroFilial = New VBLibrary.VB6TextBox()
        Me.txNomeFilial = New VBLibrary.VB6TextBox()
        Me.txeInscrMun = New VBLibrary.VB6MaskEdBox()
        Me.txeInscrEst = New VBLibrary.VB6MaskEdBox()
        Me.txeCEI = New VBLibrary.VB6MaskEdBox()
        Me.txeCPF = New VBLibrary.VB6MaskEdBox()
        Me.txeCGC = New VBLibrary.VB6MaskEdBox()
        Me.txeCAEPF = New VBLibrary.VB6MaskEdBox()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.lblRegional = New VBLibrary.VB6Label()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.txESDenTpLograd = New VBLibrary.VB6TextBox()
        Me.cmdPList_004 = New VBLibrary.VB6CommandButton()
        Me.txESCodTpLograd = New VBLibrary.VB6TextBox()
        Me.txTelefone = New VBLibrary.VB6TextBox()
        Me.txFax = New VBLibrary.VB6TextBox()
        Me.txRamal = New VBLibrary.VB6TextBox()
        Me.txEndEstado = New VBLibrary.VB6TextBox()
        Me.txEndCidade = New VBLibrary.VB6TextBox()
        Me.txEndBairro = New VBLibrary.VB6TextBox()
        Me.txEndComplem = New VBLibrary.VB6TextBox()
        Me.txEndNumero = New VBLibrary.VB6TextBox()
        Me.txEndRua = New VBLibrary.VB6TextBox()
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton()
        Me.txeCodMunIBGE = New VBLibrary.VB6MaskEdBox()
        Me.txeEndCep = New VBLibrary.VB6MaskEdBox()
        Me.PL1 = New CRPLst80.PL()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.cmdCalendario = New VBLibrary.VB6CommandButton()
        Me.frTransporte.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.grFilial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frTransporte
        '
        Me.frTransporte.BackColor = System.Drawing.SystemColors.Control
        Me.frTransporte.Controls.Add(Me.cmdPList_003)
        Me.frTransporte.Controls.Add(Me.txEmpresaOrigem)
        Me.frTransporte.Controls.Add(Me.cmdTransporte)
        Me.frTransporte.Controls.Add(Me.txFilialOrigem)
        Me.frTransporte.Controls.Add(Me.cmdPList_000)
        Me.frTransporte.Controls.Add(Me.lblEmpresaOrigem)
        Me.frTransporte.Controls.Add(Me.Label24)
        Me.frTransporte.Controls.Add(Me.Label22)
        Me.frTransporte.Controls.Add(Me.Label23)
        Me.frTransporte.Controls.Add(Me.lblFilialOrigem)
        Me.frTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTransporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTransporte.Location = New System.Drawing.Point(6, 444)
        Me.frTransporte.Name = "frTransporte"
        Me.frTransporte.Size = New System.Drawing.Size(543, 125)
        Me.frTransporte.TabIndex = 51
        Me.frTransporte.TabStop = False
        Me.frTransporte.Text = "Transporte de Parâmetros (Informe a filial origem dos parâmetros de filial caso h" & _
            "aja transporte de parâmetros.)"
        '
        'cmdPList_003
        '
        Me.cmdPList_003.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdPList_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_003.DisabledPicture = CType(resources.GetObject("cmdPList_003.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_003.Location = New System.Drawing.Point(152, 23)
        Me.cmdPList_003.Name = "cmdPList_003"
        Me.cmdPList_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_003.TabIndex = 59
        Me.cmdPList_003.Text = "..."
        Me.cmdPList_003.UseVisualStyleBackColor = False
        '
        'txEmpresaOrigem
        '
        Me.txEmpresaOrigem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txEmpresaOrigem.Enabled = False
        Me.txEmpresaOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEmpresaOrigem.Location = New System.Drawing.Point(96, 24)
        Me.txEmpresaOrigem.Name = "txEmpresaOrigem"
        Me.txEmpresaOrigem.Size = New System.Drawing.Size(53, 20)
        Me.txEmpresaOrigem.TabIndex = 58
        Me.txEmpresaOrigem.Text = " "
        '
        'cmdTransporte
        '
        Me.cmdTransporte.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdTransporte.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTransporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTransporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTransporte.Location = New System.Drawing.Point(390, 92)
        Me.cmdTransporte.Name = "cmdTransporte"
        Me.cmdTransporte.Size = New System.Drawing.Size(145, 22)
        Me.cmdTransporte.TabIndex = 57
        Me.cmdTransporte.Text = "Transporte de Parâmetros"
        Me.cmdTransporte.UseVisualStyleBackColor = False
        '
        'txFilialOrigem
        '
        Me.txFilialOrigem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txFilialOrigem.Enabled = False
        Me.txFilialOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFilialOrigem.Location = New System.Drawing.Point(76, 52)
        Me.txFilialOrigem.Name = "txFilialOrigem"
        Me.txFilialOrigem.Size = New System.Drawing.Size(73, 20)
        Me.txFilialOrigem.TabIndex = 53
        Me.txFilialOrigem.Text = " "
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.DisabledPicture = CType(resources.GetObject("cmdPList_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(152, 51)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 52
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'lblEmpresaOrigem
        '
        Me.lblEmpresaOrigem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEmpresaOrigem.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmpresaOrigem.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblEmpresaOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresaOrigem.ForeColor = System.Drawing.Color.Blue
        Me.lblEmpresaOrigem.Location = New System.Drawing.Point(180, 27)
        Me.lblEmpresaOrigem.Name = "lblEmpresaOrigem"
        Me.lblEmpresaOrigem.Size = New System.Drawing.Size(333, 13)
        Me.lblEmpresaOrigem.TabIndex = 61
        Me.lblEmpresaOrigem.Text = "lblEmpresaOrigem"
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(9, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 13)
        Me.Label24.TabIndex = 60
        Me.Label24.Text = "Empresa Origem"
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(12, 76)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(361, 41)
        Me.Label22.TabIndex = 56
        Me.Label22.Text = "O transporte de parâmetros replica todos os Parâmetros de Filial da filial origem" & _
            ", para a filial correntemente selecionada, sendo necessária uma conferência poste" & _
            "rior do novo conjunto de parâmetros."
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(10, 55)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 13)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "Filial Origem"
        '
        'lblFilialOrigem
        '
        Me.lblFilialOrigem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblFilialOrigem.BackColor = System.Drawing.SystemColors.Control
        Me.lblFilialOrigem.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblFilialOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilialOrigem.ForeColor = System.Drawing.Color.Blue
        Me.lblFilialOrigem.Location = New System.Drawing.Point(180, 56)
        Me.lblFilialOrigem.Name = "lblFilialOrigem"
        Me.lblFilialOrigem.Size = New System.Drawing.Size(333, 13)
        Me.lblFilialOrigem.TabIndex = 54
        Me.lblFilialOrigem.Text = "lblFilialOrigem"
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
        Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.Top
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 88)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(558, 22)
        Me.stBar_Control.TabIndex = 50
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "900" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código da Empresa dona das Filiais"
        '
        'stBar_Panel2
        '
        Me.stBar_Panel2.AutoSize = False
        Me.stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel2.DoubleClickEnabled = True
        Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.Name = "stBar_Panel2"
        Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel2.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Razão Social da Empresa "
        '
        'grFilial
        '
        Me.grFilial.AllowBigSelection = False
        Me.grFilial.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grFilial.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grFilial.BackColorBkg = System.Drawing.Color.Empty
        Me.grFilial.BackColorFixed = System.Drawing.Color.Empty
        Me.grFilial.BackColorSel = System.Drawing.Color.Empty
        Me.grFilial.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grFilial.Cols = 3
        Me.grFilial.FixedCols = 0
        Me.grFilial.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grFilial.ForeColorFixed = System.Drawing.Color.Empty
        Me.grFilial.ForeColorSel = System.Drawing.Color.Red
        Me.grFilial.FormatString = Nothing
        Me.grFilial.GridColor = System.Drawing.Color.Empty
        Me.grFilial.GridColorFixed = System.Drawing.Color.Empty
        Me.grFilial.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grFilial.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grFilial.GridLineWidth = CType(0, Short)
        Me.grFilial.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grFilial.Location = New System.Drawing.Point(8, 124)
        Me.grFilial.Name = "grFilial"
        Me.grFilial.Redraw = False
        Me.grFilial.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grFilial.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grFilial.Size = New System.Drawing.Size(541, 149)
        Me.grFilial.TabIndex = 46
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Enabled = False
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(6, 280)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(546, 161)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 27
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.chkHabilitado)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPList_002)
        Me.SSTab1_TabPage0.Controls.Add(Me.txRegional)
        Me.SSTab1_TabPage0.Controls.Add(Me.txNroFilial)
        Me.SSTab1_TabPage0.Controls.Add(Me.txNomeFilial)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeInscrMun)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeInscrEst)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeCEI)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeCPF)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeCGC)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeCAEPF)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label25)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblRegional)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label21)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label4)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label5)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label18)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label19)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label7)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(538, 133)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'chkHabilitado
        '
        Me.chkHabilitado.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
        Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHabilitado.Location = New System.Drawing.Point(364, 107)
        Me.chkHabilitado.Name = "chkHabilitado"
        Me.chkHabilitado.Size = New System.Drawing.Size(161, 21)
        Me.chkHabilitado.TabIndex = 62
        Me.chkHabilitado.Text = "Desabilitada"
        Me.chkHabilitado.UseVisualStyleBackColor = False
        '
        'cmdPList_002
        '
        Me.cmdPList_002.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdPList_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_002.DisabledPicture = CType(resources.GetObject("cmdPList_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_002.Location = New System.Drawing.Point(184, 104)
        Me.cmdPList_002.Name = "cmdPList_002"
        Me.cmdPList_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_002.TabIndex = 17
        Me.cmdPList_002.Text = "..."
        Me.cmdPList_002.UseVisualStyleBackColor = False
        '
        'txRegional
        '
        Me.txRegional.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txRegional.Enabled = False
        Me.txRegional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRegional.Location = New System.Drawing.Point(84, 105)
        Me.txRegional.MaxLength = 10
        Me.txRegional.Name = "txRegional"
        Me.txRegional.Size = New System.Drawing.Size(97, 20)
        Me.txRegional.TabIndex = 47
        Me.txRegional.Text = " "
        '
        'txNroFilial
        '
        Me.txNroFilial.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txNroFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroFilial.Location = New System.Drawing.Point(84, 9)
        Me.txNroFilial.MaxLength = 4
        Me.txNroFilial.Multiline = True
        Me.txNroFilial.Name = "txNroFilial"
        Me.txNroFilial.Size = New System.Drawing.Size(53, 19)
        Me.txNroFilial.TabIndex = 0
        Me.txNroFilial.Text = " "
        Me.txNroFilial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txNomeFilial
        '
        Me.txNomeFilial.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txNomeFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeFilial.Location = New System.Drawing.Point(188, 9)
        Me.txNomeFilial.MaxLength = 40
        Me.txNomeFilial.Name = "txNomeFilial"
        Me.txNomeFilial.Size = New System.Drawing.Size(337, 20)
        Me.txNomeFilial.TabIndex = 1
        Me.txNomeFilial.Text = " "
        '
        'txeInscrMun
        '
        Me.txeInscrMun.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txeInscrMun.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeInscrMun.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeInscrMun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeInscrMun.HidePromptOnLeave = True
        Me.txeInscrMun.Location = New System.Drawing.Point(356, 81)
        Me.txeInscrMun.Name = "txeInscrMun"
        Me.txeInscrMun.ResetOnPrompt = False
        Me.txeInscrMun.ResetOnSpace = False
        Me.txeInscrMun.Size = New System.Drawing.Size(169, 20)
        Me.txeInscrMun.TabIndex = 7
        Me.txeInscrMun.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeInscrEst
        '
        Me.txeInscrEst.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txeInscrEst.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeInscrEst.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeInscrEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeInscrEst.HidePromptOnLeave = True
        Me.txeInscrEst.Location = New System.Drawing.Point(84, 81)
        Me.txeInscrEst.Name = "txeInscrEst"
        Me.txeInscrEst.ResetOnPrompt = False
        Me.txeInscrEst.ResetOnSpace = False
        Me.txeInscrEst.Size = New System.Drawing.Size(169, 20)
        Me.txeInscrEst.TabIndex = 6
        Me.txeInscrEst.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeCEI
        '
        Me.txeCEI.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txeCEI.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCEI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCEI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCEI.HidePromptOnLeave = True
        Me.txeCEI.Location = New System.Drawing.Point(356, 33)
        Me.txeCEI.Name = "txeCEI"
        Me.txeCEI.ResetOnPrompt = False
        Me.txeCEI.ResetOnSpace = False
        Me.txeCEI.Size = New System.Drawing.Size(169, 20)
        Me.txeCEI.TabIndex = 3
        Me.txeCEI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeCPF
        '
        Me.txeCPF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txeCPF.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCPF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCPF.HidePromptOnLeave = True
        Me.txeCPF.Location = New System.Drawing.Point(84, 57)
        Me.txeCPF.Name = "txeCPF"
        Me.txeCPF.ResetOnPrompt = False
        Me.txeCPF.ResetOnSpace = False
        Me.txeCPF.Size = New System.Drawing.Size(169, 20)
        Me.txeCPF.TabIndex = 4
        Me.txeCPF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeCGC
        '
        Me.txeCGC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txeCGC.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCGC.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCGC.HidePromptOnLeave = True
        Me.txeCGC.Location = New System.Drawing.Point(84, 33)
        Me.txeCGC.Name = "txeCGC"
        Me.txeCGC.ResetOnPrompt = False
        Me.txeCGC.ResetOnSpace = False
        Me.txeCGC.Size = New System.Drawing.Size(169, 20)
        Me.txeCGC.TabIndex = 2
        Me.txeCGC.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeCAEPF
        '
        Me.txeCAEPF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txeCAEPF.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCAEPF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCAEPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCAEPF.HidePromptOnLeave = True
        Me.txeCAEPF.Location = New System.Drawing.Point(356, 57)
        Me.txeCAEPF.Name = "txeCAEPF"
        Me.txeCAEPF.ResetOnPrompt = False
        Me.txeCAEPF.ResetOnSpace = False
        Me.txeCAEPF.Size = New System.Drawing.Size(169, 20)
        Me.txeCAEPF.TabIndex = 5
        Me.txeCAEPF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(312, 60)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 63
        Me.Label25.Text = "CAEPF"
        '
        'lblRegional
        '
        Me.lblRegional.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRegional.AutoSize = True
        Me.lblRegional.BackColor = System.Drawing.SystemColors.Control
        Me.lblRegional.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblRegional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegional.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRegional.Location = New System.Drawing.Point(213, 109)
        Me.lblRegional.Name = "lblRegional"
        Me.lblRegional.Size = New System.Drawing.Size(59, 13)
        Me.lblRegional.TabIndex = 49
        Me.lblRegional.Text = "lblRegional"
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(32, 108)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 13)
        Me.Label21.TabIndex = 48
        Me.Label21.Text = "Regional"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(150, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Nome"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(47, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "CNPJ"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(56, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "CPF"
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(301, 36)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "CEI/CNO"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(4, 84)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Inscr. Estadual"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(272, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Inscr. Municipal"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(37, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Número"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.txESDenTpLograd)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPList_004)
        Me.SSTab1_TabPage1.Controls.Add(Me.txESCodTpLograd)
        Me.SSTab1_TabPage1.Controls.Add(Me.txTelefone)
        Me.SSTab1_TabPage1.Controls.Add(Me.txFax)
        Me.SSTab1_TabPage1.Controls.Add(Me.txRamal)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEndEstado)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEndCidade)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEndBairro)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEndComplem)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEndNumero)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEndRua)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPList_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeCodMunIBGE)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeEndCep)
        Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label16)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label15)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label14)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label13)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label12)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label11)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label10)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label8)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label6)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(538, 133)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Endereço"
        '
        'txESDenTpLograd
        '
        Me.txESDenTpLograd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txESDenTpLograd.Enabled = False
        Me.txESDenTpLograd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESDenTpLograd.Location = New System.Drawing.Point(126, 12)
        Me.txESDenTpLograd.Name = "txESDenTpLograd"
        Me.txESDenTpLograd.Size = New System.Drawing.Size(81, 20)
        Me.txESDenTpLograd.TabIndex = 64
        '
        'cmdPList_004
        '
        Me.cmdPList_004.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdPList_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_004.DisabledPicture = CType(resources.GetObject("cmdPList_004.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_004.Location = New System.Drawing.Point(99, 11)
        Me.cmdPList_004.Name = "cmdPList_004"
        Me.cmdPList_004.Picture = CType(resources.GetObject("cmdPList_004.Picture"), System.Drawing.Image)
        Me.cmdPList_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_004.TabIndex = 9
        Me.cmdPList_004.Text = "..."
        Me.cmdPList_004.UseVisualStyleBackColor = False
        '
        'txESCodTpLograd
        '
        Me.txESCodTpLograd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txESCodTpLograd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESCodTpLograd.Location = New System.Drawing.Point(64, 12)
        Me.txESCodTpLograd.MaxLength = 2
        Me.txESCodTpLograd.Name = "txESCodTpLograd"
        Me.txESCodTpLograd.Size = New System.Drawing.Size(33, 20)
        Me.txESCodTpLograd.TabIndex = 8
        '
        'txTelefone
        '
        Me.txTelefone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTelefone.Location = New System.Drawing.Point(64, 84)
        Me.txTelefone.MaxLength = 20
        Me.txTelefone.Name = "txTelefone"
        Me.txTelefone.Size = New System.Drawing.Size(187, 20)
        Me.txTelefone.TabIndex = 18
        '
        'txFax
        '
        Me.txFax.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFax.Location = New System.Drawing.Point(64, 108)
        Me.txFax.MaxLength = 20
        Me.txFax.Name = "txFax"
        Me.txFax.Size = New System.Drawing.Size(187, 20)
        Me.txFax.TabIndex = 20
        '
        'txRamal
        '
        Me.txRamal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txRamal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRamal.Location = New System.Drawing.Point(308, 84)
        Me.txRamal.MaxLength = 10
        Me.txRamal.Name = "txRamal"
        Me.txRamal.Size = New System.Drawing.Size(77, 20)
        Me.txRamal.TabIndex = 19
        Me.txRamal.Text = " "
        '
        'txEndEstado
        '
        Me.txEndEstado.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txEndEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndEstado.Location = New System.Drawing.Point(352, 60)
        Me.txEndEstado.MaxLength = 2
        Me.txEndEstado.Name = "txEndEstado"
        Me.txEndEstado.Size = New System.Drawing.Size(33, 20)
        Me.txEndEstado.TabIndex = 15
        Me.txEndEstado.Text = " "
        '
        'txEndCidade
        '
        Me.txEndCidade.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txEndCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndCidade.Location = New System.Drawing.Point(64, 60)
        Me.txEndCidade.MaxLength = 25
        Me.txEndCidade.Name = "txEndCidade"
        Me.txEndCidade.Size = New System.Drawing.Size(233, 20)
        Me.txEndCidade.TabIndex = 14
        Me.txEndCidade.Text = " "
        '
        'txEndBairro
        '
        Me.txEndBairro.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txEndBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndBairro.Location = New System.Drawing.Point(300, 36)
        Me.txEndBairro.MaxLength = 30
        Me.txEndBairro.Name = "txEndBairro"
        Me.txEndBairro.Size = New System.Drawing.Size(226, 20)
        Me.txEndBairro.TabIndex = 13
        Me.txEndBairro.Text = " "
        '
        'txEndComplem
        '
        Me.txEndComplem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txEndComplem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndComplem.Location = New System.Drawing.Point(172, 36)
        Me.txEndComplem.MaxLength = 10
        Me.txEndComplem.Name = "txEndComplem"
        Me.txEndComplem.Size = New System.Drawing.Size(83, 20)
        Me.txEndComplem.TabIndex = 12
        Me.txEndComplem.Text = " "
        '
        'txEndNumero
        '
        Me.txEndNumero.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txEndNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndNumero.Location = New System.Drawing.Point(64, 36)
        Me.txEndNumero.MaxLength = 10
        Me.txEndNumero.Name = "txEndNumero"
        Me.txEndNumero.Size = New System.Drawing.Size(63, 20)
        Me.txEndNumero.TabIndex = 11
        Me.txEndNumero.Text = " "
        '
        'txEndRua
        '
        Me.txEndRua.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txEndRua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndRua.Location = New System.Drawing.Point(212, 12)
        Me.txEndRua.MaxLength = 30
        Me.txEndRua.Name = "txEndRua"
        Me.txEndRua.Size = New System.Drawing.Size(314, 20)
        Me.txEndRua.TabIndex = 10
        Me.txEndRua.Text = " "
        '
        'cmdPList_001
        '
        Me.cmdPList_001.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.DisabledPicture = CType(resources.GetObject("cmdPList_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(388, 59)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 16
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'txeCodMunIBGE
        '
        Me.txeCodMunIBGE.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txeCodMunIBGE.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCodMunIBGE.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCodMunIBGE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCodMunIBGE.HidePromptOnLeave = True
        Me.txeCodMunIBGE.Location = New System.Drawing.Point(400, 108)
        Me.txeCodMunIBGE.Name = "txeCodMunIBGE"
        Me.txeCodMunIBGE.ResetOnPrompt = False
        Me.txeCodMunIBGE.ResetOnSpace = False
        Me.txeCodMunIBGE.Size = New System.Drawing.Size(126, 20)
        Me.txeCodMunIBGE.TabIndex = 21
        Me.txeCodMunIBGE.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeEndCep
        '
        Me.txeEndCep.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txeEndCep.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeEndCep.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeEndCep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeEndCep.HidePromptOnLeave = True
        Me.txeEndCep.Location = New System.Drawing.Point(448, 60)
        Me.txeEndCep.Mask = "#####-###"
        Me.txeEndCep.Name = "txeEndCep"
        Me.txeEndCep.ResetOnPrompt = False
        Me.txeEndCep.ResetOnSpace = False
        Me.txeEndCep.Size = New System.Drawing.Size(78, 20)
        Me.txeEndCep.TabIndex = 22
        Me.txeEndCep.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(504, 80)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 65
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(284, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 13)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Cód. Município (IBGE)"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(37, 111)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "Fax"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(268, 87)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Ramal"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(12, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Telefone"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(419, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Cep"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(309, 63)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Estado"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(21, 63)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Cidade"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(263, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Bairro"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(131, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Compl."
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(17, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Número"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(0, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Logradouro"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label20)
        Me.Picture1.Controls.Add(Me.Label17)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(558, 49)
        Me.Picture1.TabIndex = 24
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(111, 13)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "Cadastro de Filiais"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(32, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(282, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Cadastro de Filiais da Empresa correntemente selecionada"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(558, 39)
        Me.CRTBAR1.TabIndex = 23
        '
        'cmdCalendario
        '
        Me.cmdCalendario.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalendario.Enabled = False
        Me.cmdCalendario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalendario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalendario.Location = New System.Drawing.Point(457, 278)
        Me.cmdCalendario.Name = "cmdCalendario"
        Me.cmdCalendario.Size = New System.Drawing.Size(91, 21)
        Me.cmdCalendario.TabIndex = 66
        Me.cmdCalendario.Text = "Calendário"
        Me.cmdCalendario.UseVisualStyleBackColor = False
        '
        'f77Filiais
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(558, 582)
        Me.Controls.Add(Me.cmdCalendario)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.frTransporte)
        Me.Controls.Add(Me.grFilial)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.stBar_Control)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.HelpContextID = 10104100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(54, 73)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77Filiais"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1104000"
        Me.Text = "Cadastros"
        Me.frTransporte.ResumeLayout(False)
        Me.frTransporte.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        CType(Me.grFilial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
