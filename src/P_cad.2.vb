' Sets every item of a list control selected or unselected as pMarca says.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module P_cad

    Sub sMarcaDesmarcaTodos(ByRef pLista As Object, ByRef pMarca As Boolean)

        Dim i As Short

		For i = 0 To pLista.ListCount - 1
			pLista.Selected(i) = pMarca
		Next
	End Sub

End Module
