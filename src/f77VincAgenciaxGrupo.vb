' Maintains the links between the code held in sCodBancoAgencia and the grouping records shown in
' lstGrupo. CodBancoAgencia must be set before the form loads, because Form_Load appends it to the
' caption and sCarregaBancoAgrupamento queries oBancoGrupo with it. Loading fills the checked list
' from oBancoAgrupamento and checks each entry that oBancoGrupo finds for the code, while bLoad
' stops those checks from enabling the toolbar. Saving deletes the oBancoGrupo row for every
' listed entry, re-inserts only the checked ones, then triggers the cancel button to reset the
' toolbar.
Imports VBLibrary
Imports CRCfgMgr80
Imports CRRegMgr80
Imports CRSegMgr80
Imports CRSql80
Imports CRToolBar80
Imports CRErro80
Imports CR77Lib
Imports CR77LibView
Imports CR77LibLogin
Imports CREmpMgr80
Imports System.Math
Imports System.Management
Imports System.Windows.Forms

Partial Friend Class f77VincAgenciaxGrupo
    Inherits VB6Form

    Private oBancoAgrupamento As oBancoAgrupamento
    Private oBancoGrupo As oBancoGrupo

    Private sCodBancoAgencia As String = ""
    ''' <summary>
    ''' True only while Form_Load fills the list, so the Selected changes made there do not enable
    ''' Salva and Cancela in lstGrupo_Click.
    ''' </summary>
    Private bLoad As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cmdGrupo_Click() Handles cmdGrupo.Click
        frmCadGrupo.Show()
    End Sub

    Private Sub cmdTodDes_Click() Handles cmdTodDes.Click
        sMarcaDesmarcaTodos(lstGrupo, 0)
    End Sub

    Private Sub cmdTodSel_Click() Handles cmdTodSel.Click
        sMarcaDesmarcaTodos(lstGrupo, -1)
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_CRTBAR1_Clicado

        Dim iLoop As Short
        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)

            Case "SALVA"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Deletes for every listed entry, checked or not, so unchecked entries lose their
                ' link and rows from the previous state are gone before the inserts below.
                For iLoop = 0 To lstGrupo.ListCount - 1
                    With Me.oBancoGrupo
                        .bcgCodAgrup = lstGrupo.ItemData(iLoop)
                        .bcgCodBancoAgencia = sCodBancoAgencia
                        .TotalSet = False
                        .Exclui()
                    End With
                Next

                ' ItemData holds the grouping code stored during loading, so each index maps back
                ' to its record.
                For iLoop = 0 To lstGrupo.ListCount - 1
                    If lstGrupo.Selected(iLoop) = True Then
                        With Me.oBancoGrupo
                            .bcgCodAgrup = lstGrupo.ItemData(iLoop)
                            .bcgCodBancoAgencia = sCodBancoAgencia
                            .Inclui()
                        End With
                    End If
                Next

                ' Triggers the cancel button, whose CANCELA case here restores the normal pointer
                ' and the initial toolbar pattern.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBCancela)

            Case "CANCELA"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                CRTBAR1.CR_SetBarra("000220000")

        End Select

Fim_CRTBAR1_Clicado:

        Exit Sub

Erro_CRTBAR1_Clicado:
        ' iLoop is reused only to receive the return value; the handler then exits through the
        ' label above.
        iLoop = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado - Linha: " & Erl(), 0)
        Resume Fim_CRTBAR1_Clicado

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        ' Shows the code only if CodBancoAgencia was set before the form was shown.
        Me.Caption = Me.Caption & Me.sCodBancoAgencia

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("000220000")

        Me.oBancoAgrupamento = New CadGer.oBancoAgrupamento()
        With Me.oBancoAgrupamento
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.oBancoGrupo = New CadGer.oBancoGrupo()
        With Me.oBancoGrupo
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.bLoad = True
        Call sCarregaBancoAgrupamento(lstGrupo)
        Me.bLoad = False

    End Sub

    ''' <summary>
    ''' The Object value is converted to String on assignment, so a value that cannot convert raises
    ''' an error in the caller.
    ''' </summary>
    WriteOnly Property CodBancoAgencia() As Object
        Set(ByVal Value As Object)
            Me.sCodBancoAgencia = Value
        End Set
    End Property


    Public Sub sCarregaBancoAgrupamento(ByRef pObj As VBLibrary.VB6CheckedListBox)
10000:  On Error GoTo Erro_sCarregaBancoAgrupamento
10005:
10010:  pObj.Clear()
10015:  With Me.oBancoAgrupamento
10020:      .TotalSet = True
10025:      .MontaSet()
10030:      If .Retorno = 0 Then
10035:          Do While .Retorno = 0
10040:              pObj.AddItem(.bcaCodAgrup & " - " & .bcaDenominacao)
10045:              pObj.ItemData(pObj.NewIndex) = Me.oBancoAgrupamento.bcaCodAgrup
10050:              With Me.oBancoGrupo
10055:                  .bcgCodAgrup = Me.oBancoAgrupamento.bcaCodAgrup
10060:                  .bcgCodBancoAgencia = sCodBancoAgencia
10065:                  .TotalSet = False
10070:                  .MontaSet()
10075:                  If .Retorno = 0 Then
10080:                      pObj.Selected(pObj.NewIndex) = True
10085:                  End If
10090:              End With
10095:              .LeProximo()
10100:          Loop
10105:          pObj.ListIndex = 0
10110:      End If
10115:  End With
10120:
Fim_sCarregaBancoAgrupamento:
10125:  Exit Sub
10130:
Erro_sCarregaBancoAgrupamento:
        Dim iResp As Short
10135:  iResp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaBancoAgrupamento - Linha: " & Erl())
10140:  If iResp = 5 Then
            Resume Next
        End If
10145:  Resume Fim_sCarregaBancoAgrupamento

    End Sub


    Private Sub lstGrupo_Click() Handles lstGrupo.Click
        If Not Me.bLoad Then
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBSalva, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancela, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
