' Holds the public state that the program's forms share through this module, plus the routines
' that fill part of it. P_fVerificaAcesso reads the current user's privilege for each of 32 named
' resources into the scratch array P_Rec. It copies them into P_Priv, disables the menu entries
' and toolbar buttons of CR77LibView.FMDI that the user may not read, and then erases P_Rec.
' P_sCarregaOpcoes reads stored options through oOpcMgr and CR77Lib.oFAD into P_Opcoes and
' O_Opcoes, so oOpcMgr has to be assigned before it runs. The other routines are standalone
' helpers for a row check, a combo box and a list box.
Option Strict Off
Option Explicit On
''' <summary>
''' Members are shared program-wide. Option Strict Off above lets the late-bound calls on pObj and
''' on the FMDI.Controls6 results compile without casts.
''' </summary>
Module P_CAD
	
	' VARIAVEIS GLOBAIS
	Public oOpcMgr As CROpcMgr80.CRGerenciadorOpcoes
	
	''' <summary>
	''' P_fVerificaAcesso copies each resource's privilege in from P_Rec. A field is written only
	''' when its group's header check passed; otherwise it keeps its previous value.
	''' </summary>
	Public P_Priv As TD_Privilegio
	''' <summary>
	''' Scratch array of resource code and privilege pairs. P_fVerificaAcesso sizes it, fills it and
	''' erases it before returning, so it holds no data afterwards.
	''' </summary>
	Public P_Rec() As TD_Recurso
    ''' <summary>
    ''' P_sCarregaOpcoes sets CodLotEstruturado, VincLotacMaoObra (0, 1 or 2), VincLotacCCusto and
    ''' CadChefiaEstruturado here.
    ''' </summary>
    Public P_Opcoes As TD_OpcaoModulo
    ''' <summary>
    ''' Only TipoGHE is set in this module, always to 1, by P_sCarregaOpcoes.
    ''' </summary>
    Public O_Opcoes As TD_OpcaoModuloSaude
	
	''' <summary>
	''' The = "" initializers make these string globals start empty rather than Nothing.
	''' </summary>
	Public P_cahIdTab As String = ""
    Public P_cahIdManutencao As Short
    Public P_cahUsrPriv As String = ""
    Public P_cahDenominacao As String = ""
    Public P_cadCodRAIS As String = ""
    Public P_cadPrazos As String = ""
    Public P_cadMatric As String = ""
    Public P_CodCaract As String = ""
    Public P_DenomCaract As String = ""

    ''' <summary>
    ''' Three parallel groups (Glo, Emp, Fil), each a sequence number with a parameter name and its
    ''' content.
    ''' </summary>
    Public P_GloNroSeql As Short
    Public P_GloNomeParam As String = ""
    Public P_GloContParam As String = ""
    Public P_EmpNroSeql As Short
    Public P_EmpNomeParam As String = ""
    Public P_EmpContParam As String = ""
    Public P_FilNroSeql As Short
    Public P_FilNomeParam As String = ""
    Public P_FilContParam As String = ""

    Public P_NomeParam_esl As String = ""

    Public P_escNroSeql As Short
    Public P_escNomeParam As String = ""
    Public P_escPosInic As Short
    Public P_escQtdePos As Short
    Public P_CodFornecedor As String = ""
    Public P_NomeFornecedor As String = ""

    Public P_ecuNroSeql As Short
    Public P_ecuNomeParam As String = ""
    Public P_ecuRedefine As Short
    Public P_ecuTpCmpAnt As Short
    Public P_ecuTpCmpAtual As Short
    Public P_ecuUsrPriv As String = ""

    Public P_lotCodArea As String = ""
    Public P_lotDenomArea As String = ""
    Public P_lotCodLotac As String = ""
    Public P_lotDenom As String = ""
    Public P_lotEdcLotac As String = ""
    Public P_lotFormat As String = ""
    Public P_lotMask As String = ""
    Public P_lotUsrPriv As String = ""
    Public P_lotCodLotGemea As String = ""

    ''' <summary>The pick-list buttons of the lotação × labour-type link (cmdPLst index).</summary>
    Public Enum P_cmdPLst
        codigo_MDO = 0
    End Enum
    ''' <summary>The columns of the lotação × labour-type grid.</summary>
    Public Const P_COD_LOTACAO As Short = 0
    Public Const P_DENOM_LOTACAO As Short = 1
    Public Const P_COD_MDO As Short = 2
    Public Const P_DENOM_MDO As Short = 3
    ''' <summary>
    ''' The toolbar (CR_SetBarra places) of the lotação × labour-type link on opening and after a
    ''' save or cancel: Salvar and Cancelar.
    ''' </summary>
    Public Const P_TBarCadastro As String = "0001100"
    ''' <summary>
    ''' Holds the same seven-character toolbar mask as P_TBarCadastro.
    ''' </summary>
    Public Const P_TBARcadLotacao_itemPadrao As String = "0001100"
    Public P_mapCodCCus As String = ""
    Public P_mapFormat As String = ""
    Public P_rldIdDono As String = ""
    Public P_rldEscopo As Short
    Public P_rldModulo As Short
    Public P_rldNivel As Short
    Public P_rldAlterou As Boolean
    Public P_ccuCodCentroCusto As String = ""
    Public P_ccuDenominacao As String = ""
    Public P_ccuFormat As String = ""
    Public P_vccCodCRes As String = ""
    Public P_vccDenominacao As String = ""
    Public P_vccCodCcus As String = ""
    Public P_prjCodProjeto As String = ""
    Public P_prjDenominacao As String = ""

    Public P_relModoChamada As Short
    Public P_ListNrPrEmp As Short
    Public P_ListNrPrGlo As Short
    Public P_ListNrPrFil As Short
    Public P_ListNrPrFilES As Short
    Public P_ListNrPrSind As Integer
    Public P_rlhCodIdent As String = ""
    Public P_rlhDenominacao As String = ""
    Public P_CodProjAtividade As String = ""


    Public P_docCodGrupo As String = ""
    Public P_docDenominacao As String = ""
    Public P_lotCodLinha As String = ""
    Public P_lotDenomLinha As String = ""

    ''' <summary>
    ''' Unlike most string globals here, these have no initializer, so P_SindCodSindicato,
    ''' P_SindNomeParam and P_SindContParam start as Nothing rather than an empty string.
    ''' </summary>
    Public P_SindCodSindicato As String
    Public P_SindNroSeql As Integer
    Public P_SindNomeParam As String
    Public P_SindContParam As String

    Public P_ModoOperacao As Short
    Public P_CodRetorno As Short
    Public P_EstrAlterou As Short


    Public P_chf As TD_Chefia
    Public RH_RetornoOK As Boolean

    ''' <summary>
    ''' Declared As Object, so it starts as Nothing and accepts a value of any type.
    ''' </summary>
    Public P_DataCotacao As Object
    Public P_ValorFacial As Double
    Public P_ValorCotacao As Double
    Public P_DivCotacao As Double
    Public P_MultCotacao As Double

    Public P_cadTbsRAIS As Boolean
    Public P_cadTbsNvl As Boolean

    Public P_cadCdResc As Boolean
    Public P_cadCdAdm As Short
    Public P_cadTpCtrTRCT As Boolean
    Public P_cadTpAfHomologNet As Boolean , P_cadTipoSalHmlg As Boolean, P_cadTpRescESocial As Boolean
    Public P_cadGrauInst As Boolean
    Public P_cadTpSalario As Boolean
    Public P_cadTpLograd As Boolean
    Public P_cadNvlIdm As Boolean
    Public P_TipoRateioProjeto As Short

    Public P_sUsaMega As String = ""
	
    ''' <summary>
    ''' Returns True when TPFORNEC has at least one row. The query has no WHERE clause, so the value
    ''' of cadCodDetAssunto is never inspected; only whether any row comes back matters.
    ''' </summary>
    Public Function fExisteTipoBeneficio() As Boolean
		On Error GoTo ErrExisteTipoBeneficio
		
		Dim Rst As ADODB.Recordset
		
        ' If Execute raises, for example because the table or column is absent from the database,
        ' control jumps to the error label and the function returns False.
        Rst = CR77LibLogin.HSIS.BDConexao.Execute("SELECT cadCodDetAssunto FROM TPFORNEC")
		If Not Rst.EOF Then
			fExisteTipoBeneficio = True
		End If
		
