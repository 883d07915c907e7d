<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ParametroEmpresaEdita
    Inherits VBLibrary.VB6Form 

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ParametroEmpresaEdita))
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.cmdPList = New VBLibrary.VB6CommandButton()
        Me.txNroParam = New VBLibrary.VB6TextBox()
        Me.txDenom = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frGeral = New VBLibrary.VB6Frame()
        Me.txContParam = New VBLibrary.VB6TextBox()
        Me.frPropSalar = New VBLibrary.VB6Frame()
        Me.opSalDia_000 = New VBLibrary.VB6OptionButton()
        Me.opSalDia_001 = New VBLibrary.VB6OptionButton()
        Me.frFracHor = New VBLibrary.VB6Frame()
        Me.opFracHor_000 = New VBLibrary.VB6OptionButton()
        Me.opFracHor_001 = New VBLibrary.VB6OptionButton()
        Me.pnlMsg = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frGeral.SuspendLayout()
        Me.frPropSalar.SuspendLayout()
        Me.frFracHor.SuspendLayout()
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
        Me.picTitulo.Size = New System.Drawing.Size(562, 49)
        Me.picTitulo.TabIndex = 14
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
        Me.lblTitulo.Size = New System.Drawing.Size(116, 13)
        Me.lblTitulo.TabIndex = 15
        Me.lblTitulo.Text = "Parâmetro Empresa"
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
        Me.lblSubtitulo.Size = New System.Drawing.Size(201, 13)
        Me.lblSubtitulo.TabIndex = 16
        Me.lblSubtitulo.Text = "Edita ou inclui um parâmetro de empresa."
        '
        'cmdPList
        '
        Me.cmdPList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList.DisabledPicture = CType(resources.GetObject("cmdPList.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList.Location = New System.Drawing.Point(90, 111)
        Me.cmdPList.Name = "cmdPList"
        Me.cmdPList.Picture = CType(resources.GetObject("cmdPList.Picture"), System.Drawing.Image)
        Me.cmdPList.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList.TabIndex = 9
        Me.cmdPList.Text = "..."
        Me.cmdPList.UseVisualStyleBackColor = False
        '
        'txNroParam
        '
        Me.txNroParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroParam.Location = New System.Drawing.Point(8, 112)
        Me.txNroParam.MaxLength = 4
        Me.txNroParam.Name = "txNroParam"
        Me.txNroParam.Size = New System.Drawing.Size(79, 20)
        Me.txNroParam.TabIndex = 0
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(120, 112)
        Me.txDenom.MaxLength = 60
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(433, 20)
        Me.txDenom.TabIndex = 1
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(562, 39)
        Me.CRTBAR1.TabIndex = 17
        '
        'frGeral
        '
        Me.frGeral.BackColor = System.Drawing.SystemColors.Control
        Me.frGeral.Controls.Add(Me.txContParam)
        Me.frGeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGeral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frGeral.Location = New System.Drawing.Point(8, 140)
        Me.frGeral.Name = "frGeral"
        Me.frGeral.Size = New System.Drawing.Size(545, 57)
        Me.frGeral.TabIndex = 7
        Me.frGeral.TabStop = False
        Me.frGeral.Text = "Conteúdo do Parâmetro"
        '
        'txContParam
        '
        Me.txContParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txContParam.Location = New System.Drawing.Point(12, 24)
        Me.txContParam.MaxLength = 80
        Me.txContParam.Name = "txContParam"
        Me.txContParam.Size = New System.Drawing.Size(521, 20)
        Me.txContParam.TabIndex = 2
        '
        'frPropSalar
        '
        Me.frPropSalar.BackColor = System.Drawing.SystemColors.Control
        Me.frPropSalar.Controls.Add(Me.opSalDia_000)
        Me.frPropSalar.Controls.Add(Me.opSalDia_001)
        Me.frPropSalar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPropSalar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPropSalar.Location = New System.Drawing.Point(8, 140)
        Me.frPropSalar.Name = "frPropSalar"
        Me.frPropSalar.Size = New System.Drawing.Size(409, 57)
        Me.frPropSalar.TabIndex = 8
        Me.frPropSalar.TabStop = False
        Me.frPropSalar.Text = "Tratamento do Salário-Dia"
        '
        'opSalDia_000
        '
        Me.opSalDia_000.BackColor = System.Drawing.SystemColors.Control
        Me.opSalDia_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opSalDia_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSalDia_000.Location = New System.Drawing.Point(16, 28)
        Me.opSalDia_000.Name = "opSalDia_000"
        Me.opSalDia_000.Size = New System.Drawing.Size(161, 13)
        Me.opSalDia_000.TabIndex = 3
        Me.opSalDia_000.TabStop = True
        Me.opSalDia_000.Text = "Proporcional aos dias do mês"
        Me.opSalDia_000.UseVisualStyleBackColor = False
        '
        'opSalDia_001
        '
        Me.opSalDia_001.BackColor = System.Drawing.SystemColors.Control
        Me.opSalDia_001.Checked = True
        Me.opSalDia_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opSalDia_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSalDia_001.Location = New System.Drawing.Point(204, 28)
        Me.opSalDia_001.Name = "opSalDia_001"
        Me.opSalDia_001.Size = New System.Drawing.Size(169, 17)
        Me.opSalDia_001.TabIndex = 4
        Me.opSalDia_001.TabStop = True
        Me.opSalDia_001.Text = "Sempre 30 dias"
        Me.opSalDia_001.UseVisualStyleBackColor = False
        '
        'frFracHor
        '
        Me.frFracHor.BackColor = System.Drawing.SystemColors.Control
        Me.frFracHor.Controls.Add(Me.opFracHor_000)
        Me.frFracHor.Controls.Add(Me.opFracHor_001)
        Me.frFracHor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frFracHor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frFracHor.Location = New System.Drawing.Point(8, 140)
        Me.frFracHor.Name = "frFracHor"
        Me.frFracHor.Size = New System.Drawing.Size(409, 57)
        Me.frFracHor.TabIndex = 11
        Me.frFracHor.TabStop = False
        Me.frFracHor.Text = "Tratamento da Fração Horária"
        '
        'opFracHor_000
        '
        Me.opFracHor_000.BackColor = System.Drawing.SystemColors.Control
        Me.opFracHor_000.Checked = True
        Me.opFracHor_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opFracHor_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opFracHor_000.Location = New System.Drawing.Point(32, 28)
        Me.opFracHor_000.Name = "opFracHor_000"
        Me.opFracHor_000.Size = New System.Drawing.Size(65, 13)
        Me.opFracHor_000.TabIndex = 13
        Me.opFracHor_000.TabStop = True
        Me.opFracHor_000.Text = "Minutos"
        Me.opFracHor_000.UseVisualStyleBackColor = False
        '
        'opFracHor_001
        '
        Me.opFracHor_001.BackColor = System.Drawing.SystemColors.Control
        Me.opFracHor_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opFracHor_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opFracHor_001.Location = New System.Drawing.Point(136, 28)
        Me.opFracHor_001.Name = "opFracHor_001"
        Me.opFracHor_001.Size = New System.Drawing.Size(81, 17)
        Me.opFracHor_001.TabIndex = 12
        Me.opFracHor_001.TabStop = True
        Me.opFracHor_001.Text = "Centésimos"
        Me.opFracHor_001.UseVisualStyleBackColor = False
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMsg.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.pnlMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMsg.ForeColor = System.Drawing.Color.Blue
        Me.pnlMsg.Location = New System.Drawing.Point(8, 200)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(545, 85)
        Me.pnlMsg.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(118, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Denominação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Nro. Parâmetro"
        '
        'f77ParametroEmpresaEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(562, 292)
        Me.ControlBox = False
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.cmdPList)
        Me.Controls.Add(Me.txNroParam)
        Me.Controls.Add(Me.txDenom)
        Me.Controls.Add(Me.frGeral)
        Me.Controls.Add(Me.frPropSalar)
        Me.Controls.Add(Me.frFracHor)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.HelpContextID = 10202100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(140, 87)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77ParametroEmpresaEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Parâmetros de Empresa"
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frGeral.ResumeLayout(False)
        Me.frGeral.PerformLayout()
        Me.frPropSalar.ResumeLayout(False)
        Me.frFracHor.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents cmdPList As VBLibrary.VB6CommandButton
    Public WithEvents txNroParam As VBLibrary.VB6TextBox
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents frGeral As VBLibrary.VB6Frame
    Public WithEvents txContParam As VBLibrary.VB6TextBox
    Public WithEvents frPropSalar As VBLibrary.VB6Frame
    Public WithEvents opSalDia_000 As VBLibrary.VB6OptionButton
    Public WithEvents opSalDia_001 As VBLibrary.VB6OptionButton
    Public WithEvents frFracHor As VBLibrary.VB6Frame
    Public WithEvents opFracHor_000 As VBLibrary.VB6OptionButton
    Public WithEvents opFracHor_001 As VBLibrary.VB6OptionButton
    Public WithEvents pnlMsg As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public opSalDia As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opFracHor As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
End Class
