' Stand-in for CRResMgr80, the maker's summary writer: collects the lines of a process summary in a
' text file in the temporary folder and shows it.
Namespace CRResMgr80

    Public Enum crEnumRESNomeArquivo
        crResNomeAleatorio = 0
        crEnumRESNomeArquivo_UserName = 1
        crREStxt = 2
        crnonISO = 3
    End Enum

    Public Class CRGerenciadorResumos
        Implements IDisposable

        Public Property CR_DirTemp As String = ""
        Public Property CR_Formato As crEnumRESNomeArquivo
        Public Property CR_NomeArquivo As String = ""
        Public Property CR_NroEstacao As String = ""
        Public Property CR_Titulo As String = ""

        Private ReadOnly mLinhas As New List(Of String)

        ''' <summary>The file of the last summary shown.</summary>
        Public Shared ReadOnly Property UltimoArquivo As String
            Get
                Return mUltimo
            End Get
        End Property
        Private Shared mUltimo As String = ""

        Public Sub CR_GravaTexto(ByVal pTexto As String)
            mLinhas.Add(pTexto)
        End Sub

        ''' <summary>Writes the summary to its file and, when pExibe (the default), shows it.</summary>
        Public Sub CR_ExibeResumo(Optional ByVal pExibe As Boolean = True)
            Dim lDir As String = If(CR_DirTemp <> "", CR_DirTemp, System.IO.Path.GetTempPath())
            Dim lNome As String = If(CR_Formato = crEnumRESNomeArquivo.crResNomeAleatorio Or CR_NomeArquivo = "", System.IO.Path.GetRandomFileName(), CR_NomeArquivo & CR_NroEstacao)
            mUltimo = System.IO.Path.Combine(lDir, lNome & ".txt")
            Dim lTexto As New List(Of String) From {CR_Titulo, ""}
            lTexto.AddRange(mLinhas)
            System.IO.File.WriteAllLines(mUltimo, lTexto.ToArray())
            If pExibe Then MsgBox(String.Join(vbCrLf, lTexto.ToArray()), MsgBoxStyle.Information, CR_Titulo)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mLinhas.Clear()
        End Sub
    End Class

End Namespace
