' Stand-in for VBLibrary's VB6SSTab (part of the VB6 migration runtime stand-in): the VB6 SSTab over a
' WinForms TabControl whose TabPages the designer adds. Tabs keep their VB6 index while hidden; a disabled
' tab can't be picked by the user; Click(PreviousTab) follows every change of the current tab.
Imports System.Windows.Forms
Imports System.ComponentModel

Namespace VBLibrary

    ''' <summary>The per-tab properties of VB6SSTab. They live here so that VB6SSTab can add the
    ''' set_TabEnabled-style subs that the migrated code also calls.</summary>
    Public Class VB6SSTabPages
        Inherits TabControl

        ''' <summary>Every page in VB6 order, hidden ones included.</summary>
        Friend ReadOnly mPages As New List(Of TabPage)
        Friend ReadOnly mDisabled As New HashSet(Of TabPage)
        Friend mHiding As Boolean

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim lPage As TabPage = TryCast(e.Control, TabPage)
            If lPage IsNot Nothing AndAlso Not mPages.Contains(lPage) Then mPages.Add(lPage)
        End Sub

        Public Property TabEnabled(ByVal Index As Integer) As Boolean
            Get
                Return Not mDisabled.Contains(mPages(Index))
            End Get
            Set(value As Boolean)
                Dim lPage As TabPage = mPages(Index)
                If value Then mDisabled.Remove(lPage) Else mDisabled.Add(lPage)
                lPage.Enabled = value
            End Set
        End Property

        Public Property TabCaption(ByVal Index As Integer) As String
            Get
                Return mPages(Index).Text
            End Get
            Set(value As String)
                mPages(Index).Text = value
            End Set
        End Property

        ''' <summary>A hidden tab leaves the strip and comes back at its place; its index stays.</summary>
        Public Property TabVisible(ByVal Index As Integer) As Boolean
            Get
                Return TabPages.Contains(mPages(Index))
            End Get
            Set(value As Boolean)
                Dim lPage As TabPage = mPages(Index)
                If value = TabPages.Contains(lPage) Then Return
                Dim lSelected As TabPage = SelectedTab
                mHiding = True
                Try
                    If value Then
                        Dim lAt As Integer = 0
                        For i As Integer = 0 To Index - 1
                            If TabPages.Contains(mPages(i)) Then lAt += 1
                        Next
                        TabPages.Insert(lAt, lPage)
                    Else
                        TabPages.Remove(lPage)
                    End If
                    ' The current tab stays current unless it is the one hidden.
                    If lSelected IsNot Nothing AndAlso TabPages.Contains(lSelected) Then SelectedTab = lSelected
                Finally
                    mHiding = False
                End Try
                OnSelectedIndexChanged(EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class VB6SSTab
        Inherits VB6SSTabPages
        Implements ISupportInitialize

        ''' <summary>VB6 Click: the current tab changed, by the user or by code.</summary>
        Public Shadows Event Click(ByRef PreviousTab As Short)

        Private mInitializing As Boolean
        Private mCurrent As Integer = 0
        Private mByCode As Boolean

        Public Property TabCaptionAlignment As System.Drawing.StringAlignment
        Public Property TabMaxWidth As Single

        Public Shadows Sub set_TabEnabled(ByVal Index As Integer, ByVal value As Boolean)
            TabEnabled(Index) = value
        End Sub

        Public Shadows Sub set_TabCaption(ByVal Index As Integer, ByVal value As String)
            TabCaption(Index) = value
        End Sub

        ''' <summary>The current tab, by its VB6 index.</summary>
        Public Property Tab As Integer
            Get
                Return If(SelectedTab Is Nothing, mCurrent, mPages.IndexOf(SelectedTab))
            End Get
            Set(value As Integer)
                Dim lPage As TabPage = mPages(value)
                If Not TabPages.Contains(lPage) Then Return
                mByCode = True
                Try
                    SelectedTab = lPage
                Finally
                    mByCode = False
                End Try
            End Set
        End Property

        ' Width and Height in twips (15 to the pixel).
        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width * 15
            End Get
            Set(value As Integer)
                MyBase.Width = value \ 15
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * 15
            End Get
            Set(value As Integer)
                MyBase.Height = value \ 15
            End Set
        End Property

        ''' <summary>The user can't pick a disabled tab; code can.</summary>
        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            If Not mByCode AndAlso Not mHiding AndAlso e.TabPage IsNot Nothing AndAlso mDisabled.Contains(e.TabPage) Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If mHiding OrElse SelectedTab Is Nothing Then Return
            Dim lNew As Integer = mPages.IndexOf(SelectedTab)
            If lNew = mCurrent Then Return
            Dim lPrevious As Short = CShort(mCurrent)
            mCurrent = lNew
            If Not mInitializing Then RaiseEvent Click(lPrevious)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            If SelectedTab IsNot Nothing Then mCurrent = mPages.IndexOf(SelectedTab)
        End Sub
    End Class

End Namespace
