''' <summary>
''' The toolbar and privilege names that f77CACadastroDetalhe uses unqualified (its Events part imports
''' them as CR77Lib.CRConstantes): the privilege places of CR_f76ChecaUsrPriv and the toolbar
''' buttons and states of CRToolBar80.
''' </summary>
Module CRConstantes
    Public Const crPrivInc As Short = CRSegMgr80.crEnumPrivilegios.crPrivInclui
    Public Const crPrivExc As Short = CRSegMgr80.crEnumPrivilegios.crPrivExclui
    ' "Não salvar": back to the list (Cancelar).
    Public Const crtbNaoSalvar As Short = CRToolBar80.crEnumTBBotoes.crTBCancela
    Public Const crtbPesquisar As Short = CRToolBar80.crEnumTBBotoes.tbPesquisar
    Public Const CBStatus_Disabled As Short = CRToolBar80.crEnumTBBotaoStatus.crTBBtStDesabilitado
End Module
