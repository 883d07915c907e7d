' Stand-in for CROpcMgr80, the maker's module-options manager: reads the options of the current
' module from the table OPCAO_MODULO (NroModulo, NroOpcao, Valor).
Namespace CROpcMgr80

    Public Class CRGerenciadorOpcoes
        Public Property CR_Conexao As ADODB.Connection
        Public Property CR_NroModulo As Short
        Public Property CR_NomeModulo As String = ""
        Public Property CR_ClasseBD As Short
        Public Property CR_UserNivel As Short
        Public Property CR_NomeComputador As String = ""
        Public Property CR_UserID As String = ""
        Public Property CR_AuditAtiva As Boolean
        Public Property CR_MostraTitulo As Boolean

        Public Function CR_Inicializa() As Boolean
            Return CR_Conexao IsNot Nothing
        End Function

        ''' <summary>The value of option pNroOpcao of the current module, "" when unset.</summary>
        Public Function CR_GetValorOpcao(ByVal pNroOpcao As Short) As String
            Return OpcaoModulo.Valor(CR_Conexao, CR_NroModulo, pNroOpcao)
        End Function

        ''' <summary>A plain dialog that edits the options of the current module; 1 when saved, 0 when cancelled.</summary>
        Public Function CR_Exibe() As Short
            Dim lGrade As New System.Windows.Forms.DataGridView With {.Dock = System.Windows.Forms.DockStyle.Fill, .AllowUserToAddRows = True}
            lGrade.Columns.Add("NroOpcao", "Opção")
            lGrade.Columns.Add("Valor", "Valor")
            Dim lCmd As New ADODB.Command
            lCmd.ActiveConnection = CR_Conexao
            lCmd.CommandText = "SELECT NroOpcao, Valor FROM OPCAO_MODULO WHERE NroModulo = ? ORDER BY NroOpcao"
            lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , CInt(CR_NroModulo)))
            Dim lRs As ADODB.Recordset = lCmd.Execute()
            Do While Not lRs.EOF
                lGrade.Rows.Add(lRs.Fields(0).Value, lRs.Fields(1).Value & "")
                lRs.MoveNext()
            Loop
            Dim lOK As New System.Windows.Forms.Button With {.Text = "&OK", .DialogResult = System.Windows.Forms.DialogResult.OK, .Dock = System.Windows.Forms.DockStyle.Bottom}
            Using lForm As New System.Windows.Forms.Form With {.Text = "Opções - " & CR_NomeModulo, .AcceptButton = lOK, .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen}
                lForm.Controls.Add(lGrade)
                lForm.Controls.Add(lOK)
                If lForm.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return 0
                For Each lLinha As System.Windows.Forms.DataGridViewRow In lGrade.Rows
                    If lLinha.IsNewRow OrElse lLinha.Cells(0).Value Is Nothing Then Continue For
                    Dim lSalva As New ADODB.Command
                    lSalva.ActiveConnection = CR_Conexao
                    lSalva.CommandText = "DELETE FROM OPCAO_MODULO WHERE NroModulo = ? AND NroOpcao = ?"
                    lSalva.Parameters.Append(lSalva.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , CInt(CR_NroModulo)))
                    lSalva.Parameters.Append(lSalva.CreateParameter("o", ADODB.DataTypeEnum.adInteger, , , CInt(lLinha.Cells(0).Value)))
                    lSalva.Execute()
                    lSalva.CommandText = "INSERT INTO OPCAO_MODULO (NroModulo, NroOpcao, Valor) VALUES (?, ?, ?)"
                    lSalva.Parameters.Append(lSalva.CreateParameter("v", ADODB.DataTypeEnum.adVarChar, , , CStr(lLinha.Cells(1).Value & "")))
                    lSalva.Execute()
                Next
            End Using
            Return 1
        End Function
    End Class

    Public Module OpcaoModulo
        Public Function Valor(ByVal pCn As ADODB.Connection, ByVal pModulo As Integer, ByVal pOpcao As Integer) As String
            Dim lCmd As New ADODB.Command
            lCmd.ActiveConnection = pCn
            lCmd.CommandText = "SELECT Valor FROM OPCAO_MODULO WHERE NroModulo = ? AND NroOpcao = ?"
            lCmd.Parameters.Append(lCmd.CreateParameter("m", ADODB.DataTypeEnum.adInteger, , , pModulo))
            lCmd.Parameters.Append(lCmd.CreateParameter("o", ADODB.DataTypeEnum.adInteger, , , pOpcao))
            Dim lRs As ADODB.Recordset = lCmd.Execute()
            If lRs.EOF OrElse IsDBNull(lRs.Fields(0).Value) Then Return ""
            Return CStr(lRs.Fields(0).Value)
        End Function
    End Module

End Namespace
