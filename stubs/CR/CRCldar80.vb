' Stand-in for CRCldar80, the maker's month calendar control: CRCalendar shows one month, marks days
' in colours (MarcaCor) and holds a current day (Data, or Dia/Mes/Ano); a change of the current day,
' by code or by a click on a day, raises Change.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRCldar80

    Public Class CRCalendar
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Change()
        Public Event TrapErro(ByVal CodErro As Integer, ByVal Descricao As String)

        Private Const TOPO As Integer = 36
        Private Shared ReadOnly Semana As String() = {"D", "S", "T", "Q", "Q", "S", "S"}
        Private Shared ReadOnly Meses As String() = {"Janeiro", "Fevereiro", "Março", "Abril", "Maio", "Junho", "Julho", "Agosto", "Setembro", "Outubro", "Novembro", "Dezembro"}

        Private mData As DateTime = DateTime.Today
        Private ReadOnly mCores As New Dictionary(Of Integer, Color)
        Private mIniciando As Boolean

        Public Sub New()
            DoubleBuffered = True
            Size = New Size(182, 206)
        End Sub

        Public Property AutoRedraw As Boolean

        ''' <summary>The current day as "dd/MM/yyyy".</summary>
        Public Property Data As String
            Get
                Return mData.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As String)
                Dim lPartes As String() = If(value, "").Split("/"c)
                Dim d, m, a As Integer
                If lPartes.Length = 3 AndAlso Integer.TryParse(lPartes(0), d) AndAlso Integer.TryParse(lPartes(1), m) AndAlso Integer.TryParse(lPartes(2), a) _
                    AndAlso m >= 1 AndAlso m <= 12 AndAlso a >= 1 AndAlso a <= 9999 AndAlso d >= 1 AndAlso d <= DateTime.DaysInMonth(a, m) Then
                    Muda(New DateTime(a, m, d))
                Else
                    RaiseEvent TrapErro(380, "Data inválida: " & value)
                End If
            End Set
        End Property

        Public Property Dia As Short
            Get
                Return CShort(mData.Day)
            End Get
            Set(ByVal value As Short)
                Muda(New DateTime(mData.Year, mData.Month, Math.Max(1, Math.Min(CInt(value), DateTime.DaysInMonth(mData.Year, mData.Month)))))
            End Set
        End Property

        Public Property Mes As Short
            Get
                Return CShort(mData.Month)
            End Get
            Set(ByVal value As Short)
                If value < 1 OrElse value > 12 Then
                    RaiseEvent TrapErro(380, "Mês inválido: " & value)
                Else
                    Muda(New DateTime(mData.Year, value, Math.Min(mData.Day, DateTime.DaysInMonth(mData.Year, value))))
                End If
            End Set
        End Property

        Public Property Ano As Short
            Get
                Return CShort(mData.Year)
            End Get
            Set(ByVal value As Short)
                If value < 1 Then
                    RaiseEvent TrapErro(380, "Ano inválido: " & value)
                Else
                    Muda(New DateTime(value, mData.Month, Math.Min(mData.Day, DateTime.DaysInMonth(value, mData.Month))))
                End If
            End Set
        End Property

        ''' <summary>Days in the current month.</summary>
        Public ReadOnly Property DiasNoMes As Short
            Get
                Return CShort(DateTime.DaysInMonth(mData.Year, mData.Month))
            End Get
        End Property

        ''' <summary>The colour (an OLE colour) of day Dia of the current month; marks go when the month changes.</summary>
        Public Property MarcaCor(ByVal Dia As Integer) As Integer
            Get
                Return If(mCores.ContainsKey(Dia), ColorTranslator.ToOle(mCores(Dia)), ColorTranslator.ToOle(BackColor))
            End Get
            Set(ByVal value As Integer)
                mCores(Dia) = ColorTranslator.FromOle(value)
                Invalidate()
            End Set
        End Property

        ' Moves the current day; a new month drops the marks. Change is raised outside initialisation.
        Private Sub Muda(ByVal pData As DateTime)
            If pData = mData Then Exit Sub
            If pData.Month <> mData.Month OrElse pData.Year <> mData.Year Then mCores.Clear()
            mData = pData
            Invalidate()
            If Not mIniciando Then RaiseEvent Change()
        End Sub

        ' Cell of a day: 7 columns (Sunday first) under the title and the weekday row.
        Private Function Celula(ByVal pDia As Integer) As Rectangle
            Dim lLarg As Integer = ClientSize.Width \ 7
            Dim lAlt As Integer = Math.Max(1, (ClientSize.Height - TOPO) \ 6)
            Dim lPos As Integer = CInt(New DateTime(mData.Year, mData.Month, 1).DayOfWeek) + pDia - 1
            Return New Rectangle((lPos Mod 7) * lLarg, TOPO + (lPos \ 7) * lAlt, lLarg, lAlt)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim lLarg As Integer = ClientSize.Width \ 7
            Using lCentro As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center},
                  lNegrito As New Font(Font, FontStyle.Bold)
                g.DrawString(Meses(mData.Month - 1) & " " & mData.Year, lNegrito, Brushes.Black, New RectangleF(0, 0, ClientSize.Width, 18), lCentro)
                For i As Integer = 0 To 6
                    g.DrawString(Semana(i), Font, Brushes.DimGray, New RectangleF(i * lLarg, 18, lLarg, 16), lCentro)
                Next
                For lDia As Integer = 1 To DiasNoMes
                    Dim r As Rectangle = Celula(lDia)
                    If mCores.ContainsKey(lDia) Then
                        Using lPincel As New SolidBrush(mCores(lDia))
                            g.FillRectangle(lPincel, r)
                        End Using
                    End If
                    g.DrawRectangle(If(lDia = mData.Day, Pens.Black, Pens.Silver), r.X, r.Y, r.Width - 1, r.Height - 1)
                    g.DrawString(CStr(lDia), If(lDia = mData.Day, lNegrito, Font), Brushes.Black, r, lCentro)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For lDia As Integer = 1 To DiasNoMes
                If Celula(lDia).Contains(e.Location) Then
                    Dia = CShort(lDia)
                    Exit For
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mIniciando = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mIniciando = False
        End Sub
    End Class

End Namespace
