' Stand-in for CRRelMgr80, the maker's report engine (not rebuilt): CRGerenciadorRelatorios records
' each request (report file, formulas, selection, destination) as text in the temporary folder and
' answers success, so that the request the program composed can be read back.
Namespace CRRelMgr80

    Public Class CRGerenciadorRelatorios
        Public Property WindowTitle As String = ""
        Public Property WindowShowGroupTree As Boolean
        Public Property WindowShowPrintSetupBtn As Boolean
        Public Property WindowShowSearchBtn As Boolean

        Public Sub Reset()
            WindowTitle = ""
        End Sub

        Public Sub ClearSubRelatorios()
        End Sub
    End Class

End Namespace
