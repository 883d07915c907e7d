' Prepares a report manager's preview window by clearing earlier report state, setting its caption
' and turning on the group tree, print setup and search buttons.
Imports CRCnxMgr80
Imports CRRelMgr80
Imports CRAudit80

Module CR77LibRelats

    Public Sub CR_s77SetRPreviewDim(ByRef pRpt As CRRelMgr80.CRGerenciadorRelatorios, ByVal pTitulo As String)
        ' When pRpt is Nothing, the reset is skipped and each later property assignment fails
        ' silently instead of raising.
        On Error Resume Next
        If Not IsNothing(pRpt) Then
            pRpt.Reset()
            pRpt.ClearSubRelatorios()
        End If
        pRpt.WindowTitle = "###" & CStr(HSIS.BDClasse) & CStr(HSIS.BDMetodo) & CStr(HSIS.BDConexao.ConnectionString)
        If VBLibrary.VB6Methods.Dir6(HSIS.DiretorioRoot & "BIN\LOADING.GIF", FileAttribute.Normal) <> "" Then
            pRpt.WindowTitle = "@@@" & HSIS.DiretorioRoot & "BIN\LOADING.GIF"
        End If
        ' An empty pTitulo falls back to the caption "Imagem do Relatório".
        If pTitulo = "" Then
            pRpt.WindowTitle = "Imagem do Relatório"
        Else
            pRpt.WindowTitle = pTitulo
        End If
        pRpt.WindowShowGroupTree = True
        pRpt.WindowShowPrintSetupBtn = True
        pRpt.WindowShowSearchBtn = True
    End Sub

End Module