TrataExisteTipoBeneficio: 
		' Cleanup shared by the normal and error paths. Rst is Nothing when Execute failed, so it
		' is tested first, and AndAlso keeps State from being read on Nothing.
		If Not Rst Is Nothing AndAlso Rst.State <> ADODB.ObjectStateEnum.adStateClosed Then Rst.Close()
		Rst = Nothing
		Exit Function
		
ErrExisteTipoBeneficio: 
		' Resume, rather than Exit Function, clears the pending error and still runs the cleanup
		' above.
		fExisteTipoBeneficio = False
		Resume TrataExisteTipoBeneficio
		
	End Function
	
	'-----------------------------------------------------------------
	Public Sub P_sLoadAccNvl(ByRef pCmb As VBLibrary.VB6ComboBox)
		' Errors are skipped statement by statement; if the combo ends up empty, the final
		' ListIndex = 0 fails silently.
		On Error Resume Next
		
        Dim lNvl As oNivelAcesso
		lNvl = New oNivelAcesso
		With lNvl
            ' MontaSet opens the access-level set on the shared connection. A non-zero Retorno
            ' right after it leads to the single fallback entry.
            .BD = CR77LibLogin.HSIS.BDConexao
			.MontaSet()
			If .Retorno <> 0 Then
                ' No ItemData is set for the fallback entry.
                pCmb.AddItem("Supervisor", -1)
			Else
                ' i counts the entries this loop adds and is used as the ItemData index, so the
                ' combo must be empty on entry. With two items already present, the first level's
                ' number would land on item 0 while its text is item 2.
                Dim i As Short = 0
                ' Walks the set until LeProximo leaves Retorno non-zero.
                Do While .Retorno = 0
                    pCmb.AddItem(.Denominacao, -1)
                    pCmb.ItemData(i) = .NroNvlAcesso
                    i = i + 1
                    .LeProximo()
                Loop
			End If
		End With
		
		lNvl = Nothing
		' Selects the first entry, which is either the fallback or the first level read.
		pCmb.ListIndex = 0
		
	End Sub
	
	
	'-----------------------------------------------------------------
    Public Sub sMarcaDesmarcaTodos(ByRef pObj As Object, ByRef pSel As Boolean)

        ' Hiding the control during the loop avoids a repaint per entry; it is shown again
        ' afterwards.
        pObj.Visible = False
        For i As Short = 0 To pObj.ListCount - 1
            pObj.Selected(i) = pSel
        Next

        pObj.Visible = True
        ' Guarded because setting ListIndex to 0 on an empty list would raise.
        If pObj.ListCount > 0 Then pObj.ListIndex = 0

    End Sub
	
