' Stand-in for CRDirList80, the maker's folder-picker control: DirList.Show asks for a folder and
' leaves the chosen one in CR_Diretorio ("" when the user gives up).
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace CRDirList80

    Public Class DirList
        Inherits UserControl
        Implements ISupportInitialize

        Private mInvisivel As Boolean

        ''' <summary>The chosen folder; "" when none was chosen.</summary>
        Public Property CR_Diretorio As String = ""

        ''' <summary>Hidden on the running form; the choice opens through Show.</summary>
        Public Property InvisibleAtRuntime As Boolean
            Get
                Return mInvisivel
            End Get
            Set(ByVal value As Boolean)
                mInvisivel = value
                Visible = Not value
            End Set
        End Property

        ''' <summary>Asks for a folder, starting at CR_Diretorio.</summary>
        Public Shadows Sub Show()
            Using lDialogo As New FolderBrowserDialog With {.SelectedPath = CR_Diretorio, .ShowNewFolderButton = False}
                CR_Diretorio = If(lDialogo.ShowDialog() = DialogResult.OK, lDialogo.SelectedPath, "")
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
