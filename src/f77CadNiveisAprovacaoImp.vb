' Builds and prints reports on the web approval flow from the user's choices of routine, people
' and status. The user picks a routine, can pick a requester and a requested person through two
' person selectors, and can pick a status. The toolbar's IMPRIME button turns these choices into a
' record-selection formula and a report file name for the shared report manager. Exibe sets the
' mode: follow-up mode always prints the approval-status summary, while history mode (pModo = 1)
' offers either the status history or the detailed history table of the chosen routine. The
' selector events keep the chosen person codes in mCodPessoa and mCodPessoaRequisitado, where 0
' means no filter, and the print handler reads them on every print. For the training routine the
' handler also rebuilds a temporary table for the current station before the report runs.
Option Strict Off
Option Explicit On

Imports CRLib80.CRBiblioteca
Imports CRRelMgr80
Imports CRSelMat80
Imports VBLibrary.Strings
Imports System.Collections.Generic
Imports System.Linq

Friend Class f77CadNiveisAprovacaoImp
   Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Report manager reused by every print; Form_Load replaces this instance with a fresh one and
    ''' gives it the preview dimensions.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    Private oWebAprov As New o77WebAprovacao
    Private oWebAprovStatus As New o77WebAprovacaoStatus
    Private liModoEdicao As Short

    Private lfLoading As Boolean 'indica se a rotina ainda esta carregando
    Private lsUsrPrivInd As String = ""

    Dim CGCFormat As String = "", cgcmask As String = ""
    Dim CodMnIBGEmask As String = "", CodMnIBGEFormat As String = ""
    ''' <summary>
    ''' Person code of the requester chosen in CRMATR; 0 means no requester condition in any branch
    ''' of the print handler.
    ''' </summary>
    Private mCodPessoa As Integer
    ''' <summary>
    ''' Person code chosen in CRMATRRequisitado; 0 likewise drops the requested-person condition.
    ''' </summary>
    Private mCodPessoaRequisitado As Integer
    ''' <summary>
    ''' True only after Exibe is called with pModo = 1; until then it is False, so the status branch
    ''' uses WEB_APROVACAO_STATUS and adds no status condition.
    ''' </summary>
    Private mExibeHistorico As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optRel_001, optRel_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Enables the requested-person frame for every routine except 15, whose detail branch filters
    ''' by requester only. It then switches the toolbar mask: list index 0 (the placeholder) gets
    ''' the zero mask, and any real routine gets the mask ending in 1.
    ''' </summary>
    Private Sub cbRotina_Click() Handles cbRotina.Click

        If cbRotina.ItemData(cbRotina.ListIndex) = 15 Then
            frmRequisitado.Enabled = False
        Else
            frmRequisitado.Enabled = True
        End If
        If cbRotina.ListIndex = 0 Then
            Me.CRTBAR1.CR_SetBarra("0000000")
        Else
            Me.CRTBAR1.CR_SetBarra("0000001")
        End If

    End Sub

    ''' <summary>
    ''' Passes errors raised by the requester selector to the shared error display with a critical
    ''' icon; the returned value is not used.
    ''' </summary>
    Private Sub CRMATR_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR.Erro
        Dim iRet As Short
        iRet = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, Onde, Tipo)
    End Sub
    ''' <summary>
    ''' A failed selection clears the code to 0, meaning no requester filter, and resets the
    ''' selector. The toolbar is updated only outside loading and once a routine is chosen.
    ''' </summary>
    Private Sub CRMATR_Resposta(ByVal Status As Boolean) Handles CRMATR.Resposta
        If Status = True Then
            mCodPessoa = CRMATR.CR_oCodPessoa
        Else
            mCodPessoa = 0
            CRMATR.CR_Inicializa()
        End If
        If Not lfLoading And cbRotina.ListIndex > 0 Then Me.CRTBAR1.CR_SetBarra("0000001")
    End Sub

    ''' <summary>
    ''' SAI unloads the form. IMPRIME builds WHERE, a selection formula in {TABLE.FIELD} syntax, and
    ''' RptName from the routine's ItemData, the mode, the status index and the two person codes,
    ''' and then runs the report. Any runtime error, such as a failed database call or number parse
    ''' in the training branch, jumps to LOCAL_Erro.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo LOCAL_Erro

        Dim WHERE As String
        Dim ChaveTMP As String = ""
        Dim RptName As String = ""
        Dim iRet As Short

        Dim SQLCmd As String = ""
        Dim rs As ADODB.Recordset = Nothing


        WHERE = ""

        Select Case Button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "IMPRIME"

                ' The hourglass set here is reset at LOCAL_Sai, on both the normal path and the
                ' error path.
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                'limpa variaveis da janela de preview para novo relatório
                Report1.SelectionFormula = ""
                ' Logs on with the current connection's data source and credentials on every
                ' print, before the formula and report file are assigned.
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

                ' optRel indexes by the name suffix, so optRel(1) is optRel_001, the "Sintético"
                ' button. This branch reports on the approval-status table for any routine. The Else
                ' branch is reached only in history mode with "Analítico" (checked by default)
                ' chosen, and it reports on the routine's own history table.
                If optRel(1).Value = True Then
                    If mExibeHistorico Then
                        ChaveTMP = "HIST_WEB_APROVACAO_STATUS"
                    Else
                        ChaveTMP = "WEB_APROVACAO_STATUS"
                    End If
                    ' The status formula always starts with the routine condition, e.g. routine 2
                    ' gives ' {WEB_APROVACAO_STATUS.Rotina} = 2'. The leading space is removed by
                    ' the Trim applied when the formula is assigned.
                    WHERE = " {" & ChaveTMP & ".Rotina} = " & cbRotina.ItemData(cbRotina.ListIndex)
                    ' With both people chosen the two conditions are joined with or, so a row
                    ' matches if either person appears in their role. Example: mCodPessoa = 10 and
                    ' mCodPessoaRequisitado = 20 append ' AND ({ChaveTMP.CODPESSOAREQUIS} = 10 or
                    ' {ChaveTMP.CODPESSOAREQUISITADO} = 20)'.
                    If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                        WHERE = WHERE & " AND ({" & ChaveTMP & ".CODPESSOAREQUIS} = " & mCodPessoa
                        WHERE = WHERE & " or {" & ChaveTMP & ".CODPESSOAREQUISITADO} = " & mCodPessoaRequisitado & ")"
                    ElseIf mCodPessoa <> 0 Then
                        WHERE = WHERE & " AND {" & ChaveTMP & ".CODPESSOAREQUIS} = " & mCodPessoa
                    ElseIf mCodPessoaRequisitado <> 0 Then
                        WHERE = WHERE & " AND {" & ChaveTMP & ".CODPESSOAREQUISITADO} = " & mCodPessoaRequisitado
                    End If

                    If mExibeHistorico And cbStatus.ListIndex <> 4 Then
                        WHERE = WHERE & " AND {" & ChaveTMP & ".STATUS} = " & cbStatus.ListIndex
                    End If

                    ' Passes the routine number to the report as formula 1; only the status
                    ' reports receive it.
                    Report1.SetFormula("nroRotina = " & cbRotina.ItemData(cbRotina.ListIndex), 1)

                    If mExibeHistorico Then
                        RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesAprovStatus.rpt", True, 0)
                    Else
                        RptName = CR77Lib.CR_f76MontaNomeExterno("WebPesAprovStatus.rpt", True, 0)
                    End If
                Else
                    ' Each routine number selects its history table (ChaveTMP) and report file.
                    ' Cases 1 and 11 to 24 build their whole WHERE here, and the rest get it from
                    ' the second Select Case below. Form_Load leaves 7, 8 and 18 out of the combo,
                    ' so the loaded list never selects those cases.
                    Select Case cbRotina.ItemData(cbRotina.ListIndex)
                        Case 1 'Rotina de "Pessoas / Dados"
                            ChaveTMP = "HIST_WEB_PESSOA_DADO"

                            ' Routine 1 tests a single CODPESSOA column against either code,
                            ' joined by or, and adds no company condition. With codes 10 and 20
                            ' the result is '({HIST_WEB_PESSOA_DADO.CODPESSOA} = 10 or
                            ' {HIST_WEB_PESSOA_DADO.CODPESSOA} = 20)'.
                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({HIST_WEB_PESSOA_DADO.CODPESSOA} = " & mCodPessoa
                                WHERE = WHERE & " or {HIST_WEB_PESSOA_DADO.CODPESSOA} = " & mCodPessoaRequisitado & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{HIST_WEB_PESSOA_DADO.CODPESSOA} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{HIST_WEB_PESSOA_DADO.CODPESSOA} = " & mCodPessoaRequisitado
                            End If

                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If

                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {HIST_WEB_PESSOA_DADO.STATUS} = " & cbStatus.ListIndex
                            End If

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesDado.rpt", True, 0)
                        ' Routines 2 to 10 set only the table and report names here; their WHERE
                        ' is built in the second Select Case.
                        Case 2 'Rotina de "Pessoas / Endereço"
                            ChaveTMP = "HIST_WEB_PESSOA_ENDERECO"

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesEndereco.rpt", True, 0)
                        Case 3 'Rotina de "Pessoas / Foto"
                            ChaveTMP = "HIST_WEB_PESSOA_FOTO1"

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesFoto.rpt", True, 0)
                        Case 4 'Rotina de "Pessoas / Cursos"
                            ChaveTMP = "HIST_WEB_CRL_CURSO"

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesCurso.rpt", True, 0)
                        Case 5 'Rotina de "Pessoas / Formações / Escola"
                            ChaveTMP = "HIST_WEB_CRL_FORMACAO_ESCOLAR"
                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesSolicEscolar.rpt", True, 0)
                        Case 6 'Rotina de "Pessoas / Experiências"
                            ChaveTMP = "HIST_WEB_CRL_EXPERIENCIA"

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesExperiencia.rpt", True, 0)
                        Case 7 'Rotina de "Pessoas / Históricos / Profissionais"
                            ChaveTMP = "HIST_CST_CRL_HIST_PROFISSIONAL"
                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesHProf", True, 0)
                        Case 8 'Rotina de "Pessoas / Informações / Divulgações"
                            ChaveTMP = "HIST_WEB_CST_DIVULGACOES_TEC"
                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesDivTec.rpt", True, 0)
                        Case 9 'Rotina de "Pessoas / Informações / Outras Experiências"
                            ChaveTMP = "HIST_WEB_CRL_OUTRA_EXPERIENCIA"
                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesOutraExp.rpt", True, 0)
                        Case 10 'Rotina de "Pessoas / Informações / Idiomas"
                            ChaveTMP = "HIST_WEB_CST_IDIOMAS"
                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesIdioma.rpt", True, 0)
                        Case 11 'Rotina de "Programação de Férias"
                            ChaveTMP = "HIST_WEB_PROGRAMACAO_FERIAS"

                            ' From routine 11 on, two chosen people are joined with AND, so a row
                            ' must match both the requester and the requested person. This differs
                            ' from the or used by the status branch and routine 1.
                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".PRFCODPESSOA} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".PRFCODPESSOAREQUIS} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".PRFCODPESSOAREQUIS} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".PRFCODPESSOA} = " & mCodPessoaRequisitado
                            End If

                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If

                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".STATUS} = " & cbStatus.ListIndex
                            End If

                            ' Each detail branch from 11 on ends with a company condition, so a
                            ' connector is added only when WHERE already holds something. Example
                            ' with only mCodPessoa = 10 and status 'Aprovado' (index 1):
                            ' '{HIST_WEB_PROGRAMACAO_FERIAS.PRFCODPESSOAREQUIS} = 10 AND
                            ' {HIST_WEB_PROGRAMACAO_FERIAS.STATUS} = 1 AND', followed by the
                            ' PRFCODEMPRESA test.
                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            ' The company code is written as a quoted text value, unlike the
                            ' numeric person codes and status.
                            WHERE = WHERE & " {" & ChaveTMP & ".PRFCODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesProgFerias.rpt", True, 0)
                        Case 12 'Rotina de "Quadro Lotação Pessoal"
                            ChaveTMP = "HIST_WEB_CES_QL_REQ_PESSOAL"

                            ' Same pattern as routine 11, using CODREQUISITADO for the requested
                            ' person and CODREQUISITANTE for the requester.
                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".CODREQUISITADO} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".CODREQUISITANTE} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CODREQUISITANTE} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CODREQUISITADO} = " & mCodPessoaRequisitado
                            End If

                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If

                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".STATUS} = " & cbStatus.ListIndex
                            End If


                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {" & ChaveTMP & ".CODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesReqPessoal.rpt", True, 0)
                        Case 13 'Rotina de "Solicitação de Movimento"
                            ChaveTMP = "HIST_WEB_PES_SOLIC_MOVIMENTO"
                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".CODPESSOAMOV} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".CODSOLICITANTE} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CODSOLICITANTE} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CODPESSOAMOV} = " & mCodPessoaRequisitado
                            End If
                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If

                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".STATUS} = " & cbStatus.ListIndex
                            End If
                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            ' This routine checks the company against the destination-company
                            ' column.
                            WHERE = WHERE & " {" & ChaveTMP & ".CODEMPRESADESTINO} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "
                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesSolicMovimento.rpt", True, 0)
                        Case 14 'Rotina de "Solicitação de Rescisão"
                            ChaveTMP = "HIST_WEB_REM_SOLIC_RESCISAO"

                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".CODPESSOARESCISAO} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".CODPESSOAREQUIS} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CODPESSOAREQUIS} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CODPESSOARESCISAO} = " & mCodPessoaRequisitado
                            End If

                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If
                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".STATUS} = " & cbStatus.ListIndex
                            End If

                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {" & ChaveTMP & ".CODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesRemSolicResc.rpt", True, 0)
                        Case 15 'Rotina de "Requisição de Vaga"
                            'Rotina de Requisição de Vaga
                            ChaveTMP = "HIST_WEB_CES_QL_VAGA"
                            ' Routine 15 filters only by requester; mCodPessoaRequisitado is not
                            ' read in this case.
                            If mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CODREQUISITANTE} = " & mCodPessoa
                            End If
                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If

                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".STATUS} = " & cbStatus.ListIndex
                            End If

                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {" & ChaveTMP & ".CODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesVaga.rpt", True, 0)
                        Case 16 'Rotina de "Solicitação de Alt Salário"
                            ChaveTMP = "HIST_WEB_SOLIC_ALT_SALARIO"

                            ' Routines 16 and 17 use prefixed column names (SAS, SAH), including
                            ' the status column. They test the company on MATRICULA_EXTERNA rather
                            ' than on the history table.
                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".SASCODREQUISITADO} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".SASCODREQUISITANTE} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".SASCODREQUISITANTE} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".SASCODREQUISITADO} = " & mCodPessoaRequisitado
                            End If

                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If
                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".SASSTATUS} = " & cbStatus.ListIndex
                            End If

                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesAltSalario.rpt", True, 0)
                        Case 17 'Rotina de "Solicitação de Alteração de Horário de Trabalho"
                            ChaveTMP = "HIST_WEB_SOLIC_ALT_HORARIO"

                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".SAHCODPESSOA} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".SAHCODPESSOAREQUIS} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".SAHCODPESSOAREQUIS} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".SAHCODPESSOA} = " & mCodPessoaRequisitado
                            End If

                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If
                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".SAHSTATUS} = " & cbStatus.ListIndex
                            End If
                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "
                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistPesSolicAltHorario.rpt", True, 0)
                        Case 18 'Rotina de "Metas / Avaliações"
                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistSolicMetasAval.rpt", True, 0)
                        Case 19 'Rotina de "Solicitações / 13º Salário"
                            ChaveTMP = "HIST_WEB_REM_SOLIC_ADTO13"

                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".CodPessoaAdto13} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".CodSolicitante} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodSolicitante} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodPessoaAdto13} = " & mCodPessoaRequisitado
                            End If

                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If
                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".Status} = " & cbStatus.ListIndex
                            End If
                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistSolic13Sal.rpt", True, 0)
                        Case 20 'Rotina de "Solicitações / Dependentes"
                            ChaveTMP = "HIST_WEB_SOLIC_DEPEND"
                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".CodPessoaDepend} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".CodSolicitante} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodSolicitante} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodPessoaDepend} = " & mCodPessoaRequisitado
                            End If
                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If
                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".Status} = " & cbStatus.ListIndex
                            End If
                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistSolicDepend.rpt", True, 0)
                        Case 21 'Rotina de "Solicitações / Benefícios"
                            ChaveTMP = "HIST_WEB_SOLIC_BENEF"
                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".CodPessoa} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".CodSolicitante} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodSolicitante} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodPessoa} = " & mCodPessoaRequisitado
                            End If
                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If
                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".Status} = " & cbStatus.ListIndex
                            End If
                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistSolicBenef.rpt", True, 0)
                        Case 22 'Rotina de "Solicitações / Treinamentos"

                            ' lstTodasPessoas collects the people of every request read below,
                            ' across all rows, and later limits the report to them.
                            Dim lstCodPessoas As List(Of Long)
                            Dim lstTodasPessoas As New List(Of Long)

                            ChaveTMP = "HIST_WEB_TRN_SOLIC_TREIN"

                            '*** Rotina de Solicitações de Treinamentos
                            'Preenche tabela temporária com os cód de pessoas que as solicitações foram feitas
                            'para em seguida juntar nos arquivos e no relatório
                            SQLCmd = String.Format("DELETE FROM TEMP_HIST_WEB_TRN_SOLIC_TREIN WHERE NroEstacao = {0}", CR77LibLogin.HSIS.NroEstacao)
                            ' Deletes only this station's rows first, so rows from an earlier run
                            ' on the same station are not mixed in, and rows of other stations
                            ' stay untouched.
                            CR77LibLogin.HSIS.BDConexao.Execute(SQLCmd)

                            ' Reads every training-request history row of the current company.
                            ' Single quotes in the company code are doubled so that it stays one
                            ' SQL string literal.
                            SQLCmd = String.Format(" SELECT NroSolic, CodPessoasSel1, CodPessoasSel2, CodPessoasSel3, CodPessoasSel4 FROM HIST_WEB_TRN_SOLIC_TREIN WHERE CodEmpresa = '{0}'", Replace(CStr(CR77LibLogin.HSIS.CodEmpresa), "'", "''"))
                            rs = CR77LibLogin.HSIS.BDConexao.Execute(SQLCmd, , 0)

                            lstCodPessoas = New List(Of Long)

                            Do While Not rs.EOF
                                ' The list is cleared for each request, so each row inserts only
                                ' its own people.
                                lstCodPessoas.Clear()

                                'Obtém as pessoas selecionadas e adiciona na lista
                                Dim strCodsPessoas As String = ""

                                ' Each of the four columns holds a comma-separated list of person
                                ' codes, e.g. '5,7' adds 5 and 7. Long.Parse throws on a piece
                                ' that is not a whole number, such as the empty piece in '5,,7',
                                ' and that sends control to LOCAL_Erro.
                                strCodsPessoas = GetDBValue(rs.Fields("CodPessoasSel1")).ToString
                                If Not String.IsNullOrEmpty(strCodsPessoas) Then
                                    lstCodPessoas.AddRange(Array.ConvertAll(strCodsPessoas?.Split(","), AddressOf Long.Parse))
                                End If

                                strCodsPessoas = GetDBValue(rs.Fields("CodPessoasSel2")).ToString
                                If Not String.IsNullOrEmpty(strCodsPessoas) Then
                                    lstCodPessoas.AddRange(Array.ConvertAll(strCodsPessoas?.Split(","), AddressOf Long.Parse))
                                End If

                                strCodsPessoas = GetDBValue(rs.Fields("CodPessoasSel3")).ToString
                                If Not String.IsNullOrEmpty(strCodsPessoas) Then
                                    lstCodPessoas.AddRange(Array.ConvertAll(strCodsPessoas?.Split(","), AddressOf Long.Parse))
                                End If

                                strCodsPessoas = GetDBValue(rs.Fields("CodPessoasSel4")).ToString
                                If Not String.IsNullOrEmpty(strCodsPessoas) Then
                                    lstCodPessoas.AddRange(Array.ConvertAll(strCodsPessoas?.Split(","), AddressOf Long.Parse))
                                End If

                                'Insere a pessoa nas tabela temporária
                                For Each cod In lstCodPessoas
                                    ' Writes one temporary row per person per request, keyed by
                                    ' company, request number and station; a code listed twice for
                                    ' one request gets two rows.
                                    SQLCmd = String.Format("INSERT INTO TEMP_HIST_WEB_TRN_SOLIC_TREIN (CodEmpresa, NroSolic, NroEstacao, CodPessoa) 
                                             VALUES ('{0}', {1}, {2}, {3})", Replace(CStr(CR77LibLogin.HSIS.CodEmpresa), "'", "''"), GetDBValue(rs.Fields("NroSolic")), CR77LibLogin.HSIS.NroEstacao, cod)
                                    CR77LibLogin.HSIS.BDConexao.Execute(SQLCmd)
                                Next
                                ' Duplicates across requests stay in the list, e.g. requests
                                ' listing 5,7 and 7 lead to 'IN [5, 7, 7]'.
                                lstTodasPessoas.AddRange(lstCodPessoas)

                                rs.MoveNext()
                            Loop
                            ' Closed here on success; on an error LOCAL_Erro closes the recordset
                            ' if it is still open.
                            rs.Close()


                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".CodPessoa} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".CodSolicitante} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodSolicitante} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodPessoa} = " & mCodPessoaRequisitado
                            End If
                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If
                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".Status} = " & cbStatus.ListIndex
                            End If
                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            ' If no request listed any person, no IN test is added and the report
                            ' is not limited to a set of people.
                            If lstTodasPessoas.Count > 0 Then
                                If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                                ' WHERE always holds the company condition at this point, so the
                                ' AND is always added, giving e.g. ' AND
                                ' {MATRICULA_EXTERNA.MTECODPESSOA} IN [5, 7, 7] '.
                                WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODPESSOA} IN [" & String.Join(", ", lstTodasPessoas) & "] "
                            End If

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistSolicTrein.rpt", True, 0)
                        Case 23 'Rotina de "Solicitações / Estado Civil"
                            ChaveTMP = "HIST_WEB_PESSOA_ESTCIVIL"
                            ' Routines 23 and 24 filter only by the requested person; the
                            ' requester code is not used.
                            If mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodPessoa} = " & mCodPessoaRequisitado
                            End If
                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If
                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".Status} = " & cbStatus.ListIndex
                            End If
                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistSolicEstCivil.rpt", True, 0)
                        Case 24 'Rotina de "Solicitações de Inclusão de Marcação por Foto"
                            ChaveTMP = "HIST_WEB_CPA_IMAGEM_PONTO"
                            If mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CodPessoa} = " & mCodPessoaRequisitado
                            End If
                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If
                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".Status} = " & cbStatus.ListIndex
                            End If
                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "

                            RptName = CR77Lib.CR_f76MontaNomeExterno("HistSolicMarcPonto.rpt", True, 0)
                    End Select

                    ' Second pass over the routine number. The listed routines already hold their
                    ' whole formula and are left as they are. Every other routine, including 2 to
                    ' 10, gets the generic CODPESSOA/CODPESSOAREQUIS filter on ChaveTMP here.
                    Select Case cbRotina.ItemData(cbRotina.ListIndex)
                        Case 1, 11, 12, 13, 14, 15, 16, 17, 19, 20, 21, 22, 23, 24
                        Case Else
                            If mCodPessoa <> 0 And mCodPessoaRequisitado <> 0 Then
                                WHERE = "({" & ChaveTMP & ".CODPESSOA} = " & mCodPessoaRequisitado
                                WHERE = WHERE & " AND {" & ChaveTMP & ".CODPESSOAREQUIS} = " & mCodPessoa & ")"
                            ElseIf mCodPessoa <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CODPESSOAREQUIS} = " & mCodPessoa
                            ElseIf mCodPessoaRequisitado <> 0 Then
                                WHERE = "{" & ChaveTMP & ".CODPESSOA} = " & mCodPessoaRequisitado
                            End If

                            If Trim(WHERE) <> "" And cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " AND "
                            End If

                            If cbStatus.ListIndex <> 4 Then
                                WHERE = WHERE & " {" & ChaveTMP & ".STATUS} = " & cbStatus.ListIndex
                            End If

                            If Trim(WHERE) <> "" Then WHERE = WHERE & " AND"
                            WHERE = WHERE & " {MATRICULA_EXTERNA.MTECODEMPRESA} = '" & CR77LibLogin.HSIS.CodEmpresa & "' "
                    End Select


                End If
                ' Trim strips the leading and trailing spaces left by the concatenations; an empty
                ' WHERE leaves the formula as it was cleared at the start of IMPRIME.
                Report1.SelectionFormula = Trim(WHERE)
                Report1.ReportFileName = RptName
                ' A False result from Action(1) shows the manager's own error code and message
                ' without raising an error, so LOCAL_Erro is not involved.
                If Not Report1.Action(1) Then
                    iRet = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
                End If
        End Select
