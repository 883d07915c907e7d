' Shows a form that prints the business-unit register through a report manager object, driven by
' toolbar clicks. The print button logs on with the stored connection settings and limits records
' to the current company code. It then passes the first checked option's index as the OptRel
' formula and uses that index to choose between two report files. Failures are shown through oErr,
' and the manager reference is released afterwards.
Option Strict Off
Option Explicit On

Imports VBLibrary

Partial Friend Class F77CadUnidadeNegocioImprime
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base constructor runs first, then InitializeComponents builds the optRel control
        ' array that the print handler loops over.
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optRel_000, optRel_002, optRel_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Index i is the option's VB6 Index, the end of its name: 1 is optRel_001 (units by lotação) and
    ''' 2 is optRel_002 (lotações without a unit). It is sent to the report as OptRel. Only 0 picks the
    ''' 01 report; 1 and 2 share the 02 report. If no option is checked, IndexOpt stays 0.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
10000:  On Error GoTo LocalErr

10005:  Dim objRotinaRel As CRRelMgr80.CRGerenciadorRelatorios
10010:  Dim IndexOpt As Short
10015:  Dim i As Short
10020:  Dim StrSel As String
        StrSel = ""

10025:  Select Case button.Key

            Case "SAI"
10030:          VB6Methods.Unload6(Me)
10035:          Exit Sub

            ' Logon and the company filter come before the report file is set; every step here
            ' feeds the single Action(1) call that runs the report.
            Case "IMPRIME"
10040:          objRotinaRel = New CRRelMgr80.CRGerenciadorRelatorios

10045:          CR_s77SetRPreviewDim(objRotinaRel, "Cadastro de Unidades de Negócio")
10050:          objRotinaRel.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

10055:          StrSel = "{EMPRESA.EMPCODEMPRESA} = '" & HSIS.CodEmpresa & "'"
10060:          objRotinaRel.SelectionFormula = StrSel


10065:          For i = 0 To optRel.Count - 1
10070:              If optRel.Item(i).Value Then
10075:                  IndexOpt = i
10080:                  Exit For
10085:              End If
10090:          Next
10095:          objRotinaRel.SetFormula("OptRel = " & CStr(IndexOpt), 1)

10100:          If IndexOpt = 0 Then
10105:              objRotinaRel.ReportFileName = CR_f76MontaNomeExterno("CadGerUnidadeNegocio01.rpt", True, 0)
                Else
10110:              objRotinaRel.ReportFileName = CR_f76MontaNomeExterno("CadGerUnidadeNegocio02.rpt", True, 0)
10115:          End If

10120:          If objRotinaRel.Action(1) = False Then
10125:              i = oErr.CR_ExibeErros(objRotinaRel.CodErro, objRotinaRel.MsgErro, 16, "Impressão", 0)
10130:          End If

10135:  End Select

10140:
' Reached after a normal print or through Resume from the error handler, so the report object is
' released in both cases.
LocalResumeErr:

10145:  objRotinaRel = Nothing
10150:  Exit Sub

' The message includes the button key and Erl, which returns the numeric label of the line that
' failed, such as 10050 for the logon.
LocalErr:
10160:  i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado - Botão: " & button.Key & " - Linha: " & Erl, 0)
10165:  Resume LocalResumeErr
    End Sub


    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        'Definição da barra de functions
        CRTBAR1.CR_SetBarra("0000001")
    End Sub

End Class
