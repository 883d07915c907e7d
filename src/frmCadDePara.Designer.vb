<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadDePara
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public txtCodHumanus As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadDePara))
        Me.cmbTipoDePara = New VBLibrary.VB6ComboBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.msfDados = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.frHabilidades = New VBLibrary.VB6Frame
        Me.txtCodDestFator = New VBLibrary.VB6TextBox
        Me.txDenom = New VBLibrary.VB6TextBox
        Me.txCodHabil = New VBLibrary.VB6TextBox
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton
        Me.txCodNivel = New VBLibrary.VB6TextBox
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
        Me.txGrupoFator = New VBLibrary.VB6TextBox
        Me.PL2 = New CRPLst80.PL
        Me.Label12 = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.lblNivel = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.lblGrupofator = New VBLibrary.VB6Label
        Me.fraLotacao = New VBLibrary.VB6FrameNoBorder
        Me.txtCodCCustoHumanus = New VBLibrary.VB6TextBox
        Me.txtDenCCustoHumanus = New VBLibrary.VB6TextBox
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.PL1 = New CRPLst80.PL
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton
        Me.txtDenHumanus = New VBLibrary.VB6TextBox
        Me.txtDenDestino = New VBLibrary.VB6TextBox
        Me.txtCodHumanus_000 = New VBLibrary.VB6TextBox
        Me.txtCodDestino = New VBLibrary.VB6TextBox
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label0 = New VBLibrary.VB6Label
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.msfDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.frHabilidades.SuspendLayout()
        CType(Me.PL2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraLotacao.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbTipoDePara
        '
        Me.cmbTipoDePara.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDePara.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDePara.Location = New System.Drawing.Point(13, 56)
        Me.cmbTipoDePara.Name = "cmbTipoDePara"
        Me.cmbTipoDePara.Size = New System.Drawing.Size(601, 22)
        Me.cmbTipoDePara.Sorted = True
        Me.cmbTipoDePara.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cmbTipoDePara.TabIndex = 10
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 0)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(627, 39)
        Me.CRTBAR1.TabIndex = 8
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(13, 87)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(601, 241)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(1, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.msfDados)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(593, 213)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Cadastro"
        '
        'msfDados
        '
        Me.msfDados.AllowBigSelection = False
        Me.msfDados.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.msfDados.BackColorBkg = System.Drawing.Color.Empty
        Me.msfDados.BackColorFixed = System.Drawing.Color.Empty
        Me.msfDados.BackColorSel = System.Drawing.Color.Empty
        Me.msfDados.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.msfDados.Cols = 3
        Me.msfDados.FixedCols = 0
        Me.msfDados.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.msfDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msfDados.ForeColorFixed = System.Drawing.Color.Empty
        Me.msfDados.ForeColorSel = System.Drawing.Color.Empty
        Me.msfDados.FormatString = Nothing
        Me.msfDados.GridColor = System.Drawing.Color.Empty
        Me.msfDados.GridColorFixed = System.Drawing.Color.Empty
        Me.msfDados.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfDados.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfDados.GridLineWidth = 0
        Me.msfDados.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.msfDados.Location = New System.Drawing.Point(12, 20)
        Me.msfDados.Name = "msfDados"
        Me.msfDados.Redraw = False
        Me.msfDados.Size = New System.Drawing.Size(577, 189)
        Me.msfDados.TabIndex = 7
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.frHabilidades)
        Me.SSTab1_TabPage1.Controls.Add(Me.fraLotacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPList_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtDenHumanus)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtDenDestino)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtCodHumanus_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtCodDestino)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label4)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(593, 213)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'frHabilidades
        '
        Me.frHabilidades.BackColor = System.Drawing.SystemColors.Control
        Me.frHabilidades.Controls.Add(Me.txtCodDestFator)
        Me.frHabilidades.Controls.Add(Me.txDenom)
        Me.frHabilidades.Controls.Add(Me.txCodHabil)
        Me.frHabilidades.Controls.Add(Me.cmdPLst_001)
        Me.frHabilidades.Controls.Add(Me.txCodNivel)
        Me.frHabilidades.Controls.Add(Me.cmdPLst_000)
        Me.frHabilidades.Controls.Add(Me.txGrupoFator)
        Me.frHabilidades.Controls.Add(Me.PL2)
        Me.frHabilidades.Controls.Add(Me.Label12)
        Me.frHabilidades.Controls.Add(Me.Label10)
        Me.frHabilidades.Controls.Add(Me.Label9)
        Me.frHabilidades.Controls.Add(Me.Label8)
        Me.frHabilidades.Controls.Add(Me.lblNivel)
        Me.frHabilidades.Controls.Add(Me.Label7)
        Me.frHabilidades.Controls.Add(Me.lblGrupofator)
        Me.frHabilidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frHabilidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frHabilidades.Location = New System.Drawing.Point(8, 13)
        Me.frHabilidades.Name = "frHabilidades"
        Me.frHabilidades.Size = New System.Drawing.Size(581, 145)
        Me.frHabilidades.TabIndex = 20
        Me.frHabilidades.TabStop = False
        '
        'txtCodDestFator
        '
        Me.txtCodDestFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodDestFator.Location = New System.Drawing.Point(104, 116)
        Me.txtCodDestFator.MaxLength = 50
        Me.txtCodDestFator.Name = "txtCodDestFator"
        Me.txtCodDestFator.Size = New System.Drawing.Size(136, 20)
        Me.txtCodDestFator.TabIndex = 33
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(104, 68)
        Me.txDenom.MaxLength = 70
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(357, 20)
        Me.txDenom.TabIndex = 26
        '
        'txCodHabil
        '
        Me.txCodHabil.Enabled = False
        Me.txCodHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodHabil.Location = New System.Drawing.Point(104, 44)
        Me.txCodHabil.MaxLength = 8
        Me.txCodHabil.Name = "txCodHabil"
        Me.txCodHabil.Size = New System.Drawing.Size(97, 20)
        Me.txCodHabil.TabIndex = 25
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.DisabledPicture = CType(resources.GetObject("cmdPLst_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(164, 91)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 24
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txCodNivel
        '
        Me.txCodNivel.Enabled = False
        Me.txCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodNivel.Location = New System.Drawing.Point(104, 92)
        Me.txCodNivel.MaxLength = 2
        Me.txCodNivel.Name = "txCodNivel"
        Me.txCodNivel.Size = New System.Drawing.Size(57, 20)
        Me.txCodNivel.TabIndex = 23
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(204, 19)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 22
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txGrupoFator
        '
        Me.txGrupoFator.Enabled = False
        Me.txGrupoFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrupoFator.Location = New System.Drawing.Point(104, 20)
        Me.txGrupoFator.MaxLength = 8
        Me.txGrupoFator.Name = "txGrupoFator"
        Me.txGrupoFator.Size = New System.Drawing.Size(97, 20)
        Me.txGrupoFator.TabIndex = 21
        '
        'PL2
        '
        Me.PL2.BackColor = System.Drawing.SystemColors.Control
        Me.PL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL2.InvisibleAtRuntime = True
        Me.PL2.KeyPreview = True
        Me.PL2.Location = New System.Drawing.Point(468, 107)
        Me.PL2.Name = "PL2"
        Me.PL2.Size = New System.Drawing.Size(22, 22)
        Me.PL2.TabIndex = 34
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(33, 119)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Cód. Destino"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(28, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Denominação"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Código Habilidade"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(32, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Código Nível"
        '
        'lblNivel
        '
        Me.lblNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivel.ForeColor = System.Drawing.Color.Blue
        Me.lblNivel.Location = New System.Drawing.Point(190, 96)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(378, 13)
        Me.lblNivel.TabIndex = 29
        Me.lblNivel.Text = "lblNivel"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Grupo de Fatores"
        '
        'lblGrupofator
        '
        Me.lblGrupofator.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrupofator.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblGrupofator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupofator.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupofator.Location = New System.Drawing.Point(230, 24)
        Me.lblGrupofator.Name = "lblGrupofator"
        Me.lblGrupofator.Size = New System.Drawing.Size(344, 13)
        Me.lblGrupofator.TabIndex = 27
        Me.lblGrupofator.Text = "Grupo"
        '
        'fraLotacao
        '
        Me.fraLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.fraLotacao.Controls.Add(Me.txtCodCCustoHumanus)
        Me.fraLotacao.Controls.Add(Me.txtDenCCustoHumanus)
        Me.fraLotacao.Controls.Add(Me.cmdPList_001)
        Me.fraLotacao.Controls.Add(Me.Label6)
        Me.fraLotacao.Controls.Add(Me.Label5)
        Me.fraLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLotacao.Location = New System.Drawing.Point(8, 64)
        Me.fraLotacao.Name = "fraLotacao"
        Me.fraLotacao.Size = New System.Drawing.Size(585, 49)
        Me.fraLotacao.TabIndex = 14
        Me.fraLotacao.Visible = False
        '
        'txtCodCCustoHumanus
        '
        Me.txtCodCCustoHumanus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodCCustoHumanus.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtCodCCustoHumanus.Location = New System.Drawing.Point(3, 16)
        Me.txtCodCCustoHumanus.MaxLength = 50
        Me.txtCodCCustoHumanus.Name = "txtCodCCustoHumanus"
        Me.txtCodCCustoHumanus.ReadOnly = True
        Me.txtCodCCustoHumanus.Size = New System.Drawing.Size(136, 20)
        Me.txtCodCCustoHumanus.TabIndex = 17
        '
        'txtDenCCustoHumanus
        '
        Me.txtDenCCustoHumanus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDenCCustoHumanus.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtDenCCustoHumanus.Location = New System.Drawing.Point(179, 16)
        Me.txtDenCCustoHumanus.MaxLength = 70
        Me.txtDenCCustoHumanus.Name = "txtDenCCustoHumanus"
        Me.txtDenCCustoHumanus.ReadOnly = True
        Me.txtDenCCustoHumanus.Size = New System.Drawing.Size(400, 20)
        Me.txtDenCCustoHumanus.TabIndex = 16
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(142, 15)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Picture = CType(resources.GetObject("cmdPList_001.Picture"), System.Drawing.Image)
        Me.cmdPList_001.Size = New System.Drawing.Size(25, 23)
        Me.cmdPList_001.TabIndex = 15
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(176, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Denominação"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(1, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Cód. C. Custo Humanus"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(152, 127)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 21
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.Enabled = False
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(152, 35)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Picture = CType(resources.GetObject("cmdPList_000.Picture"), System.Drawing.Image)
        Me.cmdPList_000.Size = New System.Drawing.Size(25, 23)
        Me.cmdPList_000.TabIndex = 13
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'txtDenHumanus
        '
        Me.txtDenHumanus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDenHumanus.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtDenHumanus.Location = New System.Drawing.Point(188, 36)
        Me.txtDenHumanus.MaxLength = 70
        Me.txtDenHumanus.Name = "txtDenHumanus"
        Me.txtDenHumanus.ReadOnly = True
        Me.txtDenHumanus.Size = New System.Drawing.Size(400, 20)
        Me.txtDenHumanus.TabIndex = 1
        '
        'txtDenDestino
        '
        Me.txtDenDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDenDestino.Location = New System.Drawing.Point(188, 128)
        Me.txtDenDestino.MaxLength = 70
        Me.txtDenDestino.Name = "txtDenDestino"
        Me.txtDenDestino.Size = New System.Drawing.Size(400, 20)
        Me.txtDenDestino.TabIndex = 3
        Me.txtDenDestino.Visible = False
        '
        'txtCodHumanus_000
        '
        Me.txtCodHumanus_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodHumanus_000.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtCodHumanus_000.Location = New System.Drawing.Point(12, 36)
        Me.txtCodHumanus_000.MaxLength = 50
        Me.txtCodHumanus_000.Name = "txtCodHumanus_000"
        Me.txtCodHumanus_000.ReadOnly = True
        Me.txtCodHumanus_000.Size = New System.Drawing.Size(136, 20)
        Me.txtCodHumanus_000.TabIndex = 0
        '
        'txtCodDestino
        '
        Me.txtCodDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodDestino.Location = New System.Drawing.Point(12, 128)
        Me.txtCodDestino.MaxLength = 50
        Me.txtCodDestino.Name = "txtCodDestino"
        Me.txtCodDestino.Size = New System.Drawing.Size(136, 20)
        Me.txtCodDestino.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(185, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Denominação"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Cód. Destino"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Cód. Humanus"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(185, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Denominação"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(10, 40)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(82, 13)
        Me.Label0.TabIndex = 11
        Me.Label0.Text = "Tipo de DePara"
        '
        'frmCadDePara
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(627, 336)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.cmbTipoDePara)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Label0)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(369, 211)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "frmCadDePara"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastro de De-Para"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.msfDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.frHabilidades.ResumeLayout(False)
        Me.frHabilidades.PerformLayout()
        CType(Me.PL2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraLotacao.ResumeLayout(False)
        Me.fraLotacao.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmbTipoDePara As VBLibrary.VB6ComboBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents msfDados As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents frHabilidades As VBLibrary.VB6Frame
    Public WithEvents txtCodDestFator As VBLibrary.VB6TextBox
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents txCodHabil As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCodNivel As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txGrupoFator As VBLibrary.VB6TextBox
    Public WithEvents PL2 As CRPLst80.PL
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblNivel As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents lblGrupofator As VBLibrary.VB6Label
    Public WithEvents fraLotacao As VBLibrary.VB6FrameNoBorder
    Public WithEvents txtCodCCustoHumanus As VBLibrary.VB6TextBox
    Public WithEvents txtDenCCustoHumanus As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
    Public WithEvents txtDenHumanus As VBLibrary.VB6TextBox
    Public WithEvents txtDenDestino As VBLibrary.VB6TextBox
    Public WithEvents txtCodHumanus_000 As VBLibrary.VB6TextBox
    Public WithEvents txtCodDestino As VBLibrary.VB6TextBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label0 As VBLibrary.VB6Label
End Class
