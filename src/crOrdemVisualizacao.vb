Option Explicit On

''' <summary>The order in which oLotChefias.BuscaSubordinadosNovo lists the subordinates.</summary>
Public Enum crOrdemVisualizacao
	''' <summary>By matrícula.</summary>
	crMatricula = 0
	''' <summary>By lotação, then by full name.</summary>
	cr1NomeExtenso = 1
End Enum
