Option Explicit On

''' <summary>
''' The settings the screens give their person selectors (CRSelMat80.CRMATR) before starting them:
''' which registers, person types and situations they take and whether the list is offered.
''' </summary>
Module CRLibMatric

	''' <summary>No restriction on a selector's register, person type or situation.</summary>
	Public Const P_NENHUM As Short = 0

	''' <summary>What CR_fGetMatrOuPessoa looks up: crPESSOA, the person code of a matrícula.</summary>
	Public Enum crEnumMatr_Pessoa As Short
		crMATRICULA = 0
		crPESSOA = 3
	End Enum

	Public Class TD_MATRIC
		''' <summary>1 when the session works with candidates.</summary>
		Public Candidato As Short
		Public Cadastro As CRSelMat80.crEnumTipoCadastro
		Public Pessoa As CRSelMat80.crEnumTipoPessoa
		Public Situacao As CRSelMat80.crEnumUltimaSituacao
		Public PermiteSelecao As Boolean = True
	End Class

	''' <summary>The settings the next CR_fStartMATRIC applies.</summary>
	Public MATRIC As New TD_MATRIC

	''' <summary>Starts a selector with the settings in MATRIC; True when started.</summary>
	Public Function CR_fStartMATRIC(ByVal pMATR As CRSelMat80.CRMATR) As Boolean
		If pMATR Is Nothing Then Return False
		pMATR.CR_iPermiteSelecao = MATRIC.PermiteSelecao
		Return True
	End Function

End Module
