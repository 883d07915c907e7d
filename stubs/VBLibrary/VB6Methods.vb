' Stand-in for VBLibrary's runtime modules (part of the VB6 migration runtime stand-in):
' VB6Methods (Load6, Unload6, MsgBox6, Format6 ...), VB6ArrayMethods, App6, Forms6, Screen6
' and the VBRUN enums of forms and the mouse pointer that CadGer uses.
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

        ''' <summary>VB6's DoEvents statement, called unqualified.</summary>
        Public Sub DoEvents()
            Application.DoEvents()
        End Sub

        ''' <summary>VB6 End: closes every form without their QueryUnload/Unload and ends the message loop.</summary>
        Public Sub ApplicationExit6()
            Application.Exit()
        End Sub

        Public Function Dir6(ByVal PathName As String, Optional ByVal Attributes As FileAttribute = FileAttribute.Normal) As String
            Try
                Return FileSystem.Dir(PathName, Attributes)
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>VB6 Format: date formats (mm is the month, nn the minutes), numeric formats and @ &amp; ! string formats.</summary>
        Public Function Format6(ByVal Expression As Object, Optional ByVal Style As String = "", Optional ByVal DayOfWeek As Integer = 0, Optional ByVal WeekOfYear As Integer = 0) As String
            Return VB6Formatting.Format(Expression, Style)
        End Function

        ''' <summary>VB6 Len: the length of a string (or of a number's text); for a structure, its size in bytes.</summary>
        Public Function Len6(ByVal Expression As Object) As Integer
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return 0
            If TypeOf Expression Is ValueType AndAlso Not Expression.GetType().IsPrimitive AndAlso
               Not TypeOf Expression Is Date AndAlso Not TypeOf Expression Is Decimal Then Return Strings.Len(Expression)
            Return CStr(Expression).Length
        End Function

        Public Function IsNumeric6(ByVal Expression As Object) As Boolean
            Return Information.IsNumeric(Expression)
        End Function

        ''' <summary>VB6 IsDate: a date, or text that reads as one (day first, as the program writes dates).</summary>
        Public Function IsDate6(ByVal Expression As Object) As Boolean
            Dim lDate As Date
            Return VB6Formatting.TryDate(Expression, lDate)
        End Function

        ''' <summary>VB6 CDate: a date from a date, text (day first) or a date serial number.</summary>
        Public Function CDate6(ByVal Expression As Object) As Date
            Dim lDate As Date
            If VB6Formatting.TryDate(Expression, lDate) Then Return lDate
            If Information.IsNumeric(Expression) Then Return Date.FromOADate(CDbl(Expression))
            Throw New InvalidCastException("Type mismatch: " & CStr(Expression) & " is not a date.")
        End Function

        ''' <summary>VB6 String(n, c): n copies of the first character of c (or of the character with code c).</summary>
        Public Function String6(ByVal Number As Integer, ByVal Character As Object) As String
            If TypeOf Character Is String Then Return StrDup(Number, CStr(Character))
            Return StrDup(Number, ChrW(CInt(Character)))
        End Function

        ''' <summary>VB6 Split: an empty text gives an empty array (UBound -1).</summary>
        Public Function Split6(ByVal Expression As String, Optional ByVal Delimiter As String = " ", Optional ByVal Limit As Integer = -1, Optional ByVal Compare As CompareMethod = CompareMethod.Binary) As String()
            If String.IsNullOrEmpty(Expression) Then Return New String() {}
            Return Strings.Split(Expression, Delimiter, Limit, Compare)
        End Function

        ''' <summary>VB6 TypeName: a VB6 control's class name ("OptionButton", "TextBox" ...), else VB's TypeName.</summary>
        Public Function TypeName6(ByVal VarName As Object) As String
            If VarName IsNot Nothing Then
                Dim lType As Type = VarName.GetType()
                If lType.Namespace = "VBLibrary" AndAlso lType.Name.StartsWith("VB6") Then Return lType.Name.Substring(3)
            End If
            Return Information.TypeName(VarName)
        End Function

        ''' <summary>VB6 LoadPicture: the picture in a file; no file name gives no picture.</summary>
        Public Function LoadPicture6(Optional ByVal FileName As Object = Nothing, Optional ByVal Size As Object = Nothing, Optional ByVal ColorDepth As Object = Nothing,
                                     Optional ByVal X As Object = Nothing, Optional ByVal Y As Object = Nothing) As System.Drawing.Image
            If FileName Is Nothing OrElse TypeOf FileName Is DBNull OrElse CStr(FileName) = "" Then Return Nothing
            ' Read into memory, so that the file is not held open while the picture lives.
            Return System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(CStr(FileName))))
        End Function

    End Module

    Public Module VB6ArrayMethods

        ''' <summary>VB6 Erase on a dynamic array: releases it.</summary>
        Public Sub Erase6(ByRef pArray As Array)
            pArray = Nothing
        End Sub

        ''' <summary>VB6 Erase on a fixed-size array: empties its elements and keeps its size.</summary>
        Public Sub ClearArray6(ByVal pArray As Array)
            If pArray IsNot Nothing Then Array.Clear(pArray, 0, pArray.Length)
        End Sub

        Public Function UBound6(ByVal pArray As Array, Optional ByVal Rank As Integer = 1) As Integer
            Return UBound(pArray, Rank)
        End Function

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

''' <summary>The VB6 Forms collection: the loaded VB6 forms in load order, indexed from 0.</summary>
Public Class Forms6_T
    Implements IEnumerable(Of VBLibrary.VB6Form)

    Public ReadOnly Property Count As Integer
        Get
            Return VBLibrary.VB6Form.LoadedForms.Count
        End Get
    End Property

    Public ReadOnly Property Item(ByVal Index As Integer) As VBLibrary.VB6Form
        Get
            Return VBLibrary.VB6Form.LoadedForms(Index)
        End Get
    End Property

    ' A copy, so that a loop may load or unload forms.
    Public Function GetEnumerator() As IEnumerator(Of VBLibrary.VB6Form) Implements IEnumerable(Of VBLibrary.VB6Form).GetEnumerator
        Return New List(Of VBLibrary.VB6Form)(VBLibrary.VB6Form.LoadedForms).GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

''' <summary>The VB6 Screen object: its MousePointer applies to the whole program.</summary>
Public Class Screen6_T
    Private mMousePointer As Short

    Public Property MousePointer As Short
        Get
            Return mMousePointer
        End Get
        Set(value As Short)
            mMousePointer = value
            System.Windows.Forms.Cursor.Current = VBLibrary.VB6Methods.CursorOf(value)
            System.Windows.Forms.Application.UseWaitCursor = (value = VBLibrary.VBRUN.MousePointerConstants.vbHourglass)
        End Set
    End Property
End Class

Public Module VisualBasic6_Support
    Public App6 As New App6_T
    Public Forms6 As New Forms6_T
    Public Screen6 As New Screen6_T

    Public Sub EnsureVB6LibraryInitialization()
    End Sub
End Module
