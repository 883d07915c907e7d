<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77LotacaoVinculoMDO
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public WithEvents frManut As VBLibrary.VB6Frame
	Public WithEvents txCodLotacao As VBLibrary.VB6TextBox
	Public WithEvents txDenominacao As VBLibrary.VB6TextBox
	Public WithEvents txCodMDO As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents lblMDODenominacao As VBLibrary.VB6Label
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents grCot As VBLibrary.VB6MSFlexGrid
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents chkLotAtivas As VBLibrary.VB6CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77LotacaoVinculoMDO))
        Me.frManut = New VBLibrary.VB6Frame()
        Me.txCodLotacao = New VBLibrary.VB6TextBox()
        Me.txDenominacao = New VBLibrary.VB6TextBox()
        Me.txCodMDO = New VBLibrary.VB6TextBox()
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
        Me.PL1 = New CRPLst80.PL()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lblMDODenominacao = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.grCot = New VBLibrary.VB6MSFlexGrid()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.chkLotAtivas = New VBLibrary.VB6CheckBox()
        Me.frManut.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frManut
        '
        Me.frManut.BackColor = System.Drawing.SystemColors.Control
        Me.frManut.Controls.Add(Me.txCodLotacao)
        Me.frManut.Controls.Add(Me.txDenominacao)
        Me.frManut.Controls.Add(Me.txCodMDO)
        Me.frManut.Controls.Add(Me.cmdPLst_000)
        Me.frManut.Controls.Add(Me.PL1)
        Me.frManut.Controls.Add(Me.Label6)
        Me.frManut.Controls.Add(Me.Label7)
        Me.frManut.Controls.Add(Me.Label1)
        Me.frManut.Controls.Add(Me.lblMDODenominacao)
        Me.frManut.Enabled = False
        Me.frManut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frManut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frManut.Location = New System.Drawing.Point(8, 296)
        Me.frManut.Name = "frManut"
        Me.frManut.Size = New System.Drawing.Size(588, 89)
        Me.frManut.TabIndex = 5
        Me.frManut.TabStop = False
        '
        'txCodLotacao
        '
        Me.txCodLotacao.Enabled = False
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacao.Location = New System.Drawing.Point(48, 16)
        Me.txCodLotacao.MaxLength = 30
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.Size = New System.Drawing.Size(137, 20)
        Me.txCodLotacao.TabIndex = 9
        '
        'txDenominacao
        '
        Me.txDenominacao.Enabled = False
        Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenominacao.Location = New System.Drawing.Point(268, 16)
        Me.txDenominacao.MaxLength = 30
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.Size = New System.Drawing.Size(309, 20)
        Me.txDenominacao.TabIndex = 8
        '
        'txCodMDO
        '
        Me.txCodMDO.Enabled = False
        Me.txCodMDO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodMDO.Location = New System.Drawing.Point(8, 60)
        Me.txCodMDO.MaxLength = 30
        Me.txCodMDO.Name = "txCodMDO"
        Me.txCodMDO.Size = New System.Drawing.Size(49, 20)
        Me.txCodMDO.TabIndex = 7
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(60, 60)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 6
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(560, 60)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 10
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
        Me.Label7.Location = New System.Drawing.Point(195, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Denominação"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Código Mão de Obra"
        '
        'lblMDODenominacao
        '
        Me.lblMDODenominacao.AutoSize = True
        Me.lblMDODenominacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblMDODenominacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMDODenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMDODenominacao.ForeColor = System.Drawing.Color.Blue
        Me.lblMDODenominacao.Location = New System.Drawing.Point(88, 64)
        Me.lblMDODenominacao.Name = "lblMDODenominacao"
        Me.lblMDODenominacao.Size = New System.Drawing.Size(73, 13)
        Me.lblMDODenominacao.TabIndex = 10
        Me.lblMDODenominacao.Text = "Denominacao"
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
        Me.Picture1.Size = New System.Drawing.Size(603, 49)
        Me.Picture1.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Vinculação Mão de Obra "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(40, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(281, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Associação entre os tipos de Mão-de-Obra e as Lotações."
        '
        'grCot
        '
        Me.grCot.AllowBigSelection = False
        Me.grCot.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grCot.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grCot.BackColorBkg = System.Drawing.Color.Empty
        Me.grCot.BackColorFixed = System.Drawing.Color.Empty
        Me.grCot.BackColorSel = System.Drawing.Color.Empty
        Me.grCot.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grCot.Cols = 4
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
        Me.grCot.Location = New System.Drawing.Point(8, 117)
        Me.grCot.Name = "grCot"
        Me.grCot.Redraw = False
        Me.grCot.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grCot.Size = New System.Drawing.Size(588, 177)
        Me.grCot.TabIndex = 0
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
        Me.CRTBAR1.Size = New System.Drawing.Size(603, 39)
        Me.CRTBAR1.TabIndex = 1
        '
        'chkLotAtivas
        '
        Me.chkLotAtivas.BackColor = System.Drawing.SystemColors.Control
        Me.chkLotAtivas.Checked = True
        Me.chkLotAtivas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLotAtivas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLotAtivas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLotAtivas.Location = New System.Drawing.Point(8, 97)
        Me.chkLotAtivas.Name = "chkLotAtivas"
        Me.chkLotAtivas.Size = New System.Drawing.Size(217, 17)
        Me.chkLotAtivas.TabIndex = 15
        Me.chkLotAtivas.Text = "Exibe somente lotações ativas"
        Me.chkLotAtivas.UseVisualStyleBackColor = False
        '
        'f77LotacaoVinculoMDO
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(603, 392)
        Me.Controls.Add(Me.chkLotAtivas)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frManut)
        Me.Controls.Add(Me.grCot)
        Me.HelpContextID = 10105000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(25, 68)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77LotacaoVinculoMDO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1105000"
        Me.Text = "Cadastro de Lotações"
        Me.frManut.ResumeLayout(False)
        Me.frManut.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

  End Sub
#End Region 
End Class
