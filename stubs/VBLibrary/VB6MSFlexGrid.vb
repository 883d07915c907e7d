' Stand-in for VBLibrary's VB6MSFlexGrid (part of the VB6 migration runtime stand-in),
' with the MSFlexGridLib enums: an owner-drawn grid of text cells worked through a current cell
' (Row/Col then Text), row 0 the fixed header, widths in twips, a click moving Row/Col first.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel

Namespace VBLibrary

    ''' <summary>The cells and per-column settings of a VB6MSFlexGrid. The indexed properties live here so that
    ''' VB6MSFlexGrid can add the set_ColWidth-style subs that the migrated code also calls.</summary>
    Public Class VB6MSFlexGridCells
        Inherits VB6Control

        Friend Class Cell
            Friend Text As String = ""
            Friend Alignment As Integer = -1
            Friend Picture As Image
            Friend PictureAlignment As Integer = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            Friend BackColor As Color = Color.Empty
            Friend FontBold As Boolean
        End Class

        Friend Const DefaultColWidth As Integer = 960
        Friend Const GeneralAlignment As Integer = 9

        Friend ReadOnly mCells As New List(Of Cell())
        Friend mCols As Integer = 2
        Friend mColWidth As New List(Of Integer)
        Friend mColAlignment As New List(Of Integer)
        Friend mFixedAlignment As New List(Of Integer)

        Public Sub New()
            ResizeColumns(2)
            ResizeRows(2)
        End Sub

        Friend Sub ResizeRows(ByVal pRows As Integer)
            If pRows < 0 Then Throw New ArgumentException("Invalid Rows value")
            If mCells.Count > pRows Then mCells.RemoveRange(pRows, mCells.Count - pRows)
            While mCells.Count < pRows
                mCells.Add(NewRow(mCols))
            End While
        End Sub

        Private Shared Function NewRow(ByVal pCols As Integer) As Cell()
            Dim lRow(pCols - 1) As Cell
            For i As Integer = 0 To pCols - 1
                lRow(i) = New Cell()
            Next
            Return lRow
        End Function

        Friend Sub ResizeColumns(ByVal pCols As Integer)
            If pCols < 0 Then Throw New ArgumentException("Invalid Cols value")
            For r As Integer = 0 To mCells.Count - 1
                Dim lRow As Cell() = mCells(r)
                ReDim Preserve lRow(pCols - 1)
                For c As Integer = mCols To pCols - 1
                    lRow(c) = New Cell()
                Next
                mCells(r) = lRow
            Next
            For Each lList As List(Of Integer) In {mColWidth, mColAlignment, mFixedAlignment}
                If lList.Count > pCols Then lList.RemoveRange(pCols, lList.Count - pCols)
                While lList.Count < pCols
                    lList.Add(If(lList Is mColWidth, DefaultColWidth, If(lList Is mColAlignment, GeneralAlignment, -1)))
                End While
            Next
            mCols = pCols
        End Sub

        Friend Sub CheckCol(ByVal Index As Integer)
            If Index < 0 OrElse Index >= mCols Then Throw New ArgumentOutOfRangeException("Index", "Subscript out of range")
        End Sub

        ''' <summary>Width of a column in twips; a negative width gives the default.</summary>
        Public Property ColWidth(ByVal Index As Integer) As Integer
            Get
                CheckCol(Index)
                Return mColWidth(Index)
            End Get
            Set(value As Integer)
                CheckCol(Index)
                mColWidth(Index) = If(value < 0, DefaultColWidth, value)
                Invalidate()
            End Set
        End Property

        Public Property ColAlignment(ByVal Index As Integer) As MSFlexGridLib.AlignmentSettings
            Get
                CheckCol(Index)
                Return CType(mColAlignment(Index), MSFlexGridLib.AlignmentSettings)
            End Get
            Set(value As MSFlexGridLib.AlignmentSettings)
                CheckCol(Index)
                mColAlignment(Index) = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Alignment of the fixed (header) cells of a column; unset, they follow ColAlignment.</summary>
        Public Property FixedAlignment(ByVal Index As Integer) As MSFlexGridLib.AlignmentSettings
            Get
                CheckCol(Index)
                Return CType(If(mFixedAlignment(Index) < 0, mColAlignment(Index), mFixedAlignment(Index)), MSFlexGridLib.AlignmentSettings)
            End Get
            Set(value As MSFlexGridLib.AlignmentSettings)
                CheckCol(Index)
                mFixedAlignment(Index) = value
                Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>VB6 MSFlexGrid: Rows x Cols text cells, a current cell (Row, Col) with a selection extent
    ''' (RowSel, ColSel), FixedRows = 1 header row, owner-drawn with a vertical scroll bar.</summary>
    Public Class VB6MSFlexGrid
        Inherits VB6MSFlexGridCells
        Implements ISupportInitialize

        ''' <summary>
        ''' Only Click and DblClick are raised here; moving the current cell raises no RowColChange,
        ''' SelChange, EnterCell or LeaveCell, unlike MSFlexGrid.
        ''' </summary>
        Public Shadows Event Click()
        Public Event DblClick()

        ''' <summary>
        ''' FixedRows is fixed at one header row here, whereas MSFlexGrid lets it be set, zero
        ''' included.
        ''' </summary>
        Private Const FixedRows As Integer = 1
        Private mRow As Integer = 1
        Private mCol As Integer = 0
        Private mRowSel As Integer = 1
        Private mColSel As Integer = 0
        Private mFixedCols As Integer = 0
        Private mTopRow As Integer = 1
        Private mRedraw As Boolean = True
        Private WithEvents mScroll As VScrollBar
        Private mBoldFont As Font

        ' Settings the designers make; they are kept, the look they ask for is drawn where noted in OnPaint.
        Public Property AllowBigSelection As Boolean = True
        ''' <summary>
        ''' AllowUserResizing is only stored; the mouse cannot resize columns here as it can in
        ''' MSFlexGrid.
        ''' </summary>
        Public Property AllowUserResizing As MSFlexGridLib.AllowUserResizeSettings
        Public Property Appearance As MSFlexGridLib.AppearanceSettings
        Public Property BackColorBkg As Color = Color.Empty
        Public Property BackColorFixed As Color = Color.Empty
        Public Property BackColorSel As Color = Color.Empty
        Public Property BorderStyle As MSFlexGridLib.BorderStyleSettings
        Public Property FocusRect As MSFlexGridLib.FocusRectSettings
        Public Property ForeColorFixed As Color = Color.Empty
        Public Property ForeColorSel As Color = Color.Empty
        ''' <summary>
        ''' FormatString is only stored here, whereas in MSFlexGrid setting it also fills the header
        ''' cells and sets column widths and alignments.
        ''' </summary>
        Public Property FormatString As String
        Public Property GridColor As Color = Color.Empty
        Public Property GridColorFixed As Color = Color.Empty
        Public Property GridLines As MSFlexGridLib.GridLineSettings = MSFlexGridLib.GridLineSettings.flexGridFlat
        Public Property GridLinesFixed As MSFlexGridLib.GridLineSettings = MSFlexGridLib.GridLineSettings.flexGridInset
        Public Property GridLineWidth As Short = 1
        ''' <summary>
        ''' HighLight is only stored; OnPaint always highlights the selection, even under
        ''' flexHighlightNever, which in MSFlexGrid hides it.
        ''' </summary>
        Public Property HighLight As MSFlexGridLib.HighLightSettings
        ''' <summary>
        ''' No horizontal scroll bar is ever shown here, even with flexScrollBarBoth and columns
        ''' wider than the control, unlike MSFlexGrid.
        ''' </summary>
        Public Property ScrollBars As MSFlexGridLib.ScrollBarsSettings = MSFlexGridLib.ScrollBarsSettings.flexScrollBarBoth
        Public Property SelectionMode As MSFlexGridLib.SelectionModeSettings
        Public Property HelpContextID As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True)
            BackColor = SystemColors.Window
            ' There is no key handling here, so arrow keys do not move the current cell as they do
            ' in MSFlexGrid.
            TabStop = True
            mScroll = New VScrollBar With {.Dock = DockStyle.Right, .Visible = False, .Minimum = 0}
            Controls.Add(mScroll)
        End Sub

        ' The set_X(index, value) calls of the migrated code, beside the indexed properties.
        Public Shadows Sub set_ColWidth(ByVal Index As Integer, ByVal value As Integer)
            ColWidth(Index) = value
        End Sub

        Public Shadows Sub set_ColAlignment(ByVal Index As Integer, ByVal value As MSFlexGridLib.AlignmentSettings)
            ColAlignment(Index) = value
        End Sub

        Public Shadows Sub set_FixedAlignment(ByVal Index As Integer, ByVal value As MSFlexGridLib.AlignmentSettings)
            FixedAlignment(Index) = value
        End Sub

        ''' <summary>Number of rows, header included; new rows are empty, setting fewer drops the rows past them.</summary>
        Public Property Rows As Integer
            Get
                Return mCells.Count
            End Get
            Set(value As Integer)
                ResizeRows(value)
                If mRow >= value Then mRow = Math.Max(value - 1, 0)
                If mRowSel >= value Then mRowSel = mRow
                Changed()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols
            End Get
            Set(value As Integer)
                ResizeColumns(value)
                If mCol >= value Then mCol = Math.Max(value - 1, 0)
                If mColSel >= value Then mColSel = mCol
                Changed()
            End Set
        End Property

        ''' <summary>Current row; setting it also makes it the whole selection (RowSel = Row).</summary>
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Rows Then Throw New ArgumentException("Invalid Row value")
                mRow = value
                mRowSel = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Current column; setting it also makes it the whole selection (ColSel = Col).</summary>
        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= mCols Then Throw New ArgumentException("Invalid Col value")
                mCol = value
                mColSel = value
                Invalidate()
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return mRowSel
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Rows Then Throw New ArgumentException("Invalid Row value")
                mRowSel = value
                Invalidate()
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= mCols Then Throw New ArgumentException("Invalid Col value")
                mColSel = value
                Invalidate()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
            Set(value As Integer)
                mFixedCols = value
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property Current As Cell
            Get
                If mRow >= Rows OrElse mCol >= mCols Then Throw New ArgumentException("Invalid Row or Col value")
                Return mCells(mRow)(mCol)
            End Get
        End Property

        ''' <summary>Text of the current cell (Row, Col).</summary>
        Public Shadows Property Text As String
            Get
                Return Current.Text
            End Get
            Set(value As String)
                Current.Text = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property CellAlignment As MSFlexGridLib.AlignmentSettings
            Get
                Dim lCell As Cell = Current
                Return CType(If(lCell.Alignment < 0, mColAlignment(mCol), lCell.Alignment), MSFlexGridLib.AlignmentSettings)
            End Get
            Set(value As MSFlexGridLib.AlignmentSettings)
                Current.Alignment = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The picture of the current cell: the very object that was set (callers compare with Is).</summary>
        Public Property CellPicture As Image
            Get
                Return Current.Picture
            End Get
            Set(value As Image)
                Current.Picture = value
                Invalidate()
            End Set
        End Property

        Public Property CellPictureAlignment As MSFlexGridLib.AlignmentSettings
            Get
                Return CType(Current.PictureAlignment, MSFlexGridLib.AlignmentSettings)
            End Get
            Set(value As MSFlexGridLib.AlignmentSettings)
                Current.PictureAlignment = value
                Invalidate()
            End Set
        End Property

        Public Property CellBackColor As Color
            Get
                Return Current.BackColor
            End Get
            Set(value As Color)
                Current.BackColor = value
                Invalidate()
            End Set
        End Property

        Public Property CellFontBold As Boolean
            Get
                Return Current.FontBold
            End Get
            Set(value As Boolean)
                Current.FontBold = value
                Invalidate()
            End Set
        End Property

        ''' <summary>VB6 Redraw; kept, and painting goes on (the designers set it False and few forms set it back).</summary>
        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(value As Boolean)
                mRedraw = value
                If value Then Invalidate()
            End Set
        End Property

        ''' <summary>Empties every cell (text, picture, formatting); rows, columns and the current cell stay.</summary>
        Public Sub Clear()
            For Each lRow As Cell() In mCells
                For c As Integer = 0 To lRow.Length - 1
                    lRow(c) = New Cell()
                Next
            Next
            Invalidate()
        End Sub

        Public Sub SetFocus()
            Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- Drawing and mouse ----

        Private ReadOnly Property RowHeight As Integer
            Get
                Return Math.Max(Font.Height + 2, 15)
            End Get
        End Property

        Private ReadOnly Property VisibleRows As Integer
            Get
                Return Math.Max((ClientSize.Height - FixedRows * RowHeight) \ RowHeight, 1)
            End Get
        End Property

        Private Sub Changed()
            If mScroll Is Nothing Then Return
            Dim lScrollable As Integer = Rows - FixedRows
            Dim lShow As Boolean = lScrollable > VisibleRows AndAlso (ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical OrElse ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarBoth)
            If lShow Then
                mScroll.LargeChange = VisibleRows
                mScroll.Maximum = lScrollable - 1
                mScroll.Value = Math.Min(Math.Max(mTopRow - FixedRows, 0), lScrollable - VisibleRows)
            Else
                mTopRow = FixedRows
            End If
            mScroll.Visible = lShow
            Invalidate()
        End Sub

        Private Sub mScroll_ValueChanged(sender As Object, e As EventArgs) Handles mScroll.ValueChanged
            mTopRow = FixedRows + mScroll.Value
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Changed()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            mBoldFont = Nothing
            Changed()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If mScroll.Visible Then
                Dim lValue As Integer = mScroll.Value - Math.Sign(e.Delta) * 3
                mScroll.Value = Math.Max(0, Math.Min(lValue, mScroll.Maximum - mScroll.LargeChange + 1))
            End If
        End Sub

        ''' <summary>The rows on screen, top to bottom: the fixed rows, then the data rows from the top row.</summary>
        Private Iterator Function ShownRows() As IEnumerable(Of Integer)
            Dim lCount As Integer = 0
            For r As Integer = 0 To Math.Min(FixedRows, Rows) - 1
                Yield r
                lCount += 1
            Next
            For r As Integer = mTopRow To Rows - 1
                If lCount * RowHeight >= ClientSize.Height Then Exit For
                Yield r
                lCount += 1
            Next
        End Function

        ''' <summary>The cell under a point, or False where no cell is.</summary>
        Private Function HitTest(ByVal pPoint As Point, ByRef pRow As Integer, ByRef pCol As Integer) As Boolean
            Dim lLine As Integer = pPoint.Y \ RowHeight
            Dim lIndex As Integer = 0
            pRow = -1
            For Each r As Integer In ShownRows()
                If lIndex = lLine Then pRow = r
                lIndex += 1
            Next
            If pRow < 0 Then Return False
            Dim lX As Integer = 0
            For c As Integer = 0 To mCols - 1
                Dim lWidth As Integer = mColWidth(c) \ 15
                If pPoint.X >= lX AndAlso pPoint.X < lX + lWidth Then
                    pCol = c
                    Return True
                End If
                lX += lWidth
            Next
            Return False
        End Function

        ''' <summary>A click on a data cell makes it the current cell (the row selected) before Click/DblClick.</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If CanFocus Then Focus()
            Dim lRow, lCol As Integer
            If e.Button = MouseButtons.Left AndAlso HitTest(e.Location, lRow, lCol) AndAlso lRow >= FixedRows AndAlso lCol >= mFixedCols Then
                mRow = lRow
                mCol = lCol
                mRowSel = lRow
                mColSel = If(SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow, mCols - 1, lCol)
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick()
        End Sub

        Private Shared Function OrDefault(ByVal pColor As Color, ByVal pDefault As Color) As Color
            Return If(pColor.IsEmpty, pDefault, pColor)
        End Function

        Private Shared Function AlignmentFlags(ByVal pAlignment As Integer, ByVal pText As String) As TextFormatFlags
            If pAlignment < 0 OrElse pAlignment > 8 Then
                ' General: numbers to the right, text to the left.
                pAlignment = If(IsNumeric(pText), MSFlexGridLib.AlignmentSettings.flexAlignRightCenter, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            End If
            Dim lFlags As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
            Select Case pAlignment \ 3
                Case 1 : lFlags = lFlags Or TextFormatFlags.HorizontalCenter
                Case 2 : lFlags = lFlags Or TextFormatFlags.Right
            End Select
            Select Case pAlignment Mod 3
                Case 1 : lFlags = lFlags Or TextFormatFlags.VerticalCenter
                Case 2 : lFlags = lFlags Or TextFormatFlags.Bottom
            End Select
            Return lFlags
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim lHeight As Integer = RowHeight
            Dim lClientWidth As Integer = ClientSize.Width - If(mScroll.Visible, mScroll.Width, 0)
            g.Clear(OrDefault(BackColorBkg, SystemColors.AppWorkspace))
            If mBoldFont Is Nothing Then mBoldFont = New Font(Font, FontStyle.Bold)
            Dim lRow1 As Integer = Math.Min(mRow, mRowSel), lRow2 As Integer = Math.Max(mRow, mRowSel)
            Dim lCol1 As Integer = Math.Min(mCol, mColSel), lCol2 As Integer = Math.Max(mCol, mColSel)
            If SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow Then lCol1 = 0 : lCol2 = mCols - 1
            Dim lY As Integer = 0
            For Each r As Integer In ShownRows()
                Dim lX As Integer = 0
                For c As Integer = 0 To mCols - 1
                    ' Twips become pixels at a fixed 15 per pixel here, whereas MSFlexGrid follows
                    ' the screen's real twips per pixel, so widths differ on screens other than 96
                    ' DPI.
                    Dim lWidth As Integer = mColWidth(c) \ 15
                    If lWidth > 0 AndAlso lX < lClientWidth Then
                        Dim lCell As Cell = mCells(r)(c)
                        Dim lRect As New Rectangle(lX, lY, lWidth, lHeight)
                        Dim lFixed As Boolean = r < FixedRows OrElse c < mFixedCols
                        Dim lSelected As Boolean = Not lFixed AndAlso r >= lRow1 AndAlso r <= lRow2 AndAlso c >= lCol1 AndAlso c <= lCol2
                        Dim lBack, lFore As Color
                        If lFixed Then
                            lBack = OrDefault(BackColorFixed, SystemColors.Control) : lFore = OrDefault(ForeColorFixed, SystemColors.ControlText)
                        ElseIf lSelected Then
                            lBack = OrDefault(BackColorSel, SystemColors.Highlight) : lFore = OrDefault(ForeColorSel, SystemColors.HighlightText)
                        Else
                            lBack = OrDefault(lCell.BackColor, BackColor) : lFore = ForeColor
                        End If
                        Using lBrush As New SolidBrush(lBack)
                            g.FillRectangle(lBrush, lRect)
                        End Using
                        If lCell.Picture IsNot Nothing Then DrawPicture(g, lCell, lRect)
                        Dim lAlignment As Integer = lCell.Alignment
                        If lAlignment < 0 Then lAlignment = If(r < FixedRows, CInt(FixedAlignment(c)), mColAlignment(c))
                        Dim lText As Rectangle = Rectangle.Inflate(lRect, -2, 0)
                        TextRenderer.DrawText(g, lCell.Text, If(lCell.FontBold, mBoldFont, Font), lText, lFore, AlignmentFlags(lAlignment, lCell.Text))
                        ' flexGridFlat and flexGridInset are drawn alike as plain one-pixel lines
                        ' here, and GridLineWidth is ignored, unlike MSFlexGrid.
                        Dim lLines As MSFlexGridLib.GridLineSettings = If(lFixed, GridLinesFixed, GridLines)
                        If lLines <> MSFlexGridLib.GridLineSettings.flexGridNone Then
                            Using lPen As New Pen(If(lFixed, OrDefault(GridColorFixed, SystemColors.ControlDark), OrDefault(GridColor, Color.Silver)))
                                g.DrawLine(lPen, lRect.Right - 1, lRect.Top, lRect.Right - 1, lRect.Bottom - 1)
                                g.DrawLine(lPen, lRect.Left, lRect.Bottom - 1, lRect.Right - 1, lRect.Bottom - 1)
                            End Using
                        End If
                    End If
                    lX += lWidth
                Next
                lY += lHeight
            Next
            If BorderStyle <> MSFlexGridLib.BorderStyleSettings.flexBorderNone Then
                ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            End If
            MyBase.OnPaint(e)
        End Sub

        Private Shared Sub DrawPicture(ByVal g As Graphics, ByVal pCell As Cell, ByVal pRect As Rectangle)
            Dim lSize As Size = pCell.Picture.Size
            If lSize.Height > pRect.Height Then lSize = New Size(lSize.Width * pRect.Height \ Math.Max(lSize.Height, 1), pRect.Height)
            Dim lX As Integer = pRect.Left
            Dim lY As Integer = pRect.Top
            Select Case pCell.PictureAlignment \ 3
                Case 1 : lX = pRect.Left + (pRect.Width - lSize.Width) \ 2
                Case 2 : lX = pRect.Right - lSize.Width
            End Select
            Select Case pCell.PictureAlignment Mod 3
                Case 1 : lY = pRect.Top + (pRect.Height - lSize.Height) \ 2
                Case 2 : lY = pRect.Bottom - lSize.Height
            End Select
            g.DrawImage(pCell.Picture, New Rectangle(lX, lY, lSize.Width, lSize.Height))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso mBoldFont IsNot Nothing Then mBoldFont.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Namespace MSFlexGridLib

        ''' <summary>
        ''' This enum stops short of MSFlexGrid's flexAlignRightTop (6), flexAlignRightBottom (8)
        ''' and flexAlignGeneral (9); those values reach the code here only as plain integers.
        ''' </summary>
        Public Enum AlignmentSettings
            flexAlignLeftTop = 0
            flexAlignLeftCenter = 1
            flexAlignLeftBottom = 2
            flexAlignCenterTop = 3
            flexAlignCenterCenter = 4
            flexAlignCenterBottom = 5
            flexAlignRightCenter = 7
        End Enum

        Public Enum AllowUserResizeSettings
            flexResizeColumns = 1
        End Enum

        Public Enum AppearanceSettings
            flexFlat = 0
        End Enum

        Public Enum BorderStyleSettings
            flexBorderNone = 0
        End Enum

        Public Enum FocusRectSettings
            flexFocusNone = 0
        End Enum

        Public Enum GridLineSettings
            flexGridNone = 0
            flexGridFlat = 1
            flexGridInset = 2
        End Enum

        Public Enum HighLightSettings
            flexHighlightNever = 0
        End Enum

        Public Enum ScrollBarsSettings
            flexScrollBarVertical = 2
            flexScrollBarBoth = 3
        End Enum

        Public Enum SelectionModeSettings
            flexSelectionByRow = 1
        End Enum

    End Namespace

End Namespace
