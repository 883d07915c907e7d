' Maintains the branches of one company: a grid lists its branches, a tabbed panel edits one
' branch's registration and address data, and a small panel copies branch parameters from another
' branch. The company code must be set through CodEmpresa before Form_Load runs, because loading,
' saving, deleting and printing all filter on it. Control flows mostly through CRTBAR1_Clicado,
' which runs the include, edit, delete, save, cancel and print paths. After a delete, and after a
' successful save, it clicks Cancel, which clears the panel and refills the grid through
' sBuscaFiliais. The oFilial object is shared: it is iterated to fill the grid and reused for
' single-record load, save and delete, while lfLoading and lfModoEdicao carry state between
' handlers.
Imports VBLibrary

Partial Class f77Filiais
    Inherits VBLibrary.VB6Form

''' <summary>
''' Report manager for the IMPRIME action; Form_Load replaces this instance with a fresh one before
''' setting its preview size.
''' </summary>
Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
''' <summary>
''' Branch data object: with TotalSet True it is walked record by record to fill the grid, with
''' TotalSet False it loads the single branch in txNroFilial, and it also performs save and delete.
''' </summary>
Private oFilial As New o76Filial
''' <summary>
''' 1 while a new branch is being included, 0 while one is edited; passed straight to oFilial.Salva
''' and used to pick the audit text "Inclui" or "Edita".
''' </summary>
Private lfModoEdicao As Short
''' <summary>
''' True while fields are filled by code; every Change handler checks it, so programmatic fills do
''' not switch the toolbar to its changed pattern.
''' </summary>
Private lfLoading As Boolean
''' <summary>
''' The masks are read in Form_Load by CR_fGetMascEdicao and assigned to the masked boxes;
''' lsUsrPrivInd holds the privilege key checked before include, edit, delete and print.
''' </summary>
Private cgcmask As String = "", CEImask As String = "", CAEPFmask As String = "", CPFmask As String = "", InscrEstmask As String = "", InscrMunmask As String = "", CodMnIBGEmask As String = "", lsUsrPrivInd As String = ""
''' <summary>
''' Filled by the same CR_fGetMascEdicao calls that return the masks.
''' </summary>
Private CGCFormat As String = "", CeiFormat As String = "", CAEPFFormat As String = "", CPFFormat As String = "", InscrEstFormat As String = "", InscrMunFormat As String = "", CodMnIBGEFormat As String = ""
Private tabela As String = "", Sql As String = ""
''' <summary>
''' Company whose branches are listed, saved, deleted and printed; Form_Load also shows it in status
''' bar panel 1, which the calendar and transport code read back.
''' </summary>
Private mCodEmpresa As String = ""
''' <summary>
''' Branch-parameter object: sMostraFilial asks it whether the current branch has parameters, and
''' cmdTransporte walks it over the origin branch's parameters and saves each under the current
''' branch.
''' </summary>
Private oParFil As New oParamFilial

<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
   MyBase.New()
   InitializeComponents()
   ' CRTBAR1_Clicado has no Handles clause, so this AddHandler is the only thing in this class
   ' that connects it to the toolbar.
   AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
End Sub

Public WriteOnly Property CodEmpresa() As String
   Set(ByVal value As String)
      mCodEmpresa = value
   End Set
End Property

''' <summary>
''' Rebuilds the branch grid from oFilial, one row per branch from row 1, growing the grid when the
''' branches outnumber the rows that fit on screen.
''' </summary>
Private Sub sBuscaFiliais()
   On Error GoTo L1
   Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
   With Me.grFilial
      ' Setting Rows to 1 drops the old data rows; the grid is then refilled with Height / 230
      ' blank rows, so a height of 4600 gives 20 rows with the header included.
      .Rows = 1
      .Rows = CInt(Me.grFilial.Height / 230)
      Dim l_RowFil As Short
      With oFilial
         .CodEmpresa = mCodEmpresa
         .TotalSet = True
         Call .MontaSet
         l_RowFil = 1
         ' The loop ends as soon as MontaSet or LeProximo leaves a nonzero Retorno, so a company
         ' with no branches leaves only blank rows.
         Do While .Retorno = 0
            With Me.grFilial
               .Row = l_RowFil
               .Col = 0
               .ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
               .Text = Me.oFilial.NroFilial
               .Col = 1
               .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
               .Text = Me.oFilial.NomeFilial
               .Col = 2
               .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
               ' A Habilitado of 1 is shown as "Não" in the "Habilitada" column; the branch
               ' picklist likewise treats null or 0 as enabled.
               .Text = If(Me.oFilial.Habilitado = 1, "Não", "Sim")
               l_RowFil = l_RowFil + 1
               ' Keeps one spare row: with Rows = 20 (rows 0 to 19), writing row 19 makes l_RowFil
               ' 20, which exceeds 19, so Rows becomes 21.
               If l_RowFil > .Rows - 1 Then
                  .Rows = l_RowFil + 1
               End If
            End With
            Call .LeProximo
            ' Lets the form repaint and respond while long lists load.
            VBLibrary.VB6Methods.DoEvents6()
         Loop
      End With
   End With
   
