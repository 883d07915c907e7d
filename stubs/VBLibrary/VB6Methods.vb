' Stand-in for VBLibrary's runtime modules (part of the VB6 migration runtime stand-in):
' VB6Methods, VB6ArrayMethods, App6, Forms6, Screen6 and the VB6 enums that CadGer uses.
Imports System.Windows.Forms

Namespace VBLibrary

    Public Module VB6Methods

        Friend Function CursorOf(ByVal pPointer As Short) As Cursor
            Return If(pPointer = VBRUN.MousePointerConstants.vbHourglass, Cursors.WaitCursor, Cursors.Default)
        End Function

        ''' <summary>VB6 Load: creates the form's state and raises its Load, without showing it.</summary>
        Public Sub Load6(ByVal pForm As Form)
            Dim lForm As VB6Form = TryCast(pForm, VB6Form)
            If lForm IsNot Nothing Then lForm.DoLoad()
        End Sub

        ''' <summary>VB6 Unload: QueryUnload and Unload (either may cancel), then closes and disposes the form.</summary>
        Public Sub Unload6(ByVal pForm As Form)
            Dim lForm As VB6Form = TryCast(pForm, VB6Form)
            If lForm IsNot Nothing Then
                lForm.DoUnload()
            ElseIf pForm IsNot Nothing Then
                pForm.Close()
            End If
        End Sub

        Public Function MsgBox6(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult
            Return MsgBox(Prompt, Buttons, Title)
        End Function

        Public Sub DoEvents6()
            Application.DoEvents()
        End Sub

        Public Function Dir6(ByVal PathName As String, Optional ByVal Attributes As FileAttribute = FileAttribute.Normal) As String
            Try
                Return FileSystem.Dir(PathName, Attributes)
            Catch ex As Exception
                Return ""
            End Try
        End Function

    End Module

    Public Module VB6ArrayMethods

        Public Sub Erase6(ByRef pArray As Array)
            pArray = Nothing
        End Sub

    End Module

    Namespace VBRUN

        Public Enum MousePointerConstants As Short
            vbDefault = 0
            vbHourglass = 11
        End Enum

        Public Enum FormBorderStyleConstants
            vbBSNone = 0
            vbFixedSingle = 1
            vbSizable = 2
            vbFixedDialog = 3
        End Enum

    End Namespace

End Namespace

''' <summary>The VB6 App object: the program's version and help file.</summary>
Public Class App6_T
    Public Property HelpFile As String = ""

    Public ReadOnly Property Major As Integer
        Get
            Return VersionOf().Major
        End Get
    End Property

    Public ReadOnly Property Minor As Integer
        Get
            Return VersionOf().Minor
        End Get
    End Property

    ''' <summary>True when another process of the same program runs on this machine.</summary>
    Public ReadOnly Property PrevInstance As Boolean
        Get
            Dim lMe As Diagnostics.Process = Diagnostics.Process.GetCurrentProcess()
            Return Diagnostics.Process.GetProcessesByName(lMe.ProcessName).Length > 1
        End Get
    End Property

    Private Shared Function VersionOf() As Version
        Dim lAsm As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
        Return lAsm.GetName().Version
    End Function
End Class

Public Module VisualBasic6_Support
    Public App6 As New App6_T

    Public Sub EnsureVB6LibraryInitialization()
    End Sub
End Module
