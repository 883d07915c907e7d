' Shares module-level error and privilege objects, and sets a form's help topic and help file from
' the TBLINTERNET row whose CODTELA equals the form's numeric Tag.
Option Explicit On

Imports ADODB

Module CR77Lib

  Public oErr As CR_ERRO80.crError
  Public P_CAD As CR_PRIV80.crPrivilegiosCadGer
  Public Function sAnotacoesTela(ByVal lcTela As String) As String
    Dim lcAnotacoes As String
    lcAnotacoes = ""
    sAnotacoesTela = lcAnotacoes
  End Function
  Public Sub setaHelpContextID(ByRef iForm As VBLibrary.VB6Form)
    '--------------------------------------------------
    'Seta o hel para cada tela com a tag determinada na coleção do objeto
    Dim appPath As String
    Dim intTag As Integer
    Dim oHS As ADODB.Recordset
    Dim sSQL As String

    appPath = System.IO.Directory.GetCurrentDirectory

    ' The Tag is converted before the error handler is set, so a non-numeric Tag raises to the
    ' caller instead of showing the message.
    intTag = CInt(iForm.Tag)

    On Error GoTo ErrorCtrl
    sSQL = "SELECT * FROM TBLINTERNET WHERE CODTELA =" & intTag
    oHS = CR77LibLogin.HSIS.BDConexao.Execute(sSQL)


    ' Any nonzero RecordCount counts as found; the help file path starts from the current
    ' directory.
    If oHS.RecordCount Then
      iForm.HelpContextID = CInt(CStr(oHS.Fields("codhelpcontextid").Value))
      iForm.HelpFile = appPath & "\" & oHS.Fields("arquivo").Value
    End If
    oHS.Close()
    oHS = Nothing

    Exit Sub
ErrorCtrl:
    If Not oHS Is Nothing Then
      If oHS.State = ADODB.ObjectStateEnum.adStateOpen Then oHS.Close()
    End If
    MsgBox("Não é possível encontrar codigo helpcontextid da tela selecionada")
    Exit Sub
  End Sub
End Module