L0:
      Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub
' Any error is reported, then Resume L0 restores the mouse pointer before leaving.
L1:
      Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
      Resume L0
End Sub

Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
   ' Ticking the box switches the toolbar to the changed pattern, except while fields are being
   ' filled by code.
   If Not lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub

Private Sub cmdCalendario_Click() Handles cmdCalendario.Click
   On Error Resume Next
   ' Passes the selected branch and the company code from status bar panel 1 to the calendar form,
   ' which is shown modeless; errors here are ignored.
   f77FilialCalendario.NroFilial = txNroFilial.Text
   f77FilialCalendario.DescFilial = txNomeFilial.Text
   f77FilialCalendario.CodEmpresa = stBar.Panels.Item(1).Text
   Call f77FilialCalendario.Show(0, Nothing)

End Sub

''' <summary>
''' Configures the shared picklist PL1 for the control Index and opens it; the choice comes back
''' through PL1_Change with the same index.
''' </summary>
Private Sub cmdPlist_Click(ByRef Index As Short)
   Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
   
   PL1.DBConexao = HSIS.BDConexao
   PL1.DBClasse = HSIS.BDClasse
   PL1.Indice = Index
   
   Select Case Index
      Case 0 'Filiais
         PL1.Tipo = CRPLst80.crEnumTipoPickList.plComCodigo
         PL1.Titulo = "Filiais"
         PL1.Campo1 = "filNroFilial"
         PL1.Campo2 = "filNomeFilial"
         ' Lists only the enabled branches of the origin company; single quotes in the typed
         ' company are doubled so the value stays inside the SQL literal.
         PL1.Sql = "FILIAL WHERE filCodEmpresa='" & Replace(Me.txEmpresaOrigem.Text, "'", "''") & "' AND (filHabilitado Is Null OR filHabilitado = 0)"
         PL1.SqlOrdCod = "ORDER BY filNroFilial ASC"
         PL1.SqlOrdAlfa = "ORDER BY filNomeFilial ASC"

      Case 1  'Estados
         PL1.Tipo = CRPLst80.crEnumTipoPickList.plSemCodigo
         PL1.Titulo = "Estados"
         PL1.Sql = "ESTADO"
         
      Case 2 'Regional
         PL1.Tipo = CRPLst80.crEnumTipoPickList.plSemCodigo
         PL1.Titulo = "Regionais"
         PL1.Sql = "REGIONAL"
      
      Case 3 'Empresa
         PL1.Tipo = CRPLst80.crEnumTipoPickList.plComCodigo '0
         PL1.Titulo = "Empresas"
         PL1.Campo1 = "empCodEmpresa"
         PL1.Campo2 = "empRazaoSocial"
         PL1.Sql = "EMPRESA"
         PL1.SqlOrdCod = "ORDER BY empCodEmpresa ASC"
         PL1.SqlOrdAlfa = "ORDER BY empRazaoSocial ASC"

     Case 4 ' Cep - Tipos de Logradouro
        PL1.Tipo = CRPLst80.crEnumTipoPickList.plSemCodigo
        PL1.Titulo = "Tipos de Logradouros"
        PL1.Sql = "TPLOGRAD"
   End Select
   
   ' The hourglass is restored after Ativa returns; PL1_Change and PL1_TrapError also reset it.
   Call PL1.Ativa
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
End Sub

