' Stand-in for CRDater80, the maker's date-picker button: CRDater opens a month calendar under itself;
' picking a day (click or Enter) sets Data ("dd/MM/yyyy") and raises Click.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRDater80

    Public Class CRDater
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>A date was picked; Data holds it.</summary>
        Public Shadows Event Click()

        Private ReadOnly mBotao As New Button With {.Text = "...", .Dock = DockStyle.Fill, .FlatStyle = FlatStyle.System}

        Public Sub New()
            Size = New Size(19, 19)
            Controls.Add(mBotao)
            AddHandler mBotao.Click, Sub() Abre()
        End Sub

        ''' <summary>The picked date as "dd/MM/yyyy"; "" until one is picked.</summary>
        Public Property Data As String = ""

        ' Shows the calendar as a small modal window below the button.
        Private Sub Abre()
            Dim lInicio As DateTime
            If Not DateTime.TryParseExact(Data, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, lInicio) Then lInicio = DateTime.Today
            Dim lCalendario As New MonthCalendar With {.MaxSelectionCount = 1, .SelectionStart = lInicio, .Location = New Point(0, 0)}
            Using lJanela As New Form With {.FormBorderStyle = FormBorderStyle.FixedToolWindow, .ShowInTaskbar = False, .KeyPreview = True,
                                            .StartPosition = FormStartPosition.Manual, .Text = "Data", .MinimizeBox = False, .MaximizeBox = False}
                lJanela.Controls.Add(lCalendario)
                lJanela.ClientSize = lCalendario.Size
                lJanela.Location = PointToScreen(New Point(0, Height))
                AddHandler lCalendario.DateSelected, Sub() lJanela.DialogResult = DialogResult.OK
                AddHandler lJanela.KeyDown, Sub(s, e)
                                                If e.KeyCode = Keys.Enter Then lJanela.DialogResult = DialogResult.OK
                                                If e.KeyCode = Keys.Escape Then lJanela.DialogResult = DialogResult.Cancel
                                            End Sub
                If lJanela.ShowDialog() <> DialogResult.OK Then Exit Sub
                Data = lCalendario.SelectionStart.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
            End Using
            RaiseEvent Click()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
