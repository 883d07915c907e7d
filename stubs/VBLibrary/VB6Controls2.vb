' Stand-in for VBLibrary's VB6 input controls (part of the VB6 migration runtime stand-in):
' VB6TextBox, VB6MaskEdBox, VB6OptionButton, VB6CheckBox, VB6Frame, VB6FrameNoBorder, VB6ListBox,
' VB6CheckedListBox, VB6ProgressBar, VB6Line, VB6Placeholder, VB6Control and VB6CommonDialog:
' WinForms controls with the VB6 members and events (Change, KeyPress(KeyAscii), KeyDown(KeyCode,
' Shift), Click) that CadGer's forms use. Left/Top/Width/Height that code sets are in twips.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing

Namespace VBLibrary

    Friend Module VB6ControlSupport

        ''' <summary>
        ''' This ratio is a fixed value in this stub. VB6 derives twips per pixel from the display's
        ''' resolution, so values here match VB6 only on a 96-DPI screen; at 120 DPI, VB6 uses 12.
        ''' </summary>
        Friend Const TwipsPerPixel As Integer = 15

        ''' <summary>VB6 raises no event while a form is being built: only once the control sits on a form that its designer has finished.</summary>
        Friend Function EventsOn(ByVal pCtl As Control) As Boolean
            Dim lForm As Form = pCtl.FindForm()
            If lForm Is Nothing Then Return False
            Dim lVB6 As VB6Form = TryCast(lForm, VB6Form)
            Return lVB6 Is Nothing OrElse Not lVB6.ObjectIsInitializing
        End Function

        Friend Function ToTwips(ByVal pPixels As Integer) As Integer
            Return pPixels * TwipsPerPixel
        End Function

        Friend Function ToPixels(ByVal pTwips As Integer) As Integer
            Return CInt(pTwips / TwipsPerPixel)
        End Function

        ''' <summary>VB6 Shift argument: 1 Shift, 2 Ctrl, 4 Alt.</summary>
        Friend Function ShiftOf(ByVal e As KeyEventArgs) As Short
            Return CShort(If(e.Shift, 1, 0) Or If(e.Control, 2, 0) Or If(e.Alt, 4, 0))
        End Function

        ''' <summary>Applies what a KeyPress handler did to KeyAscii: another value replaces the key; 0 swallows it (returns True).</summary>
        Friend Function SwallowKey(ByVal e As KeyPressEventArgs, ByVal pKeyAscii As Short) As Boolean
            If pKeyAscii = 0 Then
                e.Handled = True
                Return True
            End If
            If pKeyAscii <> AscW(e.KeyChar) Then e.KeyChar = ChrW(pKeyAscii)
            Return False
        End Function

        ' Lists: AddItem, ItemData, List and NewIndex over the items of a combo or list box.

        Friend Function AddListItem(ByVal pItems As IList, ByVal pItem As Object, ByVal pIndex As Object) As Integer
            Dim lEntry As New VB6ListEntry With {.Text = CStr(pItem)}
            If pIndex Is Nothing OrElse CInt(pIndex) < 0 Then Return pItems.Add(lEntry)
            pItems.Insert(CInt(pIndex), lEntry)
            Return CInt(pIndex)
        End Function

        Friend Function ListItemData(ByVal pItems As IList, ByVal pIndex As Integer) As Integer
            Dim lEntry As VB6ListEntry = TryCast(pItems(pIndex), VB6ListEntry)
            Return If(lEntry Is Nothing, 0, lEntry.Data)
        End Function

        Friend Sub SetListItemData(ByVal pItems As IList, ByVal pIndex As Integer, ByVal pValue As Integer)
            Dim lEntry As VB6ListEntry = TryCast(pItems(pIndex), VB6ListEntry)
            If lEntry Is Nothing Then
                lEntry = New VB6ListEntry With {.Text = CStr(pItems(pIndex))}
                pItems(pIndex) = lEntry
            End If
            lEntry.Data = pValue
        End Sub

    End Module

    ''' <summary>Base of VB6 controls drawn by the runtime itself (the grid): geometry in twips.</summary>
    Public Class VB6Control
        Inherits Control

        Public Shadows Property Left As Integer
            Get
                Return ToTwips(MyBase.Left)
            End Get
            Set(value As Integer)
                MyBase.Left = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return ToTwips(MyBase.Top)
            End Get
            Set(value As Integer)
                MyBase.Top = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return ToTwips(MyBase.Width)
            End Get
            Set(value As Integer)
                MyBase.Width = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return ToTwips(MyBase.Height)
            End Get
            Set(value As Integer)
                MyBase.Height = ToPixels(value)
            End Set
        End Property
    End Class

    Public Class VB6TextBox
        Inherits TextBox

        Public Event Change()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)
        Public Shadows Event KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)

        Public Property HelpContextID As Integer

        ''' <summary>VB6 Locked: the text can be read and selected but not changed.</summary>
        Public Property Locked As Boolean
            Get
                Return [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = value
            End Set
        End Property

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(value As Integer)
                SelectionStart = value
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(value As Integer)
                SelectionLength = value
            End Set
        End Property

        Public Shadows Property Left As Integer
            Get
                Return ToTwips(MyBase.Left)
            End Get
            Set(value As Integer)
                MyBase.Left = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return ToTwips(MyBase.Top)
            End Get
            Set(value As Integer)
                MyBase.Top = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return ToTwips(MyBase.Width)
            End Get
            Set(value As Integer)
                MyBase.Width = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return ToTwips(MyBase.Height)
            End Get
            Set(value As Integer)
                MyBase.Height = ToPixels(value)
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If EventsOn(Me) Then RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim lKeyAscii As Short = CShort(AscW(e.KeyChar))
            RaiseEvent KeyPress(lKeyAscii)
            If Not SwallowKey(e, lKeyAscii) Then MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Dim lKeyCode As Short = CShort(e.KeyCode)
            RaiseEvent KeyDown(lKeyCode, ShiftOf(e))
            If lKeyCode = 0 Then e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    ''' <summary>
    ''' A VB6 mask edit box. Mask characters keep their VB6 meaning whatever the culture ("." "," "/" ":"
    ''' are shown as written); Text follows the designer's TextMaskFormat, FormattedText holds the text
    ''' as shown with literals and prompt characters.
    ''' </summary>
    Public Class VB6MaskEdBox
        Inherits MaskedTextBox

        Public Event Change()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)
        Public Shadows Event KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)

        Private mClipMode As MSMask.ClipModeConstants
        Private mTextMaskFormat As MaskFormat = MaskFormat.IncludeLiterals
        Private mBuilt As Boolean
        ' Mono's flag for "writing the text shown" (absent elsewhere), and ours for "Change is running".
        Private Shared ReadOnly cEscrevendo As Reflection.FieldInfo = GetType(MaskedTextBox).GetField("setting_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Private mNaMudanca As Boolean

        Public Sub New()
            Culture = Globalization.CultureInfo.InvariantCulture
            mBuilt = True
        End Sub

        ''' <summary>The mask; the text format and the text typed stay as they were when the mask changes, as
        ''' in .NET (Mono's box forgets both).</summary>
        Public Shadows Property Mask As String
            Get
                Return MyBase.Mask
            End Get
            Set(value As String)
                Dim lProvider As MaskedTextProvider = If(mBuilt, MaskedTextProvider, Nothing)
                Dim lTexto As String = If(lProvider Is Nothing, MyBase.Text, lProvider.ToString(False, False))
                MyBase.Mask = value
                MyBase.TextMaskFormat = mTextMaskFormat
                If lTexto <> "" AndAlso Text = "" Then Text = lTexto
            End Set
        End Property

        Public Shadows Property TextMaskFormat As MaskFormat
            Get
                Return mTextMaskFormat
            End Get
            Set(value As MaskFormat)
                mTextMaskFormat = value
                MyBase.TextMaskFormat = value
            End Set
        End Property

        ''' <summary>The text in TextMaskFormat, also while Change runs (Mono's box gives the text as shown then).</summary>
        Public Overrides Property Text As String
            Get
                ' The base constructor reads Text before the box has its mask.
                Dim lProvider As MaskedTextProvider = If(mBuilt, MaskedTextProvider, Nothing)
                If lProvider Is Nothing Then Return MyBase.Text
                ' While Mono's box writes the text it shows, it compares that with Text: it must get the text
                ' shown then, or a full mask without literals ("###" holding "341") would stay blank on screen.
                If Not mNaMudanca AndAlso cEscrevendo IsNot Nothing AndAlso CBool(cEscrevendo.GetValue(Me)) Then Return MyBase.Text
                Return lProvider.ToString((mTextMaskFormat And MaskFormat.IncludePrompt) <> 0, (mTextMaskFormat And MaskFormat.IncludeLiterals) <> 0)
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property

        Public Property ClipMode As MSMask.ClipModeConstants
            Get
                Return mClipMode
            End Get
            Set(value As MSMask.ClipModeConstants)
                mClipMode = value
                CutCopyMaskFormat = If(value = MSMask.ClipModeConstants.mskIncludeLiterals, MaskFormat.IncludeLiterals, MaskFormat.ExcludePromptAndLiterals)
            End Set
        End Property

        Public ReadOnly Property FormattedText As String
            Get
                If MaskedTextProvider Is Nothing Then Return Text
                Return MaskedTextProvider.ToString(True, True)
            End Get
        End Property

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(value As Integer)
                SelectionStart = value
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(value As Integer)
                SelectionLength = value
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Dim lAntes As Boolean = mNaMudanca
            mNaMudanca = True
            Try
                MyBase.OnTextChanged(e)
                If EventsOn(Me) Then RaiseEvent Change()
            Finally
                mNaMudanca = lAntes
            End Try
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim lKeyAscii As Short = CShort(AscW(e.KeyChar))
            RaiseEvent KeyPress(lKeyAscii)
            If Not SwallowKey(e, lKeyAscii) Then MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Dim lKeyCode As Short = CShort(e.KeyCode)
            RaiseEvent KeyDown(lKeyCode, ShiftOf(e))
            If lKeyCode = 0 Then e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    ''' <summary>A VB6 option button: Value is Checked; Click when it becomes checked, by the user or by code.</summary>
    Public Class VB6OptionButton
        Inherits RadioButton

        Public Shadows Event Click()

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        ''' <summary>The VB6 Index of a control-array element: its name's numeric suffix.</summary>
        Public ReadOnly Property Index As Short
            Get
                Return CShort(VB6ControlArray(Of VB6OptionButton).IndexOf(Me))
            End Get
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Checked AndAlso EventsOn(Me) Then RaiseEvent Click()
        End Sub
    End Class

    ''' <summary>A VB6 check box: Value 0 unchecked, 1 checked, 2 grayed (any other non-zero value checks it); Click when Value changes.</summary>
    Public Class VB6CheckBox
        Inherits CheckBox

        Public Shadows Event Click()

        Public Property Value As Short
            Get
                Return CShort(CheckState)
            End Get
            Set(value As Short)
                CheckState = If(value = 0, CheckState.Unchecked, If(value = 2, CheckState.Indeterminate, CheckState.Checked))
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Shadows Property Left As Integer
            Get
                Return ToTwips(MyBase.Left)
            End Get
            Set(value As Integer)
                MyBase.Left = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return ToTwips(MyBase.Top)
            End Get
            Set(value As Integer)
                MyBase.Top = ToPixels(value)
            End Set
        End Property

        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            If EventsOn(Me) Then RaiseEvent Click()
        End Sub
    End Class

    Public Class VB6Frame
        Inherits GroupBox

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Shadows Property Left As Integer
            Get
                Return ToTwips(MyBase.Left)
            End Get
            Set(value As Integer)
                MyBase.Left = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return ToTwips(MyBase.Top)
            End Get
            Set(value As Integer)
                MyBase.Top = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return ToTwips(MyBase.Width)
            End Get
            Set(value As Integer)
                MyBase.Width = ToPixels(value)
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return ToTwips(MyBase.Height)
            End Get
            Set(value As Integer)
                MyBase.Height = ToPixels(value)
            End Set
        End Property

        ''' <summary>VB6 ZOrder: 0 brings the frame to the front, 1 sends it to the back.</summary>
        Public Sub ZOrder(Optional ByVal Position As Short = 0)
            If Position = 0 Then BringToFront() Else SendToBack()
        End Sub
    End Class

    Public Class VB6FrameNoBorder
        Inherits Panel
    End Class

    ''' <summary>A VB6 list box over a ListBox; Click when the selection changes, not on AddItem, RemoveItem or Clear.</summary>
    Public Class VB6ListBox
        Inherits ListBox

        Public Shadows Event Click()

        Private mNewIndex As Integer = -1
        Private mQuiet As Boolean

        ''' <summary>The designer's record of the design-time list (name and item count); the list starts empty.</summary>
        Public Property ItemDataValues As String

        Public Sub AddItem(ByVal Item As Object, Optional ByVal Index As Object = -1)
            mQuiet = True
            Try
                mNewIndex = AddListItem(Items, Item, Index)
            Finally
                mQuiet = False
            End Try
        End Sub

        ''' <summary>Removes an item; the other items keep their selection (Mono's list keeps the old positions selected).</summary>
        Public Sub RemoveItem(ByVal Index As Integer)
            mQuiet = True
            Try
                Dim lSelecionados As New List(Of Integer)
                For Each i As Integer In SelectedIndices
                    If i <> Index Then lSelecionados.Add(If(i > Index, i - 1, i))
                Next
                Items.RemoveAt(Index)
                If SelectionMode <> SelectionMode.One Then
                    ClearSelected()
                    For Each i As Integer In lSelecionados
                        SetSelected(i, True)
                    Next
                End If
            Finally
                mQuiet = False
            End Try
        End Sub

        Public Shadows Sub Clear()
            mQuiet = True
            Try
                Items.Clear()
            Finally
                mQuiet = False
            End Try
        End Sub

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                Return Items(Index).ToString()
            End Get
        End Property

        Public Property ItemData(ByVal Index As Integer) As Integer
            Get
                Return ListItemData(Items, Index)
            End Get
            Set(value As Integer)
                SetListItemData(Items, Index, value)
            End Set
        End Property

        ''' <summary>The current item; in a multiple-selection list, setting it leaves the selection as it was (VB6).</summary>
        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                Dim lEra As Boolean = SelectionMode <> SelectionMode.One AndAlso value >= 0 AndAlso GetSelected(value)
                SelectedIndex = value
                If SelectionMode <> SelectionMode.One AndAlso value >= 0 AndAlso Not lEra Then SetSelected(value, False)
            End Set
        End Property

        Public Property Selected(ByVal Index As Integer) As Boolean
            Get
                Return GetSelected(Index)
            End Get
            Set(value As Boolean)
                SetSelected(Index, value)
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return SelectedIndices.Count
            End Get
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mQuiet AndAlso EventsOn(Me) Then RaiseEvent Click()
        End Sub
    End Class

    ''' <summary>
    ''' A VB6 list box with check boxes: Selected(i) is the item's check. Click when the current item or a
    ''' check changes; while Click runs for a check, Selected already gives the new state.
    ''' </summary>
    Public Class VB6CheckedListBox
        Inherits CheckedListBox

        Public Shadows Event Click()

        Private mNewIndex As Integer = -1
        Private mQuiet As Boolean
        Private mChangingIndex As Integer = -1
        Private mChangingValue As Boolean

        Public Sub AddItem(ByVal Item As Object, Optional ByVal Index As Object = -1)
            mQuiet = True
            Try
                mNewIndex = AddListItem(Items, Item, Index)
            Finally
                mQuiet = False
            End Try
        End Sub

        Public Shadows Sub Clear()
            mQuiet = True
            Try
                Items.Clear()
            Finally
                mQuiet = False
            End Try
        End Sub

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                Return Items(Index).ToString()
            End Get
        End Property

        Public Property ItemData(ByVal Index As Integer) As Integer
            Get
                Return ListItemData(Items, Index)
            End Get
            Set(value As Integer)
                SetListItemData(Items, Index, value)
            End Set
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Property Selected(ByVal Index As Integer) As Boolean
            Get
                If Index = mChangingIndex Then Return mChangingValue
                Return GetItemChecked(Index)
            End Get
            Set(value As Boolean)
                SetItemChecked(Index, value)
            End Set
        End Property

        Protected Overrides Sub OnItemCheck(ice As ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            If mQuiet OrElse Not EventsOn(Me) Then Return
            mChangingIndex = ice.Index
            mChangingValue = (ice.NewValue = CheckState.Checked)
            Try
                RaiseEvent Click()
            Finally
                mChangingIndex = -1
            End Try
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mQuiet AndAlso EventsOn(Me) Then RaiseEvent Click()
        End Sub
    End Class

    Public Class VB6ProgressBar
        Inherits ProgressBar

        ''' <summary>VB6 Align (VBRUN.AlignConstants): 0 none, 1 top, 2 bottom, 3 left, 4 right of the container.</summary>
        Public Property Align As Short
            Get
                Return CShort(Array.IndexOf(cDocks, Dock))
            End Get
            Set(value As Short)
                Dock = cDocks(value)
            End Set
        End Property

        Private Shared ReadOnly cDocks As DockStyle() = {DockStyle.None, DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}
    End Class

    ''' <summary>A VB6 line: X1/Y1 to X2/Y2 in twips within its Container, drawn in ForeColor.</summary>
    Public Class VB6Line
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private mX1, mY1, mX2, mY2 As Single

        Public Property Name6 As String
        Public Property ParentForm As Form

        Public Shadows Property Container As Control
            Get
                Return Parent
            End Get
            Set(value As Control)
                Parent = value
            End Set
        End Property

        Public Property X1 As Single
            Get
                Return mX1
            End Get
            Set(value As Single)
                mX1 = value
                Place()
            End Set
        End Property

        Public Property Y1 As Single
            Get
                Return mY1
            End Get
            Set(value As Single)
                mY1 = value
                Place()
            End Set
        End Property

        Public Property X2 As Single
            Get
                Return mX2
            End Get
            Set(value As Single)
                mX2 = value
                Place()
            End Set
        End Property

        Public Property Y2 As Single
            Get
                Return mY2
            End Get
            Set(value As Single)
                mY2 = value
                Place()
            End Set
        End Property

        Private Sub Place()
            SetBounds(CInt(Math.Min(mX1, mX2) / TwipsPerPixel), CInt(Math.Min(mY1, mY2) / TwipsPerPixel),
                      Math.Max(1, CInt(Math.Abs(mX2 - mX1) / TwipsPerPixel)), Math.Max(1, CInt(Math.Abs(mY2 - mY1) / TwipsPerPixel)))
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim lDown As Boolean = (mX2 - mX1) * (mY2 - mY1) >= 0
            ' This stub draws the line one pixel wide in ForeColor. A VB6 Line has no ForeColor;
            ' it is drawn with BorderColor, BorderWidth and BorderStyle, and this stub offers none
            ' of these.
            Using lPen As New Pen(ForeColor)
                If lDown Then
                    e.Graphics.DrawLine(lPen, 0, 0, Width - 1, Height - 1)
                Else
                    e.Graphics.DrawLine(lPen, 0, Height - 1, Width - 1, 0)
                End If
            End Using
        End Sub
    End Class

    ''' <summary>Marks where the converter left a control it could not place; it shows nothing.</summary>
    Public Class VB6Placeholder
        Inherits Control
    End Class

    ''' <summary>
    ''' The VB6 common dialog over the WinForms file dialogs: Action = 1 (ShowOpen) or 2 (ShowSave)
    ''' shows the dialog modally; FileName and FileTitle then hold the chosen file, or "" on Cancel,
    ''' which raises error 32755 when CancelError is set.
    ''' </summary>
    Public Class VB6CommonDialog
        Inherits Component

        Private Const cdlCancel As Integer = 32755

        Private mAction As Short

        Public Property FileName As String = ""
        Public Property FileTitle As String = ""
        Public Property Filter As String = ""
        Public Property InitDir As String = ""
        Public Property DialogTitle As String = ""
        Public Property CancelError As Boolean

        Public Property OpenFileDialog As OpenFileDialog
        Public Property SaveFileDialog As SaveFileDialog
        Public Property ColorDialog As ColorDialog
        Public Property FontDialog As FontDialog
        Public Property PrintDialog As PrintDialog
        Public Property FontSize As Single
        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Form

        Public Property Action As Short
            Get
                Return mAction
            End Get
            Set(value As Short)
                mAction = value
                ' This stub acts only on Action 1 and 2; any other value is stored and nothing is
                ' shown. In VB6, Action 3 to 6 open the Color, Font, Printer and Help dialogs.
                Select Case value
                    Case 1
                        ShowOpen()
                    Case 2
                        ShowSave()
                End Select
            End Set
        End Property

        Private Sub ShowOpen()
            If OpenFileDialog Is Nothing Then OpenFileDialog = New OpenFileDialog()
            ShowFileDialog(OpenFileDialog)
        End Sub

        Private Sub ShowSave()
            If SaveFileDialog Is Nothing Then SaveFileDialog = New SaveFileDialog()
            ShowFileDialog(SaveFileDialog)
        End Sub

        Private Sub ShowFileDialog(ByVal pDialog As FileDialog)
            pDialog.Filter = Filter
            pDialog.InitialDirectory = InitDir
            pDialog.Title = DialogTitle
            ' This stub always opens the dialog with an empty file name. VB6 offers a FileName set
            ' before the dialog opens as the dialog's initial file name.
            pDialog.FileName = ""
            If pDialog.ShowDialog(ParentForm) = DialogResult.OK Then
                FileName = pDialog.FileName
                FileTitle = IO.Path.GetFileName(FileName)
            Else
                FileName = ""
                FileTitle = ""
                If CancelError Then Err.Raise(cdlCancel, , "Cancel was selected.")
            End If
        End Sub
    End Class

End Namespace
