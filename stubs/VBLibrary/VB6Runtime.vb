' Stand-in for VBLibrary's smaller runtime modules (part of the VB6 migration runtime stand-in):
' VB6 file I/O (VB6FileMethods), Variant functions (VB6VariantMethods), ByVal6 (VB6SpecialMethods),
' the global VB6Support module (OLE colours, Weekday), VB6FixedString, IVB6ComponentContainer,
' the VBRUN align and scale-mode enums, the unqualified VB6 mouse-pointer constants, and the
' VB6 Format engine behind VB6Methods.Format6.
Imports System.Globalization
Imports System.Text

Namespace VBLibrary

    ''' <summary>Implemented by VB6Form: the container that a wrapped component (image list, dialog) names as its ParentForm.</summary>
    Public Interface IVB6ComponentContainer
    End Interface

    ''' <summary>VB6's global mouse-pointer constants, used without their enum.</summary>
    Public Module VB6RuntimeConstants
        Public Const vbDefault As VBRUN.MousePointerConstants = VBRUN.MousePointerConstants.vbDefault
        Public Const vbHourglass As VBRUN.MousePointerConstants = VBRUN.MousePointerConstants.vbHourglass
    End Module

    ''' <summary>VB6 file statements over VB's FileSystem (file numbers, line input).</summary>
    Public Module VB6FileMethods

        ''' <summary>
        ''' RangeNumber is ignored in this stub, so numbers always come from FileSystem.FreeFile's
        ''' range of 1 to 255, unlike VB6, where FreeFile(1) gives a number from 256 to 511.
        ''' </summary>
        Public Function FreeFile6(Optional ByVal RangeNumber As Integer = 0) As Integer
            Return FileSystem.FreeFile()
        End Function

        Public Sub FileOpen6(ByVal FileNumber As Integer, ByVal FileName As String, ByVal Mode As OpenMode,
                             Optional ByVal Access As OpenAccess = OpenAccess.Default, Optional ByVal Share As OpenShare = OpenShare.Default,
                             Optional ByVal RecordLength As Integer = -1)
            FileSystem.FileOpen(FileNumber, FileName, Mode, Access, Share, RecordLength)
        End Sub

        Public Function FileLineInput6(ByVal FileNumber As Integer) As String
            Return FileSystem.LineInput(FileNumber)
        End Function

        Public Function EOF6(ByVal FileNumber As Integer) As Boolean
            Return FileSystem.EOF(FileNumber)
        End Function

        Public Sub FileClose6(ByVal FileNumber As Integer)
            FileSystem.FileClose(FileNumber)
        End Sub

    End Module

    ''' <summary>VB6 functions that return Variants.</summary>
    Public Module VB6VariantMethods

        Public Function Chr6(ByVal CharCode As Integer) As String
            Return CStr(Chr(CharCode))
        End Function

        Public Function Space6(ByVal Number As Integer) As String
            Return Space(Number)
        End Function

        ''' <summary>VB6 DateDiff; text dates read day first, as VB6Methods.CDate6 reads them.</summary>
        Public Function DateDiff6(ByVal Interval As String, ByVal Date1 As Object, ByVal Date2 As Object) As Long
            Return DateAndTime.DateDiff(Interval, VB6Methods.CDate6(Date1), VB6Methods.CDate6(Date2))
        End Function

    End Module

    ''' <summary>ByVal6 marks an argument that VB6 passed by value: the callee gets a copy.</summary>
    Public Module VB6SpecialMethods

        ''' <summary>
        ''' This stub returns the argument itself, so an object of reference type reaches the callee
        ''' as the same instance, not a copy.
        ''' </summary>
        Public Function ByVal6(ByVal Value As Object) As Object
            Return Value
        End Function

        Public Function ByVal6(Of T)(ByVal Value As T) As T
            Return Value
        End Function

    End Module

    ''' <summary>A VB6 fixed-length string (String * n): always n characters, blank-padded.</summary>
    Public Class VB6FixedString
        Private ReadOnly mValue As String

        ''' <summary>
        ''' This stub holds only the n blanks it starts with and offers no way to assign text,
        ''' unlike a VB6 String * n, which keeps any assigned text cut or blank-padded to n
        ''' characters.
        ''' </summary>
        Public Sub New(ByVal Length As Integer)
            mValue = New String(" "c, Length)
        End Sub

        Public Overrides Function ToString() As String
            Return mValue
        End Function
    End Class

    Namespace VBRUN

        ''' <summary>
        ''' Only vbAlignNone and vbAlignTop are defined in this stub; VB6's AlignConstants also has
        ''' vbAlignBottom (2), vbAlignLeft (3) and vbAlignRight (4).
        ''' </summary>
        Public Enum AlignConstants
            vbAlignNone = 0
            vbAlignTop = 1
        End Enum

        ''' <summary>
        ''' Only vbPixels is defined in this stub; VB6's ScaleModeConstants also has vbUser (0),
        ''' vbTwips (1), vbPoints (2), vbCharacters (4), vbInches (5), vbMillimeters (6) and
        ''' vbCentimeters (7).
        ''' </summary>
        Public Enum ScaleModeConstants
            vbPixels = 3
        End Enum

    End Namespace

    ''' <summary>VB6's Format function and date reading, as the program (Brazilian, dates day first) expects them.</summary>
    Friend Module VB6Formatting

        Private ReadOnly cDayFirst As CultureInfo = CultureInfo.GetCultureInfo("pt-BR")

        ''' <summary>A date from a Date or from text; text reads day first (31/07/2013), then by the current culture.</summary>
        Friend Function TryDate(ByVal pValue As Object, ByRef pDate As Date) As Boolean
            If TypeOf pValue Is Date Then
                pDate = CDate(pValue)
                Return True
            End If
            If Not TypeOf pValue Is String Then Return False
            Dim lText As String = CStr(pValue).Trim()
            If lText = "" Then Return False
            ' Text is read day first under pt-BR before the current culture is tried, whatever the
            ' system locale, so "07/08/2013" gives 7 August even where the current culture would
            ' read it as 8 July; VB6's IsDate and CDate go by the system locale settings.
            Return Date.TryParse(lText, cDayFirst, DateTimeStyles.AllowWhiteSpaces, pDate) OrElse
                   Date.TryParse(lText, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, pDate)
        End Function

        Friend Function Format(ByVal pValue As Object, ByVal pStyle As String) As String
            If pValue Is Nothing OrElse TypeOf pValue Is DBNull Then Return ""
            If String.IsNullOrEmpty(pStyle) Then Return CStr(pValue)
            Select Case KindOf(pStyle)
                Case "@"c
                    Return FormatText(CStr(pValue), pStyle)
                Case "d"c
                    Dim lDate As Date
                    If TryDate(pValue, lDate) Then Return FormatDate(lDate, pStyle)
                    If Information.IsNumeric(pValue) Then Return FormatDate(Date.FromOADate(CDbl(pValue)), pStyle)
                    Return CStr(pValue)
                Case Else
                    If TypeOf pValue Is Date Then Return CDate(pValue).ToOADate().ToString(pStyle, CultureInfo.CurrentCulture)
                    If Not Information.IsNumeric(pValue) Then Return CStr(pValue)
                    Try
                        Return CDec(pValue).ToString(pStyle, CultureInfo.CurrentCulture)
                    Catch ex As OverflowException
                        Return CDbl(pValue).ToString(pStyle, CultureInfo.CurrentCulture)
                    End Try
            End Select
        End Function

        ''' <summary>"@" for a text format (@ &amp; ! &lt; &gt;), "d" for a date format, "0" for a numeric one.</summary>
        Private Function KindOf(ByVal pStyle As String) As Char
            Dim lKind As Char = "0"c
            Dim i As Integer = 0
            Do While i < pStyle.Length
                Dim c As Char = Char.ToLowerInvariant(pStyle(i))
                If c = "\"c Then
                    i += 1
                ElseIf c = """"c Then
                    i = pStyle.IndexOf(""""c, i + 1)
                    If i < 0 Then Exit Do
                ElseIf "@&!<>".IndexOf(c) >= 0 Then
                    Return "@"c
                ElseIf "dmyhns".IndexOf(c) >= 0 OrElse (c = "a"c AndAlso i + 2 < pStyle.Length AndAlso pStyle(i + 1) = "/"c) Then
                    lKind = "d"c
                ElseIf c = ";"c Then
                    Exit Do
                End If
                i += 1
            Loop
            Return lKind
        End Function

        ''' <summary>VB6 text format: @ is a character or a space, &amp; a character or nothing; filled from the right unless ! is given.</summary>
        Private Function FormatText(ByVal pText As String, ByVal pStyle As String) As String
            Dim lSections As String() = pStyle.Split(";"c)
            pStyle = If(pText = "" AndAlso lSections.Length > 1, lSections(1), lSections(0))
            Dim lLeftToRight As Boolean = False
            Dim lCase As Integer = 0
            ' Tokens: Key True for a placeholder ("@" or "&"), False for literal text.
            Dim lTokens As New List(Of KeyValuePair(Of Boolean, String))
            Dim lSlots As Integer = 0
            Dim i As Integer = 0
            Do While i < pStyle.Length
                Dim c As Char = pStyle(i)
                Select Case c
                    Case "!"c : lLeftToRight = True
                    Case "<"c : lCase = -1
                    Case ">"c : lCase = 1
                    Case "@"c, "&"c
                        lTokens.Add(New KeyValuePair(Of Boolean, String)(True, c))
                        lSlots += 1
                    Case "\"c
                        If i + 1 < pStyle.Length Then lTokens.Add(New KeyValuePair(Of Boolean, String)(False, pStyle(i + 1)))
                        i += 1
                    Case """"c
                        Dim lEnd As Integer = pStyle.IndexOf(""""c, i + 1)
                        If lEnd < 0 Then lEnd = pStyle.Length
                        lTokens.Add(New KeyValuePair(Of Boolean, String)(False, pStyle.Substring(i + 1, lEnd - i - 1)))
                        i = lEnd
                    Case Else
                        lTokens.Add(New KeyValuePair(Of Boolean, String)(False, c))
                End Select
                i += 1
            Loop
            If lCase < 0 Then pText = pText.ToLower()
            If lCase > 0 Then pText = pText.ToUpper()
            ' Characters beyond the placeholders go before them (right fill) or after them (left fill).
            Dim lExtra As String = ""
            If pText.Length > lSlots Then
                If lLeftToRight Then
                    lExtra = pText.Substring(lSlots)
                    pText = pText.Substring(0, lSlots)
                Else
                    lExtra = pText.Substring(0, pText.Length - lSlots)
                    pText = pText.Substring(pText.Length - lSlots)
                End If
            End If
            Dim lFirst As Integer = If(lLeftToRight, 0, lSlots - pText.Length)
            Dim lOut As New StringBuilder(If(lLeftToRight, "", lExtra))
            Dim lSlot As Integer = 0
            For Each lToken As KeyValuePair(Of Boolean, String) In lTokens
                If Not lToken.Key Then
                    lOut.Append(lToken.Value)
                Else
                    Dim lPos As Integer = lSlot - lFirst
                    If lPos >= 0 AndAlso lPos < pText.Length Then
                        lOut.Append(pText(lPos))
                    ElseIf lToken.Value = "@" Then
                        lOut.Append(" "c)
                    End If
                    lSlot += 1
                End If
            Next
            If lLeftToRight Then lOut.Append(lExtra)
            Return lOut.ToString()
        End Function

        ''' <summary>VB6 date format: d dd ddd dddd, m mm mmm mmmm (minutes right after h), y yy yyyy, h hh, n nn, s ss, AM/PM, A/P.</summary>
        Private Function FormatDate(ByVal pDate As Date, ByVal pStyle As String) As String
            Dim lCulture As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
            Dim lLower As String = pStyle.ToLowerInvariant()
            Dim l12h As Boolean = lLower.Contains("am/pm") OrElse lLower.Contains("a/p")
            Dim lOut As New StringBuilder()
            Dim lAfterHour As Boolean = False
            Dim i As Integer = 0
            Do While i < pStyle.Length
                Dim c As Char = lLower(i)
                If pStyle(i) = "\"c Then
                    If i + 1 < pStyle.Length Then lOut.Append(pStyle(i + 1))
                    i += 2
                    Continue Do
                End If
                If pStyle(i) = """"c Then
                    Dim lEnd As Integer = pStyle.IndexOf(""""c, i + 1)
                    If lEnd < 0 Then lEnd = pStyle.Length
                    lOut.Append(pStyle.Substring(i + 1, lEnd - i - 1))
                    i = lEnd + 1
                    Continue Do
                End If
                If String.CompareOrdinal(lLower, i, "am/pm", 0, 5) = 0 Then
                    Dim lAm As String = If(pDate.Hour < 12, "AM", "PM")
                    lOut.Append(If(Char.IsLower(pStyle(i)), lAm.ToLower(), lAm))
                    i += 5
                    Continue Do
                End If
                If String.CompareOrdinal(lLower, i, "a/p", 0, 3) = 0 Then
                    Dim lAp As String = If(pDate.Hour < 12, "A", "P")
                    lOut.Append(If(Char.IsLower(pStyle(i)), lAp.ToLower(), lAp))
                    i += 3
                    Continue Do
                End If
                Dim n As Integer = 1
                Do While i + n < lLower.Length AndAlso lLower(i + n) = c
                    n += 1
                Loop
                Select Case c
                    Case "d"c
                        Select Case n
                            Case 1 : lOut.Append(pDate.Day)
                            Case 2 : lOut.Append(pDate.Day.ToString("00"))
                            Case 3 : lOut.Append(lCulture.GetAbbreviatedDayName(pDate.DayOfWeek))
                            Case 4 : lOut.Append(lCulture.GetDayName(pDate.DayOfWeek))
                            Case 5 : lOut.Append(pDate.ToString("d", CultureInfo.CurrentCulture))
                            Case Else : lOut.Append(pDate.ToString("D", CultureInfo.CurrentCulture))
                        End Select
                    Case "m"c
                        If lAfterHour AndAlso n <= 2 Then
                            lOut.Append(pDate.Minute.ToString(If(n = 1, "0", "00")))
                        ElseIf n <= 2 Then
                            lOut.Append(pDate.Month.ToString(If(n = 1, "0", "00")))
                        ElseIf n = 3 Then
                            lOut.Append(lCulture.GetAbbreviatedMonthName(pDate.Month))
                        Else
                            lOut.Append(lCulture.GetMonthName(pDate.Month))
                        End If
                    Case "y"c
                        Select Case n
                            Case 1 : lOut.Append(pDate.DayOfYear)
                            Case 2 : lOut.Append((pDate.Year Mod 100).ToString("00"))
                            Case Else : lOut.Append(pDate.Year.ToString("0000"))
                        End Select
                    Case "h"c
                        Dim lHour As Integer = pDate.Hour
                        If l12h Then lHour = If(lHour Mod 12 = 0, 12, lHour Mod 12)
                        lOut.Append(lHour.ToString(If(n = 1, "0", "00")))
                    Case "n"c
                        lOut.Append(pDate.Minute.ToString(If(n = 1, "0", "00")))
                    Case "s"c
                        lOut.Append(pDate.Second.ToString(If(n = 1, "0", "00")))
                    ' Letters with no case above, such as q, w and ww, are copied as they stand in
                    ' this stub, so "q" stays "q", while VB6's Format gives the quarter, the
                    ' weekday number and the week of the year for them.
                    Case Else
                        lOut.Append(pStyle, i, n)
                End Select
                If c = "h"c Then
                    lAfterHour = True
                ElseIf Char.IsLetter(c) Then
                    lAfterHour = False
                End If
                i += n
            Loop
            Return lOut.ToString()
        End Function

    End Module

End Namespace

''' <summary>VB6 helpers of the migration runtime that the files call as VB6Support.X.</summary>
Public Module VB6Support

    Public Function ToOleColor6(ByVal pColor As System.Drawing.Color) As Integer
        Return System.Drawing.ColorTranslator.ToOle(pColor)
    End Function

    Public Function FromOleColor6(ByVal pOleColor As Integer) As System.Drawing.Color
        Return System.Drawing.ColorTranslator.FromOle(pOleColor)
    End Function

    Public Function Weekday6(ByVal pDate As Object, Optional ByVal pFirstDayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday) As Integer
        Return DateAndTime.Weekday(VBLibrary.VB6Methods.CDate6(pDate), pFirstDayOfWeek)
    End Function

End Module