LOCAL_Sai:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
LOCAL_Erro:
        iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        ' Closes the recordset only if one exists and is still open, because the error can happen
        ' before the training loop opens it or after it has closed it.
        If rs IsNot Nothing AndAlso (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
        Resume LOCAL_Sai
        Resume

    End Sub

    ''' <summary>
    ''' Sets the mode and fits the form to it: pModo = 1 selects history mode and any other value
    ''' selects follow-up mode. Every print reads the mode, so it holds until Exibe is called again.
    ''' </summary>
    Public Sub Exibe(ByVal pModo As Short)

        mExibeHistorico = pModo = 1

        If Not mExibeHistorico Then
            Me.Label20.Caption = "Acompanhamento dos Níveis do Fluxo de Aprovação"
            ' Follow-up mode forces the "Sintético" option and hides the report-type frame, so
            ' printing always takes the status branch.
            Me.optRel(1).Value = True
            frmOpcao.Visible = False
            cbStatus.Visible = False
            lblStatus.Visible = False
        Else
            ' History mode keeps the report-type frame and status combo visible and enables the
            ' frame, so the user can choose the report type and a status.
            frmOpcao.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Fills the status and routine combos, prepares the report manager and starts both person
    ''' selectors; on an error it reports through CR_TrataErros and restores the pointer.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        'Para colocar monitaramento pelo context
        CR77Lib.setaHelpContextID(Me)

        On Error GoTo LOCAL_Erro

        'resize do form
        Icon = CR77LibView.FMDI.Icon
        Left = 45
        Top = 45
        Dim i As Short

        'Carrega combo de Status
        Me.cbStatus.Clear()
        Me.cbStatus.AddItem("Pendente", 0)
        Me.cbStatus.AddItem("Aprovado", 1)
        Me.cbStatus.AddItem("Reprovado", 2)
        Me.cbStatus.AddItem("Cancelado", 3)
        Me.cbStatus.AddItem("Todos", 4)
        Me.cbStatus.ListIndex = 4

        'Carrega combo de rotinas
        Me.cbRotina.Clear()
        ' Placeholder at index 0 with ItemData 0; cbRotina_Click and both selector events treat
        ' index 0 as no routine chosen.
        Me.cbRotina.AddItem("Selecione...", -1)
        Me.cbRotina.ItemData(cbRotina.Items.Count - 1) = 0

        ' Adds routines 1 to 24 except 7, 8 and 18, each with its number as ItemData, so the print
        ' handler switches on ItemData and not on list position. For example, routine 9 sits at
        ' list index 7 but keeps ItemData 9.
        For i = 1 To 24
            Select Case i
                Case 7, 8, 18
                Case Else
                    Me.cbRotina.AddItem(i & " - " & CR77Lib.fGetDescRotina(i), -1)
                    Me.cbRotina.ItemData(cbRotina.Items.Count - 1) = i
            End Select
        Next i
        Me.cbRotina.ListIndex = 0

        ' A fresh manager replaces the field's first instance and gets preview dimensions together
        ' with the form caption.
        Report1 = New CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' The shared MATRIC settings are filled before both selectors start: candidate flag 1 or 0
        ' from the login, no fixed registration type, person type or last situation, and selection
        ' allowed.
        With CRLibMatric.MATRIC
            If CR77LibLogin.HSIS.IndCandidato Then
                .Candidato = 1
            Else
                .Candidato = 0
            End If
            .Cadastro = crEnumTipoCadastro.crInexistente
            .Pessoa = crEnumTipoPessoa.crInexistente
            .Situacao = crEnumUltimaSituacao.crInexistente
            .PermiteSelecao = True
        End With

        ' Both selectors start only after MATRIC is configured; the requested-person selector is
        ' started first.
        CRLibMatric.CR_fStartMATRIC(CRMATRRequisitado)
        CRLibMatric.CR_fStartMATRIC(CRMATR)

        ' The toolbar starts with the all-zero mask, and selecting a routine changes it.
        CRTBAR1.CR_SetBarra("0000000")

        Exit Sub
LOCAL_Erro:
        ' Reuses i to hold the error handler's return value, which is not checked.
        i = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Níveis Imp")
        GoTo LOCAL_Sai

LOCAL_Sai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Stores the requested person's code on success, or 0 on failure, which removes that condition
    ''' from the next print. Unlike the requester handler, it does not reinitialise its selector on
    ''' failure. The toolbar gets the mask ending in 1 only when a routine is chosen and the form is
    ''' not loading.
    ''' </summary>
    Private Sub CRMATRRequisitado_Resposta(ByVal Status As Boolean) Handles CRMATRRequisitado.Resposta

        If Status = True Then
            With CRMATRRequisitado
                mCodPessoaRequisitado = .CR_oCodPessoa
            End With
        Else
            mCodPessoaRequisitado = 0
        End If

        If Not lfLoading And cbRotina.ListIndex > 0 Then Me.CRTBAR1.CR_SetBarra("0000001")

    End Sub
End Class
