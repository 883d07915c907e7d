' Stand-in for CRRelMgr80, the maker's report engine (not rebuilt): CRGerenciadorRelatorios records
' each request (report file, formulas, selection, destination) as text in the temporary folder and
' answers success, so that the request the program composed can be read back.
Imports System.IO

Namespace CRRelMgr80

    Public Enum crExpDestinationType
        crptToFile = 2
    End Enum

    Public Enum crExpFormatType
        crptRichText = 4
    End Enum

    Public Class CRGerenciadorRelatorios
        Private Shared mUltimoPedido As String = ""
        Private Shared mSequencia As Integer

        Private mTitulo As String = ""
        Private ReadOnly mFormulas As New SortedDictionary(Of Integer, String)
        Private mServidor As String = ""
        Private mUsuario As String = ""

        ''' <summary>The path of the last request written (by any instance); "" before the first.</summary>
        Public Shared ReadOnly Property UltimoPedido As String
            Get
                Return mUltimoPedido
            End Get
        End Property

        Public Property ReportFileName As String = ""
        Public Property SelectionFormula As String = ""
        Public Property Destination As crExpDestinationType
        Public Property PrintFileName As String = ""
        Public Property PrintFormatType As crExpFormatType
        Public Property WindowShowGroupTree As Boolean
        Public Property WindowShowPrintSetupBtn As Boolean
        Public Property WindowShowSearchBtn As Boolean
        Public ReadOnly Property CodErro As Integer
        Public ReadOnly Property MsgErro As String = ""

        ''' <summary>The preview window's title. Values starting with "###" (database class, method and
        ''' connection string) or "@@@" (a loading image) are side channels: they are taken and not kept.</summary>
        Public Property WindowTitle As String
            Get
                Return mTitulo
            End Get
            Set(ByVal value As String)
                value = If(value, "")
                If Not value.StartsWith("###") AndAlso Not value.StartsWith("@@@") Then mTitulo = value
            End Set
        End Property

        ''' <summary>Sets the formula of a slot ("Name = value"); a later call for the slot replaces it.</summary>
        Public Sub SetFormula(ByVal Formula As String, ByVal Indice As Integer)
            mFormulas(Indice) = If(Formula, "")
        End Sub

        Public Sub LogOnServer(ByVal Servidor As String, ByVal Usuario As String, ByVal Senha As String)
            mServidor = If(Servidor, "")
            mUsuario = If(Usuario, "")
        End Sub

        Public Sub Reset()
            mTitulo = ""
            mFormulas.Clear()
            mServidor = ""
            mUsuario = ""
            ReportFileName = ""
            SelectionFormula = ""
            Destination = 0
            PrintFileName = ""
            PrintFormatType = 0
            _CodErro = 0
            _MsgErro = ""
        End Sub

        Public Sub ClearSubRelatorios()
        End Sub

        ''' <summary>Runs the report (1 = preview/print): writes the request and answers True, or False with
        ''' CodErro and MsgErro when it can't be written.</summary>
        Public Function Action(ByVal Acao As Integer) As Boolean
            Return Grava("Action = " & Acao)
        End Function

        ''' <summary>Exports the report to PrintFileName: writes the request.</summary>
        Public Function Exporta(ByVal Mostra As Boolean) As Boolean
            Return Grava("Exporta = " & Mostra)
        End Function

        ' Writes the request as "name = value" lines to CRRelatorio_<time>_<n>.txt in the temporary folder.
        Private Function Grava(ByVal pPedido As String) As Boolean
            Dim lTexto As New System.Text.StringBuilder
            lTexto.AppendLine(pPedido)
            lTexto.AppendLine("ReportFileName = " & ReportFileName)
            lTexto.AppendLine("WindowTitle = " & mTitulo)
            lTexto.AppendLine("SelectionFormula = " & SelectionFormula)
            For Each lFormula As KeyValuePair(Of Integer, String) In mFormulas
                lTexto.AppendLine("Formula(" & lFormula.Key & ") = " & lFormula.Value)
            Next
            lTexto.AppendLine("LogOnServer = " & mServidor & ", " & mUsuario)
            lTexto.AppendLine("Destination = " & Destination.ToString())
            lTexto.AppendLine("PrintFileName = " & PrintFileName)
            lTexto.AppendLine("PrintFormatType = " & PrintFormatType.ToString())
            Try
                mSequencia += 1
                Dim lArquivo As String = Path.Combine(Path.GetTempPath(), "CRRelatorio_" & DateTime.Now.ToString("yyyyMMdd_HHmmss_fff") & "_" & mSequencia & ".txt")
                File.WriteAllText(lArquivo, lTexto.ToString(), System.Text.Encoding.UTF8)
                mUltimoPedido = lArquivo
                _CodErro = 0
                _MsgErro = ""
                Return True
            Catch ex As Exception
                _CodErro = 20000
                _MsgErro = ex.Message
                Return False
            End Try
        End Function
    End Class

End Namespace
