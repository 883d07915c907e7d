<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CentroCustoCadastro
    Inherits VBLibrary.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CentroCustoCadastro))
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.frEdicaoCC = New VBLibrary.VB6Frame
        Me.txCodCentroCustoMega = New VBLibrary.VB6TextBox
        Me.lblMega = New VBLibrary.VB6Label
        Me.TxCodPatrAfetacao = New VBLibrary.VB6TextBox
        Me.chkDesabilitada = New VBLibrary.VB6CheckBox
        Me.txCodCentroCusto = New VBLibrary.VB6TextBox
        Me.txDenomCentroCusto = New VBLibrary.VB6TextBox
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.grCotAux = New VBLibrary.VB6MSFlexGrid
        Me.grCot = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.grEstrut = New VBLibrary.VB6MSFlexGrid
        Me.frEdicaoEst = New VBLibrary.VB6Frame
        Me.txQtdePos = New VBLibrary.VB6TextBox
        Me.txPosInic = New VBLibrary.VB6TextBox
        Me.txDenom = New VBLibrary.VB6TextBox
        Me.txNroParam = New VBLibrary.VB6TextBox
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frEdicaoCC.SuspendLayout()
        CType(Me.grCotAux, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.grEstrut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicaoEst.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.SSTab1.Size = New System.Drawing.Size(473, 627)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 12
        Me.SSTab1.TabMaxWidth = 0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.frEdicaoCC)
        Me.SSTab1_TabPage0.Controls.Add(Me.grCotAux)
        Me.SSTab1_TabPage0.Controls.Add(Me.grCot)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(465, 599)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Centros de Custo"
        '
        'frEdicaoCC
        '
        Me.frEdicaoCC.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicaoCC.Controls.Add(Me.txCodCentroCustoMega)
        Me.frEdicaoCC.Controls.Add(Me.lblMega)
        Me.frEdicaoCC.Controls.Add(Me.TxCodPatrAfetacao)
        Me.frEdicaoCC.Controls.Add(Me.chkDesabilitada)
        Me.frEdicaoCC.Controls.Add(Me.txCodCentroCusto)
        Me.frEdicaoCC.Controls.Add(Me.txDenomCentroCusto)
        Me.frEdicaoCC.Controls.Add(Me.Label10)
        Me.frEdicaoCC.Controls.Add(Me.Label8)
        Me.frEdicaoCC.Controls.Add(Me.Label7)
        Me.frEdicaoCC.Controls.Add(Me.Label6)
        Me.frEdicaoCC.Enabled = False
        Me.frEdicaoCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicaoCC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicaoCC.Location = New System.Drawing.Point(6, 244)
        Me.frEdicaoCC.Name = "frEdicaoCC"
        Me.frEdicaoCC.Size = New System.Drawing.Size(445, 336)
        Me.frEdicaoCC.TabIndex = 14
        Me.frEdicaoCC.TabStop = False
        Me.frEdicaoCC.Text = "<>"
        '
        'txCodCentroCustoMega
        '
        Me.txCodCentroCustoMega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCentroCustoMega.Location = New System.Drawing.Point(169, 96)
        Me.txCodCentroCustoMega.MaxLength = 17
        Me.txCodCentroCustoMega.Name = "txCodCentroCustoMega"
        Me.txCodCentroCustoMega.Size = New System.Drawing.Size(147, 20)
        Me.txCodCentroCustoMega.TabIndex = 28
        Me.txCodCentroCustoMega.Visible = False
        '
        'lblMega
        '
        Me.lblMega.AutoSize = True
        Me.lblMega.BackColor = System.Drawing.SystemColors.Control
        Me.lblMega.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMega.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMega.Location = New System.Drawing.Point(18, 99)
        Me.lblMega.Name = "lblMega"
        Me.lblMega.Size = New System.Drawing.Size(149, 13)
        Me.lblMega.TabIndex = 29
        Me.lblMega.Text = "Código Centro de Custo Mega"
        Me.lblMega.Visible = False
        '
        'TxCodPatrAfetacao
        '
        Me.TxCodPatrAfetacao.Enabled = False
        Me.TxCodPatrAfetacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxCodPatrAfetacao.Location = New System.Drawing.Point(169, 71)
        Me.TxCodPatrAfetacao.MaxLength = 17
        Me.TxCodPatrAfetacao.Name = "TxCodPatrAfetacao"
        Me.TxCodPatrAfetacao.Size = New System.Drawing.Size(147, 20)
        Me.TxCodPatrAfetacao.TabIndex = 2
        '
        'chkDesabilitada
        '
        Me.chkDesabilitada.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitada.Location = New System.Drawing.Point(340, 74)
        Me.chkDesabilitada.Name = "chkDesabilitada"
        Me.chkDesabilitada.Size = New System.Drawing.Size(85, 16)
        Me.chkDesabilitada.TabIndex = 3
        Me.chkDesabilitada.Text = "Desabilitado"
        Me.chkDesabilitada.UseVisualStyleBackColor = False
        '
        'txCodCentroCusto
        '
        Me.txCodCentroCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCentroCusto.Location = New System.Drawing.Point(132, 19)
        Me.txCodCentroCusto.MaxLength = 17
        Me.txCodCentroCusto.Name = "txCodCentroCusto"
        Me.txCodCentroCusto.Size = New System.Drawing.Size(147, 20)
        Me.txCodCentroCusto.TabIndex = 0
        '
        'txDenomCentroCusto
        '
        Me.txDenomCentroCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomCentroCusto.Location = New System.Drawing.Point(132, 45)
        Me.txDenomCentroCusto.MaxLength = 70
        Me.txDenomCentroCusto.Name = "txDenomCentroCusto"
        Me.txDenomCentroCusto.Size = New System.Drawing.Size(297, 20)
        Me.txDenomCentroCusto.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label10.Location = New System.Drawing.Point(282, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(162, 27)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Não usar caracteres de inserção como pontuação, por exemplo."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(13, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Código Patrimônio de Afetação"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(56, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Denominação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Código Centro de Custo"
        '
        'grCotAux
        '
        Me.grCotAux.AllowBigSelection = False
        Me.grCotAux.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grCotAux.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grCotAux.BackColor = System.Drawing.Color.White
        Me.grCotAux.BackColorBkg = System.Drawing.Color.Empty
        Me.grCotAux.BackColorFixed = System.Drawing.Color.Empty
        Me.grCotAux.BackColorSel = System.Drawing.Color.Empty
        Me.grCotAux.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grCotAux.FixedCols = 0
        Me.grCotAux.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grCotAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCotAux.ForeColorFixed = System.Drawing.Color.Empty
        Me.grCotAux.ForeColorSel = System.Drawing.Color.Red
        Me.grCotAux.FormatString = Nothing
        Me.grCotAux.GridColor = System.Drawing.Color.Empty
        Me.grCotAux.GridColorFixed = System.Drawing.Color.Empty
        Me.grCotAux.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCotAux.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCotAux.GridLineWidth = CType(0, Short)
        Me.grCotAux.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCotAux.Location = New System.Drawing.Point(9, 8)
        Me.grCotAux.Name = "grCotAux"
        Me.grCotAux.Redraw = False
        Me.grCotAux.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grCotAux.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grCotAux.Size = New System.Drawing.Size(443, 237)
        Me.grCotAux.TabIndex = 24
        Me.grCotAux.Visible = False
        '
        'grCot
        '
        Me.grCot.AllowBigSelection = False
        Me.grCot.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grCot.BackColor = System.Drawing.Color.White
        Me.grCot.BackColorBkg = System.Drawing.Color.Empty
        Me.grCot.BackColorFixed = System.Drawing.Color.Empty
        Me.grCot.BackColorSel = System.Drawing.Color.Empty
        Me.grCot.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grCot.FixedCols = 0
        Me.grCot.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grCot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCot.ForeColorFixed = System.Drawing.Color.Empty
        Me.grCot.ForeColorSel = System.Drawing.Color.Red
        Me.grCot.FormatString = Nothing
        Me.grCot.GridColor = System.Drawing.Color.Empty
        Me.grCot.GridColorFixed = System.Drawing.Color.Empty
        Me.grCot.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLineWidth = CType(0, Short)
        Me.grCot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCot.Location = New System.Drawing.Point(9, 8)
        Me.grCot.Name = "grCot"
        Me.grCot.Redraw = False
        Me.grCot.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grCot.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grCot.Size = New System.Drawing.Size(443, 237)
        Me.grCot.TabIndex = 25
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.grEstrut)
        Me.SSTab1_TabPage1.Controls.Add(Me.frEdicaoEst)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(465, 599)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Estrutura do Código"
        '
        'grEstrut
        '
        Me.grEstrut.AllowBigSelection = False
        Me.grEstrut.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grEstrut.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grEstrut.BackColor = System.Drawing.Color.White
        Me.grEstrut.BackColorBkg = System.Drawing.Color.Empty
        Me.grEstrut.BackColorFixed = System.Drawing.Color.Empty
        Me.grEstrut.BackColorSel = System.Drawing.Color.Empty
        Me.grEstrut.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grEstrut.FixedCols = 0
        Me.grEstrut.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grEstrut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grEstrut.ForeColorFixed = System.Drawing.Color.Empty
        Me.grEstrut.ForeColorSel = System.Drawing.Color.Red
        Me.grEstrut.FormatString = Nothing
        Me.grEstrut.GridColor = System.Drawing.Color.Empty
        Me.grEstrut.GridColorFixed = System.Drawing.Color.Empty
        Me.grEstrut.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEstrut.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEstrut.GridLineWidth = CType(0, Short)
        Me.grEstrut.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grEstrut.Location = New System.Drawing.Point(8, 8)
        Me.grEstrut.Name = "grEstrut"
        Me.grEstrut.Redraw = False
        Me.grEstrut.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grEstrut.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grEstrut.Size = New System.Drawing.Size(446, 197)
        Me.grEstrut.TabIndex = 13
        '
        'frEdicaoEst
        '
        Me.frEdicaoEst.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicaoEst.Controls.Add(Me.txQtdePos)
        Me.frEdicaoEst.Controls.Add(Me.txPosInic)
        Me.frEdicaoEst.Controls.Add(Me.txDenom)
        Me.frEdicaoEst.Controls.Add(Me.txNroParam)
        Me.frEdicaoEst.Controls.Add(Me.Label5)
        Me.frEdicaoEst.Controls.Add(Me.Label3)
        Me.frEdicaoEst.Controls.Add(Me.Label2)
        Me.frEdicaoEst.Controls.Add(Me.Label1)
        Me.frEdicaoEst.Enabled = False
        Me.frEdicaoEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicaoEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicaoEst.Location = New System.Drawing.Point(8, 204)
        Me.frEdicaoEst.Name = "frEdicaoEst"
        Me.frEdicaoEst.Size = New System.Drawing.Size(444, 380)
        Me.frEdicaoEst.TabIndex = 17
        Me.frEdicaoEst.TabStop = False
        Me.frEdicaoEst.Text = "<>"
        '
        'txQtdePos
        '
        Me.txQtdePos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQtdePos.Location = New System.Drawing.Point(140, 80)
        Me.txQtdePos.Name = "txQtdePos"
        Me.txQtdePos.Size = New System.Drawing.Size(73, 20)
        Me.txQtdePos.TabIndex = 7
        '
        'txPosInic
        '
        Me.txPosInic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPosInic.Location = New System.Drawing.Point(140, 52)
        Me.txPosInic.Name = "txPosInic"
        Me.txPosInic.Size = New System.Drawing.Size(73, 20)
        Me.txPosInic.TabIndex = 6
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(140, 108)
        Me.txDenom.MaxLength = 30
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(241, 20)
        Me.txDenom.TabIndex = 8
        '
        'txNroParam
        '
        Me.txNroParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroParam.Location = New System.Drawing.Point(140, 20)
        Me.txNroParam.MaxLength = 4
        Me.txNroParam.Name = "txNroParam"
        Me.txNroParam.Size = New System.Drawing.Size(73, 20)
        Me.txNroParam.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(15, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Quantidade de Posições"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(64, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Posiçao Inicial"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(33, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Nro. do Componente"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(65, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Denominação"
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(489, 49)
        Me.Picture1.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(182, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Cadastro de Centros de Custos"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(32, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(353, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Centros de Custos utilizados pela Empresa. São mapeados nas Lotações."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(489, 39)
        Me.CRTBAR1.TabIndex = 4
        '
        'f77CentroCustoCadastro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(489, 735)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 10107000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(25, 68)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinimumSize = New System.Drawing.Size(505, 538)
        Me.Name = "f77CentroCustoCadastro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1106000"
        Me.Text = "Cadastros"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.frEdicaoCC.ResumeLayout(False)
        Me.frEdicaoCC.PerformLayout()
        CType(Me.grCotAux, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        CType(Me.grEstrut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicaoEst.ResumeLayout(False)
        Me.frEdicaoEst.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents frEdicaoCC As VBLibrary.VB6Frame
    Public WithEvents TxCodPatrAfetacao As VBLibrary.VB6TextBox
    Public WithEvents chkDesabilitada As VBLibrary.VB6CheckBox
    Public WithEvents txCodCentroCusto As VBLibrary.VB6TextBox
    Public WithEvents txDenomCentroCusto As VBLibrary.VB6TextBox
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents grCotAux As VBLibrary.VB6MSFlexGrid
    Public WithEvents grCot As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents grEstrut As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicaoEst As VBLibrary.VB6Frame
    Public WithEvents txQtdePos As VBLibrary.VB6TextBox
    Public WithEvents txPosInic As VBLibrary.VB6TextBox
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents txNroParam As VBLibrary.VB6TextBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents txCodCentroCustoMega As VBLibrary.VB6TextBox
    Public WithEvents lblMega As VBLibrary.VB6Label
End Class
