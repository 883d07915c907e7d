<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77LotacaoImprime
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77LotacaoImprime))
        Me.chkLotHabil = New VBLibrary.VB6CheckBox()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.frRelat = New VBLibrary.VB6Frame()
        Me.optOpc_008 = New VBLibrary.VB6OptionButton()
        Me.optOpc_007 = New VBLibrary.VB6OptionButton()
        Me.optOpc_006 = New VBLibrary.VB6OptionButton()
        Me.optOpc_005 = New VBLibrary.VB6OptionButton()
        Me.optOpc_004 = New VBLibrary.VB6OptionButton()
        Me.optOpc_003 = New VBLibrary.VB6OptionButton()
        Me.optOpc_002 = New VBLibrary.VB6OptionButton()
        Me.optOpc_000 = New VBLibrary.VB6OptionButton()
        Me.optOpc_001 = New VBLibrary.VB6OptionButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frRelat.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkLotHabil
        '
        Me.chkLotHabil.BackColor = System.Drawing.SystemColors.Control
        Me.chkLotHabil.Checked = True
        Me.chkLotHabil.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLotHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLotHabil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLotHabil.Location = New System.Drawing.Point(12, 306)
        Me.chkLotHabil.Name = "chkLotHabil"
        Me.chkLotHabil.Size = New System.Drawing.Size(181, 16)
        Me.chkLotHabil.TabIndex = 7
        Me.chkLotHabil.Text = "Somente Lotações Habilitadas"
        Me.chkLotHabil.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(276, 45)
        Me.Picture1.TabIndex = 4
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 5
        Me.lblTitulo.Text = "Impressão"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(171, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Emissão do Cadastro de Lotações."
        '
        'frRelat
        '
        Me.frRelat.BackColor = System.Drawing.SystemColors.Control
        Me.frRelat.Controls.Add(Me.optOpc_008)
        Me.frRelat.Controls.Add(Me.optOpc_007)
        Me.frRelat.Controls.Add(Me.optOpc_006)
        Me.frRelat.Controls.Add(Me.optOpc_005)
        Me.frRelat.Controls.Add(Me.optOpc_004)
        Me.frRelat.Controls.Add(Me.optOpc_003)
        Me.frRelat.Controls.Add(Me.optOpc_002)
        Me.frRelat.Controls.Add(Me.optOpc_000)
        Me.frRelat.Controls.Add(Me.optOpc_001)
        Me.frRelat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRelat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRelat.Location = New System.Drawing.Point(12, 92)
        Me.frRelat.Name = "frRelat"
        Me.frRelat.Size = New System.Drawing.Size(252, 207)
        Me.frRelat.TabIndex = 0
        Me.frRelat.TabStop = False
        Me.frRelat.Text = "Opções"
        '
        'optOpc_008
        '
        Me.optOpc_008.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_008.Location = New System.Drawing.Point(12, 179)
        Me.optOpc_008.Name = "optOpc_008"
        Me.optOpc_008.Size = New System.Drawing.Size(239, 22)
        Me.optOpc_008.TabIndex = 14
        Me.optOpc_008.TabStop = True
        Me.optOpc_008.Text = "Lotações sem Centros de Custo Alternativos"
        Me.optOpc_008.UseVisualStyleBackColor = False
        '
        'optOpc_007
        '
        Me.optOpc_007.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_007.Location = New System.Drawing.Point(12, 158)
        Me.optOpc_007.Name = "optOpc_007"
        Me.optOpc_007.Size = New System.Drawing.Size(239, 15)
        Me.optOpc_007.TabIndex = 13
        Me.optOpc_007.TabStop = True
        Me.optOpc_007.Text = "Vinculação Centros de Custo Alternativos"
        Me.optOpc_007.UseVisualStyleBackColor = False
        '
        'optOpc_006
        '
        Me.optOpc_006.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_006.Location = New System.Drawing.Point(12, 136)
        Me.optOpc_006.Name = "optOpc_006"
        Me.optOpc_006.Size = New System.Drawing.Size(181, 16)
        Me.optOpc_006.TabIndex = 12
        Me.optOpc_006.TabStop = True
        Me.optOpc_006.Text = "Lotações semTime"
        Me.optOpc_006.UseVisualStyleBackColor = False
        '
        'optOpc_005
        '
        Me.optOpc_005.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_005.Location = New System.Drawing.Point(12, 116)
        Me.optOpc_005.Name = "optOpc_005"
        Me.optOpc_005.Size = New System.Drawing.Size(109, 16)
        Me.optOpc_005.TabIndex = 11
        Me.optOpc_005.TabStop = True
        Me.optOpc_005.Text = "Vinculação Time"
        Me.optOpc_005.UseVisualStyleBackColor = False
        '
        'optOpc_004
        '
        Me.optOpc_004.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_004.Location = New System.Drawing.Point(12, 96)
        Me.optOpc_004.Name = "optOpc_004"
        Me.optOpc_004.Size = New System.Drawing.Size(181, 16)
        Me.optOpc_004.TabIndex = 10
        Me.optOpc_004.TabStop = True
        Me.optOpc_004.Text = "Lotações sem Mão de Obra"
        Me.optOpc_004.UseVisualStyleBackColor = False
        '
        'optOpc_003
        '
        Me.optOpc_003.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_003.Location = New System.Drawing.Point(12, 76)
        Me.optOpc_003.Name = "optOpc_003"
        Me.optOpc_003.Size = New System.Drawing.Size(169, 16)
        Me.optOpc_003.TabIndex = 9
        Me.optOpc_003.TabStop = True
        Me.optOpc_003.Text = "Vinculação Mão de Obra"
        Me.optOpc_003.UseVisualStyleBackColor = False
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(12, 56)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(181, 16)
        Me.optOpc_002.TabIndex = 3
        Me.optOpc_002.TabStop = True
        Me.optOpc_002.Text = "Lotações sem Centros de Custo"
        Me.optOpc_002.UseVisualStyleBackColor = False
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Checked = True
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(12, 16)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(133, 16)
        Me.optOpc_000.TabIndex = 2
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Cadastro de Lotações"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(12, 36)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(169, 16)
        Me.optOpc_001.TabIndex = 1
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Vinculação Centros de Custo"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(276, 39)
        Me.CRTBAR1.TabIndex = 8
        '
        'f77LotacaoImprime
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(276, 327)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.chkLotHabil)
        Me.Controls.Add(Me.frRelat)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(152, 142)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77LotacaoImprime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastro de Lotações"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frRelat.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents chkLotHabil As VBLibrary.VB6CheckBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents frRelat As VBLibrary.VB6Frame
    Public WithEvents optOpc_006 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_005 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_004 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_003 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents optOpc_008 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_007 As VBLibrary.VB6OptionButton
End Class