''' <summary>
''' Copies every parameter record of the origin company and branch onto the branch shown in
''' txNroFilial, after a privilege check, two required fields and a confirmation.
''' </summary>
Private Sub cmdTransporte_Click() Handles cmdTransporte.Click
   On Error GoTo L0
   If Not CR_f76ChecaUsrPriv(P_CAD.P_Priv.ParFilial, CType(2, CRSegMgr80.crEnumPrivilegios), 0) Then
      Exit Sub
   End If

   If Trim(Me.txEmpresaOrigem.Text) = "" Then
      Call oErr.CR_Msg(24, vbCritical, "Crítica")
      Me.cmdPList(3).SetFocus()
      Exit Sub
   End If
   If Trim(Me.txFilialOrigem.Text) = "" Then
      Call oErr.CR_Msg(24, vbCritical, "Crítica")
      Me.cmdPList(0).SetFocus()
      Exit Sub
   End If

   ' vbDefaultButton2 makes No the default answer to the confirmation.
   If oErr.CR_ExibeErros(12, "", vbYesNo + vbQuestion + vbDefaultButton2, "Confirmação", 1) = MsgBoxResult.No Then
      Exit Sub
   End If

   Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
   With oParFil
      .FilCodEmpresa = Me.txEmpresaOrigem.Text
      .FilNroFilial = Me.txFilialOrigem.Text
      ' Starting at sequence 0 reads the origin branch's parameters from the first; a nonzero
      ' Retorno here (no parameters or a read error) ends the copy without a message.
      .FilNroSequencial = 0
      Call .MontaSet
      If .Retorno <> 0 Then
         Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
         Exit Sub
      End If
   End With

   With oParFil
      ' Each record is re-keyed to the current company and branch and saved with mode 1. A Retorno
      ' above 2 stops the copy with a message; 0 is audited; 1 or 2 skips the record silently and
      ' the loop continues.
      Do While .Retorno = 0
         .FilCodEmpresa = mCodEmpresa
         .FilNroFilial = Me.txNroFilial.Text
         Call .Salva(1)
         If .Retorno > 2 Then
            Call oErr.CR_Msg(.Retorno, vbCritical, "Salva")
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
         End If
         If .Retorno = 0 Then
            Call oAudit.CR_Registra("Parametros Filial/Transporte/Inclui/Nro (Filial " & Me.txNroFilial.Text & "): " & .FilNroSequencial & "-" & .FilNomeParametro & ": " & .FilConteudoParam)
         End If
         Call .LeProximo
      Loop
   End With

   ' After copying, the origin branch is cleared and the transport frame hidden, since the branch
   ' now has parameters; the origin company is kept.
   Call CR_sExibeMsg(1, "")
   Me.txFilialOrigem.Text = ""
   Me.lblFilialOrigem.Caption = ""
   Me.Height = 7095
   Me.frTransporte.Visible = False
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
   Exit Sub

L0:
   Call oErr.CR_TrataErros(Err.Number, ErrorToString(), vbOKOnly, "Transporte Parâmetros Filial")
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
End Sub

