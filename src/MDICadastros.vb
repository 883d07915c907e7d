' Switches the form's menus and toolbar between states: sSetStatus turns most commands on or off
' together, while sSetCadOpc clears the selected company and leaves only a few commands enabled.
Option Strict Off
Option Explicit On

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class MDICadastros
	Inherits VBLibrary.VB6MdiForm
	
	Private fModuloBloqueado As Boolean
	Private fErroCargaMDI As Boolean
	
	Private fCadEmpVazio As Boolean
	Private iHomologNetNroGrupoRubricas As Short
	
	Private Sub sSetStatus(ByVal pModo As Boolean)
		Dim i As Short
		Dim j As Short
		
		' Any index missing from a menu array is skipped instead of raising an error.
		On Error Resume Next
		
		mnuArqOpc(2).Enabled = pModo
		mnuArqOpc(3).Enabled = pModo
		mnuArqOpc(6).Enabled = pModo
		
		mnuCadastros.Enabled = pModo
		mnuParametros.Enabled = pModo
		mnuOpcoes.Enabled = pModo
		mnuRelat.Enabled = pModo
		mnuCustom.Enabled = pModo
		
		'Liberar Menu
		For i = 0 To mnuCadOpc.Count - 1
			' These items are enabled whatever pModo is.
			mnuCadOpc(i).Enabled = True
		Next 
		
		j = Toolbar.Buttons.Count
		' Toolbar buttons are counted from 1, unlike the menu arrays.
		For i = 1 To j
			Toolbar.Buttons.Item((i)).Enabled = pModo
		Next i
		
	End Sub
	
	Public Sub sSetCadOpc()
		Dim i As Short
		
		On Error Resume Next
		
		' Clearing the shared company code and name leaves no company selected.
		CR77LibLogin.HSIS.CodEmpresa = ""
		CR77LibLogin.HSIS.NomeEmpresa = ""
		
		picSelEmp.Visible = False
		
		mnuCadastros.Enabled = True
		
		For i = 0 To mnuCadOpc.Count - 1
			mnuCadOpc(i).Enabled = False
		Next 
		' Once the loop has disabled every item, only index 6 comes back on.
		mnuCadOpc(6).Enabled = True 'SAIR
		
		mnuArqOpc(0).Enabled = True
		mnuArqOpc(6).Enabled = True
		
		Toolbar.Buttons.Item("SAI").Enabled = True
		Toolbar.Buttons.Item("EMPRESA").Enabled = True
		Toolbar.Buttons.Item("CADEMPRESA").Enabled = True
		
	End Sub
End Class