''' <summary>
''' Returns True unless the first resource lookup reports crFAIL. Along the way it fills P_Priv and
''' disables the FMDI menu entries and toolbar buttons whose read check fails.
''' </summary>
Function P_fVerificaAcesso() As Boolean
		' Every error resumes at the next statement, so a missing menu index or button key is
		' skipped and the loops continue.
		On Error GoTo P_fVerificaAcesso_Erro
		
		
		Dim oRec As CRSegMgr80.RecursoSistema
		Dim fPrivado As Short
		Dim Conta As Integer
		
		oRec = New CRSegMgr80.RecursoSistema
		' Default result; only a crFAIL from the first BuscaRecurso turns it False.
		P_fVerificaAcesso = True
		' A user level of 0 returns True at once, without touching P_Priv or any menu.
		If CR77LibLogin.HSIS.UsrNivel = 0 Then
			GoTo P_fVerificaAcesso_Fim
		End If
		
		' ReDim with upper bound 32 gives 33 entries; only 0 to 31 are used.
		ReDim P_Rec(32)
		
		' Every entry starts with the user's level-wide privilege, so a resource the lookup never
		' returns keeps that value.
		For Conta = 0 To 31
			P_Rec(Conta).Privilegio = CR77LibLogin.HSIS.UsrPrivilegioNiveL
            VBLibrary.VB6Methods.DoEvents6()
		Next Conta
        VBLibrary.VB6Methods.DoEvents6()
		
		' The order of these codes matters. The second loop walks the array by index, and the
		' group flag fPrivado set by CADASTRO, PARAM, OPCOES or RELAT governs each entry after it
		' until the next of those.
		P_Rec(0).CodRecurso = "CADASTRO"
		P_Rec(1).CodRecurso = "INDECON"
		P_Rec(2).CodRecurso = "SINDIC"
		P_Rec(3).CodRecurso = "BANCO"
		P_Rec(4).CodRecurso = "EMPRESA"
		P_Rec(5).CodRecurso = "LOTACAO"
		P_Rec(6).CodRecurso = "CHEFIA"
		P_Rec(7).CodRecurso = "CCUSTO"
		P_Rec(8).CodRecurso = "CRESULT"
		P_Rec(9).CodRecurso = "PROJETO"
		P_Rec(10).CodRecurso = "FORNEC"
		P_Rec(11).CodRecurso = "AREAEMP"
		P_Rec(12).CodRecurso = "CARAUX"
		P_Rec(13).CodRecurso = "CADRDU"
		P_Rec(14).CodRecurso = "MASCARA"
		P_Rec(15).CodRecurso = "PARAM"
		P_Rec(16).CodRecurso = "PARGLO"
		P_Rec(17).CodRecurso = "PAREMP"
		P_Rec(18).CodRecurso = "PARFIL"
		P_Rec(19).CodRecurso = "OPCOES"
		P_Rec(20).CodRecurso = "RELAT"
		P_Rec(21).CodRecurso = "RELUSU"
		P_Rec(22).CodRecurso = "RELESP"
		P_Rec(23).CodRecurso = "PROJATIV"
		P_Rec(24).CodRecurso = "PROJTIME"
		P_Rec(25).CodRecurso = "CADDOCCL"
		P_Rec(26).CodRecurso = "CADMUNIC"
		P_Rec(27).CodRecurso = "SERVIDOR"
        P_Rec(28).CodRecurso = "EMAILCORP"
		P_Rec(29).CodRecurso = "CADEMAIL"
		P_Rec(30).CodRecurso = "CADESTAGIO"
		P_Rec(31).CodRecurso = "NIVAPROV"
		
		With oRec
			
            .CustomID = CR77LibLogin.HSIS.CustomID
            .NroModulo = CR77LibLogin.HSIS.NroModulo
            .CodUsuario = CR77LibLogin.HSIS.UsrNome
			
			' First lookup for this customer, module and user. crFAIL ends the function with False
			' and skips the menu pass entirely.
			.BuscaRecurso(CRSegMgr80.crEnumModoBusca.crGetFirst)
			If .Retorno = CRSegMgr80.crEnumRetorno.crFAIL Then
				P_fVerificaAcesso = False
				GoTo P_fVerificaAcesso_Fim
			End If
			
			' Each returned ItemID overwrites the default privilege of the matching entry; IDs not
			' listed below are ignored.
			Do While .Retorno = CRSegMgr80.crEnumRetorno.crOK
				
				'Preenchendo o Array de recursos com os privilegios
				Select Case .ItemID
					Case "CADASTRO"
						P_Rec(0).Privilegio = .PrivilegioIndividual
					Case "INDECON"
						P_Rec(1).Privilegio = .PrivilegioIndividual
					Case "SINDIC"
						P_Rec(2).Privilegio = .PrivilegioIndividual
					Case "BANCO"
						P_Rec(3).Privilegio = .PrivilegioIndividual
					Case "EMPRESA"
						P_Rec(4).Privilegio = .PrivilegioIndividual
					Case "LOTACAO"
						P_Rec(5).Privilegio = .PrivilegioIndividual
					Case "CHEFIA"
						P_Rec(6).Privilegio = .PrivilegioIndividual
					Case "CCUSTO"
						P_Rec(7).Privilegio = .PrivilegioIndividual
					Case "CRESULT"
						P_Rec(8).Privilegio = .PrivilegioIndividual
					Case "PROJETO"
						P_Rec(9).Privilegio = .PrivilegioIndividual
					Case "FORNEC"
						P_Rec(10).Privilegio = .PrivilegioIndividual
					Case "AREAEMP"
						P_Rec(11).Privilegio = .PrivilegioIndividual
					Case "CARAUX"
						P_Rec(12).Privilegio = .PrivilegioIndividual
					Case "CADRDU"
						P_Rec(13).Privilegio = .PrivilegioIndividual
					Case "MASCARA"
						P_Rec(14).Privilegio = .PrivilegioIndividual
					Case "PARAM"
						P_Rec(15).Privilegio = .PrivilegioIndividual
					Case "PARGLO"
						P_Rec(16).Privilegio = .PrivilegioIndividual
					Case "PAREMP"
						P_Rec(17).Privilegio = .PrivilegioIndividual
					Case "PARFIL"
						P_Rec(18).Privilegio = .PrivilegioIndividual
					Case "OPCOES"
						P_Rec(19).Privilegio = .PrivilegioIndividual
					Case "RELAT"
						P_Rec(20).Privilegio = .PrivilegioIndividual
					Case "RELUSU"
						P_Rec(21).Privilegio = .PrivilegioIndividual
					Case "RELESP"
						P_Rec(22).Privilegio = .PrivilegioIndividual
					Case "PROJATIV"
						P_Rec(23).Privilegio = .PrivilegioIndividual
					Case "PROJTIME"
						P_Rec(24).Privilegio = .PrivilegioIndividual
					Case "CADDOCCL"
						P_Rec(25).Privilegio = .PrivilegioIndividual
					Case "CADMUNIC"
						P_Rec(26).Privilegio = .PrivilegioIndividual
					Case "SERVIDOR"
						P_Rec(27).Privilegio = .PrivilegioIndividual
                    Case "EMAILCORP"
                        P_Rec(28).Privilegio = .PrivilegioIndividual
                    Case "CADEMAIL"
						P_Rec(29).Privilegio = .PrivilegioIndividual
					Case "CADESTAGIO"
						P_Rec(30).Privilegio = .PrivilegioIndividual
					Case "NIVAPROV"
						P_Rec(31).Privilegio = .PrivilegioIndividual
				End Select
				
				' The loop stops on any Retorno other than crOK.
				.BuscaProximo(CRSegMgr80.crEnumModoBusca.crGetFirst)
                VBLibrary.VB6Methods.DoEvents6()
			Loop 
			
		End With
		
		'veidicacao dos privilegios que serao levantados.
		For Conta = 0 To 31
			' CADASTRO, PARAM, OPCOES and RELAT set fPrivado to 1 and disable their whole menu
			' when read is denied, and set it to 0 otherwise. The entries after them copy their
			' privilege into P_Priv and check their own menu entry only when fPrivado is 0.
			' Entries 23 to 31 follow RELAT, so with RELAT denied, PROJATIV through NIVAPROV are
			' neither copied nor checked.
			Select Case P_Rec(Conta).CodRecurso
				Case "CADASTRO"
                    If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(Conta).Privilegio, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                        CR77LibView.FMDI.mnuCadastros.Enabled = False
                        fPrivado = 1
                    Else
                        fPrivado = 0
                    End If
                Case "INDECON"
                    If fPrivado = 0 Then
                        P_Priv.CadIndEcon = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadIndEcon, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 9).Enabled = False
                        End If
                    End If
                Case "SINDIC"
                    If fPrivado = 0 Then
                        P_Priv.CadSindic = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadSindic, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 17).Enabled = False
                        End If
                    End If
                ' For BANCO, EMPRESA, LOTACAO, CCUSTO and FORNEC, the toolbar button is disabled
                ' both when the entry's own read check fails and when CADASTRO denied read. The
                ' other entries touch only menu items.
                Case "BANCO"
                    If fPrivado = 0 Then
                        P_Priv.CadBcoAge = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadBcoAge, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 1).Enabled = False
                            CR77LibView.FMDI.Controls6("Toolbar").Buttons("BANCO").Enabled = False
                        End If
                    Else
                        CR77LibView.FMDI.Controls6("Toolbar").Buttons("BANCO").Enabled = False
                    End If
                Case "EMPRESA"
                    If fPrivado = 0 Then
                        P_Priv.CadEmpresa = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadEmpresa, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 6).Enabled = False
                            CR77LibView.FMDI.Controls6("Toolbar").Buttons("CADEMPRESA").Enabled = False
                        End If
                    Else
                        CR77LibView.FMDI.Controls6("Toolbar").Buttons("CADEMPRESA").Enabled = False
                    End If
                Case "LOTACAO"
                    If fPrivado = 0 Then
                        P_Priv.CadLotac = P_Rec(Conta).Privilegio
                        ' A denied LOTACAO read disables two menu entries, indexes 10 and 45, plus
                        ' its toolbar button.
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadLotac, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 10).Enabled = False
                            CR77LibView.FMDI.Controls6("Toolbar").Buttons("LOTACAO").Enabled = False
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 45).Enabled = False
                        End If
                    Else
                        CR77LibView.FMDI.Controls6("Toolbar").Buttons("LOTACAO").Enabled = False
                    End If
                Case "CHEFIA"
                    If fPrivado = 0 Then
                        P_Priv.CadChefias = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadChefias, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 3).Enabled = False
                        End If
                    End If
                Case "CCUSTO"
                    If fPrivado = 0 Then
                        P_Priv.CadCCusto = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadCCusto, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 4).Enabled = False
                            CR77LibView.FMDI.Controls6("Toolbar").Buttons("CCUSTO").Enabled = False
                        End If
                    Else
                        CR77LibView.FMDI.Controls6("Toolbar").Buttons("CCUSTO").Enabled = False
                    End If
                Case "CRESULT"
                    If fPrivado = 0 Then
                        P_Priv.CadCResult = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadCResult, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 5).Enabled = False
                        End If
                    End If
                Case "PROJETO"
                    If fPrivado = 0 Then
                        P_Priv.CadProjeto = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadProjeto, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 13).Enabled = False
                        End If
                    End If
                Case "PROJATIV"
                    If fPrivado = 0 Then
                        P_Priv.CadProjetoAtiv = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadProjetoAtiv, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 14).Enabled = False
                        End If
                    End If
                Case "PROJTIME"
                    If fPrivado = 0 Then
                        P_Priv.CadProjetoTime = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadProjetoTime, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 15).Enabled = False
                        End If
                    End If
                Case "AREAEMP"
                    If fPrivado = 0 Then
                        P_Priv.CadAreaEmp = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadAreaEmp, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 11).Enabled = False
                        End If
                    End If
                Case "FORNEC"
                    If fPrivado = 0 Then
                        P_Priv.Fornecedor = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.Fornecedor, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 7).Enabled = False
                            CR77LibView.FMDI.Controls6("Toolbar").Buttons("FORNECEDOR").Enabled = False
                        End If
                    Else
                        CR77LibView.FMDI.Controls6("Toolbar").Buttons("FORNECEDOR").Enabled = False
                    End If
                Case "CARAUX"
                    If fPrivado = 0 Then
                        P_Priv.CadCarac = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadCarac, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 19).Enabled = False
                        End If
                    End If
                Case "CADRDU"
                    If fPrivado = 0 Then
                        P_Priv.CadRDUsr = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadRDUsr, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 21).Enabled = False
                        End If
                    End If
                Case "CADDOCCL"
                    If fPrivado = 0 Then
                        P_Priv.CadDocCl = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadDocCl, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 23).Enabled = False
                        End If
                    End If
                Case "CADMUNIC"
                    If fPrivado = 0 Then
                        P_Priv.CadMunic = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadMunic, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 25).Enabled = False
                        End If
                    End If
                Case "MASCARA"
                    If fPrivado = 0 Then
                        P_Priv.ParMscEdicao = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.ParMscEdicao, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 27).Enabled = False
                        End If
                    End If
                Case "SERVIDOR"
                    If fPrivado = 0 Then
                        P_Priv.Servidor = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.Servidor, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 29).Enabled = False
                        End If
                    End If

                Case "EMAILCORP"
                    If fPrivado = 0 Then
                        P_Priv.EmailCorp = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.EmailCorp, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 30).Enabled = False
                        End If
                    End If
                Case "CADEMAIL"
                    If fPrivado = 0 Then
                        P_Priv.CadEmail = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadEmail, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 31).Enabled = False
                        End If
                    End If
                Case "CADESTAGIO"
                    If fPrivado = 0 Then
                        P_Priv.CadEstagio = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.CadEstagio, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 39).Enabled = False
                        End If
                    End If

                Case "NIVAPROV"
                    If fPrivado = 0 Then
                        P_Priv.NiveisAprovacao = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.NiveisAprovacao, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuCadOpc", 47).Enabled = False
                        End If
                    End If

                Case "PARAM"
                    ' PARAM opens a new group, so its result replaces whatever CADASTRO left in
                    ' fPrivado.
                    If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(Conta).Privilegio, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                        CR77LibView.FMDI.Controls6("mnuParametros").Enabled = False
                        fPrivado = 1
                    Else
                        fPrivado = 0
                    End If
                Case "PARGLO"
                    If fPrivado = 0 Then
                        P_Priv.ParGlobais = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.ParGlobais, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuParOpc", 0).Enabled = False
                        End If
                    End If
                Case "PAREMP"
                    If fPrivado = 0 Then
                        P_Priv.ParEmpresa = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.ParEmpresa, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuParOpc", 1).Enabled = False
                        End If
                    End If
                Case "PARFIL"
                    If fPrivado = 0 Then
                        P_Priv.ParFilial = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.ParFilial, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuParOpc", 2).Enabled = False
                        End If
                    End If
                Case "OPCOES"
                    If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(Conta).Privilegio, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                        CR77LibView.FMDI.Controls6("mnuOpcoes").Enabled = False
                        fPrivado = 1
                    Else
                        fPrivado = 0
                    End If
                Case "RELAT"
                    If Not CR77Lib.CR_f76ChecaUsrPriv(P_Rec(Conta).Privilegio, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                        CR77LibView.FMDI.Controls6("mnuRelat").Enabled = False
                        fPrivado = 1
                    Else
                        fPrivado = 0
                    End If

                Case "RELUSU"
                    If fPrivado = 0 Then
                        P_Priv.RelatUsr = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.RelatUsr, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuRelOpc", 0).Enabled = False
                        End If
                    End If
                Case "RELESP"
                    If fPrivado = 0 Then
                        P_Priv.RelatEsp = P_Rec(Conta).Privilegio
                        If Not CR77Lib.CR_f76ChecaUsrPriv(P_Priv.RelatEsp, CRSegMgr80.crEnumPrivilegios.crPermissaoLeitura, 1) Then
                            CR77LibView.FMDI.Controls6("mnuRelOpc", 0).Enabled = False
                        End If
                    End If
            End Select
            ' Yields to the message loop once per entry, as the two loops above also do.
            VBLibrary.VB6Methods.DoEvents6()
        Next Conta

' Shared exit for all paths. P_Rec is erased here, so after the call the privileges survive only
' in P_Priv.
P_fVerificaAcesso_Fim:
        oRec = Nothing
        VBLibrary.VB6ArrayMethods.Erase6(P_Rec)
        Exit Function

P_fVerificaAcesso_Erro:
        Resume Next
    End Function

    '--------------------------------------------------------------------

    Public Sub P_sCarregaOpcoes()

        ' Every field below still ends with a value when a read fails, because each If/Else branch
        ' assigns one.
        On Error Resume Next

        Dim sAux As String = ""

        With oOpcMgr
            ' Cleared first, then set from option 0. "0" gives False, and any other text,
            ' including the empty sAux left when the read fails, gives True.
            P_Opcoes.CodLotEstruturado = False
            sAux = .CR_GetValorOpcao(0)
            If sAux = "0" Then
                P_Opcoes.CodLotEstruturado = False
            Else
                P_Opcoes.CodLotEstruturado = True
            End If
        End With


        ' Vinculo lotacao/centro de custo
        CR77Lib.oFAD.CR_fGetOpcaoModulo(1, 3, sAux)
        ' sAux is read after each CR_fGetOpcaoModulo call as the option value; if a call fails,
        ' sAux still holds the text of the previous read. Trim makes " 1" and "1" equal. For
        ' option 3, "1" and "2" map to themselves, and anything else, blank included, maps to 0.
        If Trim(sAux) = "1" Then
            P_Opcoes.VincLotacMaoObra = 1
        ElseIf Trim(sAux) = "2" Then
            P_Opcoes.VincLotacMaoObra = 2
        Else
            P_Opcoes.VincLotacMaoObra = 0
        End If
        CR77Lib.oFAD.CR_fGetOpcaoModulo(1, 4, sAux)
        ' Option 4: only "1" gives True.
        If Trim(sAux) = "1" Then
            P_Opcoes.VincLotacCCusto = True
        Else
            P_Opcoes.VincLotacCCusto = False
        End If

        ' Cadastro de chefia estruturado
        CR77Lib.oFAD.CR_fGetOpcaoModulo(1, 6, sAux)
        ' Option 6 treats a blank value like "1", so an unset option yields True.
        If Trim(sAux) = "1" Or Trim(sAux) = "" Then
            P_Opcoes.CadChefiaEstruturado = True
        Else
            P_Opcoes.CadChefiaEstruturado = False
        End If

        ' Fixed value, not read from any option.
        O_Opcoes.TipoGHE = 1

    End Sub

End Module
