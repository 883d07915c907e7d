Partial Class MDICadastros
    Inherits VBLibrary.VB6MdiForm
    
    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDICadastros))
        Me.ImageList1 = New VBLibrary.VB6ImageList
        Me.ImageList1_Control = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New VBLibrary.VB6ImageList
        Me.ImageList2_Control = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New VBLibrary.VB6Timer(Me.components)
        Me.Toolbar = New VBLibrary.VB6Toolbar
        Me.Toolbar_Control = New System.Windows.Forms.ToolStrip
        Me.Toolbar_Button1 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button2 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button3 = New System.Windows.Forms.ToolStripSeparator
        Me.Toolbar_Button4 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button5 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button6 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button7 = New System.Windows.Forms.ToolStripSeparator
        Me.Toolbar_Button8 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button9 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button10 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button11 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button12 = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Button99 = New System.Windows.Forms.ToolStripButton
        Me.picSelEmp = New VBLibrary.VB6PictureBox
        Me.cmdFecha = New VBLibrary.VB6CommandButton
        Me.cbEmpresa = New VBLibrary.VB6ComboBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.stBar = New VBLibrary.VB6StatusBar
        Me.stBar_Control = New System.Windows.Forms.StatusStrip
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1 = New VBLibrary.VB6MainMenu
        Me.mnuArquivo = New VBLibrary.VB6Menu
        Me.mnuArqOpc_000 = New VBLibrary.VB6Menu
        Me.mnuArqOpc_001 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArqOpc_002 = New VBLibrary.VB6Menu
        Me.mnuArqOpc_003 = New VBLibrary.VB6Menu
        Me.mnuArqOpc_004 = New VBLibrary.VB6Menu
        Me.mnuArqOpc_005 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArqOpc_006 = New VBLibrary.VB6Menu
        Me.mnuCadastros = New VBLibrary.VB6Menu
        Me.mnuCadOpc_000 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_001 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_002 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_003 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_004 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_005 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_006 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_007 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_008 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_009 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_010 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_011 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_012 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_013 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_014 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_015 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_016 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_017 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_018 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_019 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_020 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_021 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_022 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_023 = New VBLibrary.VB6Menu
        Me.mnuDocColOpc_000 = New VBLibrary.VB6Menu
        Me.mnuDocColOpc_001 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_024 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_025 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_026 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_027 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_028 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_029 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_030 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_031 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_032 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_033 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_034 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_035 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_036 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_037 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_038 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_039 = New VBLibrary.VB6Menu
        Me.mnuCadOpcEstagio_000 = New VBLibrary.VB6Menu
        Me.mnuCadOpcEstagio_001 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_040 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_041 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_042 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_043 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_044 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_045 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_046 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_047 = New VBLibrary.VB6Menu
        Me.mnuCadOpc_048 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCadOpc_049 = New VBLibrary.VB6Menu
        Me.mnuParametros = New VBLibrary.VB6Menu
        Me.mnuParOpc_000 = New VBLibrary.VB6Menu
        Me.mnuParOpc_001 = New VBLibrary.VB6Menu
        Me.mnuParOpc_002 = New VBLibrary.VB6Menu
        Me.mnuOpcoes = New VBLibrary.VB6Menu
        Me.mnuRelat = New VBLibrary.VB6Menu
        Me.mnuRelOpc_000 = New VBLibrary.VB6Menu
        Me.mnuCustom = New VBLibrary.VB6Menu
        Me.mnuCustomOpc_000 = New VBLibrary.VB6Menu
        Me.mnuAjuda = New VBLibrary.VB6Menu
        Me.mnuAjuOpc_000 = New VBLibrary.VB6Menu
        Me.mnuAjuOpc_001 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAjuOpc_002 = New VBLibrary.VB6Menu
        CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageList2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Toolbar_Control.SuspendLayout()
        CType(Me.picSelEmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picSelEmp.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageList = Me.ImageList1_Control
        Me.ImageList1.MaskColor = System.Drawing.Color.Silver
        Me.ImageList1.Name = "ImageList1"
        Me.ImageList1.Name6 = "ImageList1"
        Me.ImageList1.ParentForm = Me
        Me.ImageList1_Control.ImageStream = CType(resources.GetObject("ImageList1_Control.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1_Control.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1_Control.Images.SetKeyName(0, "")
        Me.ImageList1_Control.Images.SetKeyName(1, "")
        Me.ImageList1_Control.Images.SetKeyName(2, "")
        Me.ImageList1_Control.Images.SetKeyName(3, "")
        Me.ImageList1_Control.Images.SetKeyName(4, "")
        Me.ImageList1_Control.Images.SetKeyName(5, "")
        Me.ImageList1_Control.Images.SetKeyName(6, "")
        Me.ImageList1_Control.Images.SetKeyName(7, "")
        Me.ImageList1_Control.Images.SetKeyName(8, "")
        Me.ImageList1_Control.Images.SetKeyName(9, "")
        Me.ImageList1_Control.Images.SetKeyName(10, "")
        Me.ImageList1_Control.Images.SetKeyName(11, "")
        Me.ImageList1_Control.Images.SetKeyName(12, "")
        Me.ImageList1_Control.Images.SetKeyName(13, "")
        Me.ImageList1_Control.Images.SetKeyName(14, "PESSOA2.BMP")
        '
        'ImageList2
        '
        Me.ImageList2.ImageList = Me.ImageList2_Control
        Me.ImageList2.MaskColor = System.Drawing.Color.Silver
        Me.ImageList2.Name = "ImageList2"
        Me.ImageList2.Name6 = "ImageList2"
        Me.ImageList2.ParentForm = Me
        Me.ImageList2_Control.ImageStream = CType(resources.GetObject("ImageList2_Control.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2_Control.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2_Control.Images.SetKeyName(0, "")
        Me.ImageList2_Control.Images.SetKeyName(1, "")
        Me.ImageList2_Control.Images.SetKeyName(2, "")
        Me.ImageList2_Control.Images.SetKeyName(3, "")
        Me.ImageList2_Control.Images.SetKeyName(4, "")
        Me.ImageList2_Control.Images.SetKeyName(5, "")
        Me.ImageList2_Control.Images.SetKeyName(6, "")
        '
        'Timer1
        '
        Me.Timer1.Name6 = "Timer1"
        Me.Timer1.ParentForm = Me
        '
        'Toolbar
        '
        Me.Toolbar.ButtonHeight = 329.7451!
        Me.Toolbar.ButtonWidth = 345.0425!
        Me.Toolbar.ImageList = Me.ImageList1
        Me.Toolbar.Location = New System.Drawing.Point(0, 24)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(2, 2)
        Me.Toolbar.ToolStrip = Me.Toolbar_Control
        '
        'Toolbar_Control
        '
        Me.Toolbar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Control.ImageList = Me.ImageList1.ImageList
        Me.Toolbar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Button1, Me.Toolbar_Button2, Me.Toolbar_Button3, Me.Toolbar_Button4, Me.Toolbar_Button5, Me.Toolbar_Button6, Me.Toolbar_Button7, Me.Toolbar_Button8, Me.Toolbar_Button9, Me.Toolbar_Button10, Me.Toolbar_Button11, Me.Toolbar_Button12, Me.Toolbar_Button99})
        Me.Toolbar_Control.Location = New System.Drawing.Point(0, 24)
        Me.Toolbar_Control.Name = "Toolbar_Control"
        Me.Toolbar_Control.Size = New System.Drawing.Size(783, 25)
        Me.Toolbar_Control.TabIndex = 2
        '
        'Toolbar_Button1
        '
        Me.Toolbar_Button1.AutoSize = False
        Me.Toolbar_Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button1.ImageIndex = 0
        Me.Toolbar_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button1.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button1.Name = "Toolbar_Button1"
        Me.Toolbar_Button1.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "SAI" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button1.ToolTipText = "Encerra o Programa"
        '
        'Toolbar_Button2
        '
        Me.Toolbar_Button2.AutoSize = False
        Me.Toolbar_Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button2.ImageIndex = 12
        Me.Toolbar_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button2.Name = "Toolbar_Button2"
        Me.Toolbar_Button2.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button2.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "EMPRESA" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button2.ToolTipText = "Seleciona Empresa"
        '
        'Toolbar_Button3
        '
        Me.Toolbar_Button3.AutoSize = False
        Me.Toolbar_Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button3.Name = "Toolbar_Button3"
        Me.Toolbar_Button3.Size = New System.Drawing.Size(7, 22)
        Me.Toolbar_Button3.Tag = "Style" & Global.Microsoft.VisualBasic.ChrW(13) & "3" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Toolbar_Button4
        '
        Me.Toolbar_Button4.AutoSize = False
        Me.Toolbar_Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button4.ImageIndex = 2
        Me.Toolbar_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button4.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button4.Name = "Toolbar_Button4"
        Me.Toolbar_Button4.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button4.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "CALENDAR" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button4.ToolTipText = "Abre o Calendário"
        '
        'Toolbar_Button5
        '
        Me.Toolbar_Button5.AutoSize = False
        Me.Toolbar_Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button5.ImageIndex = 3
        Me.Toolbar_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button5.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button5.Name = "Toolbar_Button5"
        Me.Toolbar_Button5.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button5.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "CALC" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button5.ToolTipText = "Abre a Calculadora do Windows"
        '
        'Toolbar_Button6
        '
        Me.Toolbar_Button6.AutoSize = False
        Me.Toolbar_Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button6.ImageIndex = 4
        Me.Toolbar_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button6.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button6.Name = "Toolbar_Button6"
        Me.Toolbar_Button6.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button6.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "AJUDA" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button6.ToolTipText = "Abre a Ajuda on-line"
        '
        'Toolbar_Button7
        '
        Me.Toolbar_Button7.AutoSize = False
        Me.Toolbar_Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button7.Name = "Toolbar_Button7"
        Me.Toolbar_Button7.Size = New System.Drawing.Size(7, 22)
        Me.Toolbar_Button7.Tag = "Style" & Global.Microsoft.VisualBasic.ChrW(13) & "3" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Toolbar_Button8
        '
        Me.Toolbar_Button8.AutoSize = False
        Me.Toolbar_Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button8.ImageIndex = 10
        Me.Toolbar_Button8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button8.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button8.Name = "Toolbar_Button8"
        Me.Toolbar_Button8.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button8.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "BANCO" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button8.ToolTipText = "Cadastro de Bancos"
        '
        'Toolbar_Button9
        '
        Me.Toolbar_Button9.AutoSize = False
        Me.Toolbar_Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button9.ImageIndex = 8
        Me.Toolbar_Button9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button9.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button9.Name = "Toolbar_Button9"
        Me.Toolbar_Button9.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button9.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "CADEMPRESA" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button9.ToolTipText = "Cadastro de Filiais"
        '
        'Toolbar_Button10
        '
        Me.Toolbar_Button10.AutoSize = False
        Me.Toolbar_Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button10.ImageIndex = 5
        Me.Toolbar_Button10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button10.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button10.Name = "Toolbar_Button10"
        Me.Toolbar_Button10.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button10.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "LOTACAO" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button10.ToolTipText = "Cadastro de Lotações"
        '
        'Toolbar_Button11
        '
        Me.Toolbar_Button11.AutoSize = False
        Me.Toolbar_Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button11.ImageIndex = 11
        Me.Toolbar_Button11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button11.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button11.Name = "Toolbar_Button11"
        Me.Toolbar_Button11.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button11.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "CCUSTO" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button11.ToolTipText = "Cadastro de Centros de Custos"
        '
        'Toolbar_Button12
        '
        Me.Toolbar_Button12.AutoSize = False
        Me.Toolbar_Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button12.ImageIndex = 13
        Me.Toolbar_Button12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolbar_Button12.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button12.Name = "Toolbar_Button12"
        Me.Toolbar_Button12.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button12.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "FORNECEDOR" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button12.ToolTipText = "Cadastro de Fornecedores"
        '
        'Toolbar_Button99
        '
        Me.Toolbar_Button99.AutoSize = False
        Me.Toolbar_Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolbar_Button99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Toolbar_Button99.Image = CType(resources.GetObject("Toolbar_Button99.Image"), System.Drawing.Image)
        Me.Toolbar_Button99.ImageTransparentColor = System.Drawing.Color.Silver
        Me.Toolbar_Button99.Name = "Toolbar_Button99"
        Me.Toolbar_Button99.Size = New System.Drawing.Size(23, 22)
        Me.Toolbar_Button99.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "GRAVATELA" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Toolbar_Button99.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Toolbar_Button99.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolbar_Button99.ToolTipText = "Grava a tela"
        '
        'picSelEmp
        '
        Me.picSelEmp.BackColor = System.Drawing.SystemColors.Control
        Me.picSelEmp.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.picSelEmp.Controls.Add(Me.cmdFecha)
        Me.picSelEmp.Controls.Add(Me.cbEmpresa)
        Me.picSelEmp.Controls.Add(Me.Label1)
        Me.picSelEmp.Dock = System.Windows.Forms.DockStyle.Top
        Me.picSelEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSelEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSelEmp.Location = New System.Drawing.Point(0, 49)
        Me.picSelEmp.Name = "picSelEmp"
        Me.picSelEmp.Size = New System.Drawing.Size(783, 29)
        Me.picSelEmp.TabIndex = 1
        '
        'cmdFecha
        '
        Me.cmdFecha.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFecha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFecha.Location = New System.Drawing.Point(561, 4)
        Me.cmdFecha.Name = "cmdFecha"
        Me.cmdFecha.Size = New System.Drawing.Size(53, 21)
        Me.cmdFecha.TabIndex = 5
        Me.cmdFecha.Text = "&Fecha"
        Me.cmdFecha.UseVisualStyleBackColor = False
        '
        'cbEmpresa
        '
        Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresa.Location = New System.Drawing.Point(115, 4)
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(441, 21)
        Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbEmpresa.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Selecione Empresa"
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 333)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3, Me.stBar_Panel4, Me.stBar_Panel5})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 333)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(783, 22)
        Me.stBar_Control.TabIndex = 0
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
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2000" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "DSN (BD) em uso"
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
        Me.stBar_Panel2.ToolTipText = "Empresa correntemente selecionada"
        '
        'stBar_Panel3
        '
        Me.stBar_Panel3.AutoSize = False
        Me.stBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel3.DoubleClickEnabled = True
        Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.Name = "stBar_Panel3"
        Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.ToolTipText = "Status do Módulo"
        '
        'stBar_Panel4
        '
        Me.stBar_Panel4.AutoSize = False
        Me.stBar_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel4.DoubleClickEnabled = True
        Me.stBar_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel4.Name = "stBar_Panel4"
        Me.stBar_Panel4.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel4.ToolTipText = "Versão do Módulo"
        '
        'stBar_Panel5
        '
        Me.stBar_Panel5.AutoSize = False
        Me.stBar_Panel5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel5.DoubleClickEnabled = True
        Me.stBar_Panel5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel5.Name = "stBar_Panel5"
        Me.stBar_Panel5.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel5.ToolTipText = "Tempo de inatividade"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArquivo, Me.mnuCadastros, Me.mnuParametros, Me.mnuOpcoes, Me.mnuRelat, Me.mnuCustom, Me.mnuAjuda})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(783, 24)
        Me.MenuStrip1.TabIndex = 4
        '
        'mnuArquivo
        '
        Me.mnuArquivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArqOpc_000, Me.mnuArqOpc_001, Me.mnuArqOpc_002, Me.mnuArqOpc_003, Me.mnuArqOpc_004, Me.mnuArqOpc_005, Me.mnuArqOpc_006})
        Me.mnuArquivo.Name = "mnuArquivo"
        Me.mnuArquivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArquivo.Text = "&Arquivo"
        '
        'mnuArqOpc_000
        '
        Me.mnuArqOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_000.Name = "mnuArqOpc_000"
        Me.mnuArqOpc_000.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_000.Text = "Seleção de &Empresa..."
        '
        'mnuArqOpc_001
        '
        Me.mnuArqOpc_001.Name = "mnuArqOpc_001"
        Me.mnuArqOpc_001.Size = New System.Drawing.Size(190, 6)
        '
        'mnuArqOpc_002
        '
        Me.mnuArqOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_002.Name = "mnuArqOpc_002"
        Me.mnuArqOpc_002.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_002.Text = "&Altera a Senha..."
        '
        'mnuArqOpc_003
        '
        Me.mnuArqOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_003.Name = "mnuArqOpc_003"
        Me.mnuArqOpc_003.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.mnuArqOpc_003.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_003.Text = "Bloqueia Módulo"
        '
        'mnuArqOpc_004
        '
        Me.mnuArqOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_004.Name = "mnuArqOpc_004"
        Me.mnuArqOpc_004.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_004.Text = "&Mostra títulos Toolbar"
        '
        'mnuArqOpc_005
        '
        Me.mnuArqOpc_005.Name = "mnuArqOpc_005"
        Me.mnuArqOpc_005.Size = New System.Drawing.Size(190, 6)
        '
        'mnuArqOpc_006
        '
        Me.mnuArqOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuArqOpc_006.Name = "mnuArqOpc_006"
        Me.mnuArqOpc_006.Size = New System.Drawing.Size(193, 22)
        Me.mnuArqOpc_006.Text = "&Sair"
        '
        'mnuCadastros
        '
        Me.mnuCadastros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadOpc_000, Me.mnuCadOpc_001, Me.mnuCadOpc_002, Me.mnuCadOpc_003, Me.mnuCadOpc_004, Me.mnuCadOpc_005, Me.mnuCadOpc_006, Me.mnuCadOpc_007, Me.mnuCadOpc_008, Me.mnuCadOpc_009, Me.mnuCadOpc_010, Me.mnuCadOpc_011, Me.mnuCadOpc_012, Me.mnuCadOpc_013, Me.mnuCadOpc_014, Me.mnuCadOpc_015, Me.mnuCadOpc_016, Me.mnuCadOpc_017, Me.mnuCadOpc_018, Me.mnuCadOpc_019, Me.mnuCadOpc_020, Me.mnuCadOpc_021, Me.mnuCadOpc_022, Me.mnuCadOpc_023, Me.mnuCadOpc_024, Me.mnuCadOpc_025, Me.mnuCadOpc_026, Me.mnuCadOpc_027, Me.mnuCadOpc_028, Me.mnuCadOpc_029, Me.mnuCadOpc_030, Me.mnuCadOpc_031, Me.mnuCadOpc_032, Me.mnuCadOpc_033, Me.mnuCadOpc_034, Me.mnuCadOpc_035, Me.mnuCadOpc_036, Me.mnuCadOpc_037, Me.mnuCadOpc_038, Me.mnuCadOpc_039, Me.mnuCadOpc_040, Me.mnuCadOpc_041, Me.mnuCadOpc_042, Me.mnuCadOpc_043, Me.mnuCadOpc_044, Me.mnuCadOpc_045, Me.mnuCadOpc_046, Me.mnuCadOpc_047, Me.mnuCadOpc_048, Me.mnuCadOpc_049})
        Me.mnuCadastros.Name = "mnuCadastros"
        Me.mnuCadastros.Size = New System.Drawing.Size(66, 20)
        Me.mnuCadastros.Text = "&Cadastros"
        '
        'mnuCadOpc_000
        '
        Me.mnuCadOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_000.Name = "mnuCadOpc_000"
        Me.mnuCadOpc_000.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_000.Text = "&Áreas da Empresa"
        Me.mnuCadOpc_000.Visible = False
        '
        'mnuCadOpc_001
        '
        Me.mnuCadOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_001.Name = "mnuCadOpc_001"
        Me.mnuCadOpc_001.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_001.Text = "&Bancos/Agências"
        '
        'mnuCadOpc_002
        '
        Me.mnuCadOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_002.Name = "mnuCadOpc_002"
        Me.mnuCadOpc_002.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_002.Text = "Chefias para &WEB"
        '
        'mnuCadOpc_003
        '
        Me.mnuCadOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_003.Name = "mnuCadOpc_003"
        Me.mnuCadOpc_003.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_003.Text = "C&hefias"
        '
        'mnuCadOpc_004
        '
        Me.mnuCadOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_004.Name = "mnuCadOpc_004"
        Me.mnuCadOpc_004.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_004.Text = "&Centros de Custo"
        '
        'mnuCadOpc_005
        '
        Me.mnuCadOpc_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_005.Name = "mnuCadOpc_005"
        Me.mnuCadOpc_005.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_005.Text = "Centros de R&esultados"
        '
        'mnuCadOpc_006
        '
        Me.mnuCadOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_006.Name = "mnuCadOpc_006"
        Me.mnuCadOpc_006.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_006.Text = "&Empresas"
        '
        'mnuCadOpc_007
        '
        Me.mnuCadOpc_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_007.Name = "mnuCadOpc_007"
        Me.mnuCadOpc_007.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_007.Text = "For&necedores"
        '
        'mnuCadOpc_008
        '
        Me.mnuCadOpc_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_008.Name = "mnuCadOpc_008"
        Me.mnuCadOpc_008.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_008.Text = "&Guias Recolhimento Previdência Social"
        Me.mnuCadOpc_008.Visible = False
        '
        'mnuCadOpc_009
        '
        Me.mnuCadOpc_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_009.Name = "mnuCadOpc_009"
        Me.mnuCadOpc_009.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_009.Text = "&Indicadores Econômicos"
        '
        'mnuCadOpc_010
        '
        Me.mnuCadOpc_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_010.Name = "mnuCadOpc_010"
        Me.mnuCadOpc_010.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_010.Text = "&Lotações"
        '
        'mnuCadOpc_011
        '
        Me.mnuCadOpc_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_011.Name = "mnuCadOpc_011"
        Me.mnuCadOpc_011.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_011.Text = "&Áreas da Empresa"
        '
        'mnuCadOpc_012
        '
        Me.mnuCadOpc_012.Name = "mnuCadOpc_012"
        Me.mnuCadOpc_012.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_013
        '
        Me.mnuCadOpc_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_013.Name = "mnuCadOpc_013"
        Me.mnuCadOpc_013.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_013.Text = "&Projetos"
        '
        'mnuCadOpc_014
        '
        Me.mnuCadOpc_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_014.Name = "mnuCadOpc_014"
        Me.mnuCadOpc_014.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_014.Text = "A&tividades dos Projetos"
        '
        'mnuCadOpc_015
        '
        Me.mnuCadOpc_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_015.Name = "mnuCadOpc_015"
        Me.mnuCadOpc_015.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_015.Text = "T&imes dos Projetos"
        '
        'mnuCadOpc_016
        '
        Me.mnuCadOpc_016.Name = "mnuCadOpc_016"
        Me.mnuCadOpc_016.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_017
        '
        Me.mnuCadOpc_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_017.Name = "mnuCadOpc_017"
        Me.mnuCadOpc_017.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_017.Text = "&Sindicatos"
        '
        'mnuCadOpc_018
        '
        Me.mnuCadOpc_018.Name = "mnuCadOpc_018"
        Me.mnuCadOpc_018.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_019
        '
        Me.mnuCadOpc_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_019.Name = "mnuCadOpc_019"
        Me.mnuCadOpc_019.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_019.Text = "Características &Auxiliares"
        '
        'mnuCadOpc_020
        '
        Me.mnuCadOpc_020.Name = "mnuCadOpc_020"
        Me.mnuCadOpc_020.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_021
        '
        Me.mnuCadOpc_021.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_021.Name = "mnuCadOpc_021"
        Me.mnuCadOpc_021.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_021.Text = "&Relatórios e Documentos de Usuário"
        '
        'mnuCadOpc_022
        '
        Me.mnuCadOpc_022.Name = "mnuCadOpc_022"
        Me.mnuCadOpc_022.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_023
        '
        Me.mnuCadOpc_023.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDocColOpc_000, Me.mnuDocColOpc_001})
        Me.mnuCadOpc_023.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_023.Name = "mnuCadOpc_023"
        Me.mnuCadOpc_023.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_023.Text = "&Estrutura dos Documentos do Colaborador"
        '
        'mnuDocColOpc_000
        '
        Me.mnuDocColOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDocColOpc_000.Name = "mnuDocColOpc_000"
        Me.mnuDocColOpc_000.Size = New System.Drawing.Size(199, 22)
        Me.mnuDocColOpc_000.Text = "Parâmetros"
        '
        'mnuDocColOpc_001
        '
        Me.mnuDocColOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDocColOpc_001.Name = "mnuDocColOpc_001"
        Me.mnuDocColOpc_001.Size = New System.Drawing.Size(199, 22)
        Me.mnuDocColOpc_001.Text = "&Estrutura dos Documentos"
        '
        'mnuCadOpc_024
        '
        Me.mnuCadOpc_024.Name = "mnuCadOpc_024"
        Me.mnuCadOpc_024.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_025
        '
        Me.mnuCadOpc_025.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_025.Name = "mnuCadOpc_025"
        Me.mnuCadOpc_025.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_025.Text = "&Municípios"
        '
        'mnuCadOpc_026
        '
        Me.mnuCadOpc_026.Name = "mnuCadOpc_026"
        Me.mnuCadOpc_026.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_027
        '
        Me.mnuCadOpc_027.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_027.Name = "mnuCadOpc_027"
        Me.mnuCadOpc_027.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_027.Text = "&Máscara de Edição"
        '
        'mnuCadOpc_028
        '
        Me.mnuCadOpc_028.Name = "mnuCadOpc_028"
        Me.mnuCadOpc_028.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_029
        '
        Me.mnuCadOpc_029.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_029.Name = "mnuCadOpc_029"
        Me.mnuCadOpc_029.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_029.Text = "Servidores"
        '
        'mnuCadOpc_030
        '
        Me.mnuCadOpc_030.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_030.Name = "mnuCadOpc_030"
        Me.mnuCadOpc_030.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_030.Text = "E-mails Corporativos"
        '
        'mnuCadOpc_031
        '
        Me.mnuCadOpc_031.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_031.Name = "mnuCadOpc_031"
        Me.mnuCadOpc_031.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_031.Text = "Cadastro de E-mails"
        '
        'mnuCadOpc_032
        '
        Me.mnuCadOpc_032.Name = "mnuCadOpc_032"
        Me.mnuCadOpc_032.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_033
        '
        Me.mnuCadOpc_033.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_033.Name = "mnuCadOpc_033"
        Me.mnuCadOpc_033.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_033.Text = "Disciplinas"
        '
        'mnuCadOpc_034
        '
        Me.mnuCadOpc_034.Name = "mnuCadOpc_034"
        Me.mnuCadOpc_034.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_035
        '
        Me.mnuCadOpc_035.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_035.Name = "mnuCadOpc_035"
        Me.mnuCadOpc_035.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_035.Text = "Linhas de Negócio"
        Me.mnuCadOpc_035.Visible = False
        '
        'mnuCadOpc_036
        '
        Me.mnuCadOpc_036.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_036.Name = "mnuCadOpc_036"
        Me.mnuCadOpc_036.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_036.Text = "Linhas de Negócio - Projetos"
        Me.mnuCadOpc_036.Visible = False
        '
        'mnuCadOpc_037
        '
        Me.mnuCadOpc_037.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_037.Name = "mnuCadOpc_037"
        Me.mnuCadOpc_037.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_037.Text = "C.Custo X Linha Neg. X Projeto"
        Me.mnuCadOpc_037.Visible = False
        '
        'mnuCadOpc_038
        '
        Me.mnuCadOpc_038.Name = "mnuCadOpc_038"
        Me.mnuCadOpc_038.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_039
        '
        Me.mnuCadOpc_039.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadOpcEstagio_000, Me.mnuCadOpcEstagio_001})
        Me.mnuCadOpc_039.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_039.Name = "mnuCadOpc_039"
        Me.mnuCadOpc_039.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_039.Text = "Estágio"
        '
        'mnuCadOpcEstagio_000
        '
        Me.mnuCadOpcEstagio_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpcEstagio_000.Name = "mnuCadOpcEstagio_000"
        Me.mnuCadOpcEstagio_000.Size = New System.Drawing.Size(172, 22)
        Me.mnuCadOpcEstagio_000.Text = "Instituição de Ensino"
        '
        'mnuCadOpcEstagio_001
        '
        Me.mnuCadOpcEstagio_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpcEstagio_001.Name = "mnuCadOpcEstagio_001"
        Me.mnuCadOpcEstagio_001.Size = New System.Drawing.Size(172, 22)
        Me.mnuCadOpcEstagio_001.Text = " Agente Integração"
        '
        'mnuCadOpc_040
        '
        Me.mnuCadOpc_040.Name = "mnuCadOpc_040"
        Me.mnuCadOpc_040.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_041
        '
        Me.mnuCadOpc_041.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_041.Name = "mnuCadOpc_041"
        Me.mnuCadOpc_041.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_041.Text = "Unidades de Negócio"
        '
        'mnuCadOpc_042
        '
        Me.mnuCadOpc_042.Name = "mnuCadOpc_042"
        Me.mnuCadOpc_042.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_043
        '
        Me.mnuCadOpc_043.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_043.Name = "mnuCadOpc_043"
        Me.mnuCadOpc_043.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_043.Text = "Centro Custo x Sindicato x Mão de Obra"
        '
        'mnuCadOpc_044
        '
        Me.mnuCadOpc_044.Name = "mnuCadOpc_044"
        Me.mnuCadOpc_044.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_045
        '
        Me.mnuCadOpc_045.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_045.Name = "mnuCadOpc_045"
        Me.mnuCadOpc_045.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_045.Text = "Branch"
        '
        'mnuCadOpc_046
        '
        Me.mnuCadOpc_046.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_046.Name = "mnuCadOpc_046"
        Me.mnuCadOpc_046.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_046.Text = "Cadastro de Contratos"
        '
        'mnuCadOpc_047
        '
        Me.mnuCadOpc_047.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_047.Name = "mnuCadOpc_047"
        Me.mnuCadOpc_047.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_047.Text = "Níveis de Aprovação (Portal)"
        '
        'mnuCadOpc_048
        '
        Me.mnuCadOpc_048.Name = "mnuCadOpc_048"
        Me.mnuCadOpc_048.Size = New System.Drawing.Size(271, 6)
        '
        'mnuCadOpc_049
        '
        Me.mnuCadOpc_049.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCadOpc_049.Name = "mnuCadOpc_049"
        Me.mnuCadOpc_049.Size = New System.Drawing.Size(274, 22)
        Me.mnuCadOpc_049.Text = "Cadastro De/Para - MEGA RH"
        '
        'mnuParametros
        '
        Me.mnuParametros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuParOpc_000, Me.mnuParOpc_001, Me.mnuParOpc_002})
        Me.mnuParametros.Name = "mnuParametros"
        Me.mnuParametros.Size = New System.Drawing.Size(72, 20)
        Me.mnuParametros.Text = "&Parâmetros"
        '
        'mnuParOpc_000
        '
        Me.mnuParOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuParOpc_000.Name = "mnuParOpc_000"
        Me.mnuParOpc_000.Size = New System.Drawing.Size(115, 22)
        Me.mnuParOpc_000.Text = "&Globais"
        '
        'mnuParOpc_001
        '
        Me.mnuParOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuParOpc_001.Name = "mnuParOpc_001"
        Me.mnuParOpc_001.Size = New System.Drawing.Size(115, 22)
        Me.mnuParOpc_001.Text = "Empresa"
        '
        'mnuParOpc_002
        '
        Me.mnuParOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuParOpc_002.Name = "mnuParOpc_002"
        Me.mnuParOpc_002.Size = New System.Drawing.Size(115, 22)
        Me.mnuParOpc_002.Text = "&Filial"
        '
        'mnuOpcoes
        '
        Me.mnuOpcoes.Name = "mnuOpcoes"
        Me.mnuOpcoes.Size = New System.Drawing.Size(56, 20)
        Me.mnuOpcoes.Text = "&Opções"
        '
        'mnuRelat
        '
        Me.mnuRelat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRelOpc_000})
        Me.mnuRelat.Name = "mnuRelat"
        Me.mnuRelat.Size = New System.Drawing.Size(66, 20)
        Me.mnuRelat.Text = "&Relatórios"
        '
        'mnuRelOpc_000
        '
        Me.mnuRelOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRelOpc_000.Name = "mnuRelOpc_000"
        Me.mnuRelOpc_000.Size = New System.Drawing.Size(128, 22)
        Me.mnuRelOpc_000.Text = "&Especiais..."
        '
        'mnuCustom
        '
        Me.mnuCustom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomOpc_000})
        Me.mnuCustom.Name = "mnuCustom"
        Me.mnuCustom.Size = New System.Drawing.Size(85, 20)
        Me.mnuCustom.Text = "Customi&zação"
        '
        'mnuCustomOpc_000
        '
        Me.mnuCustomOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCustomOpc_000.Name = "mnuCustomOpc_000"
        Me.mnuCustomOpc_000.Size = New System.Drawing.Size(132, 22)
        Me.mnuCustomOpc_000.Text = "<lista vazia>"
        '
        'mnuAjuda
        '
        Me.mnuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAjuOpc_000, Me.mnuAjuOpc_001, Me.mnuAjuOpc_002})
        Me.mnuAjuda.Name = "mnuAjuda"
        Me.mnuAjuda.Size = New System.Drawing.Size(46, 20)
        Me.mnuAjuda.Text = "Aj&uda"
        '
        'mnuAjuOpc_000
        '
        Me.mnuAjuOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAjuOpc_000.Name = "mnuAjuOpc_000"
        Me.mnuAjuOpc_000.Size = New System.Drawing.Size(181, 22)
        Me.mnuAjuOpc_000.Text = "&Procurar ajuda sobre..."
        '
        'mnuAjuOpc_001
        '
        Me.mnuAjuOpc_001.Name = "mnuAjuOpc_001"
        Me.mnuAjuOpc_001.Size = New System.Drawing.Size(178, 6)
        '
        'mnuAjuOpc_002
        '
        Me.mnuAjuOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAjuOpc_002.Name = "mnuAjuOpc_002"
        Me.mnuAjuOpc_002.Size = New System.Drawing.Size(181, 22)
        Me.mnuAjuOpc_002.Text = "&Sobre o Humanus..."
        '
        'MDICadastros
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(783, 355)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.picSelEmp)
        Me.Controls.Add(Me.Toolbar_Control)
        Me.Controls.Add(Me.Toolbar)
        Me.Controls.Add(Me.stBar_Control)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpContextID = 10000000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(372, 186)
        Me.MinimumSize = New System.Drawing.Size(636, 394)
        Me.Name = "MDICadastros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CR Cadastros Gerais V.8.0"
        Me.Controls.SetChildIndex(Me.MenuStrip1, 0)
        Me.Controls.SetChildIndex(Me.stBar_Control, 0)
        Me.Controls.SetChildIndex(Me.Toolbar, 0)
        Me.Controls.SetChildIndex(Me.Toolbar_Control, 0)
        Me.Controls.SetChildIndex(Me.picSelEmp, 0)
        Me.Controls.SetChildIndex(Me.stBar, 0)
        CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageList2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Toolbar_Control.ResumeLayout(False)
        Me.Toolbar_Control.PerformLayout()
        CType(Me.picSelEmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picSelEmp.ResumeLayout(False)
        Me.picSelEmp.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
