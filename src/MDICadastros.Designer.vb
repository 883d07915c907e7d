Partial Class MDICadastros
    Inherits VBLibrary.VB6MdiForm

    Private oEmp As New CREmpMgr80.CRGerenciadorEmpresas
    Private components As System.ComponentModel.IContainer

    Public mnuArqOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCadOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuDocColOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCadOpcEstagio As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuParOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuRelOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCustomOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuAjuOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)

    Public WithEvents mnuArqOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_006 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_005 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_006 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_007 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_008 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_009 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_010 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_011 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_013 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_014 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_015 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_017 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_019 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_021 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_023 As VBLibrary.VB6Menu
    Public WithEvents mnuDocColOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuDocColOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_025 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_027 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_029 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_030 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_031 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_033 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_035 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_036 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_037 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_039 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpcEstagio_000 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpcEstagio_001 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_041 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_043 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_045 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_046 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_047 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_049 As VBLibrary.VB6Menu
    Public WithEvents mnuParOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuParOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuParOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuRelOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuCustomOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuAjuOpc_002 As VBLibrary.VB6Menu

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        mnuArqOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuArqOpc_000, mnuArqOpc_002, mnuArqOpc_003, mnuArqOpc_004, mnuArqOpc_006})
        mnuCadOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCadOpc_000, mnuCadOpc_001, mnuCadOpc_002, mnuCadOpc_003, mnuCadOpc_004, mnuCadOpc_005, mnuCadOpc_006, mnuCadOpc_007, mnuCadOpc_008, mnuCadOpc_009, mnuCadOpc_010, mnuCadOpc_011, mnuCadOpc_013, mnuCadOpc_014, mnuCadOpc_015, mnuCadOpc_017, mnuCadOpc_019, mnuCadOpc_021, mnuCadOpc_023, mnuCadOpc_025, mnuCadOpc_027, mnuCadOpc_029, mnuCadOpc_030, mnuCadOpc_031, mnuCadOpc_033, mnuCadOpc_035, mnuCadOpc_036, mnuCadOpc_037, mnuCadOpc_039, mnuCadOpc_041, mnuCadOpc_043, mnuCadOpc_045, mnuCadOpc_046, mnuCadOpc_047, mnuCadOpc_049})
        mnuDocColOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuDocColOpc_000, mnuDocColOpc_001})
        mnuCadOpcEstagio = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCadOpcEstagio_000, mnuCadOpcEstagio_001})
        mnuParOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuParOpc_000, mnuParOpc_001, mnuParOpc_002})
        mnuRelOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuRelOpc_000})
        mnuCustomOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuCustomOpc_000})
        mnuAjuOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)(New VBLibrary.VB6Menu() {mnuAjuOpc_000, mnuAjuOpc_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
