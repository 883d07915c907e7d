' Stand-in for the Windows calls GetLastInputInfo (user32) and GetTickCount (kernel32) that the
' main window's idle lock uses: the tick count in milliseconds, and the tick of the last keyboard or
' mouse input that the program's own windows received.
Imports System.Windows.Forms

Public Structure LASTINPUTINFO
    Dim cbSize As Integer
    Dim dwTime As Integer
End Structure

Public Module User32

    Private mUltimaEntrada As Integer = Environment.TickCount
    Private mFiltro As FiltroEntrada

    ''' <summary>Milliseconds since the system started.</summary>
    Public Function GetTickCount() As Integer
        Return Environment.TickCount
    End Function

    ''' <summary>Fills dwTime with the tick of the last input; the first call starts watching the input.</summary>
    Public Function GetLastInputInfo(ByRef plii As LASTINPUTINFO) As Boolean
        If mFiltro Is Nothing Then
            mFiltro = New FiltroEntrada
            Application.AddMessageFilter(mFiltro)
        End If
        plii.dwTime = mUltimaEntrada
        Return True
    End Function

    ''' <summary>Notes the time of each keyboard and mouse message.</summary>
    Private Class FiltroEntrada
        Implements IMessageFilter

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            ' WM_KEYFIRST..WM_KEYLAST and WM_MOUSEFIRST..WM_MOUSELAST.
            If (m.Msg >= &H100 AndAlso m.Msg <= &H109) OrElse (m.Msg >= &H200 AndAlso m.Msg <= &H20E) Then mUltimaEntrada = Environment.TickCount
            Return False
        End Function
    End Class

End Module
