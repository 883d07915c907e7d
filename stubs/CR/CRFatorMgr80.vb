' Stand-in for CRFatorMgr80, the maker's factor manager: lets the user pick a factor of a factor
' group (table FATOR: CodGrupoFator, CodFator, Denominacao) in a plain list dialog.
Namespace CRFatorMgr80

    Public Enum crEnumFATORModo
        FATORConsulta = 0
    End Enum

    Public Class CRGerenciadorFatores
        Public Property CR_BDClasse As Short
        Public Property CR_BDConexao As ADODB.Connection
        Public Property CR_ModoOperacao As crEnumFATORModo
        Public Property CR_CodGrupoFator As String = ""
        Public ReadOnly Property CR_CodFator As String = ""
        Public ReadOnly Property CR_DenominacaoFator As String = ""

        Public Function CR_Inicializa() As Short
            Return CShort(If(CR_BDConexao Is Nothing, 1, 0))
        End Function

        ''' <summary>Shows the factors of CR_CodGrupoFator; 0 when one was picked (CR_CodFator, CR_DenominacaoFator), 1 otherwise.</summary>
        Public Function CR_Exibe() As Short
            Dim lCmd As New ADODB.Command
            lCmd.ActiveConnection = CR_BDConexao
            lCmd.CommandText = "SELECT CodFator, Denominacao FROM FATOR WHERE CodGrupoFator = ? ORDER BY CodFator"
            lCmd.Parameters.Append(lCmd.CreateParameter("g", ADODB.DataTypeEnum.adVarChar, , , CR_CodGrupoFator))
            Dim lRs As ADODB.Recordset = lCmd.Execute()
            Dim lLista As New System.Windows.Forms.ListBox With {.Dock = System.Windows.Forms.DockStyle.Fill}
            Do While Not lRs.EOF
                lLista.Items.Add(Trim(CStr(lRs.Fields(0).Value)) & " - " & Trim(CStr(lRs.Fields(1).Value & "")))
                lRs.MoveNext()
            Loop
            Dim lOK As New System.Windows.Forms.Button With {.Text = "&OK", .DialogResult = System.Windows.Forms.DialogResult.OK, .Dock = System.Windows.Forms.DockStyle.Bottom}
            Using lForm As New System.Windows.Forms.Form With {.Text = "Fatores", .AcceptButton = lOK, .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen}
                lForm.Controls.Add(lLista)
                lForm.Controls.Add(lOK)
                If lForm.ShowDialog() <> System.Windows.Forms.DialogResult.OK OrElse lLista.SelectedIndex < 0 Then Return 1
            End Using
            Dim lItem As String = CStr(lLista.SelectedItem)
            _CR_CodFator = Trim(Left(lItem, InStr(lItem, " - ") - 1))
            _CR_DenominacaoFator = Mid(lItem, InStr(lItem, " - ") + 3)
            Return 0
        End Function
    End Class

End Namespace
