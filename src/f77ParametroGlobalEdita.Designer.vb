<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ParametroGlobalEdita
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		opLog = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opLog_001, opLog_000})
		opFracHor = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opFracHor_001, opFracHor_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	'Form reports to be Disposed by the Dispose method.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer.
	Private components As System.ComponentModel.IContainer
    Public opLog As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opFracHor As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ParametroGlobalEdita))
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblSubtitulo = New VBLibrary.VB6Label
        Me.PL1 = New CRPLst80.PL
        Me.cmdPlstPr = New VBLibrary.VB6CommandButton
        Me.txNroParam = New VBLibrary.VB6TextBox
        Me.txDenom = New VBLibrary.VB6TextBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.frLog = New VBLibrary.VB6Frame
        Me.opLog_001 = New VBLibrary.VB6OptionButton
        Me.opLog_000 = New VBLibrary.VB6OptionButton
        Me.frIdEcon = New VBLibrary.VB6Frame
        Me.cmdPList = New VBLibrary.VB6CommandButton
        Me.txIdEcon = New VBLibrary.VB6TextBox
        Me.frFracHor = New VBLibrary.VB6Frame
        Me.opFracHor_001 = New VBLibrary.VB6OptionButton
        Me.opFracHor_000 = New VBLibrary.VB6OptionButton
        Me.pnlMsg = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.txContParam = New VBLibrary.VB6TextBox
        Me.cmdBuscaEstacao = New VBLibrary.VB6CommandButton
        Me.frGeral = New VBLibrary.VB6Frame
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frLog.SuspendLayout()
        Me.frIdEcon.SuspendLayout()
        Me.frFracHor.SuspendLayout()
        Me.frGeral.SuspendLayout()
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
        Me.picTitulo.Size = New System.Drawing.Size(498, 49)
        Me.picTitulo.TabIndex = 17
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
        Me.lblTitulo.TabIndex = 19
        Me.lblTitulo.Text = "Parâmetros Globais"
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
        Me.lblSubtitulo.Size = New System.Drawing.Size(229, 13)
        Me.lblSubtitulo.TabIndex = 18
        Me.lblSubtitulo.Text = "Edita ou inclui um parâmetro global do Sistema."
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(320, 92)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 18
        '
        'cmdPlstPr
        '
        Me.cmdPlstPr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlstPr.DisabledPicture = CType(resources.GetObject("cmdPlstPr.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlstPr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlstPr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlstPr.Location = New System.Drawing.Point(86, 111)
        Me.cmdPlstPr.Name = "cmdPlstPr"
        Me.cmdPlstPr.Picture = CType(resources.GetObject("cmdPlstPr.Picture"), System.Drawing.Image)
        Me.cmdPlstPr.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlstPr.TabIndex = 12
        Me.cmdPlstPr.Text = "..."
        Me.cmdPlstPr.UseVisualStyleBackColor = False
        '
        'txNroParam
        '
        Me.txNroParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroParam.Location = New System.Drawing.Point(12, 112)
        Me.txNroParam.MaxLength = 4
        Me.txNroParam.Name = "txNroParam"
        Me.txNroParam.Size = New System.Drawing.Size(73, 20)
        Me.txNroParam.TabIndex = 0
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(114, 112)
        Me.txDenom.MaxLength = 60
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(380, 20)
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
        Me.CRTBAR1.Size = New System.Drawing.Size(498, 39)
        Me.CRTBAR1.TabIndex = 20
        '
        'frLog
        '
        Me.frLog.BackColor = System.Drawing.SystemColors.Control
        Me.frLog.Controls.Add(Me.opLog_001)
        Me.frLog.Controls.Add(Me.opLog_000)
        Me.frLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frLog.Location = New System.Drawing.Point(12, 139)
        Me.frLog.Name = "frLog"
        Me.frLog.Size = New System.Drawing.Size(193, 57)
        Me.frLog.TabIndex = 13
        Me.frLog.TabStop = False
        Me.frLog.Text = "Geração do Log de Execução"
        '
        'opLog_001
        '
        Me.opLog_001.BackColor = System.Drawing.SystemColors.Control
        Me.opLog_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opLog_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opLog_001.Location = New System.Drawing.Point(100, 28)
        Me.opLog_001.Name = "opLog_001"
        Me.opLog_001.Size = New System.Drawing.Size(48, 17)
        Me.opLog_001.TabIndex = 4
        Me.opLog_001.TabStop = True
        Me.opLog_001.Text = "Sim"
        Me.opLog_001.UseVisualStyleBackColor = False
        '
        'opLog_000
        '
        Me.opLog_000.BackColor = System.Drawing.SystemColors.Control
        Me.opLog_000.Checked = True
        Me.opLog_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opLog_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opLog_000.Location = New System.Drawing.Point(16, 28)
        Me.opLog_000.Name = "opLog_000"
        Me.opLog_000.Size = New System.Drawing.Size(49, 16)
        Me.opLog_000.TabIndex = 3
        Me.opLog_000.TabStop = True
        Me.opLog_000.Text = "Não"
        Me.opLog_000.UseVisualStyleBackColor = False
        '
        'frIdEcon
        '
        Me.frIdEcon.BackColor = System.Drawing.SystemColors.Control
        Me.frIdEcon.Controls.Add(Me.cmdPList)
        Me.frIdEcon.Controls.Add(Me.txIdEcon)
        Me.frIdEcon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frIdEcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frIdEcon.Location = New System.Drawing.Point(12, 138)
        Me.frIdEcon.Name = "frIdEcon"
        Me.frIdEcon.Size = New System.Drawing.Size(201, 57)
        Me.frIdEcon.TabIndex = 10
        Me.frIdEcon.TabStop = False
        Me.frIdEcon.Text = "Indicador Econômico Ativo"
        '
        'cmdPList
        '
        Me.cmdPList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList.DisabledPicture = CType(resources.GetObject("cmdPList.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList.Location = New System.Drawing.Point(160, 23)
        Me.cmdPList.Name = "cmdPList"
        Me.cmdPList.Picture = CType(resources.GetObject("cmdPList.Picture"), System.Drawing.Image)
        Me.cmdPList.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList.TabIndex = 5
        Me.cmdPList.Text = "..."
        Me.cmdPList.UseVisualStyleBackColor = False
        '
        'txIdEcon
        '
        Me.txIdEcon.Enabled = False
        Me.txIdEcon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIdEcon.Location = New System.Drawing.Point(12, 24)
        Me.txIdEcon.Name = "txIdEcon"
        Me.txIdEcon.Size = New System.Drawing.Size(145, 20)
        Me.txIdEcon.TabIndex = 11
        '
        'frFracHor
        '
        Me.frFracHor.BackColor = System.Drawing.SystemColors.Control
        Me.frFracHor.Controls.Add(Me.opFracHor_001)
        Me.frFracHor.Controls.Add(Me.opFracHor_000)
        Me.frFracHor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frFracHor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frFracHor.Location = New System.Drawing.Point(12, 139)
        Me.frFracHor.Name = "frFracHor"
        Me.frFracHor.Size = New System.Drawing.Size(257, 57)
        Me.frFracHor.TabIndex = 15
        Me.frFracHor.TabStop = False
        Me.frFracHor.Text = "Tratamento da Fração Horária"
        '
        'opFracHor_001
        '
        Me.opFracHor_001.BackColor = System.Drawing.SystemColors.Control
        Me.opFracHor_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opFracHor_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opFracHor_001.Location = New System.Drawing.Point(136, 28)
        Me.opFracHor_001.Name = "opFracHor_001"
        Me.opFracHor_001.Size = New System.Drawing.Size(83, 19)
        Me.opFracHor_001.TabIndex = 7
        Me.opFracHor_001.TabStop = True
        Me.opFracHor_001.Text = "Centésimos"
        Me.opFracHor_001.UseVisualStyleBackColor = False
        '
        'opFracHor_000
        '
        Me.opFracHor_000.BackColor = System.Drawing.SystemColors.Control
        Me.opFracHor_000.Checked = True
        Me.opFracHor_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opFracHor_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opFracHor_000.Location = New System.Drawing.Point(32, 28)
        Me.opFracHor_000.Name = "opFracHor_000"
        Me.opFracHor_000.Size = New System.Drawing.Size(69, 18)
        Me.opFracHor_000.TabIndex = 6
        Me.opFracHor_000.TabStop = True
        Me.opFracHor_000.Text = "Minutos"
        Me.opFracHor_000.UseVisualStyleBackColor = False
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMsg.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.pnlMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMsg.ForeColor = System.Drawing.Color.Blue
        Me.pnlMsg.Location = New System.Drawing.Point(4, 200)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(489, 81)
        Me.pnlMsg.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(111, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Denominação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Nro. Parâmetro"
        '
        'txContParam
        '
        Me.txContParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txContParam.Location = New System.Drawing.Point(8, 24)
        Me.txContParam.MaxLength = 80
        Me.txContParam.Name = "txContParam"
        Me.txContParam.Size = New System.Drawing.Size(444, 20)
        Me.txContParam.TabIndex = 2
        '
        'cmdBuscaEstacao
        '
        Me.cmdBuscaEstacao.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscaEstacao.DisabledPicture = CType(resources.GetObject("cmdBuscaEstacao.DisabledPicture"), System.Drawing.Image)
        Me.cmdBuscaEstacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscaEstacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuscaEstacao.Location = New System.Drawing.Point(456, 23)
        Me.cmdBuscaEstacao.Name = "cmdBuscaEstacao"
        Me.cmdBuscaEstacao.Picture = CType(resources.GetObject("cmdBuscaEstacao.Picture"), System.Drawing.Image)
        Me.cmdBuscaEstacao.Size = New System.Drawing.Size(24, 22)
        Me.cmdBuscaEstacao.TabIndex = 22
        Me.cmdBuscaEstacao.Text = "..."
        Me.cmdBuscaEstacao.UseVisualStyleBackColor = False
        Me.cmdBuscaEstacao.Visible = False
        '
        'frGeral
        '
        Me.frGeral.BackColor = System.Drawing.SystemColors.Control
        Me.frGeral.Controls.Add(Me.cmdBuscaEstacao)
        Me.frGeral.Controls.Add(Me.txContParam)
        Me.frGeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGeral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frGeral.Location = New System.Drawing.Point(4, 139)
        Me.frGeral.Name = "frGeral"
        Me.frGeral.Size = New System.Drawing.Size(489, 57)
        Me.frGeral.TabIndex = 14
        Me.frGeral.TabStop = False
        Me.frGeral.Text = "Conteúdo do Parâmetro"
        '
        'f77ParametroGlobalEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(498, 288)
        Me.ControlBox = False
        Me.Controls.Add(Me.frGeral)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.cmdPlstPr)
        Me.Controls.Add(Me.txNroParam)
        Me.Controls.Add(Me.txDenom)
        Me.Controls.Add(Me.frLog)
        Me.Controls.Add(Me.frIdEcon)
        Me.Controls.Add(Me.frFracHor)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.HelpContextID = 10201100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(60, 92)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77ParametroGlobalEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parâmetros Globais"
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frLog.ResumeLayout(False)
        Me.frIdEcon.ResumeLayout(False)
        Me.frIdEcon.PerformLayout()
        Me.frFracHor.ResumeLayout(False)
        Me.frGeral.ResumeLayout(False)
        Me.frGeral.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
	Public WithEvents picTitulo As VBLibrary.VB6PictureBox
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents lblSubtitulo As VBLibrary.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents cmdPlstPr As VBLibrary.VB6CommandButton
	Public WithEvents txNroParam As VBLibrary.VB6TextBox
	Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents frLog As VBLibrary.VB6Frame
	Public WithEvents opLog_001 As VBLibrary.VB6OptionButton
	Public WithEvents opLog_000 As VBLibrary.VB6OptionButton
	Public WithEvents frIdEcon As VBLibrary.VB6Frame
	Public WithEvents cmdPList As VBLibrary.VB6CommandButton
	Public WithEvents txIdEcon As VBLibrary.VB6TextBox
	Public WithEvents frFracHor As VBLibrary.VB6Frame
	Public WithEvents opFracHor_001 As VBLibrary.VB6OptionButton
	Public WithEvents opFracHor_000 As VBLibrary.VB6OptionButton
	Public WithEvents pnlMsg As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents txContParam As VBLibrary.VB6TextBox
    Public WithEvents cmdBuscaEstacao As VBLibrary.VB6CommandButton
    Public WithEvents frGeral As VBLibrary.VB6Frame
#End Region
End Class
