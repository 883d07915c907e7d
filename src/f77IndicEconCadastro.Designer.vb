<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77IndicEconCadastro
    Inherits VBLibrary.VB6Form

    Private components As System.ComponentModel.IContainer
    Public opTpInd As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents frEdIndicador As VBLibrary.VB6Frame
    Public WithEvents ckMoeda As VBLibrary.VB6CheckBox
    Public WithEvents frTpIndic As VBLibrary.VB6Frame
    Public WithEvents opTpInd_000 As VBLibrary.VB6OptionButton
    Public WithEvents opTpInd_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpInd_002 As VBLibrary.VB6OptionButton
    Public WithEvents txSimbolo As VBLibrary.VB6TextBox
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents txCodIndic As VBLibrary.VB6TextBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents grIE As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents txValorFacial As VBLibrary.VB6TextBox
    Public WithEvents grComp As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents lblIEComposicao As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents frEdCotacao As VBLibrary.VB6Frame
    Public WithEvents txIndFtDiv As VBLibrary.VB6TextBox
    Public WithEvents txIndFtMult As VBLibrary.VB6TextBox
    Public WithEvents txIndValor As VBLibrary.VB6TextBox
    Public WithEvents txIndData As VBLibrary.VB6MaskEdBox
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cmdMostra As VBLibrary.VB6CommandButton
    Public WithEvents txeDataInicio As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents grCot As VBLibrary.VB6MSFlexGrid
    Public WithEvents lblIECotacao As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77IndicEconCadastro))
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.frEdIndicador = New VBLibrary.VB6Frame()
        Me.ckMoeda = New VBLibrary.VB6CheckBox()
        Me.frTpIndic = New VBLibrary.VB6Frame()
        Me.opTpInd_000 = New VBLibrary.VB6OptionButton()
        Me.opTpInd_001 = New VBLibrary.VB6OptionButton()
        Me.opTpInd_002 = New VBLibrary.VB6OptionButton()
        Me.txSimbolo = New VBLibrary.VB6TextBox()
        Me.txDenom = New VBLibrary.VB6TextBox()
        Me.txCodIndic = New VBLibrary.VB6TextBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.grIE = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.txValorFacial = New VBLibrary.VB6TextBox()
        Me.grComp = New VBLibrary.VB6MSFlexGrid()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.lblIEComposicao = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.frEdCotacao = New VBLibrary.VB6Frame()
        Me.txIndFtDiv = New VBLibrary.VB6TextBox()
        Me.txIndFtMult = New VBLibrary.VB6TextBox()
        Me.txIndValor = New VBLibrary.VB6TextBox()
        Me.txIndData = New VBLibrary.VB6MaskEdBox()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.cmdMostra = New VBLibrary.VB6CommandButton()
        Me.txeDataInicio = New VBLibrary.VB6MaskEdBox()
        Me.txeDataFinal = New VBLibrary.VB6MaskEdBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.grCot = New VBLibrary.VB6MSFlexGrid()
        Me.lblIECotacao = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frEdIndicador.SuspendLayout()
        Me.frTpIndic.SuspendLayout()
        CType(Me.grIE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.grComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.frEdCotacao.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 96)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(569, 325)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 11
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.frEdIndicador)
        Me.SSTab1_TabPage0.Controls.Add(Me.grIE)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(561, 297)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'frEdIndicador
        '
        Me.frEdIndicador.BackColor = System.Drawing.SystemColors.Control
        Me.frEdIndicador.Controls.Add(Me.ckMoeda)
        Me.frEdIndicador.Controls.Add(Me.frTpIndic)
        Me.frEdIndicador.Controls.Add(Me.txSimbolo)
        Me.frEdIndicador.Controls.Add(Me.txDenom)
        Me.frEdIndicador.Controls.Add(Me.txCodIndic)
        Me.frEdIndicador.Controls.Add(Me.Label2)
        Me.frEdIndicador.Controls.Add(Me.Label3)
        Me.frEdIndicador.Controls.Add(Me.Label1)
        Me.frEdIndicador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdIndicador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdIndicador.Location = New System.Drawing.Point(60, 64)
        Me.frEdIndicador.Name = "frEdIndicador"
        Me.frEdIndicador.Size = New System.Drawing.Size(437, 157)
        Me.frEdIndicador.TabIndex = 30
        Me.frEdIndicador.TabStop = False
        Me.frEdIndicador.Text = "<...>"
        Me.frEdIndicador.Visible = False
        '
        'ckMoeda
        '
        Me.ckMoeda.BackColor = System.Drawing.SystemColors.Control
        Me.ckMoeda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckMoeda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckMoeda.Location = New System.Drawing.Point(12, 130)
        Me.ckMoeda.Name = "ckMoeda"
        Me.ckMoeda.Size = New System.Drawing.Size(133, 16)
        Me.ckMoeda.TabIndex = 38
        Me.ckMoeda.Text = "Composição Cedular"
        Me.ckMoeda.UseVisualStyleBackColor = False
        '
        'frTpIndic
        '
        Me.frTpIndic.BackColor = System.Drawing.SystemColors.Control
        Me.frTpIndic.Controls.Add(Me.opTpInd_000)
        Me.frTpIndic.Controls.Add(Me.opTpInd_001)
        Me.frTpIndic.Controls.Add(Me.opTpInd_002)
        Me.frTpIndic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTpIndic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTpIndic.Location = New System.Drawing.Point(12, 76)
        Me.frTpIndic.Name = "frTpIndic"
        Me.frTpIndic.Size = New System.Drawing.Size(409, 45)
        Me.frTpIndic.TabIndex = 34
        Me.frTpIndic.TabStop = False
        Me.frTpIndic.Text = "Tipo de Indicador"
        '
        'opTpInd_000
        '
        Me.opTpInd_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpInd_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpInd_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpInd_000.Location = New System.Drawing.Point(16, 22)
        Me.opTpInd_000.Name = "opTpInd_000"
        Me.opTpInd_000.Size = New System.Drawing.Size(99, 16)
        Me.opTpInd_000.TabIndex = 37
        Me.opTpInd_000.TabStop = True
        Me.opTpInd_000.Text = "Índice  Mensal"
        Me.opTpInd_000.UseVisualStyleBackColor = False
        '
        'opTpInd_001
        '
        Me.opTpInd_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpInd_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpInd_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpInd_001.Location = New System.Drawing.Point(148, 22)
        Me.opTpInd_001.Name = "opTpInd_001"
        Me.opTpInd_001.Size = New System.Drawing.Size(115, 16)
        Me.opTpInd_001.TabIndex = 36
        Me.opTpInd_001.TabStop = True
        Me.opTpInd_001.Text = "Indice Acumulado "
        Me.opTpInd_001.UseVisualStyleBackColor = False
        '
        'opTpInd_002
        '
        Me.opTpInd_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTpInd_002.Checked = True
        Me.opTpInd_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpInd_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpInd_002.Location = New System.Drawing.Point(320, 22)
        Me.opTpInd_002.Name = "opTpInd_002"
        Me.opTpInd_002.Size = New System.Drawing.Size(55, 16)
        Me.opTpInd_002.TabIndex = 35
        Me.opTpInd_002.TabStop = True
        Me.opTpInd_002.Text = "Fator"
        Me.opTpInd_002.UseVisualStyleBackColor = False
        '
        'txSimbolo
        '
        Me.txSimbolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSimbolo.Location = New System.Drawing.Point(340, 20)
        Me.txSimbolo.MaxLength = 8
        Me.txSimbolo.Name = "txSimbolo"
        Me.txSimbolo.Size = New System.Drawing.Size(83, 20)
        Me.txSimbolo.TabIndex = 33
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(116, 48)
        Me.txDenom.MaxLength = 30
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(305, 20)
        Me.txDenom.TabIndex = 32
        '
        'txCodIndic
        '
        Me.txCodIndic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodIndic.HelpContextID = 801010
        Me.txCodIndic.Location = New System.Drawing.Point(116, 20)
        Me.txCodIndic.MaxLength = 8
        Me.txCodIndic.Name = "txCodIndic"
        Me.txCodIndic.Size = New System.Drawing.Size(83, 20)
        Me.txCodIndic.TabIndex = 31
        Me.txCodIndic.Text = " "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(244, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Símbolo Indicador"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(40, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Denominação"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Codigo do Indicador"
        '
        'grIE
        '
        Me.grIE.AllowBigSelection = False
        Me.grIE.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grIE.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grIE.BackColorBkg = System.Drawing.Color.Empty
        Me.grIE.BackColorFixed = System.Drawing.Color.Empty
        Me.grIE.BackColorSel = System.Drawing.Color.Empty
        Me.grIE.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grIE.FixedCols = 0
        Me.grIE.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grIE.ForeColorFixed = System.Drawing.Color.Empty
        Me.grIE.ForeColorSel = System.Drawing.Color.Red
        Me.grIE.FormatString = Nothing
        Me.grIE.GridColor = System.Drawing.Color.Empty
        Me.grIE.GridColorFixed = System.Drawing.Color.Empty
        Me.grIE.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grIE.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grIE.GridLineWidth = 0
        Me.grIE.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grIE.Location = New System.Drawing.Point(4, 12)
        Me.grIE.Name = "grIE"
        Me.grIE.Redraw = False
        Me.grIE.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grIE.Size = New System.Drawing.Size(561, 289)
        Me.grIE.TabIndex = 12
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label13)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblIEComposicao)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(561, 297)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Composição Cedular"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txValorFacial)
        Me.Frame2.Controls.Add(Me.grComp)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 24)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(341, 181)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        '
        'txValorFacial
        '
        Me.txValorFacial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValorFacial.Location = New System.Drawing.Point(176, 36)
        Me.txValorFacial.Multiline = True
        Me.txValorFacial.Name = "txValorFacial"
        Me.txValorFacial.Size = New System.Drawing.Size(121, 19)
        Me.txValorFacial.TabIndex = 1
        Me.txValorFacial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grComp
        '
        Me.grComp.AllowBigSelection = False
        Me.grComp.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grComp.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grComp.BackColor = System.Drawing.Color.White
        Me.grComp.BackColorBkg = System.Drawing.Color.Empty
        Me.grComp.BackColorFixed = System.Drawing.Color.Empty
        Me.grComp.BackColorSel = System.Drawing.Color.Empty
        Me.grComp.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grComp.FixedCols = 0
        Me.grComp.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grComp.ForeColorFixed = System.Drawing.Color.Empty
        Me.grComp.ForeColorSel = System.Drawing.Color.Empty
        Me.grComp.FormatString = Nothing
        Me.grComp.GridColor = System.Drawing.Color.Empty
        Me.grComp.GridColorFixed = System.Drawing.Color.Empty
        Me.grComp.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grComp.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grComp.GridLineWidth = 0
        Me.grComp.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grComp.Location = New System.Drawing.Point(12, 16)
        Me.grComp.Name = "grComp"
        Me.grComp.Redraw = False
        Me.grComp.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grComp.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grComp.Size = New System.Drawing.Size(153, 157)
        Me.grComp.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(175, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Valor Facial"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(12, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Indicador"
        '
        'lblIEComposicao
        '
        Me.lblIEComposicao.BackColor = System.Drawing.SystemColors.Control
        Me.lblIEComposicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIEComposicao.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblIEComposicao.Location = New System.Drawing.Point(64, 8)
        Me.lblIEComposicao.Name = "lblIEComposicao"
        Me.lblIEComposicao.Size = New System.Drawing.Size(433, 17)
        Me.lblIEComposicao.TabIndex = 17
        Me.lblIEComposicao.Text = "Indicador"
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.frEdCotacao)
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage2.Controls.Add(Me.grCot)
        Me.SSTab1_TabPage2.Controls.Add(Me.lblIECotacao)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label6)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(561, 297)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Cotações"
        '
        'frEdCotacao
        '
        Me.frEdCotacao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdCotacao.Controls.Add(Me.txIndFtDiv)
        Me.frEdCotacao.Controls.Add(Me.txIndFtMult)
        Me.frEdCotacao.Controls.Add(Me.txIndValor)
        Me.frEdCotacao.Controls.Add(Me.txIndData)
        Me.frEdCotacao.Controls.Add(Me.Label10)
        Me.frEdCotacao.Controls.Add(Me.Label7)
        Me.frEdCotacao.Controls.Add(Me.Label8)
        Me.frEdCotacao.Controls.Add(Me.Label9)
        Me.frEdCotacao.Enabled = False
        Me.frEdCotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdCotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdCotacao.Location = New System.Drawing.Point(384, 84)
        Me.frEdCotacao.Name = "frEdCotacao"
        Me.frEdCotacao.Size = New System.Drawing.Size(173, 173)
        Me.frEdCotacao.TabIndex = 27
        Me.frEdCotacao.TabStop = False
        Me.frEdCotacao.Text = "<...>"
        '
        'txIndFtDiv
        '
        Me.txIndFtDiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIndFtDiv.Location = New System.Drawing.Point(80, 104)
        Me.txIndFtDiv.Multiline = True
        Me.txIndFtDiv.Name = "txIndFtDiv"
        Me.txIndFtDiv.Size = New System.Drawing.Size(84, 19)
        Me.txIndFtDiv.TabIndex = 4
        Me.txIndFtDiv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txIndFtMult
        '
        Me.txIndFtMult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIndFtMult.Location = New System.Drawing.Point(80, 76)
        Me.txIndFtMult.Multiline = True
        Me.txIndFtMult.Name = "txIndFtMult"
        Me.txIndFtMult.Size = New System.Drawing.Size(84, 19)
        Me.txIndFtMult.TabIndex = 5
        Me.txIndFtMult.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txIndValor
        '
        Me.txIndValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIndValor.Location = New System.Drawing.Point(80, 48)
        Me.txIndValor.Multiline = True
        Me.txIndValor.Name = "txIndValor"
        Me.txIndValor.Size = New System.Drawing.Size(84, 19)
        Me.txIndValor.TabIndex = 29
        Me.txIndValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txIndData
        '
        Me.txIndData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txIndData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txIndData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIndData.HidePromptOnLeave = True
        Me.txIndData.Location = New System.Drawing.Point(80, 20)
        Me.txIndData.Mask = "##/##/####"
        Me.txIndData.Name = "txIndData"
        Me.txIndData.ResetOnPrompt = False
        Me.txIndData.ResetOnSpace = False
        Me.txIndData.Size = New System.Drawing.Size(84, 20)
        Me.txIndData.TabIndex = 28
        Me.txIndData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(47, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Data"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(46, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Valor"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(11, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Multiplicador"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(39, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Divisor"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdMostra)
        Me.Frame1.Controls.Add(Me.txeDataInicio)
        Me.Frame1.Controls.Add(Me.txeDataFinal)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 36)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(378, 49)
        Me.Frame1.TabIndex = 19
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Intervalo de tempo"
        '
        'cmdMostra
        '
        Me.cmdMostra.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMostra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMostra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMostra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMostra.Location = New System.Drawing.Point(276, 20)
        Me.cmdMostra.Name = "cmdMostra"
        Me.cmdMostra.Size = New System.Drawing.Size(65, 21)
        Me.cmdMostra.TabIndex = 20
        Me.cmdMostra.Text = "&Mostra"
        Me.cmdMostra.UseVisualStyleBackColor = False
        '
        'txeDataInicio
        '
        Me.txeDataInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataInicio.HidePromptOnLeave = True
        Me.txeDataInicio.Location = New System.Drawing.Point(68, 20)
        Me.txeDataInicio.Mask = "##/##/####"
        Me.txeDataInicio.Name = "txeDataInicio"
        Me.txeDataInicio.ResetOnPrompt = False
        Me.txeDataInicio.ResetOnSpace = False
        Me.txeDataInicio.Size = New System.Drawing.Size(81, 20)
        Me.txeDataInicio.TabIndex = 22
        Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataFinal
        '
        Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataFinal.HidePromptOnLeave = True
        Me.txeDataFinal.Location = New System.Drawing.Point(188, 20)
        Me.txeDataFinal.Mask = "##/##/####"
        Me.txeDataFinal.Name = "txeDataFinal"
        Me.txeDataFinal.ResetOnPrompt = False
        Me.txeDataFinal.ResetOnSpace = False
        Me.txeDataFinal.Size = New System.Drawing.Size(81, 20)
        Me.txeDataFinal.TabIndex = 21
        Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(43, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "De:"
        '
        'Label5
        '
        Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(158, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Até"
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
        Me.grCot.GridLineWidth = 0
        Me.grCot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCot.Location = New System.Drawing.Point(4, 88)
        Me.grCot.Name = "grCot"
        Me.grCot.Redraw = False
        Me.grCot.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grCot.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grCot.Size = New System.Drawing.Size(377, 177)
        Me.grCot.TabIndex = 18
        '
        'lblIECotacao
        '
        Me.lblIECotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblIECotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIECotacao.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblIECotacao.Location = New System.Drawing.Point(64, 12)
        Me.lblIECotacao.Name = "lblIECotacao"
        Me.lblIECotacao.Size = New System.Drawing.Size(433, 17)
        Me.lblIECotacao.TabIndex = 26
        Me.lblIECotacao.Text = "Indicador"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(12, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Indicador"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label18)
        Me.Picture1.Controls.Add(Me.Label17)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(584, 49)
        Me.Picture1.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(217, 13)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Cadastro de Indicadores Econômicos"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(32, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(411, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Cadastro de Indicadores Econômicos, ìndices e Moedas para correção e conversões."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(584, 39)
        Me.CRTBAR1.TabIndex = 10
        '
        'f77IndicEconCadastro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(584, 429)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.DrawWidth = 10
        Me.HelpContextID = 10101000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77IndicEconCadastro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1101000"
        Me.Text = " Cadastros"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.frEdIndicador.ResumeLayout(False)
        Me.frEdIndicador.PerformLayout()
        Me.frTpIndic.ResumeLayout(False)
        CType(Me.grIE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.grComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        Me.frEdCotacao.ResumeLayout(False)
        Me.frEdCotacao.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
