Option Strict Off
Option Explicit On
Partial Friend Class f77CACadastroDetalhe
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Handles every toolbar key. INCLUI and EDITA set up the edit frame, SALVA validates and
    ''' writes through oCarDet, and EXCLUI deletes. A successful change is written to oAudit.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Holds the button result returned by CR_Msg and CR_ExibeErros. Only the EXCLUI
        ' confirmation tests a result, and it tests the call directly.
        Dim vRet As Short
        ' Any runtime error in any Case jumps to Err_Renamed instead of leaving the handler. This
        ' includes a failure inside an oCarDet call, a CR_fGetDescrCarac lookup or a SetFocus.
        On Error GoTo Err_Renamed

        ' A key that matches no Case falls through to Fim, so only the pointer reset runs.
        Select Case button.Key
            ' Closing leaves directly without passing through Fim. The pointer has not been
            ' changed at this point.
            Case "SAI" : VBLibrary.VB6Methods.Unload6(Me) : Exit Sub
            ' The privilege check runs before any control changes. A refused user leaves the
            ' frame, the fields and the toolbar as they were.
            Case "INCLUI"	'Inclui
                'Verifica Privilégio
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivInc, 0) Then Exit Sub
                ' The frame is shown before the SetFocus below. Focus cannot move to a control
                ' inside a hidden frame, and trying would raise an error that jumps to
                ' Err_Renamed.
                Me.frEdicao.Visible = True
                frEdicao.Caption = "Inclusão"
                ' EDITA disables the code box because an existing key is not edited. INCLUI
                ' enables it again before SetFocus moves focus there.
                txCodCaract.Enabled = True
                txCodCaract.SetFocus()
                ' Every box and description label is emptied, including those the flag chain below
                ' keeps hidden, so values from a record loaded earlier by EDITA do not reappear.
                txCodCaract.Text = ""
                txDenom.Text = ""
                txDescricao.Text = ""
                Me.txCodNivel.Text = ""

                Me.txCodRAIS.Text = ""
                ' Prazos and Matric switch this label to right justification. Resetting it to 0
                ' here keeps that from carrying over to the next inclusion.
                lbCodRais.Alignment = 0
                ' lblNivel is the description beside txCodNivel. It is cleared with the code so
                ' that an old level description does not sit next to an empty box.
                Me.lblNivel.Caption = ""

                Me.txCodFGTS.Text = ""
                ' Each FGTS, RAIS and CAGED code is cleared together with its description label,
                ' which EDITA fills by looking up the code.
                Me.lblFGTS.Caption = ""

                Me.txCodRsRAIS.Text = ""
                Me.lblRsRAIS.Caption = ""

                Me.txCodCAGED.Text = ""
                Me.lblCAGED.Caption = ""

                ' Only INCLUI sets 1. SALVA passes this value to Salva, and the audit text reads
                ' "Inclui" for 1 and "Edita" for anything else. CANCELA sets it back to 0, and
                ' EDITA leaves it as it is.
                lfModoEdicao = 1


                ' txCodRAIS and txCodRsRAIS are shared inputs. The table flag that is set decides
                ' what they mean, and SALVA maps them to the matching property (CodRAIS,
                ' CodTipoContrTRCT, Prazo, MATRIC and so on). This chain, the one in EDITA and the
                ' mapping in SALVA must be changed together when a flag is added.
                If P_CAD.P_cadTbsRAIS Or P_CAD.P_cadTpLograd Then
                    ' Two flags share this layout, and P_cahIdTab then decides the caption and the
                    ' length. For example, TPLOGRAD gets the caption "Cód.eSocial" and MaxLength
                    ' 3.
                    Me.txCodRAIS.Visible = True
                    ' Captions are set only for the listed tables. Any other table keeps the
                    ' current caption.
                    If P_CAD.P_cahIdTab = "ESTCIVIL" Or P_CAD.P_cahIdTab = "NACIONAL" Or P_CAD.P_cahIdTab = "CATEGTRA" Or P_CAD.P_cahIdTab = "TABOCOR" _
                        Or P_CAD.P_cahIdTab = "PARECMED" Or P_CAD.P_cahIdTab = "TPLOGRAD" Or P_CAD.P_cahIdTab = "RACACOR" Then
                        Me.lbCodRais.Caption = "Cód.eSocial"
                    ElseIf P_CAD.P_cahIdTab = "RISCOCUP" Then
                        Me.lbCodRais.Caption = "Cód.Ordenação"
                    ElseIf P_CAD.P_cahIdTab = "TBPAISES" Then
                        Me.lbCodRais.Caption = "Cód.Lote NIS"
                    End If

                    ' Length limits are set per table. A table not named here keeps whatever
                    ' MaxLength the box already has.
                    If P_CAD.P_cahIdTab = "NACIONAL" Then
                        Me.txCodRAIS.MaxLength = 5
                    ElseIf P_CAD.P_cahIdTab = "CATEGTRA" Or P_CAD.P_cahIdTab = "TPLOGRAD" Then
                        Me.txCodRAIS.MaxLength = 3
                    ElseIf P_CAD.P_cahIdTab = "TABOCOR" Then
                        Me.txCodRAIS.MaxLength = 2
                    ElseIf P_CAD.P_cahIdTab = "PARECMED" Then
                        Me.txCodRAIS.MaxLength = 2
                    ElseIf P_CAD.P_cahIdTab = "RISCOCUP" Then
                        Me.txCodRAIS.MaxLength = 1
                    ElseIf P_CAD.P_cahIdTab = "CARGOCIP" Then
                        Me.txCodRAIS.MaxLength = 2
                        ' cmdPlstPr(0) to (3) are paired with txCodNivel, txCodFGTS, txCodRsRAIS
                        ' and txCodCAGED in that order, and CARGOCIP hides all four. Unlike EDITA,
                        ' INCLUI does not change the caption to "Cód.Humanus" for this table.
                        Me.cmdPlstPr(0).Visible = False
                        Me.cmdPlstPr(1).Visible = False
                        Me.cmdPlstPr(2).Visible = False
                        Me.cmdPlstPr(3).Visible = False
                    ElseIf P_CAD.P_cahIdTab = "TBPAISES" Then
                        Me.txCodRAIS.MaxLength = 3
                    ElseIf P_CAD.P_cahIdTab = "TPEQUIP" Or P_CAD.P_cahIdTab = "HSTSALAR" Then
                        ' TPEQUIP and HSTSALAR share the one-character limit and hide the same
                        ' four buttons.
                        Me.txCodRAIS.MaxLength = 1
                        Me.cmdPlstPr(0).Visible = False
                        Me.cmdPlstPr(1).Visible = False
                        Me.cmdPlstPr(2).Visible = False
                        Me.cmdPlstPr(3).Visible = False
                    ElseIf P_CAD.P_cahIdTab = "LOCACID" Then
                        ' LOCACID is the only table in this chain that sets its caption here
                        ' rather than in the caption chain above. It sets no MaxLength.
                        Me.lbCodRais.Caption = "Tipo Loc.Acidente"
                        Me.cmdPlstPr(0).Visible = False
                        Me.cmdPlstPr(1).Visible = False
                        Me.cmdPlstPr(2).Visible = False
                        Me.cmdPlstPr(3).Visible = False
                    End If
                    ' In this branch the label is shown only after its caption has been chosen.
                    lbCodRais.Visible = True

                ElseIf P_CAD.P_cadTpCtrTRCT Then
                    ' In TRCT mode, txCodRAIS carries the TRCT type and txCodRsRAIS the eSocial
                    ' type. SALVA stores them in CodTipoContrTRCT and CodTipoContrEsocial. EDITA
                    ' captions the first box "Cód TRCT" instead of "Tipo TRCT".
                    Me.txCodRAIS.Visible = True
                    Me.lbCodRais.Visible = True
                    lbCodRais.Caption = "Tipo TRCT"
                    Me.txCodRsRAIS.Visible = True
                    Me.lblCodRsRAIS.Visible = True
                    Me.lblCodRsRAIS.Caption = "Tipo eSocial"

                ElseIf P_CAD.P_cadTpAfHomologNet Then
                    ' The HomologNet and eSocial termination modes build the same layout with the
                    ' same caption. SALVA stores the box in different properties:
                    ' CodCausaRescHumanus here and CodCausaRescHumanusES in the next branch.
                    txCodRAIS.Visible = True
                    Me.lbCodRais.Visible = True
                    Me.lbCodRais.Caption = "Causa Resc."
                ElseIf P_CAD.P_cadTpRescESocial Then
                    txCodRAIS.Visible = True
                    Me.lbCodRais.Visible = True
                    Me.lbCodRais.Caption = "Causa Resc."
                ElseIf P_CAD.P_cadTipoSalHmlg Then
                    ' This mode uses two boxes. When saved, txCodRAIS becomes TipoSalHmlg and
                    ' txCodRsRAIS becomes TipoSalESocial.
                    txCodRAIS.Visible = True
                    Me.lbCodRais.Visible = True
                    Me.lbCodRais.Caption = "Tipo HomologNet"
                    Me.txCodRsRAIS.Visible = True
                    Me.lblCodRsRAIS.Visible = True
                    Me.lblCodRsRAIS.Caption = "Tipo eSocial"
                ElseIf P_CAD.P_cadPrazos Then
                    ' The deadline is typed in txCodRAIS and saved to Prazo. EDITA never sets
                    ' Alignment, so after an edit the caption keeps its last setting.
                    txCodRAIS.Visible = True
                    lbCodRais.Visible = True
                    Me.lbCodRais.Caption = "Prazo"
                    lbCodRais.Alignment = VBLibrary.VBRUN.AlignmentConstants.vbRightJustify
                ElseIf P_CAD.P_cadMatric Then
                    ' The registration number also reuses txCodRAIS and is saved to MATRIC.
                    txCodRAIS.Visible = True
                    lbCodRais.Visible = True
                    Me.lbCodRais.Caption = "Matrícula"
                    lbCodRais.Alignment = VBLibrary.VBRUN.AlignmentConstants.vbRightJustify
                ElseIf P_CAD.P_cadTbsNvl Then
                    ' The level code has its own box, and SALVA will not save while it is empty.
                    ' EDITA also shows cmdPlstPr(0) for this mode, which this branch does not.
                    Me.txCodNivel.Visible = True
                    Me.lblCodNvl.Visible = True

                ElseIf P_CAD.P_cadCdResc Then
                    ' Only the first true flag in this ElseIf chain is applied. For example, with
                    ' P_cadCdResc set and P_cadCdAdm = 1, this branch runs and the CdAdm modes are
                    ' skipped. SALVA's separate If blocks would still write every matching
                    ' property.
                    txCodFGTS.Visible = True
                    lblCodFGTS.Visible = True
                    Me.cmdPlstPr(1).Visible = True
                    txCodRsRAIS.Visible = True
                    lblCodRsRAIS.Visible = True
                    Me.cmdPlstPr(2).Visible = True
                    txCodCAGED.Visible = True
                    lblCodCAGED.Visible = True
                    Me.cmdPlstPr(3).Visible = True
                ElseIf P_CAD.P_cadCdAdm = 1 Then
                    ' Mode 1 shows the FGTS and RAIS codes with their buttons and hides the CAGED
                    ' box, label and button.
                    txCodFGTS.Visible = True
                    lblCodFGTS.Visible = True
                    Me.cmdPlstPr(1).Visible = True
                    txCodRsRAIS.Visible = True
                    lblCodRsRAIS.Visible = True
                    Me.cmdPlstPr(2).Visible = True
                    txCodCAGED.Visible = False
                    lblCodCAGED.Visible = False
                    Me.cmdPlstPr(3).Visible = False
                ElseIf P_CAD.P_cadCdAdm = 2 Then
                    ' Mode 2 hides the FGTS trio and shows the RAIS and CAGED codes.
                    txCodFGTS.Visible = False
                    lblCodFGTS.Visible = False
                    Me.cmdPlstPr(1).Visible = False
                    txCodRsRAIS.Visible = True
                    lblCodRsRAIS.Visible = True
                    Me.cmdPlstPr(2).Visible = True
                    txCodCAGED.Visible = True
                    lblCodCAGED.Visible = True
                    Me.cmdPlstPr(3).Visible = True
                ElseIf P_CAD.P_cadCdAdm = 3 Then
                    ' Mode 3 hides the RAIS code box and shows txCodRAIS, which SALVA saves to
                    ' CodRAIS.
                    txCodFGTS.Visible = True
                    lblCodFGTS.Visible = True
                    Me.cmdPlstPr(1).Visible = True
                    txCodRsRAIS.Visible = False
                    lblCodRsRAIS.Visible = False
                    Me.cmdPlstPr(2).Visible = False
                    txCodCAGED.Visible = True
                    lblCodCAGED.Visible = True
                    Me.cmdPlstPr(3).Visible = True

                    Me.txCodRAIS.Visible = True
                    ' In mode 3, txCodRAIS and its label are moved to Top 1440. SALVA stores this
                    ' box in CodRAIS for this mode.
                    Me.txCodRAIS.Top = 1440
                    Me.lbCodRais.Visible = True
                    ' The label gets the same Top as its box so that both sit on one row.
                    Me.lbCodRais.Top = 1440
                ElseIf P_CAD.P_cadGrauInst Then
                    ' Here txCodRAIS holds the RAIS code and txCodRsRAIS the eSocial code. SALVA
                    ' writes them to CodRAIS and GrauInstESocial.
                    Me.txCodRAIS.Visible = True
                    Me.lbCodRais.Visible = True
                    Me.lbCodRais.Caption = "Cod.Rais"
                    Me.txCodRsRAIS.Visible = True
                    Me.lblCodRsRAIS.Visible = True
                    Me.lblCodRsRAIS.Caption = "Cod.eSocial"
                End If

                ' EDITA sets the same toolbar string after a successful load, and CANCELA restores
                ' "12222".
                CRTBAR1.CR_SetBarra("22211")


            ' Deleting needs crPrivExc. A refused user leaves before any message is shown or the
            ' pointer changes.
            Case "EXCLUI" 'Exclui
                        'Verifica Privilégio
                        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivExc, 0) Then Exit Sub

                        ' Codes "1" and "2" of TIPOSAL cannot be deleted from this screen. Message
                        ' 213 is shown instead, before any confirmation is asked.
                        If P_CAD.P_cahIdTab = "TIPOSAL" AndAlso (P_CAD.P_CodCaract = "1" Or P_CAD.P_CodCaract = "2") Then
                            vRet = oErr.CR_Msg(213, 64, "Crítica")
                            Exit Sub
                        End If

                        ' Any answer other than 6 leaves through Exit Select, so nothing is
                        ' deleted and Fim still runs.
                        If oErr.CR_Msg(310, 292, "Exclusão") <> 6 Then Exit Select


                        ' The wait pointer is set only after every early Exit Sub, so each path
                        ' from here ends at Fim, which restores pointer 0. An Exit Sub added after
                        ' this line would leave the pointer set.
                        Me.MousePointer = 11

                        ' Only the two keys are set on oCarDet before Exclui. The table flags are
                        ' not copied here as they are in EDITA and SALVA.
                        With oCarDet
                            .CodAssunto = P_CAD.P_cahIdTab
                            ' Deletion is keyed on P_CodCaract, not on the text in txCodCaract.
                            .CodDetAssunto = P_CAD.P_CodCaract

                            ' The outcome is read from Retorno, not from a return value.
                            .Exclui()

                            ' Audit text is written only when Exclui returns 0. For example, table
                            ' ESTCIVIL and code 3 give "Carac.
                            ' Auxiliar/ESTCIVIL/Exclui/Detalhe:3".
                            If .Retorno = 0 Then
                                oAudit.CR_Registra("Carac. Auxiliar/" & P_CAD.P_cahIdTab & "/Exclui/Detalhe:" & P_CAD.P_CodCaract)
                                ' The grid is refreshed before the toolbar button is clicked, and
                                ' a successful SALVA makes the same two calls in the opposite
                                ' order. A nonzero Retorno shows no message here and leaves the
                                ' grid and toolbar unchanged.
                                smostragrid()
                                CRTBAR1.CR_ClicaBotao(crtbNaoSalvar)
                            End If

                        End With

            Case "EDITA"
                        ' Opening an edit checks no privilege. The box is disabled so the key
                        ' cannot be changed, which matters because SALVA sends txCodCaract.Text as
                        ' CodDetAssunto.
                        Me.txCodCaract.Enabled = False

                        With oCarDet

                            ' The record to load is chosen by table and P_CodCaract, the same pair
                            ' EXCLUI deletes by.
                            .CodAssunto = P_CAD.P_cahIdTab
                            .CodDetAssunto = P_CAD.P_CodCaract
                            ' All table flags are copied before MontaSet(1) is called, the same
                            ' way SALVA copies them before Salva.
                            .IdTabRais = P_CAD.P_cadTbsRAIS
                            .IdTpCtrTRCT = P_CAD.P_cadTpCtrTRCT
                            .IdPrazo = P_CAD.P_cadPrazos
                            .IdMatric = P_CAD.P_cadMatric
                            .IdTabNivel = P_CAD.P_cadTbsNvl
                            .IdTpAfHomologNet = P_CAD.P_cadTpAfHomologNet
                            .IdTpRescEsocial = P_CAD.P_cadTpRescESocial
                            .IdTipoSalHmlg = P_CAD.P_cadTipoSalHmlg
                            .IdTpLograd = P_CAD.P_cadTpLograd 'tpLograd
                            .IdGrauInst = P_CAD.P_cadGrauInst
                            ' IdCdResc is not copied here, unlike in SALVA. Further down, the
                            ' FGTS, RAIS and CAGED layouts are chosen from the P_CAD flags alone.
                            .NvlIDM = P_CAD.P_cadNvlIdm

                            ' TotalSet is set to False before every MontaSet call in this handler.
                            .TotalSet = False

                            ' MontaSet fills the properties read below, such as Denominacao,
                            ' CodRAIS and CodNivel, and reports its outcome in Retorno.
                            .MontaSet(1)

                            ' Fields and toolbar change only when MontaSet returns 0. Otherwise
                            ' the frame is left as it was.
                            If .Retorno = 0 Then
                                '-------------------ponta detalhe
                                Me.frEdicao.Visible = True
                                frEdicao.Caption = "Edição"

                                ' Denominacao is loaded for every table. Each other field depends
                                ' on the flags.
                                Me.txDenom.Text = .Denominacao

                                ' When P_cadNvlIdm is off, txDescricao is not touched and keeps
                                ' its current text.
                                If P_CAD.P_cadNvlIdm Then
                                    ' Appending "" turns a Nothing value into an empty string
                                    ' before it reaches the text box.
                                    txDescricao.Text = .Reserva & ""
                                End If

                                ' This is the same flag chain and per-table layout as INCLUI. In
                                ' addition, each branch loads the value MontaSet returned into the
                                ' box SALVA will read it back from.
                                If P_CAD.P_cadTbsRAIS Or P_CAD.P_cadTpLograd Then
                                    Me.txCodRAIS.Visible = True
                                    If P_CAD.P_cahIdTab = "ESTCIVIL" Or P_CAD.P_cahIdTab = "NACIONAL" Or P_CAD.P_cahIdTab = "CATEGTRA" Or P_CAD.P_cahIdTab = "TABOCOR" _
                                      Or P_CAD.P_cahIdTab = "PARECMED" Or P_CAD.P_cahIdTab = "TPLOGRAD" Or P_CAD.P_cahIdTab = "RACACOR" Then
                                        Me.lbCodRais.Caption = "Cód.eSocial"
                                    ElseIf P_CAD.P_cahIdTab = "RISCOCUP" Then
                                        Me.lbCodRais.Caption = "Cód.Ordenação"
                                    ElseIf P_CAD.P_cahIdTab = "TBPAISES" Then
                                        Me.lbCodRais.Caption = "Cód.Lote NIS"
                                    End If

                                    If P_CAD.P_cahIdTab = "NACIONAL" Then
                                        Me.txCodRAIS.MaxLength = 5
                                    ElseIf P_CAD.P_cahIdTab = "CATEGTRA" Or P_CAD.P_cahIdTab = "TPLOGRAD" Then
                                        Me.txCodRAIS.MaxLength = 3
                                    ElseIf P_CAD.P_cahIdTab = "TABOCOR" Then
                                        Me.txCodRAIS.MaxLength = 2
                                    ElseIf P_CAD.P_cahIdTab = "PARECMED" Then
                                        Me.txCodRAIS.MaxLength = 2
                                    ElseIf P_CAD.P_cahIdTab = "RISCOCUP" Then
                                        Me.txCodRAIS.MaxLength = 1
                                    ElseIf P_CAD.P_cahIdTab = "TBPAISES" Then
                                        Me.txCodRAIS.MaxLength = 3
                                    ElseIf P_CAD.P_cahIdTab = "CARGOCIP" Then
                                        Me.txCodRAIS.MaxLength = 2
                                        ' Unlike INCLUI, EDITA gives CARGOCIP, TPEQUIP and
                                        ' HSTSALAR the caption "Cód.Humanus".
                                        Me.lbCodRais.Caption = "Cód.Humanus"
                                        Me.cmdPlstPr(0).Visible = False
                                        Me.cmdPlstPr(1).Visible = False
                                        Me.cmdPlstPr(2).Visible = False
                                        Me.cmdPlstPr(3).Visible = False
                                    ElseIf P_CAD.P_cahIdTab = "TPEQUIP" Or P_CAD.P_cahIdTab = "HSTSALAR" Then
                                        Me.txCodRAIS.MaxLength = 1
                                        Me.lbCodRais.Caption = "Cód.Humanus"
                                        Me.cmdPlstPr(0).Visible = False
                                        Me.cmdPlstPr(1).Visible = False
                                        Me.cmdPlstPr(2).Visible = False
                                        Me.cmdPlstPr(3).Visible = False
                                    ElseIf P_CAD.P_cahIdTab = "LOCACID" Then
                                        Me.lbCodRais.Caption = "Tipo Loc.Acidente"
                                        Me.cmdPlstPr(0).Visible = False
                                        Me.cmdPlstPr(1).Visible = False
                                        Me.cmdPlstPr(2).Visible = False
                                        Me.cmdPlstPr(3).Visible = False
                                    End If
                                    lbCodRais.Visible = True

                                    ' For every table in this branch, the value is loaded after
                                    ' the layout is set.
                                    Me.txCodRAIS.Text = .CodRAIS
                                ElseIf P_CAD.P_cadTpCtrTRCT Then
                                    Me.txCodRAIS.Visible = True
                                    Me.lbCodRais.Visible = True
                                    Me.txCodRAIS.Text = .CodTipoContrTRCT
                                    lbCodRais.Caption = "Cód TRCT"
                                    Me.txCodRsRAIS.Visible = True
                                    ' This hides the button paired with the CAGED box, which this
                                    ' mode does not use.
                                    Me.cmdPlstPr(3).Visible = False
                                    Me.lblCodRsRAIS.Visible = True
                                    Me.txCodRsRAIS.Text = .CodTipoContrEsocial
                                    lblCodRsRAIS.Caption = "Tipo eSocial"

                                ElseIf P_CAD.P_cadTpAfHomologNet Then
                                    txCodRAIS.Visible = True
                                    Me.lbCodRais.Visible = True
                                    ' The value comes from CodCausaRescHumanus, the property SALVA
                                    ' writes this box to in this mode.
                                    Me.txCodRAIS.Text = .CodCausaRescHumanus
                                    Me.lbCodRais.Caption = "Causa Resc."
                                ElseIf P_CAD.P_cadTpRescESocial Then
                                    txCodRAIS.Visible = True
                                    Me.lbCodRais.Visible = True
                                    ' Same box and caption as the branch above, but the value
                                    ' comes from the ES property.
                                    Me.txCodRAIS.Text = .CodCausaRescHumanusES
                                    Me.lbCodRais.Caption = "Causa Resc."
                                ElseIf P_CAD.P_cadTipoSalHmlg Then
                                    txCodRAIS.Visible = True
                                    Me.lbCodRais.Visible = True
                                    Me.txCodRAIS.Text = .TipoSalHmlg
                                    Me.lbCodRais.Caption = "Tipo HomologNet"
                                    Me.txCodRsRAIS.Visible = True
                                    Me.cmdPlstPr(3).Visible = False
                                    Me.lblCodRsRAIS.Visible = True
                                    ' Both boxes are filled, TipoSalHmlg into the first and
                                    ' TipoSalESocial into the second, matching SALVA's mapping.
                                    Me.txCodRsRAIS.Text = .TipoSalESocial
                                    Me.lblCodRsRAIS.Caption = "Tipo eSocial"
                                ElseIf P_CAD.P_cadPrazos Then
                                    txCodRAIS.Visible = True
                                    lbCodRais.Visible = True
                                    ' Alignment is not set here, so the caption keeps whatever
                                    ' alignment it last had.
                                    Me.txCodRAIS.Text = .Prazo
                                    Me.lbCodRais.Caption = "Prazo"
                                ElseIf P_CAD.P_cadMatric Then
                                    Me.txCodRAIS.Visible = True
                                    lbCodRais.Visible = True
                                    Me.txCodRAIS.Text = .MATRIC
                                    Me.lbCodRais.Caption = "Matrícula"
                                ElseIf P_CAD.P_cadTbsNvl Then
                                    Me.txCodNivel.Visible = True
                                    Me.lblCodNvl.Visible = True
                                    ' The button paired with the level code is shown. SALVA moves
                                    ' focus to it when the code is empty.
                                    Me.cmdPlstPr(0).Visible = True
                                    Me.txCodNivel.Text = .CodNivel
                                    ' The level description is looked up in NIVELCUR by the loaded
                                    ' code.
                                    Me.lblNivel.Caption = oModObj.CR_fGetDescrCarac("NIVELCUR", Me.txCodNivel.Text)
                                ElseIf P_CAD.P_cadGrauInst Then
                                    Me.txCodRAIS.Visible = True
                                    Me.lbCodRais.Visible = True
                                    Me.lbCodRais.Caption = "Cod.Rais"
                                    ' GrauInst loads CodRAISGrauInst into this box, while SALVA
                                    ' saves the box to CodRAIS.
                                    Me.txCodRAIS.Text = .CodRAISGrauInst
                                    Me.txCodRsRAIS.Visible = True
                                    Me.lblCodRsRAIS.Visible = True
                                    Me.lblCodRsRAIS.Caption = "Cod.eSocial"
                                    Me.txCodRsRAIS.Text = .GrauInstESocial
                                ElseIf P_CAD.P_cadCdResc Or P_CAD.P_cadCdAdm <> 0 Then
                                    Me.txCodFGTS.Visible = True
                                    Me.lblCodFGTS.Visible = True
                                    Me.cmdPlstPr(1).Visible = True
                                    Me.txCodFGTS.Text = .CodRsFGTS
                                    Me.txCodRsRAIS.Visible = True
                                    Me.lblCodRsRAIS.Visible = True
                                    Me.cmdPlstPr(2).Visible = True
                                    Me.txCodRsRAIS.Text = .CodRsRAIS
                                    Me.txCodCAGED.Visible = True
                                    Me.lblCodCAGED.Visible = True
                                    Me.cmdPlstPr(3).Visible = True
                                    Me.txCodCAGED.Text = .CodRsCAGED
                                    ' CdResc takes its descriptions from FGCAURES, RACAURES and
                                    ' CAGEDRES. If a CdAdm mode is also set, the blocks below run
                                    ' afterwards and overwrite these three captions with TPAD
                                    ' lookups.
                                    If P_CAD.P_cadCdResc Then
                                        Me.lblFGTS.Caption = oModObj.CR_fGetDescrCarac("FGCAURES", Me.txCodFGTS.Text)
                                        Me.lblRsRAIS.Caption = oModObj.CR_fGetDescrCarac("RACAURES", Me.txCodRsRAIS.Text)
                                        Me.lblCAGED.Caption = oModObj.CR_fGetDescrCarac("CAGEDRES", Me.txCodCAGED.Text)

                                    End If

                                    If P_CAD.P_cadCdAdm = 1 Then
                                        Me.txCodCAGED.Visible = False
                                        Me.lblCodCAGED.Visible = False
                                        Me.cmdPlstPr(3).Visible = False
                                        ' Descriptions are looked up for all three codes,
                                        ' including the CAGED code whose box was just hidden.
                                        Me.lblFGTS.Caption = oModObj.CR_fGetDescrCarac("TPADFGTS", Me.txCodFGTS.Text)
                                        Me.lblRsRAIS.Caption = oModObj.CR_fGetDescrCarac("TPADRAIS", Me.txCodRsRAIS.Text)
                                        Me.lblCAGED.Caption = oModObj.CR_fGetDescrCarac("TPADCAGE", Me.txCodCAGED.Text)
                                    ElseIf P_CAD.P_cadCdAdm = 2 Then
                                        Me.txCodFGTS.Visible = False
                                        Me.lblCodFGTS.Visible = False
                                        Me.cmdPlstPr(1).Visible = False
                                        Me.lblFGTS.Caption = oModObj.CR_fGetDescrCarac("TPADFGTS", Me.txCodFGTS.Text)
                                        Me.lblRsRAIS.Caption = oModObj.CR_fGetDescrCarac("TPADRAIS", Me.txCodRsRAIS.Text)
                                        Me.lblCAGED.Caption = oModObj.CR_fGetDescrCarac("TPADCAGE", Me.txCodCAGED.Text)
                                    ElseIf P_CAD.P_cadCdAdm = 3 Then
                                        Me.txCodRsRAIS.Visible = False
                                        Me.lblCodRsRAIS.Visible = False
                                        Me.cmdPlstPr(2).Visible = False
                                        Me.lblFGTS.Caption = oModObj.CR_fGetDescrCarac("TPADFGTS", Me.txCodFGTS.Text)
                                        Me.lblRsRAIS.Caption = oModObj.CR_fGetDescrCarac("TPADRAIS", Me.txCodRsRAIS.Text)
                                        Me.lblCAGED.Caption = oModObj.CR_fGetDescrCarac("TPADCAGE", Me.txCodCAGED.Text)

                                        ' Mode 3 also loads CodRAIS into txCodRAIS at Top 1440,
                                        ' matching the CdAdm = 3 mapping in SALVA.
                                        Me.txCodRAIS.Visible = True
                                        Me.txCodRAIS.Top = 1440
                                        Me.lbCodRais.Visible = True
                                        Me.lbCodRais.Top = 1440
                                        Me.txCodRAIS.Text = .CodRAIS
                                    End If
                                End If

                                ' Reached only when MontaSet returned 0.
                                CRTBAR1.CR_SetBarra("22211")
                            End If

                            ' Cleared whether or not MontaSet succeeded.
                            lfLoading = False

                        End With

            ' Saving an edit is also checked against crPrivInc.
            Case "SALVA"
                        'Verifica Privilégio
                        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrivInc, 0) Then Exit Sub

                        ' The checks run in this order and stop at the first failure, showing its
                        ' message and focusing the box to correct. Trim makes a box holding only
                        ' spaces count as empty, so "   " gives message 13.
                        If Trim(txCodCaract.Text) = "" Then
                            vRet = oErr.CR_Msg(13, 64, "Crítica")
                            Me.txCodCaract.SetFocus()
                            Exit Sub
                        End If

                        ' A denomination is required for every table.
                        If Trim(txDenom.Text) = "" Then
                            vRet = oErr.CR_Msg(14, 64, "Crítica")
                            txDenom.SetFocus()
                            Exit Sub
                        End If

                        ' Only TbsRAIS requires txCodRAIS. Other tables that use the same box can
                        ' be saved with it empty.
                        If P_CAD.P_cadTbsRAIS Then
                            If Trim(txCodRAIS.Text) = "" Then

                                vRet = oErr.CR_Msg(24, 64, "Crítica")
                                txCodRAIS.SetFocus()
                                Exit Sub
                            End If
                        End If

                        If P_CAD.P_cadTbsNvl Then
                            ' This check applies only when the table uses the level code box.
                            If Trim(txCodNivel.Text) = "" Then
                                vRet = oErr.CR_Msg(24, 64, "Crítica")
                                ' Focus goes to the lookup button because the level code is chosen
                                ' through it. Message 24 is shared with the RAIS check above.
                                Me.cmdPlstPr(0).SetFocus()
                                Exit Sub
                            End If
                        End If

                        ' Same rule as in EXCLUI: every check that can leave the handler comes
                        ' before this line.
                        Me.MousePointer = 11
                        ' Each flag is copied onto oCarDet before any value, including IdCdResc,
                        ' which EDITA does not set.
                        With oCarDet

                            .CodAssunto = P_CAD.P_cahIdTab
                            .IdTabRais = P_CAD.P_cadTbsRAIS
                            .IdTpCtrTRCT = P_CAD.P_cadTpCtrTRCT
                            .IdPrazo = P_CAD.P_cadPrazos
                            .IdMatric = P_CAD.P_cadMatric
                            .IdTabNivel = P_CAD.P_cadTbsNvl
                            .IdCdResc = P_CAD.P_cadCdResc
                            .IdTpAfHomologNet = P_CAD.P_cadTpAfHomologNet
                            .IdTpRescEsocial = P_CAD.P_cadTpRescESocial
                            .IdTipoSalHmlg = P_CAD.P_cadTipoSalHmlg
                            .IdGrauInst = P_CAD.P_cadGrauInst
                            .IdTpLograd = P_CAD.P_cadTpLograd
                            .NvlIDM = P_CAD.P_cadNvlIdm

                            ' The key comes from the text box, not from P_CodCaract. After INCLUI
                            ' it is the code just typed. After EDITA it is the text of the
                            ' disabled box.
                            .CodDetAssunto = txCodCaract.Text
                            .Denominacao = txDenom.Text
                            ' CodRAIS is written for TbsRAIS, TpLograd and admission mode 3.
                            ' GrauInst also writes it below.
                            If P_CAD.P_cadTbsRAIS Or P_CAD.P_cadCdAdm = 3 Or P_CAD.P_cadTpLograd Then
                                .CodRAIS = txCodRAIS.Text
                            End If
                            If P_CAD.P_cadTpCtrTRCT Then
                                ' The TRCT and eSocial codes come from the two shared boxes, the
                                ' same pair EDITA loads them into.
                                .CodTipoContrTRCT = txCodRAIS.Text
                                .CodTipoContrEsocial = txCodRsRAIS.Text
                            End If
                            If P_CAD.P_cadTpAfHomologNet Then
                                ' Both termination flags read txCodRAIS and differ only in the
                                ' property written.
                                .CodCausaRescHumanus = txCodRAIS.Text
                            End If
                            If P_CAD.P_cadTpRescESocial Then
                                .CodCausaRescHumanusES = txCodRAIS.Text
                            End If
                            If P_CAD.P_cadTipoSalHmlg Then
                                .TipoSalHmlg = txCodRAIS.Text
                                .TipoSalESocial = txCodRsRAIS.Text
                            End If

                            If P_CAD.P_cadPrazos Then
                                ' Prazo and MATRIC take txCodRAIS as typed, with no format check
                                ' here.
                                .Prazo = txCodRAIS.Text
                            End If

                            If P_CAD.P_cadMatric Then
                                .MATRIC = txCodRAIS.Text
                            End If

                            If P_CAD.P_cadGrauInst Then
                                ' These are separate If blocks, not an ElseIf chain, so every flag
                                ' that is set writes its properties. With TbsRAIS and GrauInst
                                ' both set, CodRAIS is assigned twice from the same box.
                                .CodRAIS = txCodRAIS.Text
                                .GrauInstESocial = txCodRsRAIS.Text
                            End If

                            If P_CAD.P_cadTbsNvl Then
                                .CodNivel = txCodNivel.Text
                            End If

                            ' All three codes are written in every CdAdm mode, including the one
                            ' whose box is hidden.
                            If P_CAD.P_cadCdResc Or P_CAD.P_cadCdAdm <> 0 Then
                                .CodRsFGTS = txCodFGTS.Text
                                .CodRsRAIS = txCodRsRAIS.Text
                                .CodRsCAGED = txCodCAGED.Text
                            End If

                            If P_CAD.P_cadNvlIdm Then
                                .Reserva = txDescricao.Text & ""
                            End If

                            ' Salva reports its outcome in Retorno, which is tested next.
                            .Salva(lfModoEdicao)

                            ' Retorno 0 is success. A value above 2 is shown as a message using
                            ' that value as the message number. For 1 or 2 nothing is shown and
                            ' the entry stays open.
                            If .Retorno > 2 Then
                                ' For example, Retorno 40 shows message 40 with style 16 and title
                                ' "Salva", and the entry stays open.
                                vRet = oErr.CR_Msg(.Retorno, 16, "Salva")
                            ElseIf .Retorno = 0 Then

                                ' For example, including code 5 in TIPOSAL logs "Carac.
                                ' Auxiliar/TIPOSAL/Inclui/Detalhe:5". The code comes from the text
                                ' box, which is the same key sent to Salva.
                                oAudit.CR_Registra("Carac. Auxiliar/" & P_CAD.P_cahIdTab & "/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Detalhe:" & _
                                                                                                txCodCaract.Text)
                                ' The toolbar button is clicked before the grid is refreshed, the
                                ' reverse of the order in EXCLUI.
                                CRTBAR1.CR_ClicaBotao(crtbNaoSalvar)
                                smostragrid()
                            End If

                        End With

            ' Cancel hides the frame and clears the mode. When P_cahIdManutencao is 1, the search
            ' button is kept disabled.
            Case "CANCELA"
                        ' Hiding the frame does not clear its boxes. INCLUI clears them the next
                        ' time it runs.
                        Me.frEdicao.Visible = False
                        lfModoEdicao = 0

                        ' The toolbar goes back from the "22211" state set by INCLUI and EDITA.
                        CRTBAR1.CR_SetBarra("12222")

                        If P_CAD.P_cahIdManutencao = 1 Then
                            CRTBAR1.CR_SetBotao(crtbPesquisar, CBStatus_Disabled)
                        End If
        End Select

Fim:
        ' Fim is reached through Exit Select, through the end of any Case and through Resume Fim.
        ' The Exit Sub paths above skip it.
        Me.MousePointer = 0
        Exit Sub

' The Exit Sub above keeps normal flow from falling into this handler.
Err_Renamed:
        ' Any runtime error in the handler shows its number and description. Resume Fim then
        ' clears it and restores the pointer.
        vRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim

    End Sub

End Class
