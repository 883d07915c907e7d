<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadCadastroEmail
#Region "Component VB6 Form"
    Inherits VBLibrary.VB6Form
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadCadastroEmail))
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblSubtitulo = New VBLibrary.VB6Label
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.grGrid = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.lblAssinaturaEmail = New VBLibrary.VB6Label
        Me.cmdCodAssinaturaEmail = New VBLibrary.VB6CommandButton
        Me.txCodAssinaturaEmail = New VBLibrary.VB6TextBox
        Me.VB6Label1 = New VBLibrary.VB6Label
        Me.chkHabilitado = New VBLibrary.VB6CheckBox
        Me.cmbTipoEmail = New VBLibrary.VB6ComboBox
        Me.cmdAnexo = New VBLibrary.VB6CommandButton
        Me.fraOpt = New VBLibrary.VB6Frame
        Me.chkAutomatico = New VBLibrary.VB6CheckBox
        Me.txTextoEmail1 = New VBLibrary.VB6TextBox
        Me.txAnexoEmail = New VBLibrary.VB6TextBox
        Me.cmdCodEmailCorp = New VBLibrary.VB6CommandButton
        Me.txCodEmailCorp = New VBLibrary.VB6TextBox
        Me.txDescricao = New VBLibrary.VB6TextBox
        Me.txCodTipoEmail = New VBLibrary.VB6TextBox
        Me.lblEmailCorp = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label0 = New VBLibrary.VB6Label
        Me.cmdDialog_old = New VBLibrary.VB6CommonDialog
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.fraOpt.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(747, 49)
        Me.picTitulo.TabIndex = 8
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(101, 13)
        Me.lblTitulo.TabIndex = 10
        Me.lblTitulo.Text = "Cadastro E-mails"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = True
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(144, 13)
        Me.lblSubtitulo.TabIndex = 9
        Me.lblSubtitulo.Text = "Cadastro de Tipos de E-mails"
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
        Me.SSTab1.Size = New System.Drawing.Size(733, 289)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 1
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 11
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(725, 261)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Cadastro"
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = False
        Me.grGrid.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
        Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
        Me.grGrid.BackColorSel = System.Drawing.Color.Empty
        Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grGrid.Cols = 6
        Me.grGrid.FixedCols = 0
        Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGrid.ForeColorSel = System.Drawing.Color.Empty
        Me.grGrid.FormatString = Nothing
        Me.grGrid.GridColor = System.Drawing.Color.Empty
        Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLineWidth = 0
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(5, 20)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(717, 229)
        Me.grGrid.TabIndex = 0
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.lblAssinaturaEmail)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdCodAssinaturaEmail)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodAssinaturaEmail)
        Me.SSTab1_TabPage1.Controls.Add(Me.VB6Label1)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkHabilitado)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmbTipoEmail)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdAnexo)
        Me.SSTab1_TabPage1.Controls.Add(Me.fraOpt)
        Me.SSTab1_TabPage1.Controls.Add(Me.txTextoEmail1)
        Me.SSTab1_TabPage1.Controls.Add(Me.txAnexoEmail)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdCodEmailCorp)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodEmailCorp)
        Me.SSTab1_TabPage1.Controls.Add(Me.txDescricao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodTipoEmail)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblEmailCorp)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label7)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label6)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label0)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(725, 261)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "..."
        '
        'lblAssinaturaEmail
        '
        Me.lblAssinaturaEmail.AutoSize = True
        Me.lblAssinaturaEmail.BackColor = System.Drawing.SystemColors.Control
        Me.lblAssinaturaEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssinaturaEmail.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblAssinaturaEmail.Location = New System.Drawing.Point(364, 124)
        Me.lblAssinaturaEmail.Name = "lblAssinaturaEmail"
        Me.lblAssinaturaEmail.Size = New System.Drawing.Size(0, 13)
        Me.lblAssinaturaEmail.TabIndex = 27
        '
        'cmdCodAssinaturaEmail
        '
        Me.cmdCodAssinaturaEmail.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCodAssinaturaEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCodAssinaturaEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCodAssinaturaEmail.Location = New System.Drawing.Point(334, 120)
        Me.cmdCodAssinaturaEmail.Name = "cmdCodAssinaturaEmail"
        Me.cmdCodAssinaturaEmail.Size = New System.Drawing.Size(24, 22)
        Me.cmdCodAssinaturaEmail.TabIndex = 26
        Me.cmdCodAssinaturaEmail.Text = "..."
        Me.cmdCodAssinaturaEmail.UseVisualStyleBackColor = False
        '
        'txCodAssinaturaEmail
        '
        Me.txCodAssinaturaEmail.Enabled = False
        Me.txCodAssinaturaEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodAssinaturaEmail.Location = New System.Drawing.Point(232, 122)
        Me.txCodAssinaturaEmail.MaxLength = 10
        Me.txCodAssinaturaEmail.Name = "txCodAssinaturaEmail"
        Me.txCodAssinaturaEmail.Size = New System.Drawing.Size(96, 20)
        Me.txCodAssinaturaEmail.TabIndex = 25
        '
        'VB6Label1
        '
        Me.VB6Label1.AutoSize = True
        Me.VB6Label1.BackColor = System.Drawing.SystemColors.Control
        Me.VB6Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.VB6Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VB6Label1.Location = New System.Drawing.Point(229, 104)
        Me.VB6Label1.Name = "VB6Label1"
        Me.VB6Label1.Size = New System.Drawing.Size(81, 13)
        Me.VB6Label1.TabIndex = 24
        Me.VB6Label1.Text = "Cód. Assinatura"
        '
        'chkHabilitado
        '
        Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
        Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHabilitado.Location = New System.Drawing.Point(614, 16)
        Me.chkHabilitado.Name = "chkHabilitado"
        Me.chkHabilitado.Size = New System.Drawing.Size(94, 15)
        Me.chkHabilitado.TabIndex = 22
        Me.chkHabilitado.Text = "Desabilitado"
        Me.chkHabilitado.UseVisualStyleBackColor = False
        '
        'cmbTipoEmail
        '
        Me.cmbTipoEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoEmail.Location = New System.Drawing.Point(8, 77)
        Me.cmbTipoEmail.Name = "cmbTipoEmail"
        Me.cmbTipoEmail.Size = New System.Drawing.Size(217, 21)
        Me.cmbTipoEmail.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cmbTipoEmail.TabIndex = 3
        '
        'cmdAnexo
        '
        Me.cmdAnexo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnexo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnexo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnexo.Location = New System.Drawing.Point(579, 77)
        Me.cmdAnexo.Name = "cmdAnexo"
        Me.cmdAnexo.Size = New System.Drawing.Size(24, 22)
        Me.cmdAnexo.TabIndex = 21
        Me.cmdAnexo.Text = "..."
        Me.cmdAnexo.UseVisualStyleBackColor = False
        '
        'fraOpt
        '
        Me.fraOpt.BackColor = System.Drawing.SystemColors.Control
        Me.fraOpt.Controls.Add(Me.chkAutomatico)
        Me.fraOpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOpt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOpt.Location = New System.Drawing.Point(611, 54)
        Me.fraOpt.Name = "fraOpt"
        Me.fraOpt.Size = New System.Drawing.Size(106, 43)
        Me.fraOpt.TabIndex = 20
        Me.fraOpt.TabStop = False
        Me.fraOpt.Text = "Opções de Envio"
        '
        'chkAutomatico
        '
        Me.chkAutomatico.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutomatico.Checked = True
        Me.chkAutomatico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutomatico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomatico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutomatico.Location = New System.Drawing.Point(13, 20)
        Me.chkAutomatico.Name = "chkAutomatico"
        Me.chkAutomatico.Size = New System.Drawing.Size(81, 15)
        Me.chkAutomatico.TabIndex = 5
        Me.chkAutomatico.Text = "Automático"
        Me.chkAutomatico.UseVisualStyleBackColor = False
        '
        'txTextoEmail1
        '
        Me.txTextoEmail1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTextoEmail1.Location = New System.Drawing.Point(8, 164)
        Me.txTextoEmail1.MaxLength = 2450
        Me.txTextoEmail1.Multiline = True
        Me.txTextoEmail1.Name = "txTextoEmail1"
        Me.txTextoEmail1.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txTextoEmail1.Size = New System.Drawing.Size(713, 91)
        Me.txTextoEmail1.TabIndex = 7
        '
        'txAnexoEmail
        '
        Me.txAnexoEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAnexoEmail.Location = New System.Drawing.Point(232, 78)
        Me.txAnexoEmail.MaxLength = 250
        Me.txAnexoEmail.Name = "txAnexoEmail"
        Me.txAnexoEmail.Size = New System.Drawing.Size(344, 20)
        Me.txAnexoEmail.TabIndex = 4
        '
        'cmdCodEmailCorp
        '
        Me.cmdCodEmailCorp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCodEmailCorp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCodEmailCorp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCodEmailCorp.Location = New System.Drawing.Point(108, 119)
        Me.cmdCodEmailCorp.Name = "cmdCodEmailCorp"
        Me.cmdCodEmailCorp.Size = New System.Drawing.Size(24, 22)
        Me.cmdCodEmailCorp.TabIndex = 13
        Me.cmdCodEmailCorp.Text = "..."
        Me.cmdCodEmailCorp.UseVisualStyleBackColor = False
        '
        'txCodEmailCorp
        '
        Me.txCodEmailCorp.Enabled = False
        Me.txCodEmailCorp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodEmailCorp.Location = New System.Drawing.Point(8, 120)
        Me.txCodEmailCorp.MaxLength = 10
        Me.txCodEmailCorp.Name = "txCodEmailCorp"
        Me.txCodEmailCorp.Size = New System.Drawing.Size(96, 20)
        Me.txCodEmailCorp.TabIndex = 6
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(112, 36)
        Me.txDescricao.MaxLength = 70
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.Size = New System.Drawing.Size(487, 20)
        Me.txDescricao.TabIndex = 2
        '
        'txCodTipoEmail
        '
        Me.txCodTipoEmail.Enabled = False
        Me.txCodTipoEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodTipoEmail.Location = New System.Drawing.Point(8, 36)
        Me.txCodTipoEmail.MaxLength = 10
        Me.txCodTipoEmail.Name = "txCodTipoEmail"
        Me.txCodTipoEmail.Size = New System.Drawing.Size(96, 20)
        Me.txCodTipoEmail.TabIndex = 1
        Me.txCodTipoEmail.TabStop = False
        '
        'lblEmailCorp
        '
        Me.lblEmailCorp.AutoSize = True
        Me.lblEmailCorp.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmailCorp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailCorp.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblEmailCorp.Location = New System.Drawing.Point(135, 124)
        Me.lblEmailCorp.Name = "lblEmailCorp"
        Me.lblEmailCorp.Size = New System.Drawing.Size(0, 13)
        Me.lblEmailCorp.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Texto do E-mail"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(230, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Anexo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Tipo de E-mail"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Cód. E-mail Corp."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(109, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Descrição"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(7, 20)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(84, 13)
        Me.Label0.TabIndex = 14
        Me.Label0.Text = "Cód. Tipo E-mail"
        '
        'cmdDialog_old
        '
        Me.cmdDialog_old.ColorDialog = Nothing
        Me.cmdDialog_old.FontDialog = Nothing
        Me.cmdDialog_old.FontSize = 8.0!
        Me.cmdDialog_old.Name = "cmdDialog"
        Me.cmdDialog_old.Name6 = "cmdDialog"
        Me.cmdDialog_old.OpenFileDialog = Nothing
        Me.cmdDialog_old.ParentForm = Me
        Me.cmdDialog_old.PrintDialog = Nothing
        Me.cmdDialog_old.SaveFileDialog = Nothing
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
        Me.CRTBAR1.Size = New System.Drawing.Size(747, 39)
        Me.CRTBAR1.TabIndex = 12
        '
        'f77CadCadastroEmail
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(747, 396)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 10160000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadCadastroEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.fraOpt.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents chkHabilitado As VBLibrary.VB6CheckBox
    Public WithEvents cmbTipoEmail As VBLibrary.VB6ComboBox
    Public WithEvents cmdDialog_old As VBLibrary.VB6CommonDialog
    Public WithEvents cmdAnexo As VBLibrary.VB6CommandButton
    Public WithEvents fraOpt As VBLibrary.VB6Frame
    Public WithEvents chkAutomatico As VBLibrary.VB6CheckBox
    Public WithEvents txTextoEmail1 As VBLibrary.VB6TextBox
    Public WithEvents txAnexoEmail As VBLibrary.VB6TextBox
    Public WithEvents cmdCodEmailCorp As VBLibrary.VB6CommandButton
    Public WithEvents txCodEmailCorp As VBLibrary.VB6TextBox
    Public WithEvents txDescricao As VBLibrary.VB6TextBox
    Public WithEvents txCodTipoEmail As VBLibrary.VB6TextBox
    Public WithEvents lblEmailCorp As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label0 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblAssinaturaEmail As VBLibrary.VB6Label
    Public WithEvents cmdCodAssinaturaEmail As VBLibrary.VB6CommandButton
    Public WithEvents txCodAssinaturaEmail As VBLibrary.VB6TextBox
    Public WithEvents VB6Label1 As VBLibrary.VB6Label
#End Region
End Class
