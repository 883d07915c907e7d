<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadNiveisAprovacaoImp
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadNiveisAprovacaoImp))
        Me.frmOpcao = New VBLibrary.VB6Frame()
        Me.optRel_001 = New VBLibrary.VB6OptionButton()
        Me.optRel_000 = New VBLibrary.VB6OptionButton()
        Me.frmRequisitado = New VBLibrary.VB6Frame()
        Me.CRMATRRequisitado = New CRSelMat80.CRMATR()
        Me.Frame13 = New VBLibrary.VB6Frame()
        Me.CRMATR = New CRSelMat80.CRMATR()
        Me.Frame12 = New VBLibrary.VB6Frame()
        Me.cbStatus = New VBLibrary.VB6ComboBox()
        Me.cbRotina = New VBLibrary.VB6ComboBox()
        Me.lblStatus = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frmOpcao.SuspendLayout()
        Me.frmRequisitado.SuspendLayout()
        CType(Me.CRMATRRequisitado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame13.SuspendLayout()
        CType(Me.CRMATR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame12.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmOpcao
        '
        Me.frmOpcao.BackColor = System.Drawing.SystemColors.Control
        Me.frmOpcao.Controls.Add(Me.optRel_001)
        Me.frmOpcao.Controls.Add(Me.optRel_000)
        Me.frmOpcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmOpcao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOpcao.Location = New System.Drawing.Point(432, 96)
        Me.frmOpcao.Name = "frmOpcao"
        Me.frmOpcao.Size = New System.Drawing.Size(115, 65)
        Me.frmOpcao.TabIndex = 14
        Me.frmOpcao.TabStop = False
        Me.frmOpcao.Text = "Opção de Relatório"
        '
        'optRel_001
        '
        Me.optRel_001.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_001.Location = New System.Drawing.Point(18, 36)
        Me.optRel_001.Name = "optRel_001"
        Me.optRel_001.Size = New System.Drawing.Size(87, 17)
        Me.optRel_001.TabIndex = 15
        Me.optRel_001.TabStop = True
        Me.optRel_001.Text = "Sintético"
        Me.optRel_001.UseVisualStyleBackColor = False
        '
        'optRel_000
        '
        Me.optRel_000.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_000.Checked = True
        Me.optRel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_000.Location = New System.Drawing.Point(18, 17)
        Me.optRel_000.Name = "optRel_000"
        Me.optRel_000.Size = New System.Drawing.Size(87, 17)
        Me.optRel_000.TabIndex = 2
        Me.optRel_000.TabStop = True
        Me.optRel_000.Text = "Analítico"
        Me.optRel_000.UseVisualStyleBackColor = False
        '
        'frmRequisitado
        '
        Me.frmRequisitado.BackColor = System.Drawing.SystemColors.Control
        Me.frmRequisitado.Controls.Add(Me.CRMATRRequisitado)
        Me.frmRequisitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmRequisitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmRequisitado.Location = New System.Drawing.Point(16, 288)
        Me.frmRequisitado.Name = "frmRequisitado"
        Me.frmRequisitado.Size = New System.Drawing.Size(529, 105)
        Me.frmRequisitado.TabIndex = 13
        Me.frmRequisitado.TabStop = False
        Me.frmRequisitado.Text = "Requisitado"
        '
        'CRMATRRequisitado
        '
        Me.CRMATRRequisitado.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATRRequisitado.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATRRequisitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATRRequisitado.Location = New System.Drawing.Point(8, 16)
        Me.CRMATRRequisitado.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATRRequisitado.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATRRequisitado.Name = "CRMATRRequisitado"
        Me.CRMATRRequisitado.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATRRequisitado.Size = New System.Drawing.Size(513, 76)
        Me.CRMATRRequisitado.TabIndex = 0
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.Controls.Add(Me.CRMATR)
        Me.Frame13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame13.Location = New System.Drawing.Point(16, 168)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.Size = New System.Drawing.Size(529, 105)
        Me.Frame13.TabIndex = 12
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "Requisitante"
        '
        'CRMATR
        '
        Me.CRMATR.AutoRedraw = True
        Me.CRMATR.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR.Location = New System.Drawing.Point(8, 16)
        Me.CRMATR.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR.Name = "CRMATR"
        Me.CRMATR.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR.Size = New System.Drawing.Size(510, 76)
        Me.CRMATR.TabIndex = 0
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.cbStatus)
        Me.Frame12.Controls.Add(Me.cbRotina)
        Me.Frame12.Controls.Add(Me.lblStatus)
        Me.Frame12.Controls.Add(Me.Label1)
        Me.Frame12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(16, 96)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Size = New System.Drawing.Size(409, 65)
        Me.Frame12.TabIndex = 9
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "Filtro"
        '
        'cbStatus
        '
        Me.cbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbStatus.Location = New System.Drawing.Point(288, 24)
        Me.cbStatus.Name = "cbStatus"
        Me.cbStatus.Size = New System.Drawing.Size(105, 21)
        Me.cbStatus.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbStatus.TabIndex = 1
        '
        'cbRotina
        '
        Me.cbRotina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRotina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRotina.Location = New System.Drawing.Point(55, 24)
        Me.cbRotina.Name = "cbRotina"
        Me.cbRotina.Size = New System.Drawing.Size(177, 21)
        Me.cbRotina.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbRotina.TabIndex = 0
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(248, 27)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Text = "Status"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Rotina"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label20)
        Me.Picture1.Controls.Add(Me.Label19)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(558, 49)
        Me.Picture1.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(12, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(257, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Histórico dos Níveis do Fluxo de Aprovação"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(20, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(350, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Permite visualizar os níveis de aprovação das rotinas do Portal Mitadex"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(558, 39)
        Me.CRTBAR1.TabIndex = 23
        '
        'f77CadNiveisAprovacaoImp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(558, 405)
        Me.Controls.Add(Me.frmOpcao)
        Me.Controls.Add(Me.frmRequisitado)
        Me.Controls.Add(Me.Frame13)
        Me.Controls.Add(Me.Frame12)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.HelpContextID = 10102000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(26, 84)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77CadNiveisAprovacaoImp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1102000"
        Me.Text = "Cadastros - Níveis de Aprovação"
        Me.frmOpcao.ResumeLayout(False)
        Me.frmRequisitado.ResumeLayout(False)
        CType(Me.CRMATRRequisitado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame13.ResumeLayout(False)
        CType(Me.CRMATR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents frmOpcao As VBLibrary.VB6Frame
    Public WithEvents optRel_001 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_000 As VBLibrary.VB6OptionButton
    Public WithEvents frmRequisitado As VBLibrary.VB6Frame
    Public WithEvents CRMATRRequisitado As CRSelMat80.CRMATR
    Public WithEvents Frame13 As VBLibrary.VB6Frame
    Public WithEvents CRMATR As CRSelMat80.CRMATR
    Public WithEvents Frame12 As VBLibrary.VB6Frame
    Public WithEvents cbStatus As VBLibrary.VB6ComboBox
    Public WithEvents cbRotina As VBLibrary.VB6ComboBox
    Public WithEvents lblStatus As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public optRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
End Class