''' <summary>
''' Runs the toolbar actions by button key. Every case except SAI and the failed privilege checks
''' falls through to L0, which restores the mouse pointer.
''' </summary>
Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)
   On Error GoTo L1

   Select Case button.Key
      Case "SAI"
         VBLibrary.VB6Methods.Unload6(Me)
         Exit Sub

      Case "INCLUI"
         ' sLimpaTela resets lfModoEdicao to 0, so include mode must be set after it, as here.
         If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
         Call sLimpaTela()
         ' The number is typed for a new branch; it is locked again once the branch is saved.
         Me.lfModoEdicao = 1
         Me.txNroFilial.Text = ""
         Me.txNroFilial.Enabled = True
         Me.SSTab1.Enabled = True
         Me.SSTab1.Tab = 0
         Me.cmdCalendario.Enabled = False
         Call CRTBAR1.CR_SetBarra("2222102")
         Me.txNroFilial.SetFocus()

      Case "EDITA"
         If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEditar, 0) Then Exit Sub
         ' Edit mode works on the branch whose number the grid click placed in txNroFilial.
         Me.lfModoEdicao = 0
         ' Filling the fields from the branch picked in the grid does not mark it as edited.
         Me.lfLoading = True
         Call sMostraFilial()
         Me.lfLoading = False
         Me.SSTab1.Tab = 0
         Call CRTBAR1.CR_SetBarra("2222102")

      Case "EXCLUI"
         If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) Then Exit Sub
         ' Whatever the answer, the Cancel click below clears the panel and reloads the grid, so a
         ' deleted branch disappears from the list.
         If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
            With Me.oFilial
               .CodEmpresa = mCodEmpresa
               ' A non-numeric branch number makes CShort raise an error, which L1 reports.
               .NroFilial = CShort(Me.txNroFilial.Text)
               Call .Exclui()
               If .Retorno = 0 Then Call oAudit.CR_Registra("Cad. Filial/Exclui: " & mCodEmpresa & "-" & Me.txNroFilial.Text & "-" & Me.txNomeFilial.Text)
            End With
         End If
         Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)

      Case "SALVA"
         ' IsNumeric6 does not check the Short range: "40000" passes here, then CShort below
         ' overflows and the error is reported by L1.
         If Not VBLibrary.VB6Methods.IsNumeric6(Me.txNroFilial.Text) Then
            Call oErr.CR_Msg(13, vbInformation, "Crítica")
            Me.SSTab1.Tab = 0
            Me.txNroFilial.SetFocus()
            Exit Sub
         End If
         If Trim(Me.txNomeFilial.Text) = "" Then
            Call oErr.CR_Msg(14, vbInformation, "Crítica")
            Me.SSTab1.Tab = 0
            Me.txNomeFilial.SetFocus()
            Exit Sub
         End If
         ' A state, when given, must be in the ESTADO list.
         If Trim(Me.txEndEstado.Text) <> "" Then
            Me.txEndEstado.Text = UCase(Trim(Me.txEndEstado.Text))
            If oModObj.CR_fGetDescrCarac("ESTADO", Me.txEndEstado.Text) = "" Then
               Call oErr.CR_Msg(24, vbInformation, "Crítica")
               Me.SSTab1.Tab = 1
               Me.txEndEstado.SetFocus()
               Exit Sub
            End If
         End If
         Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
         With Me.oFilial
            .CodEmpresa = mCodEmpresa
            .NroFilial = CShort(Me.txNroFilial.Text)
            .NomeFilial = Trim(Me.txNomeFilial.Text)
            .CGCCompleto = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCGC)
            .CEINumero = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCEI)
            .CPFNumero = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCPF)
            .CAEPFNumero = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCAEPF)
            .InscrEstadual = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeInscrEst)
            .InscrMunicipal = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeInscrMun)
            .EndRua = Trim(Me.txEndRua.Text)
            .EndNumero = Trim(Me.txEndNumero.Text)
            .EndComplem = Trim(Me.txEndComplem.Text)
            .EndBairro = Trim(Me.txEndBairro.Text)
            .EndCidade = Trim(Me.txEndCidade.Text)
            .EndEstado = Trim(Me.txEndEstado.Text)
            .EndCEP = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeEndCep)
            .Telefone = Trim(Me.txTelefone.Text)
            .Ramal = Trim(Me.txRamal.Text)
            .Fax = Trim(Me.txFax.Text)
            .CodMunIBGE = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCodMunIBGE)
            .Regional = Trim(Me.txRegional.Text)
            .Habilitado = Me.chkHabilitado.Value
            .CodTipoLogradouro = Trim(Me.txESCodTpLograd.Text)
            .TipoLogradouro = Trim(Me.txESDenTpLograd.Text)
            ' The key lookup runs before Salva on the same fields; Salva receives 1 for include or
            ' 0 for edit.
            Call .BuscaChave()
            Call .Salva(Me.lfModoEdicao)
            ' When the save fails, the panel stays in its current mode with the entered data, so
            ' the user can correct it and save again.
            If .Retorno = 0 Then
               Call oAudit.CR_Registra("Cad. Filial/" & If(Me.lfModoEdicao = 1, "Inclui: ", "Edita: ") & mCodEmpresa & "-" & Me.txNroFilial.Text & "-" & Me.txNomeFilial.Text)
               Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
            End If
         End With

      ' Returns the form to browsing: panel cleared and disabled, number box enabled for the next
      ' include, grid reloaded, and the toolbar set to the same pattern as at load.
      Case "CANCELA"
         Call sLimpaTela()
         Me.txNroFilial.Text = ""
         Me.txNroFilial.Enabled = True
         Me.SSTab1.Tab = 0
         Me.SSTab1.Enabled = False
         Call sBuscaFiliais()
         Call CRTBAR1.CR_SetBarra("1222201")

      ' Prints the branch report for this company; the company name comes from status bar panel 2,
      ' with quotes doubled inside the formula string.
      Case "IMPRIME"
         If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crImprimir, 0) Then Exit Sub
         Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
         Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
         Call Report1.SetFormula("NomEmpr= '" & Replace(Me.stBar.Panels.Item(2).Text, "'", "''") & "'", 0)
         Report1.SelectionFormula = "{FILIAL.filCodEmpresa} = '" & mCodEmpresa & "'"
         Report1.ReportFileName = CR_f76MontaNomeExterno("rpfili", False, 0)
         ' Action(1) returning False is reported with the report manager's own error code and
         ' text.
         If Not Report1.Action(1) Then Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
   End Select

' Also reached by the error handler through Resume L0.
L0:
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
   Exit Sub
L1:
   Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
   Resume L0
End Sub

