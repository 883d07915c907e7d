' Maintains a list of SMTP servers in a two-tab form: tab 0 holds a grid filled from
' o77CadServidor, and tab 1 holds the fields of one server for inclusion or editing. Toolbar
' clicks arrive in CRTBAR1_Clicado, which checks the user's privilege, validates the fields,
' copies them into the shared oSrv and calls Inclui, Edita or Exclui, then records an audit entry.
' The form-level oSrv, sCodigo and fLoading are shared by all routines: sCarregaGrade and
' sCarregaObjeto refill oSrv, and fLoading stays True while code fills the controls. Exibe builds
' the grid header, loads the grid and shows the form; in selection mode the SELECT button raises
' Selecao with the current oSrv.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CRToolBar80

Partial Friend Class f77CadServidor
  Inherits VB6Form
  ''' <summary>
  ''' Raised only by the SELECT toolbar button, passing the form's current oSrv just before the form
  ''' unloads.
  ''' </summary>
  Public Event Selecao(oSrv As o77Servidor)

  ''' <summary>
  ''' Built at field initialization with the login's connection; Form_Load later sets its BDClasse.
  ''' </summary>
  Private oCadSrv As New o77CadServidor(CR77LibLogin.HSIS.BDConexao)
  ''' <summary>
  ''' Shared working object: it is the loop variable in sCarregaGrade, is replaced in
  ''' sCarregaObjeto, and is filled from the fields before Inclui, Edita or Exclui.
  ''' </summary>
  Private oSrv As New o77Servidor

  ''' <summary>
  ''' True while code writes to the controls, so that their Change and Click handlers leave the save
  ''' button alone and only user edits enable it.
  ''' </summary>
  Private fLoading As Boolean

  ''' <summary>
  ''' Chooses Inclui or Edita in SALVA and the audit text; set by INCLUI and cleared by EDITA and
  ''' CANCELA.
  ''' </summary>
  Private fInclusao As Boolean
  Private fModoExibe As Boolean

  Private sUsrPrivInd As String = ""
  ''' <summary>
  ''' Code of the selected server; sCarregaObjeto loads by it and sCarregaGrade uses it to find the
  ''' row to preselect.
  ''' </summary>
  Private sCodigo As String = ""

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    InitializeComponents()
    ' Sends every toolbar click to CRTBAR1_Clicado, which dispatches on the button's Key.
    AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    Me.ObjectIsInitializing = True
    InitializeComponent()
    optAbrangencia = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optAbrangencia_001, optAbrangencia_000})
    Me.ObjectIsInitializing = False
  End Sub

  Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
    ' Marks the record as changed by enabling the save button, unless the form itself is filling
    ' the checkbox.
    If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBEnabled)
  End Sub

  Private Sub chkSSL_Click() Handles chkSSL.Click
    If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBEnabled)
  End Sub

  Private Sub CRTBAR1_Clicado(ByVal button As VB6Button)
    On Error GoTo Trata_Erro

    ' Keys that match no Case do nothing and fall through to Trata_Fim.
    Select Case button.Key

      Case "SAI"
        VB6Methods.Unload6(Me)
        Exit Sub

      Case "SELECT"
        RaiseEvent Selecao(oSrv)
        VB6Methods.Unload6(Me)
        Exit Sub

      Case "EDITA"                'Edição do Objeto
        ' Every action except SAI, SELECT and CANCELA first checks the privilege index stored in
        ' sUsrPrivInd; on failure it exits silently.
        If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivAlterar, 0) Then
          Exit Sub
        End If
        fInclusao = False
        SSTab1.Tab = 1
        SSTab1.TabCaption(1) = "Edição"
        SSTab1.TabEnabled(1) = True
        CRTBAR1.CR_SetBarra("2212100")
        txDescricao.SetFocus()

      Case "INCLUI"                'Inclusão do Objeto
        If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivAlterar, 0) Then
          Exit Sub
        End If
        sLimpaTela()
        fInclusao = True
        CRTBAR1.CR_SetBarra("2221100")
        SSTab1.Enabled = True
        SSTab1.Tab = 1
        SSTab1.TabEnabled(1) = True
        SSTab1.TabCaption(1) = "Inclusão"
        txCodServidor.Enabled = True
        txCodServidor.SetFocus()

      Case "EXCLUI"                'Exclusão do Objeto
        If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivExcluir, 0) Then
          Exit Sub
        End If

        ' Every action ends by clicking Cancel, which returns to tab 0, clears the fields and
        ' reloads the grid.
        If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
          CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbBtnCancel)
        Else
          ' The record to delete is identified by the code shown in the text box, which
          ' grGrid_Click fills.
          oSrv.CodServidor = Trim(txCodServidor.Text)
          oCadSrv.Exclui(oSrv)
          CR77Lib.oAudit.CR_Registra("Cad. Servidor/Exclui/Código: " & oSrv.CodServidor)
          CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbBtnCancel)
        End If

      Case "SALVA"                 'Gravação do Objeto
        If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivAlterar, 0) Then
          Exit Sub
        End If

        'críticas de tela
        If Trim(txCodServidor.Text) = "" Then
          CR77Lib.oErr.CR_Msg(13, 64, "Crítica")
          txCodServidor.SetFocus()
          Exit Sub
        End If

        If Trim(txDescricao.Text) = "" Then
          CR77Lib.oErr.CR_Msg(152, 64, "Crítica")
          txDescricao.SetFocus()
          Exit Sub
        End If

        If Trim(txSMTP.Text) = "" Then
          CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
          txSMTP.SetFocus()
          Exit Sub
        End If

        ' Only checks that the text is numeric, so "70000" passes here but CShort below overflows,
        ' raising into Trata_Erro, which shows the error and saves nothing.
        If Not VB6Methods.IsNumeric6(txPorta.Text) Then
          CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
          txPorta.SetFocus()
          Exit Sub
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oSrv
          .CodServidor = Trim(txCodServidor.Text)
          .Descricao = txDescricao.Text
          .SMTP = Trim(txSMTP.Text)
          .Porta = CShort(txPorta.Text)
          .SSL = chkSSL.Value
          .Habilitado = chkHabilitado.Value
          ' A global server (option 0) is kept under company "000"; one of the company under the
          ' company in use.
          .Abrangencia = If(optAbrangencia(0).Value, 0, 1)
          .CodEmpresa = If(.Abrangencia = 0, "000", CR77LibLogin.HSIS.CodEmpresa)
        End With

        ' Inclusion and editing send the same filled oSrv; only the call differs.
        If fInclusao Then
          oCadSrv.Inclui(oSrv)
        Else
          oCadSrv.Edita(oSrv)
        End If

        CR77Lib.oAudit.CR_Registra("Cad. Servidor/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & oSrv.CodServidor)

        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbBtnCancel)

      Case "CANCELA"
        CRTBAR1.CR_SetBarra("1222200")
        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False
        fInclusao = False
        sLimpaTela()
        sCarregaGrade()

    End Select

' Reached by every path that does not exit early, including after an error, so the hourglass set
' by SALVA is always reset.
Trata_Fim:
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Trata_Erro:
    ' Any error in the chosen action, including one raised by Inclui, Edita or Exclui, is shown
    ' under the title "Operação" and the routine ends without clicking Cancel.
    CR77Lib.CR_s77ExibeMsg(Err(), "Operação")
    Resume Trata_Fim
  End Sub

  Private Sub Form_Load() Handles MyBase.Load
    CR77Lib.setaHelpContextID(Me)
    Me.Icon = FMDI.Icon
    CR77Lib.CR_s77SetLeftPos(Me, 0)
    Me.Left = 600
    SSTab1.Tab = 0
    SSTab1.TabCaption(1) = "..."
    SSTab1.TabEnabled(1) = False
    ' The privilege index checked by every CR_f76ChecaUsrPriv call in CRTBAR1_Clicado.
    sUsrPrivInd = P_CAD.P_Priv.Servidor
    oCadSrv.BDClasse = CR77LibLogin.HSIS.BDClasse
  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    ' Unload must not fail, so errors while saving the position or releasing the objects are
    ' ignored.
    On Error Resume Next
    CR77Lib.CR_s77SetLeftPos(Me, 1)
      oCadSrv = Nothing
      oSrv = Nothing
  End Sub

  Private Sub grGrid_Click() Handles grGrid.Click
    With grGrid
      ' An empty column 0 means a blank row, since every loaded row has a company code or "Global"
      ' there; the selection is then cleared.
      .Col = 0
      If .Text = "" Then
        sCodigo = ""
        CRTBAR1.CR_SetBarra("1222200")
      Else
        ' The server code is read from column 1, copied into the form and loaded into the fields.
        .Col = 1
        sCodigo = .Text
        txCodServidor.Text = sCodigo
        sCarregaObjeto()
        CRTBAR1.CR_SetBarra("2112100")
        ' Extends the selection across all columns so the whole row is highlighted.
        .ColSel = .Cols - 1
      End If
    End With
  End Sub

  Private Sub grGrid_DblClick() Handles grGrid.DblClick
    'muda de tab sem clicar no botão alterar
    With grGrid
      .Col = 0
      If .Text = "" Then
        sCodigo = ""
        CRTBAR1.CR_SetBarra("1222200")
      Else
        .Col = 1
        sCodigo = .Text
        txCodServidor.Text = sCodigo
        sCarregaObjeto()
        ' Unlike a single click, this also presses Alterar, going straight to the edit tab.
        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBAlterar)
        .ColSel = .Cols - 1
      End If
    End With
  End Sub

  Private Sub optAbrangencia_Click(ByRef Index As Short)
    If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBEnabled)
  End Sub

  Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
    ' Leaving tab 1 by clicking the tab strip presses the toolbar's close button, so the tab strip
    ' cannot leave the edit tab without that button's action.
    If PreviousTab = 1 Then
      CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBFechar)
    End If
  End Sub

  Private Sub txDescricao_Change() Handles txDescricao.Change
    If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBEnabled)
  End Sub

  Private Sub txPorta_Change() Handles txPorta.Change
    If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBEnabled)
  End Sub

  Private Sub txSMTP_Change() Handles txSMTP.Change
    If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBEnabled)
  End Sub

  ''' <summary>
  ''' ModoSelecao enables the SELECT button; with a non-empty pCodigo, the grid load then preselects
  ''' that server and opens it for editing.
  ''' </summary>
  Public Sub Exibe(Optional ModoSelecao As Boolean = False, Optional pCodigo As String = "")
    CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
    'mostra tela
    CRTBAR1.CR_PermiteSelecao = ModoSelecao
    CRTBAR1.CR_SetBarra("1222200")
    fModoExibe = ModoSelecao
    sCodigo = pCodigo
    With grGrid
      ' Row 0 is the header; sCarregaGrade writes data from row 1 on and keeps row 0.
      .Cols = 4
      .Row = 0
      .Col = 0
      .ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
      .ColWidth(0) = 1100
      .Text = "Cód. Empresa"

      .Col = 1
      .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
      .ColWidth(1) = 1200
      .Text = "Cód."

      .Col = 2
      .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
      .ColWidth(2) = 4900
      .Text = "Denominação"

      .Col = 3
      .ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
      .ColWidth(3) = 800
      .Text = "Habilitado"
    End With
    Call sCarregaGrade()
    Me.Show()
  End Sub

  Public  Sub MostraTituloTBar(Mostra As Boolean)
    CRTBAR1.CR_MostraTitulo(Mostra)
  End Sub

  Private Sub sCarregaGrade()
    Dim lLinha As Short
    On Error GoTo TrataErro

    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
    fLoading = True

    With grGrid
      ' Setting Rows to 1 drops the previous data rows and keeps the header; 30 blank rows are
      ' then added back.
      .Rows = 1
      .Rows = 30
      Dim nCont As Short = 0
      With oCadSrv
        .Carrega("")
        For Each oSrv In .Servidores
          nCont = nCont + 1
          With grGrid
            ' The grid grows one row at a time past its first 30: with Rows = 30, the 30th server
            ' gives nCont 30 > 29, so Rows becomes 31.
            If nCont > (.Rows - 1) Then .Rows = nCont + 1
            .Row = nCont
            .Col = 0
            ' Company "000" marks a global server, the same rule SALVA uses when saving.
            .Text = If(oSrv.CodEmpresa = "000", "Global", oSrv.CodEmpresa)
            .Col = 1
            .Text = oSrv.CodServidor
            ' Records the row of the server passed to Exibe; if no code matches, lLinha stays 0,
            ' the header row.
            If sCodigo = oSrv.CodServidor Then
              lLinha = nCont
            End If
            .Col = 2
            .Text = oSrv.Descricao
            .Col = 3
            .ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = If(oSrv.Habilitado = 1, "Não", "Sim")
          End With
          ' Lets the form process pending messages while a long list loads.
          DoEvents()
        Next
      End With

      If nCont > 0 Then
        SSTab1.Enabled = True
        ' The preselection runs once: fModoExibe is cleared so later reloads after Cancel do not
        ' reopen the record.
        If fModoExibe And sCodigo <> "" Then
          sCarregaObjeto()
          grGrid.Row = lLinha
          grGrid.Col = 0
          grGrid.ColSel = (grGrid.Cols - 1)
          CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBAlterar)
          fModoExibe = False
        End If
      End If

    End With

lblSai:
      fLoading = False
      Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

TrataErro:
      CR77Lib.CR_s77ExibeMsg(Err(), "Carga da Tela")
      Resume lblSai
  End Sub

  Private Sub sCarregaObjeto()
    On Error GoTo TrataErro

    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
    ' Set before filling the fields so their handlers do not enable saving; lblSai clears it on
    ' success and on error.
    fLoading = True

    With oCadSrv
      ' Carrega is given the selected code, and the first item is taken as the server to show.
      .Carrega(sCodigo)

      ' If Carrega leaves Servidores as Nothing, oSrv and the fields keep their previous values.
      If Not .Servidores Is Nothing Then
        oSrv = oCadSrv(1)
        With oSrv
          txCodServidor.Text = .CodServidor
          txDescricao.Text = .Descricao
          ' Abrangencia indexes optAbrangencia by the Index in the control's name, where 0 is
          ' optAbrangencia_000 ("Global") and 1 is optAbrangencia_001 ("Empresa"). Any other value
          ' raises and jumps to TrataErro, so the fields after it stay unfilled.
          optAbrangencia(CInt(.Abrangencia)).Value = True
          chkHabilitado.Value = .Habilitado
          txSMTP.Text = .SMTP
          txPorta.Text = .Porta
          chkSSL.Value = .SSL

        End With
      End If
    End With
    

lblSai:
      fLoading = False
      Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

TrataErro:
      CR77Lib.CR_s77ExibeMsg(Err(), "Busca Dados")
      Resume lblSai
  End Sub

  Private Sub sLimpaTela()
    On Error GoTo TrataErro
    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
    ' Clearing the fields must not mark the record as changed, so fLoading is raised here too.
    fLoading = True

    txCodServidor.Text = ""
    ' The code field is disabled after clearing; only INCLUI enables it again, so an existing
    ' server's code is not typed over while editing.
    txCodServidor.Enabled = False
    txDescricao.Text = ""
    ' Index 0 of optAbrangencia is optAbrangencia_000, the "Global" button.
    optAbrangencia(0).Value = True
    chkHabilitado.Value = 0
    txSMTP.Text = ""
    txPorta.Text = ""
    chkSSL.Value = 0

lblSai:
      fLoading = False
      Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub

TrataErro:
      CR77Lib.CR_s77ExibeMsg(Err(), "Limpeza da Tela")
      Resume lblSai

  End Sub

End Class
