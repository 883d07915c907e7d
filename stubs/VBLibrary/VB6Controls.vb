' Stand-in for VBLibrary's VB6 controls (part of the VB6 migration runtime stand-in):
' WinForms controls with the VB6 members and events that CadGer's forms use.
Imports System.Windows.Forms
Imports System.ComponentModel

Namespace VBLibrary

    ''' <summary>
    ''' This stub's VB6 controls convert code-set positions and sizes with a fixed 15 twips per
    ''' pixel and never read the screen. VB6 takes the ratio from the display, through
    ''' Screen.TwipsPerPixelX and TwipsPerPixelY, and that ratio is 15 only at 96 DPI.
    ''' </summary>
    Public Class VB6Menu
        Inherits ToolStripMenuItem

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ''' <summary>VB6 Visible: the item's own setting, whether or not its menu is open.</summary>
        Public Shadows Property Visible As Boolean
            Get
                Return Available
            End Get
            Set(value As Boolean)
                Available = value
            End Set
        End Property
    End Class

    Public Class VB6MainMenu
        Inherits MenuStrip
    End Class

    ''' <summary>A VB6 toolbar button over a ToolStrip item; its Key is read from the item's Tag ("Key" CR key LF).</summary>
    Public Class VB6Button
        Private ReadOnly mItem As ToolStripItem

        Public Sub New(ByVal pItem As ToolStripItem)
            mItem = pItem
        End Sub

        Public ReadOnly Property Item As ToolStripItem
            Get
                Return mItem
            End Get
        End Property

        Public ReadOnly Property Key As String
            Get
                Return TagValue(mItem.Tag, "Key")
            End Get
        End Property

        Public Property Enabled As Boolean
            Get
                Return mItem.Enabled
            End Get
            Set(value As Boolean)
                mItem.Enabled = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mItem.Available
            End Get
            Set(value As Boolean)
                mItem.Available = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return mItem.Text
            End Get
            Set(value As String)
                mItem.Text = value
            End Set
        End Property

        Friend Shared Function TagValue(ByVal pTag As Object, ByVal pName As String) As String
            Dim lTag As String = CStr(If(pTag, ""))
            For Each lLine As String In lTag.Split(ChrW(10))
                Dim lParts As String() = lLine.Split(ChrW(13))
                If lParts.Length = 2 AndAlso String.Equals(lParts(0), pName, StringComparison.OrdinalIgnoreCase) Then Return lParts(1)
            Next
            Return ""
        End Function
    End Class

    ''' <summary>The buttons of a toolbar: Item(position from 1) or Item(key).</summary>
    Public Class VB6Buttons
        Implements IEnumerable

        Private ReadOnly mStrip As ToolStrip

        Public Sub New(ByVal pStrip As ToolStrip)
            mStrip = pStrip
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As VB6Button
            Get
                If TypeOf Index Is String Then
                    For Each lItem As ToolStripItem In mStrip.Items
                        If String.Equals(VB6Button.TagValue(lItem.Tag, "Key"), CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return New VB6Button(lItem)
                    Next
                    Throw New ArgumentException("Button not found: " & CStr(Index))
                End If
                Return New VB6Button(mStrip.Items(CInt(Index) - 1))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mStrip.Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim lList As New List(Of VB6Button)
            For Each lItem As ToolStripItem In mStrip.Items
                lList.Add(New VB6Button(lItem))
            Next
            Return lList.GetEnumerator()
        End Function
    End Class

    ''' <summary>A VB6 toolbar wrapping the ToolStrip that the designer builds.</summary>
    Public Class VB6Toolbar
        Inherits Control
        Implements ISupportInitialize

        Public Event ButtonClick(ByVal Button As VB6Button)

        Private mStrip As ToolStrip

        Public Property ButtonHeight As Single
        Public Property ButtonWidth As Single
        Public Property ImageList As VB6ImageList

        Public Property ToolStrip As ToolStrip
            Get
                Return mStrip
            End Get
            Set(value As ToolStrip)
                mStrip = value
            End Set
        End Property

        Public ReadOnly Property Buttons As VB6Buttons
            Get
                Return New VB6Buttons(mStrip)
            End Get
        End Property

        ''' <summary>A click on a button of the strip (by the mouse or PerformClick).</summary>
        Private Sub Item_Click(sender As Object, e As EventArgs)
            RaiseEvent ButtonClick(New VB6Button(CType(sender, ToolStripItem)))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Visible = False
            For Each lItem As ToolStripItem In mStrip.Items
                If TypeOf lItem Is ToolStripButton Then AddHandler lItem.Click, AddressOf Item_Click
            Next
        End Sub
    End Class

    ''' <summary>The panels of a status bar, from 1.</summary>
    Public Class VB6Panels
        Private ReadOnly mStrip As StatusStrip

        Public Sub New(ByVal pStrip As StatusStrip)
            mStrip = pStrip
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As ToolStripItem
            Get
                Return mStrip.Items(Index - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mStrip.Items.Count
            End Get
        End Property
    End Class

    ''' <summary>A VB6 status bar wrapping the StatusStrip that the designer builds.</summary>
    Public Class VB6StatusBar
        Inherits Control
        Implements ISupportInitialize

        Public Property StatusStrip As StatusStrip

        Public ReadOnly Property Panels As VB6Panels
            Get
                Return New VB6Panels(StatusStrip)
            End Get
        End Property

        ''' <summary>Width in pixels of the wrapped strip.</summary>
        Public Shadows Property Width As Integer
            Get
                Return StatusStrip.Width
            End Get
            Set(value As Integer)
                StatusStrip.Width = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Visible = False
        End Sub
    End Class

    Public Class VB6ImageList
        Inherits Component
        Implements ISupportInitialize

        Public Property ImageList As ImageList
        Public Property MaskColor As System.Drawing.Color
        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Form

        ''' <summary>Where a WinForms control takes an image list (a tree view), the wrapped list serves.</summary>
        Public Shared Widening Operator CType(ByVal pList As VB6ImageList) As ImageList
            Return If(pList Is Nothing, Nothing, pList.ImageList)
        End Operator

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class VB6Timer
        Inherits Timer

        Public Event Timer()

        Public Property Name6 As String
        Public Property ParentForm As Form

        Public Sub New()
        End Sub

        Public Sub New(ByVal pContainer As IContainer)
            MyBase.New(pContainer)
        End Sub

        Protected Overrides Sub OnTick(e As EventArgs)
            MyBase.OnTick(e)
            RaiseEvent Timer()
        End Sub
    End Class

    Public Class VB6PictureBox
        Inherits PictureBox

        Public Property Appearance As VB6AppearanceConstants
        Public Property AutoRedraw As Boolean

        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return CType(If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, 0, 1), VB6BorderStyleConstants)
            End Get
            Set(value As VB6BorderStyleConstants)
                MyBase.BorderStyle = If(value = 0, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        ''' <summary>The VB6 Picture: the picture set by code, else the one the designer set (as BackgroundImage).</summary>
        Public Property Picture As System.Drawing.Image
            Get
                Return If(Image, BackgroundImage)
            End Get
            Set(value As System.Drawing.Image)
                Image = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A VB6 label: Caption is Text; a transparent BackStyle shows the container through the label
    ''' whatever BackColor is set; Alignment 0 left, 1 right, 2 centre; geometry set by code in twips.
    ''' </summary>
    Public Class VB6Label
        Inherits Label

        Private mBackStyle As VB6BackStyleConstants = VB6BackStyleConstants.vbOpaque
        Private mBackColor As System.Drawing.Color = System.Drawing.SystemColors.Control

        Public Property Appearance As VB6AppearanceConstants

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property BackStyle As VB6BackStyleConstants
            Get
                Return mBackStyle
            End Get
            Set(value As VB6BackStyleConstants)
                mBackStyle = value
                MyBase.BackColor = If(value = VB6BackStyleConstants.vbTransparent, System.Drawing.Color.Transparent, mBackColor)
            End Set
        End Property

        Public Property Alignment As VBRUN.AlignmentConstants
            Get
                Select Case TextAlign
                    Case System.Drawing.ContentAlignment.TopRight, System.Drawing.ContentAlignment.MiddleRight, System.Drawing.ContentAlignment.BottomRight
                        Return VBRUN.AlignmentConstants.vbRightJustify
                    Case System.Drawing.ContentAlignment.TopCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.BottomCenter
                        Return VBRUN.AlignmentConstants.vbCenter
                End Select
                Return VBRUN.AlignmentConstants.vbLeftJustify
            End Get
            Set(value As VBRUN.AlignmentConstants)
                Select Case value
                    Case VBRUN.AlignmentConstants.vbRightJustify
                        TextAlign = System.Drawing.ContentAlignment.TopRight
                    Case VBRUN.AlignmentConstants.vbCenter
                        TextAlign = System.Drawing.ContentAlignment.TopCenter
                    Case Else
                        TextAlign = System.Drawing.ContentAlignment.TopLeft
                End Select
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

        ''' <summary>Keeps the colour set for when the label is opaque; while transparent it stays transparent.</summary>
        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            If MyBase.BackColor <> System.Drawing.Color.Transparent Then mBackColor = MyBase.BackColor
            If mBackStyle = VB6BackStyleConstants.vbTransparent AndAlso MyBase.BackColor <> System.Drawing.Color.Transparent Then
                MyBase.BackColor = System.Drawing.Color.Transparent
                Return
            End If
            MyBase.OnBackColorChanged(e)
        End Sub
    End Class

    ''' <summary>A VB6 command button: Caption is Text, Picture the image; while disabled it shows DisabledPicture when one is set.</summary>
    Public Class VB6CommandButton
        Inherits Button

        Public Shadows Event Click()

        Private mPicture As System.Drawing.Image
        Private mDisabledPicture As System.Drawing.Image

        Public Property HelpContextID As Integer
        ''' <summary>
        ''' Style is only stored here, and ShowPicture never reads it. In VB6, Style is read-only at
        ''' run time, and a command button shows Picture and DisabledPicture only when Style is 1
        ''' (graphical).
        ''' </summary>
        Public Property Style As VBRUN.ButtonConstants

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property Picture As System.Drawing.Image
            Get
                Return mPicture
            End Get
            Set(value As System.Drawing.Image)
                mPicture = value
                ShowPicture()
            End Set
        End Property

        Public Property DisabledPicture As System.Drawing.Image
            Get
                Return mDisabledPicture
            End Get
            Set(value As System.Drawing.Image)
                mDisabledPicture = value
                ShowPicture()
            End Set
        End Property

        Private Sub ShowPicture()
            ' This stub shows Picture, or DisabledPicture while the button is disabled, whatever
            ' Style holds. A VB6 button with Style 0 (standard) shows neither picture.
            Image = If(Not Enabled AndAlso mDisabledPicture IsNot Nothing, mDisabledPicture, mPicture)
        End Sub

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            ShowPicture()
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent Click()
        End Sub
    End Class

    ''' <summary>The ItemData of a combo box's entries, by position from 0.</summary>
    Public Class VB6ItemData
        Private ReadOnly mItems As IList

        Friend Sub New(ByVal pItems As IList)
            mItems = pItems
        End Sub

        Default Public Property Item(ByVal Index As Integer) As Integer
            Get
                Return ListItemData(mItems, Index)
            End Get
            Set(value As Integer)
                SetListItemData(mItems, Index, value)
            End Set
        End Property
    End Class

    ''' <summary>An entry of a VB6 list: its text and its ItemData.</summary>
    Friend Class VB6ListEntry
        Friend Text As String
        Friend Data As Integer

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>
    ''' A VB6 combo box. Click when the selection changes (by the user or ListIndex), not on AddItem or
    ''' Clear; Change only when text is typed into an editable combo (never for a drop-down list).
    ''' </summary>
    Public Class VB6ComboBox
        Inherits ComboBox

        Public Shadows Event Click()
        Public Event Change()

        Private mNewIndex As Integer = -1
        Private mQuiet As Boolean

        Public Property HelpContextID As Integer

        Public Property Style As VBRUN.ComboBoxConstants
            Get
                Select Case DropDownStyle
                    Case ComboBoxStyle.Simple
                        Return VBRUN.ComboBoxConstants.vbComboSimple
                    Case ComboBoxStyle.DropDownList
                        Return VBRUN.ComboBoxConstants.vbComboDropdownList
                End Select
                Return VBRUN.ComboBoxConstants.vbComboDropDown
            End Get
            Set(value As VBRUN.ComboBoxConstants)
                Select Case value
                    Case VBRUN.ComboBoxConstants.vbComboSimple
                        DropDownStyle = ComboBoxStyle.Simple
                    Case VBRUN.ComboBoxConstants.vbComboDropdownList
                        DropDownStyle = ComboBoxStyle.DropDownList
                    Case Else
                        DropDownStyle = ComboBoxStyle.DropDown
                End Select
            End Set
        End Property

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

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                Return Items(Index).ToString()
            End Get
        End Property

        ''' <summary>ItemData(i) read and set through the list's default member, so that set_ItemData(i, v) can sit beside it.</summary>
        Public ReadOnly Property ItemData As VB6ItemData
            Get
                Return New VB6ItemData(Items)
            End Get
        End Property

        Public Sub set_ItemData(ByVal Index As Integer, ByVal Value As Integer)
            SetListItemData(Items, Index, Value)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mQuiet AndAlso EventsOn(Me) Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If mQuiet OrElse DropDownStyle = ComboBoxStyle.DropDownList OrElse Not EventsOn(Me) Then Return
            If SelectedIndex >= 0 AndAlso Text = Items(SelectedIndex).ToString() Then Return
            RaiseEvent Change()
        End Sub
    End Class

End Namespace
