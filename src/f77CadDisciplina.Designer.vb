<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadDisciplina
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

    Public cmdTodSel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdTodDes As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public lstLotacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6ListBox)

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadDisciplina))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label20 = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.msfDados = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdInclui = New VBLibrary.VB6CommandButton
        Me.cmdRemove = New VBLibrary.VB6CommandButton
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.cmdTodSel_001 = New VBLibrary.VB6CommandButton
        Me.cmdTodDes_001 = New VBLibrary.VB6CommandButton
        Me.lstLotacao_001 = New VBLibrary.VB6ListBox
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.lstLotacao_000 = New VBLibrary.VB6ListBox
        Me.cmdTodDes_000 = New VBLibrary.VB6CommandButton
        Me.cmdTodSel_000 = New VBLibrary.VB6CommandButton
        Me.txtCod = New VBLibrary.VB6TextBox
        Me.txtDen = New VBLibrary.VB6TextBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.msfDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label20)
        Me.Picture1.Controls.Add(Me.Label17)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(966, 49)
        Me.Picture1.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(134, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Cadastro de Disciplina"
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
        Me.Label17.Size = New System.Drawing.Size(57, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Disciplinas"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(966, 39)
        Me.CRTBAR1.TabIndex = 6
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(4, 107)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(959, 461)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 1
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 1
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.msfDados)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(951, 433)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Cadastro"
        '
        'msfDados
        '
        Me.msfDados.AllowBigSelection = False
        Me.msfDados.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.msfDados.BackColorBkg = System.Drawing.Color.Empty
        Me.msfDados.BackColorFixed = System.Drawing.Color.Empty
        Me.msfDados.BackColorSel = System.Drawing.Color.Empty
        Me.msfDados.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.msfDados.FixedCols = 0
        Me.msfDados.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.msfDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msfDados.ForeColorFixed = System.Drawing.Color.Empty
        Me.msfDados.ForeColorSel = System.Drawing.Color.Empty
        Me.msfDados.FormatString = Nothing
        Me.msfDados.GridColor = System.Drawing.Color.Empty
        Me.msfDados.GridColorFixed = System.Drawing.Color.Empty
        Me.msfDados.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfDados.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfDados.GridLineWidth = 0
        Me.msfDados.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.msfDados.Location = New System.Drawing.Point(12, 20)
        Me.msfDados.Name = "msfDados"
        Me.msfDados.Redraw = False
        Me.msfDados.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.msfDados.Size = New System.Drawing.Size(935, 408)
        Me.msfDados.TabIndex = 4
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdInclui)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdRemove)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtCod)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtDen)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(951, 433)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'cmdInclui
        '
        Me.cmdInclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInclui.Location = New System.Drawing.Point(442, 219)
        Me.cmdInclui.Name = "cmdInclui"
        Me.cmdInclui.Size = New System.Drawing.Size(73, 21)
        Me.cmdInclui.TabIndex = 19
        Me.cmdInclui.Text = "Adiciona"
        Me.cmdInclui.UseVisualStyleBackColor = False
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(442, 244)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(73, 21)
        Me.cmdRemove.TabIndex = 18
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdTodSel_001)
        Me.Frame2.Controls.Add(Me.cmdTodDes_001)
        Me.Frame2.Controls.Add(Me.lstLotacao_001)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(522, 76)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(423, 354)
        Me.Frame2.TabIndex = 14
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Lotações vinculadas a Disciplina"
        '
        'cmdTodSel_001
        '
        Me.cmdTodSel_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_001.Location = New System.Drawing.Point(313, 324)
        Me.cmdTodSel_001.Name = "cmdTodSel_001"
        Me.cmdTodSel_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_001.TabIndex = 17
        Me.cmdTodSel_001.Text = "&Seleciona Todos"
        Me.cmdTodSel_001.UseVisualStyleBackColor = False
        '
        'cmdTodDes_001
        '
        Me.cmdTodDes_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_001.Location = New System.Drawing.Point(204, 324)
        Me.cmdTodDes_001.Name = "cmdTodDes_001"
        Me.cmdTodDes_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_001.TabIndex = 16
        Me.cmdTodDes_001.Text = "&Desmarca Todos"
        Me.cmdTodDes_001.UseVisualStyleBackColor = False
        '
        'lstLotacao_001
        '
        Me.lstLotacao_001.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotacao_001.ItemHeight = 14
        Me.lstLotacao_001.Location = New System.Drawing.Point(12, 20)
        Me.lstLotacao_001.Name = "lstLotacao_001"
        Me.lstLotacao_001.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstLotacao_001.Size = New System.Drawing.Size(400, 298)
        Me.lstLotacao_001.Sorted = True
        Me.lstLotacao_001.TabIndex = 15
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lstLotacao_000)
        Me.Frame1.Controls.Add(Me.cmdTodDes_000)
        Me.Frame1.Controls.Add(Me.cmdTodSel_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 76)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(423, 354)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Lotações não vinculadas a Disciplina"
        '
        'lstLotacao_000
        '
        Me.lstLotacao_000.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotacao_000.ItemHeight = 14
        Me.lstLotacao_000.Location = New System.Drawing.Point(12, 20)
        Me.lstLotacao_000.Name = "lstLotacao_000"
        Me.lstLotacao_000.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstLotacao_000.Size = New System.Drawing.Size(400, 298)
        Me.lstLotacao_000.Sorted = True
        Me.lstLotacao_000.TabIndex = 13
        '
        'cmdTodDes_000
        '
        Me.cmdTodDes_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_000.Location = New System.Drawing.Point(204, 324)
        Me.cmdTodDes_000.Name = "cmdTodDes_000"
        Me.cmdTodDes_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_000.TabIndex = 12
        Me.cmdTodDes_000.Text = "&Desmarca Todos"
        Me.cmdTodDes_000.UseVisualStyleBackColor = False
        '
        'cmdTodSel_000
        '
        Me.cmdTodSel_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_000.Location = New System.Drawing.Point(313, 324)
        Me.cmdTodSel_000.Name = "cmdTodSel_000"
        Me.cmdTodSel_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_000.TabIndex = 11
        Me.cmdTodSel_000.Text = "&Seleciona Todos"
        Me.cmdTodSel_000.UseVisualStyleBackColor = False
        '
        'txtCod
        '
        Me.txtCod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCod.Location = New System.Drawing.Point(84, 16)
        Me.txtCod.MaxLength = 17
        Me.txtCod.Name = "txtCod"
        Me.txtCod.ReadOnly = True
        Me.txtCod.Size = New System.Drawing.Size(133, 20)
        Me.txtCod.TabIndex = 5
        '
        'txtDen
        '
        Me.txtDen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDen.Location = New System.Drawing.Point(84, 48)
        Me.txtDen.MaxLength = 70
        Me.txtDen.Name = "txtDen"
        Me.txtDen.Size = New System.Drawing.Size(861, 20)
        Me.txtDen.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(42, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Código"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Denominação"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'f77CadDisciplina
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(966, 575)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(149, 137)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadDisciplina"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastro de Disciplinas"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.msfDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents msfDados As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdInclui As VBLibrary.VB6CommandButton
    Public WithEvents cmdRemove As VBLibrary.VB6CommandButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents cmdTodSel_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodDes_001 As VBLibrary.VB6CommandButton
    Public WithEvents lstLotacao_001 As VBLibrary.VB6ListBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents lstLotacao_000 As VBLibrary.VB6ListBox
    Public WithEvents cmdTodDes_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodSel_000 As VBLibrary.VB6CommandButton
    Public WithEvents txtCod As VBLibrary.VB6TextBox
    Public WithEvents txtDen As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
End Class