''' <summary>
''' Sets up the toolbar, status bar, grid header, data connections and edit masks, then lists the
''' branches. mCodEmpresa must already be set.
''' </summary>
Private Sub Form_Load() Handles MyBase.Load
   Call setaHelpContextID(Me)
   On Error GoTo L0

   Me.Left = 45
   Me.Top = 45
   
   Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
   Call CRTBAR1.CR_SetBarra("1222201")
   
   ' Status bar width is the form width / 15 minus 1; a width of 9000 gives 599.
   Me.stBar_Control.Width = CInt(Me.Width / 15 - 1)
   
   Me.stBar.Panels.Item(1).Text = mCodEmpresa
   Me.stBar.Panels.Item(2).Text = oModObj.CR_fBuscaEmpNome(mCodEmpresa)
   
   Me.lblRegional.Caption = ""
   lsUsrPrivInd = P_CAD.P_Priv.CadEmpresa
   lfModoEdicao = 0

   Me.lblEmpresaOrigem.Caption = ""
   Me.lblFilialOrigem.Caption = ""
   Me.Height = 7200
   Me.frTransporte.Visible = False
   oParFil.BD = HSIS.BDConexao
   oParFil.TipoBanco = HSIS.BDClasse


   With Me.grFilial
      .Cols = 3
      .Rows = CInt(Me.grFilial.Height / 230)
      .Row = 0
      .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
      .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
      .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
      .ColWidth(0) = 1200
      .ColWidth(1) = 5340
      .ColWidth(2) = 1210

      .Col = 0
      .Text = "Filial"
      .Col = 1
      .Text = "Nome Filial"
      .Col = 2
      .Text = "Habilitada"
   End With
   
   ' The form is shown before the connections, masks and grid data are set, so it is visible while
   ' they load.
   Call Me.Show(0, Nothing)
   
   With Me.PL1
      .DBClasse = HSIS.BDClasse
      .DBConexao = HSIS.BDConexao
   End With

   With Me.oFilial
      .BDConexao = HSIS.BDConexao
      .BDClasse = HSIS.BDClasse
   End With
    
   Report1 = New CRRelMgr80.CRGerenciadorRelatorios
   Call CR_s77SetRPreviewDim(Report1, Me.Caption)
   
   'Seta máscaras de edição.
   lfLoading = True
   ' Each lookup returns a value above 0 on failure; the first failure shows its message and ends
   ' the load there, so the later masks, the panel disabling and the grid fill do not run.
   If oModObj.CR_fGetMascEdicao(4, "global", cgcmask, CGCFormat) > 0 Then
      Call oErr.CR_Msg(30, vbInformation, "Crítica")
      Exit Sub
   Else
      Me.txeCGC.Mask = cgcmask
   End If
   If oModObj.CR_fGetMascEdicao(5, "global", CEImask, CeiFormat) > 0 Then
      Call oErr.CR_Msg(31, vbInformation, "Crítica")
      Exit Sub
   Else
      Me.txeCEI.Mask = CEImask
   End If
   If oModObj.CR_fGetMascEdicao(6, "global", CPFmask, CPFFormat) > 0 Then
      Call oErr.CR_Msg(32, vbInformation, "Crítica")
      Exit Sub
   Else
      Me.txeCPF.Mask = CPFmask
   End If
   If oModObj.CR_fGetMascEdicao(7, "global", InscrEstmask, InscrEstFormat) > 0 Then
      Call oErr.CR_Msg(33, vbInformation, "Crítica")
      Exit Sub
   Else
      Me.txeInscrEst.Mask = InscrEstmask
   End If
   If oModObj.CR_fGetMascEdicao(8, "global", InscrMunmask, InscrMunFormat) > 0 Then
      Call oErr.CR_Msg(34, vbInformation, "Crítica")
      Exit Sub
   Else
      Me.txeInscrMun.Mask = InscrMunmask
   End If
   If oModObj.CR_fGetMascEdicao(12, "global", CodMnIBGEmask, CodMnIBGEFormat) > 0 Then
      VBLibrary.VB6Methods.MsgBox6("Não há máscara de edição para o código do município (IBGE)!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
      Exit Sub
   Else
      Me.txeCodMunIBGE.Mask = CodMnIBGEmask
   End If
   
   If oModObj.CR_fGetMascEdicao(20, "global", CAEPFmask, CAEPFFormat) > 0 Then
      VBLibrary.VB6Methods.MsgBox6("Não há máscara de edição para o código do CAEPF!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
      Exit Sub
   Else
      Me.txeCAEPF.Mask = CAEPFmask
   End If
   
   Me.cmdCalendario.Visible = True
   ' Keeps the edit panel disabled until a branch is chosen or Include is clicked.
   Me.SSTab1.Enabled = False
   
   Call sBuscaFiliais
   Exit Sub
   
L0:
   Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, tabela, 0)
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
End Sub
''' <summary>
''' When toolbar button 6 is active, asks the user first; on Yes it clicks that button and cancels
''' the unload, on No the form closes.
''' </summary>
Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
   If CRTBAR1.CR_BotaoAtivo(6) Then
      If oErr.CR_Msg(1, vbQuestion + vbYesNo, "Aviso") = vbYes Then
         CRTBAR1.CR_ClicaBotao (6)
         Cancel = True
      End If
   End If
End Sub
''' <summary>
''' Releases the branch object; errors during shutdown are ignored.
''' </summary>
Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
   On Error Resume Next
   Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
   oFilial = Nothing
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
End Sub
''' <summary>
''' Loads the branch whose number is in txNroFilial into the edit panel, then shows the parameter
''' transport frame only if that branch has no parameters.
''' </summary>
Private Sub sMostraFilial()
   On Error GoTo L1
   
   Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
   With Me.oFilial
      .CodEmpresa = mCodEmpresa
      .NroFilial = Me.txNroFilial.Text
      .TotalSet = False
      Call .MontaSet
      ' If the branch is not found, the code jumps to L0: fields keep their old values and the
      ' panel is not enabled.
      If .Retorno Then GoTo L0

      Me.txNomeFilial.Text = .NomeFilial
      Me.txeCGC.Text = .CGCCompleto
      Me.txeCEI.Text = .CEINumero
      Me.txeCPF.Text = .CPFNumero
      Me.txeInscrEst.Text = .InscrEstadual
      Me.txeInscrMun.Text = .InscrMunicipal
      Me.txEndRua.Text = .EndRua
      Me.txEndNumero.Text = .EndNumero
      Me.txEndComplem.Text = .EndComplem
      Me.txEndBairro.Text = .EndBairro
      Me.txEndCidade.Text = .EndCidade
      Me.txEndEstado.Text = .EndEstado
      Me.txeEndCep.Text = .EndCEP
      Me.txTelefone.Text = .Telefone
      Me.txRamal.Text = .Ramal
      Me.txFax.Text = .Fax
      Me.txeCodMunIBGE.Text = .CodMunIBGE
      Me.txRegional.Text = .Regional
      Me.lblRegional.Caption = oModObj.CR_fGetDescrCarac("REGIONAL", VBLibrary.VB6SpecialMethods.ByVal6(.Regional))
      Me.chkHabilitado.Value = .Habilitado
      Me.txESCodTpLograd.Text = .CodTipoLogradouro
      Me.txESDenTpLograd.Text = .TipoLogradouro
      Me.txeCAEPF.Text = .CAEPFNumero
   End With
   Me.SSTab1.Enabled = True
   ' The number is locked while a loaded branch is edited.
   Me.txNroFilial.Enabled = False
   Me.lfLoading = False
      
   ' The transport frame is reset and collapsed first, so it stays hidden for branches that
   ' already have parameters.
   Me.lblEmpresaOrigem.Caption = ""
   Me.txEmpresaOrigem.Text = ""
   Me.lblFilialOrigem.Caption = ""
   Me.txFilialOrigem.Text = ""
   Me.Height = 7095
   Me.frTransporte.Visible = False
   With oParFil
      .FilCodEmpresa = mCodEmpresa
      .FilNroFilial = Me.txNroFilial.Text
      Call .MontaSet
      ' No parameters for this branch: the origin company is prefilled with the current company,
      ' and the form is enlarged to show the transport frame.
      If .Retorno <> 0 Then
         Me.txEmpresaOrigem.Text = Me.stBar.Panels.Item(1).Text
         Me.lblEmpresaOrigem.Caption = Me.stBar.Panels.Item(2).Text
         Me.Height = 9030
         Me.frTransporte.Visible = True
      End If
   End With
L0:
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
   Exit Sub
L1:

   Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Busca os Dados", 0)
   Resume L0
   Resume
   
End Sub

''' <summary>
''' Selecting a filled row copies its number and name and enables the edit, delete and calendar
''' controls; a blank row resets the toolbar to its browsing pattern.
''' </summary>
Private Sub grFilial_Click() Handles grFilial.Click
   'Mostra os Dados da Filial na Grid dos campos.
   With Me.grFilial
      .Col = 0
      If .Text = "" Then
         CRTBAR1.CR_SetBarra ("1222201")
         Exit Sub
      End If
      Me.txNroFilial.Text = .Text
      .Col = 1
      Me.txNomeFilial.Text = .Text
      .Col = 0
      ' Extending ColSel to the last column highlights the whole row.
      .ColSel = .Cols - 1
   
      CRTBAR1.CR_SetBarra ("2112101")
      Me.cmdCalendario.Enabled = True
   End With
End Sub
''' <summary>
''' Like a single click, but instead of setting the toolbar it clicks the bMdfd toolbar button.
''' </summary>
Private Sub grFilial_DblClick() Handles grFilial.DblClick
   With Me.grFilial
      .Col = 0
      If .Text = "" Then
         CRTBAR1.CR_SetBarra ("1222201")
         Exit Sub
      End If
      
      Me.txNroFilial.Text = .Text
      .Col = 1
      Me.txNomeFilial.Text = .Text
      .ColSel = .Cols - 1
   
      Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.bMdfd)
      Me.cmdCalendario.Enabled = True
   End With

