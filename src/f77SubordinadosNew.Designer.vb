<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77SubordinadosNew
    Inherits VBLibrary.VB6Form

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

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public opAtiv As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Friend WithEvents SSTab1 As VBLibrary.VB6SSTab
    Friend WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents chkVisualizacaoChefia As VBLibrary.VB6CheckBox
    Friend WithEvents cbFiliais As VBLibrary.VB6ComboBox
    Friend WithEvents cbTpPess As VBLibrary.VB6ComboBox
    Friend WithEvents lstLotac As VBLibrary.VB6ListBox
    Friend WithEvents cmdInicializaFiltros As VBLibrary.VB6CommandButton
    Friend WithEvents cmdExecutaFiltro As VBLibrary.VB6CommandButton
    Friend WithEvents frAtivos As VBLibrary.VB6Frame
    Friend WithEvents opAtiv_002 As VBLibrary.VB6OptionButton
    Friend WithEvents opAtiv_001 As VBLibrary.VB6OptionButton
    Friend WithEvents opAtiv_000 As VBLibrary.VB6OptionButton
    Friend WithEvents cmdSelecionaTodasLotac As VBLibrary.VB6CommandButton
    Friend WithEvents cmdDesmarcaTodasLotac As VBLibrary.VB6CommandButton
    Friend WithEvents Label2 As VBLibrary.VB6Label
    Friend WithEvents Label3 As VBLibrary.VB6Label
    Friend WithEvents Label6 As VBLibrary.VB6Label
    Friend WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents chkSubstituiChefia As VBLibrary.VB6CheckBox
    Friend WithEvents grSubordinados As VBLibrary.VB6MSFlexGrid
    Friend WithEvents cmdSelecionaTodos As VBLibrary.VB6CommandButton
    Friend WithEvents cmdDesmarcaTodos As VBLibrary.VB6CommandButton
    Friend WithEvents picOk As VBLibrary.VB6PictureBox
    Friend WithEvents Label1 As VBLibrary.VB6Label
    Friend WithEvents frmChefia As VBLibrary.VB6Frame
    Friend WithEvents cbEmpresas As VBLibrary.VB6ComboBox
    Friend WithEvents CRMATR1 As CRSelMat80.CRMATR
    Friend WithEvents Label7 As VBLibrary.VB6Label
    Friend WithEvents picTitulo As VBLibrary.VB6PictureBox
    Friend WithEvents lblTitulo As VBLibrary.VB6Label
    Friend WithEvents lblSubtitulo As VBLibrary.VB6Label
    Friend WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Friend WithEvents Label4 As VBLibrary.VB6Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77SubordinadosNew))
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.chkVisualizacaoChefia = New VBLibrary.VB6CheckBox()
        Me.cbFiliais = New VBLibrary.VB6ComboBox()
        Me.cbTpPess = New VBLibrary.VB6ComboBox()
        Me.lstLotac = New VBLibrary.VB6ListBox()
        Me.cmdInicializaFiltros = New VBLibrary.VB6CommandButton()
        Me.cmdExecutaFiltro = New VBLibrary.VB6CommandButton()
        Me.frAtivos = New VBLibrary.VB6Frame()
        Me.opAtiv_002 = New VBLibrary.VB6OptionButton()
        Me.opAtiv_001 = New VBLibrary.VB6OptionButton()
        Me.opAtiv_000 = New VBLibrary.VB6OptionButton()
        Me.cmdSelecionaTodasLotac = New VBLibrary.VB6CommandButton()
        Me.cmdDesmarcaTodasLotac = New VBLibrary.VB6CommandButton()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkSubstituiChefia = New VBLibrary.VB6CheckBox()
        Me.grSubordinados = New VBLibrary.VB6MSFlexGrid()
        Me.cmdSelecionaTodos = New VBLibrary.VB6CommandButton()
        Me.cmdDesmarcaTodos = New VBLibrary.VB6CommandButton()
        Me.picOk = New VBLibrary.VB6PictureBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.frmChefia = New VBLibrary.VB6Frame()
        Me.cbEmpresas = New VBLibrary.VB6ComboBox()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label4 = New VBLibrary.VB6Label()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frAtivos.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.grSubordinados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmChefia.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 224)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(577, 321)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 1
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 9
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.chkVisualizacaoChefia)
        Me.SSTab1_TabPage0.Controls.Add(Me.cbFiliais)
        Me.SSTab1_TabPage0.Controls.Add(Me.cbTpPess)
        Me.SSTab1_TabPage0.Controls.Add(Me.lstLotac)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdInicializaFiltros)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdExecutaFiltro)
        Me.SSTab1_TabPage0.Controls.Add(Me.frAtivos)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdSelecionaTodasLotac)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdDesmarcaTodasLotac)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label6)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(569, 293)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Filtro de Seleção"
        '
        'chkVisualizacaoChefia
        '
        Me.chkVisualizacaoChefia.BackColor = System.Drawing.SystemColors.Control
        Me.chkVisualizacaoChefia.Checked = True
        Me.chkVisualizacaoChefia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVisualizacaoChefia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVisualizacaoChefia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVisualizacaoChefia.Location = New System.Drawing.Point(440, 120)
        Me.chkVisualizacaoChefia.Name = "chkVisualizacaoChefia"
        Me.chkVisualizacaoChefia.Size = New System.Drawing.Size(125, 22)
        Me.chkVisualizacaoChefia.TabIndex = 31
        Me.chkVisualizacaoChefia.Text = "Específico da chefia"
        Me.ToolTip1.SetToolTip(Me.chkVisualizacaoChefia, "Exibe somente Filiais, Lotações e Tipos de pessoas vinculados a chefia corrente.")
        Me.chkVisualizacaoChefia.UseVisualStyleBackColor = False
        '
        'cbFiliais
        '
        Me.cbFiliais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFiliais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFiliais.Location = New System.Drawing.Point(45, 12)
        Me.cbFiliais.Name = "cbFiliais"
        Me.cbFiliais.Size = New System.Drawing.Size(137, 21)
        Me.cbFiliais.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFiliais.TabIndex = 26
        '
        'cbTpPess
        '
        Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPess.Location = New System.Drawing.Point(276, 12)
        Me.cbTpPess.Name = "cbTpPess"
        Me.cbTpPess.Size = New System.Drawing.Size(156, 21)
        Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpPess.TabIndex = 25
        '
        'lstLotac
        '
        Me.lstLotac.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotac.ItemHeight = 14
        Me.lstLotac.Location = New System.Drawing.Point(16, 56)
        Me.lstLotac.Name = "lstLotac"
        Me.lstLotac.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstLotac.Size = New System.Drawing.Size(417, 200)
        Me.lstLotac.TabIndex = 24
        '
        'cmdInicializaFiltros
        '
        Me.cmdInicializaFiltros.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInicializaFiltros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInicializaFiltros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInicializaFiltros.Location = New System.Drawing.Point(440, 148)
        Me.cmdInicializaFiltros.Name = "cmdInicializaFiltros"
        Me.cmdInicializaFiltros.Size = New System.Drawing.Size(125, 22)
        Me.cmdInicializaFiltros.TabIndex = 23
        Me.cmdInicializaFiltros.Text = "&Inicializar Filtros"
        Me.cmdInicializaFiltros.UseVisualStyleBackColor = False
        '
        'cmdExecutaFiltro
        '
        Me.cmdExecutaFiltro.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExecutaFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExecutaFiltro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExecutaFiltro.Location = New System.Drawing.Point(440, 172)
        Me.cmdExecutaFiltro.Name = "cmdExecutaFiltro"
        Me.cmdExecutaFiltro.Size = New System.Drawing.Size(125, 22)
        Me.cmdExecutaFiltro.TabIndex = 22
        Me.cmdExecutaFiltro.Text = "&Filtrar"
        Me.cmdExecutaFiltro.UseVisualStyleBackColor = False
        '
        'frAtivos
        '
        Me.frAtivos.BackColor = System.Drawing.SystemColors.Control
        Me.frAtivos.Controls.Add(Me.opAtiv_002)
        Me.frAtivos.Controls.Add(Me.opAtiv_001)
        Me.frAtivos.Controls.Add(Me.opAtiv_000)
        Me.frAtivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtivos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtivos.Location = New System.Drawing.Point(440, 50)
        Me.frAtivos.Name = "frAtivos"
        Me.frAtivos.Size = New System.Drawing.Size(125, 68)
        Me.frAtivos.TabIndex = 18
        Me.frAtivos.TabStop = False
        Me.frAtivos.Text = "Visualização"
        '
        'opAtiv_002
        '
        Me.opAtiv_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAtiv_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtiv_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtiv_002.Location = New System.Drawing.Point(19, 49)
        Me.opAtiv_002.Name = "opAtiv_002"
        Me.opAtiv_002.Size = New System.Drawing.Size(57, 16)
        Me.opAtiv_002.TabIndex = 21
        Me.opAtiv_002.TabStop = True
        Me.opAtiv_002.Text = "Todos"
        Me.opAtiv_002.UseVisualStyleBackColor = False
        '
        'opAtiv_001
        '
        Me.opAtiv_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAtiv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtiv_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtiv_001.Location = New System.Drawing.Point(19, 33)
        Me.opAtiv_001.Name = "opAtiv_001"
        Me.opAtiv_001.Size = New System.Drawing.Size(81, 16)
        Me.opAtiv_001.TabIndex = 20
        Me.opAtiv_001.TabStop = True
        Me.opAtiv_001.Text = "Demitidos"
        Me.opAtiv_001.UseVisualStyleBackColor = False
        '
        'opAtiv_000
        '
        Me.opAtiv_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAtiv_000.Checked = True
        Me.opAtiv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtiv_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtiv_000.Location = New System.Drawing.Point(19, 17)
        Me.opAtiv_000.Name = "opAtiv_000"
        Me.opAtiv_000.Size = New System.Drawing.Size(57, 16)
        Me.opAtiv_000.TabIndex = 19
        Me.opAtiv_000.TabStop = True
        Me.opAtiv_000.Text = "Ativos"
        Me.opAtiv_000.UseVisualStyleBackColor = False
        '
        'cmdSelecionaTodasLotac
        '
        Me.cmdSelecionaTodasLotac.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelecionaTodasLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelecionaTodasLotac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelecionaTodasLotac.Location = New System.Drawing.Point(16, 263)
        Me.cmdSelecionaTodasLotac.Name = "cmdSelecionaTodasLotac"
        Me.cmdSelecionaTodasLotac.Size = New System.Drawing.Size(125, 22)
        Me.cmdSelecionaTodasLotac.TabIndex = 17
        Me.cmdSelecionaTodasLotac.Text = "&Seleciona Todas"
        Me.cmdSelecionaTodasLotac.UseVisualStyleBackColor = False
        '
        'cmdDesmarcaTodasLotac
        '
        Me.cmdDesmarcaTodasLotac.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodasLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodasLotac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodasLotac.Location = New System.Drawing.Point(152, 263)
        Me.cmdDesmarcaTodasLotac.Name = "cmdDesmarcaTodasLotac"
        Me.cmdDesmarcaTodasLotac.Size = New System.Drawing.Size(125, 22)
        Me.cmdDesmarcaTodasLotac.TabIndex = 16
        Me.cmdDesmarcaTodasLotac.Text = "&Desmarca Todas"
        Me.cmdDesmarcaTodasLotac.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Filial"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(192, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Tipo de Pessoa"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Lotações"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.chkSubstituiChefia)
        Me.SSTab1_TabPage1.Controls.Add(Me.grSubordinados)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdSelecionaTodos)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesmarcaTodos)
        Me.SSTab1_TabPage1.Controls.Add(Me.picOk)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(569, 293)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Colaboradores"
        '
        'chkSubstituiChefia
        '
        Me.chkSubstituiChefia.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubstituiChefia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSubstituiChefia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubstituiChefia.Location = New System.Drawing.Point(432, 9)
        Me.chkSubstituiChefia.Name = "chkSubstituiChefia"
        Me.chkSubstituiChefia.Size = New System.Drawing.Size(135, 17)
        Me.chkSubstituiChefia.TabIndex = 30
        Me.chkSubstituiChefia.Text = "Substituição de Chefia"
        Me.chkSubstituiChefia.UseVisualStyleBackColor = False
        '
        'grSubordinados
        '
        Me.grSubordinados.AllowBigSelection = False
        Me.grSubordinados.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grSubordinados.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grSubordinados.BackColorBkg = System.Drawing.Color.Empty
        Me.grSubordinados.BackColorFixed = System.Drawing.Color.Empty
        Me.grSubordinados.BackColorSel = System.Drawing.Color.Empty
        Me.grSubordinados.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grSubordinados.Cols = 4
        Me.grSubordinados.FixedCols = 0
        Me.grSubordinados.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grSubordinados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grSubordinados.ForeColorFixed = System.Drawing.Color.Empty
        Me.grSubordinados.ForeColorSel = System.Drawing.Color.Empty
        Me.grSubordinados.FormatString = Nothing
        Me.grSubordinados.GridColor = System.Drawing.Color.Empty
        Me.grSubordinados.GridColorFixed = System.Drawing.Color.Empty
        Me.grSubordinados.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grSubordinados.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grSubordinados.GridLineWidth = 0
        Me.grSubordinados.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grSubordinados.Location = New System.Drawing.Point(8, 28)
        Me.grSubordinados.Name = "grSubordinados"
        Me.grSubordinados.Redraw = False
        Me.grSubordinados.Size = New System.Drawing.Size(553, 231)
        Me.grSubordinados.TabIndex = 15
        '
        'cmdSelecionaTodos
        '
        Me.cmdSelecionaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelecionaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelecionaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelecionaTodos.Location = New System.Drawing.Point(16, 263)
        Me.cmdSelecionaTodos.Name = "cmdSelecionaTodos"
        Me.cmdSelecionaTodos.Size = New System.Drawing.Size(125, 22)
        Me.cmdSelecionaTodos.TabIndex = 12
        Me.cmdSelecionaTodos.Text = "&Seleciona Todos"
        Me.cmdSelecionaTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmarcaTodos
        '
        Me.cmdDesmarcaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos.Location = New System.Drawing.Point(152, 263)
        Me.cmdDesmarcaTodos.Name = "cmdDesmarcaTodos"
        Me.cmdDesmarcaTodos.Size = New System.Drawing.Size(125, 22)
        Me.cmdDesmarcaTodos.TabIndex = 11
        Me.cmdDesmarcaTodos.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos.UseVisualStyleBackColor = False
        '
        'picOk
        '
        Me.picOk.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.picOk.BackColor = System.Drawing.SystemColors.Window
        Me.picOk.BackgroundImage = CType(resources.GetObject("picOk.BackgroundImage"), System.Drawing.Image)
        Me.picOk.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.picOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picOk.Location = New System.Drawing.Point(480, 260)
        Me.picOk.Name = "picOk"
        Me.picOk.Size = New System.Drawing.Size(25, 17)
        Me.picOk.TabIndex = 10
        Me.picOk.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Subordinados:"
        '
        'frmChefia
        '
        Me.frmChefia.BackColor = System.Drawing.SystemColors.Control
        Me.frmChefia.Controls.Add(Me.cbEmpresas)
        Me.frmChefia.Controls.Add(Me.CRMATR1)
        Me.frmChefia.Controls.Add(Me.Label7)
        Me.frmChefia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmChefia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmChefia.Location = New System.Drawing.Point(8, 88)
        Me.frmChefia.Name = "frmChefia"
        Me.frmChefia.Size = New System.Drawing.Size(573, 130)
        Me.frmChefia.TabIndex = 5
        Me.frmChefia.TabStop = False
        Me.frmChefia.Text = "Chefia "
        '
        'cbEmpresas
        '
        Me.cbEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresas.Location = New System.Drawing.Point(60, 24)
        Me.cbEmpresas.Name = "cbEmpresas"
        Me.cbEmpresas.Size = New System.Drawing.Size(504, 21)
        Me.cbEmpresas.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbEmpresas.TabIndex = 8
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(8, 48)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(556, 76)
        Me.CRMATR1.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Empresa:"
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
        Me.picTitulo.Size = New System.Drawing.Size(593, 49)
        Me.picTitulo.TabIndex = 0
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
        Me.lblTitulo.Size = New System.Drawing.Size(84, 13)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Subordinados"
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
        Me.lblSubtitulo.Size = New System.Drawing.Size(239, 13)
        Me.lblSubtitulo.TabIndex = 1
        Me.lblSubtitulo.Text = "Relação de subordinados da Chefia selecionada."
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
        Me.CRTBAR1.Size = New System.Drawing.Size(593, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(144, 282)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(421, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "* Os nomes assinalados são subordinados da chefia selecionada, nesta Filial e Lotação."
        '
        'f77SubordinadosNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(593, 552)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.frmChefia)
        Me.Controls.Add(Me.Label4)
        Me.HelpContextID = 10106100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77SubordinadosNew"
        Me.Text = "Chefias"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.frAtivos.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        CType(Me.grSubordinados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmChefia.ResumeLayout(False)
        Me.frmChefia.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
