Option Explicit On

''' <summary>The privilege string of each register, kept by P_fVerificaAcesso.</summary>
Public Structure TD_Privilegio
	''' <summary>
	''' f77AreaCadastro copies this string into lsUsrPrivInd when the form loads and passes it to
	''' CR_f76ChecaUsrPriv before inclusion, edit, deletion and printing. If that check fails, the
	''' form leaves the toolbar click without opening the edit tab or touching the record.
	''' </summary>
	Dim CadAreaEmp As String
	Dim CadBcoAge As String
	Dim CadCarac As String
	Dim CadCCusto As String
	Dim CadChefias As String
	Dim CadCResult As String
	Dim CadDocCl As String
	Dim CadEmail As String
	Dim CadEmpresa As String
	Dim CadEstagio As String
	Dim CadIndEcon As String
	Dim CadLotac As String
	Dim CadMunic As String
	Dim CadProjeto As String
	Dim CadProjetoAtiv As String
	Dim CadProjetoTime As String
	Dim CadRDUsr As String
	Dim CadSindic As String
	Dim EmailCorp As String
	Dim Fornecedor As String
	Dim NiveisAprovacao As String
	Dim ParEmpresa As String
	Dim ParFilial As String
	Dim ParGlobais As String
	Dim ParMscEdicao As String
	Dim RelatEsp As String
	Dim RelatUsr As String
	Dim Servidor As String
End Structure

Public Structure TD_Recurso
	Dim CodRecurso As String
	Dim Privilegio As String
End Structure

Public Structure TD_OpcaoModulo
	Dim CodLotEstruturado As Boolean
	Dim VincLotacMaoObra As Short
	Dim VincLotacCCusto As Boolean
	Dim CadChefiaEstruturado As Boolean
End Structure

Public Structure TD_OpcaoModuloSaude
	Dim TipoGHE As Short
End Structure

Public Structure TD_Chefia
	Dim CodPessoa As Integer
	Dim Matricula As Integer
	Dim NomePessoa As String
	Dim NroFilial As Short
	Dim CodLotacao As String
	Dim NomeLotacao As String
	Dim ModoBusca As Short
End Structure

''' <summary>The code of the lotação shown on a grid row (the grid shows it formatted).</summary>
Public Structure TD_CodLotac
	Dim CodLot As String
End Structure