End Sub
''' <summary>
''' Receives the picklist result for the index set in cmdPlist_Click: Status True copies the code
''' and description, False clears them.
''' </summary>
Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
   If Status Then
      If Indice = 0 Then
         Me.txFilialOrigem.Text = Me.PL1.Retorno1
         Me.lblFilialOrigem.Caption = Me.PL1.Retorno2
      ElseIf Indice = 1 Then
         Me.txEndEstado.Text = Me.PL1.Retorno1
      ElseIf Indice = 2 Then
         Me.txRegional.Text = Me.PL1.Retorno1
         Me.lblRegional.Caption = Me.PL1.Retorno2
      ElseIf Indice = 4 Then
         Me.txESCodTpLograd.Text = Me.PL1.Retorno1
         Me.txESDenTpLograd.Text = Me.PL1.Retorno2
      Else
         Me.txEmpresaOrigem.Text = Me.PL1.Retorno1
         Me.lblEmpresaOrigem.Caption = Me.PL1.Retorno2
      End If
   Else
      If Indice = 0 Then
         Me.txFilialOrigem.Text = ""
         Me.lblFilialOrigem.Caption = ""
      ElseIf Indice = 1 Then
         Me.txEndEstado.Text = ""
      ElseIf Indice = 2 Then
         Me.txRegional.Text = ""
         Me.lblRegional.Caption = ""
      ElseIf Indice = 4 Then
         Me.txESCodTpLograd.Text = ""
         Me.txESDenTpLograd.Text = ""
      Else
         Me.txEmpresaOrigem.Text = ""
         Me.lblEmpresaOrigem.Caption = ""
      End If
   End If
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
End Sub
''' <summary>
''' Picklist errors are reported with their own code and text, and the pointer is reset.
''' </summary>
Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
   Call oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
End Sub
''' <summary>
''' This and the other Change handlers below switch the toolbar to the changed pattern whenever the
''' user edits a field; they do nothing while lfLoading is True.
''' </summary>
Private Sub txeCAEPF_Change() Handles txeCAEPF.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txeCei_Change() Handles txeCEI.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txeCGC_Change() Handles txeCGC.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txeCodMunIBGE_Change() Handles txeCodMunIBGE.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txeCPF_Change() Handles txeCPF.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
''' <summary>
''' On Enter, checks the CPF check digits on the unmasked value; on failure it warns and keeps
''' focus. SALVA does not repeat this check.
''' </summary>
Private Sub txeCPF_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeCPF.KeyDown
   If KeyCode = 13 Then
      If Not oLib.CR_fCalcDgCPF(CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCPF)) Then
         Call oErr.CR_Msg(275, vbInformation, "Crítica")
         Me.txeCPF.SetFocus
      End If
   End If
End Sub
Private Sub txeEndCep_Change() Handles txeEndCep.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
''' <summary>
''' On Enter, looks up the address by street and CEP into I_LogrCep and fills the address fields.
''' Since lfLoading is not raised, these fills mark the form as changed.
''' </summary>
Private Sub txeEndCep_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeEndCep.KeyDown
 If KeyCode = 13 Then
    If (CR_f77BuscaLogradouro(txEndRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep), I_LogrCep)) Then
        txESCodTpLograd.Text = I_LogrCep.TpLogr
        txESDenTpLograd.Text = oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
        txEndRua.Text = I_LogrCep.NoLogr
        txEndBairro.Text = I_LogrCep.Bairro
        txEndCidade.Text = I_LogrCep.Cidade
        txEndEstado.Text = I_LogrCep.UnidFed
        txeCodMunIBGE.Text = I_LogrCep.CodMun
    End If
 End If
End Sub
Private Sub txeInscrEst_Change() Handles txeInscrEst.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txeInscrMun_Change() Handles txeInscrMun.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txEndBairro_Change() Handles txEndBairro.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txEndCidade_Change() Handles txEndCidade.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txEndComplem_Change() Handles txEndComplem.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txEndEstado_Change() Handles txEndEstado.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
''' <summary>
''' On Enter, uppercases the state (e.g. "sp" becomes "SP") and checks it against the ESTADO list;
''' an empty box is not checked.
''' </summary>
Private Sub txEndEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEndEstado.KeyDown
   If KeyCode = 13 Then
      If Trim(Me.txEndEstado.Text) = "" Then
         Exit Sub
      End If
      
      Me.txEndEstado.Text = UCase(Me.txEndEstado.Text)
      If oModObj.CR_fGetDescrCarac("ESTADO", Me.txEndEstado.Text) = "" Then
         Call oErr.CR_Msg(24, vbInformation, "Crítica")
         Me.txEndEstado.SetFocus
         Exit Sub
      End If
   End If
End Sub
Private Sub txEndNumero_Change() Handles txEndNumero.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub

Private Sub txEndRua_Change() Handles txEndRua.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub

Private Sub txESCodTpLograd_Change() Handles txESCodTpLograd.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txESCodTpLograd_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txESCodTpLograd.KeyDown
Dim ls As String
   ls = ""
 If KeyCode = 13 Then
    If Trim(Me.txESCodTpLograd.Text) = "" Then
       Exit Sub
    End If
    ' Pads the code to two characters from the right: "5" becomes "05", while "123" becomes "23".
    Me.txESCodTpLograd.Text = Strings.Right("0" & Me.txESCodTpLograd.Text, 2)
    ls = oModObj.CR_fGetDescrCarac("TPLOGRAD", Me.txESCodTpLograd.Text)
    If ls = "" Then
       Call oErr.CR_Msg(24, vbInformation, "Crítica")
       Me.txESCodTpLograd.SetFocus
       Exit Sub
    End If
    Me.txESDenTpLograd.Text = ls
 End If
End Sub

Private Sub txFax_Change() Handles txFax.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
Private Sub txNomeFilial_Change() Handles txNomeFilial.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
''' <summary>
''' Setting KeyAscii to 0 cancels the keystroke, so Enter never reaches the box either.
''' </summary>
Private Sub txNroFilial_KeyPress(ByRef KeyAscii As Short) Handles txNroFilial.KeyPress
   If KeyAscii = 13 Then KeyAscii = 0
   If KeyAscii = Asc(",") Or KeyAscii = Asc(".") Then KeyAscii = 0  'Não digitar "." ou "," como parte do código
End Sub
Private Sub txRamal_Change() Handles txRamal.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
''' <summary>
''' Clears every edit field under lfLoading, so the toolbar is not marked as changed, and resets
''' lfModoEdicao to 0. The branch number is left for callers to clear.
''' </summary>
Private Sub sLimpaTela()
   On Error Resume Next
   Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

   Me.lfLoading = True
   Me.lfModoEdicao = 0
   Me.txNomeFilial.Text = ""
   Me.txeCGC.Text = ""
   Me.txeCEI.Text = ""
   Me.txeCPF.Text = ""
   Me.txeInscrEst.Text = ""
   Me.txeInscrMun.Text = ""
   Me.txEndRua.Text = ""
   Me.txEndNumero.Text = ""
   Me.txEndComplem.Text = ""
   Me.txEndBairro.Text = ""
   Me.txEndCidade.Text = ""
   Me.txEndEstado.Text = ""
   Me.txeEndCep.Text = ""
   Me.txTelefone.Text = ""
   Me.txRamal.Text = ""
   Me.txFax.Text = ""
   Me.txeCodMunIBGE.Text = ""
   Me.txRegional.Text = ""
   Me.lblRegional.Caption = ""
   Me.chkHabilitado.Value = 0
   Me.txESCodTpLograd.Text = ""
   Me.txESDenTpLograd.Text = ""
   Me.txeCAEPF.Text = ""
   Me.lfLoading = False

   ' Also resets the transport section and collapses the form to its smaller height.
   Me.lblEmpresaOrigem.Caption = ""
   Me.txEmpresaOrigem.Text = ""
   Me.txFilialOrigem.Text = ""
   Me.lblFilialOrigem.Caption = ""
   Me.Height = 7095
   Me.frTransporte.Visible = False
   Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
End Sub

Private Sub txRegional_Change() Handles txRegional.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub

Private Sub txTelefone_Change() Handles txTelefone.Change
   If Not Me.lfLoading Then CRTBAR1.CR_SetBarra ("2221102")
End Sub
End Class
