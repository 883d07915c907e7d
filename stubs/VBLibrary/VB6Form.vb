' Stand-in for VBLibrary, the VB6 migration runtime that CadGer's forms are built on:
' VB6Form and VB6MdiForm over WinForms, with the VB6 life cycle (Load, QueryUnload, Unload),
' modal Show(1), MDI children, twips geometry, Controls6, the loaded-forms list behind Forms6
' and control-array event wiring.
Imports System.Windows.Forms
Imports System.Reflection

Namespace VBLibrary

    Public Class VB6Form
        Inherits Form
        Implements IVB6ComponentContainer

        ''' <summary>The loaded forms in load order (VB6's Forms collection).</summary>
        Friend Shared ReadOnly LoadedForms As New List(Of VB6Form)

        Public Event Unload(ByRef Cancel As Short)
        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)
        Public Shadows Event Activate()

        Private mLoaded As Boolean
        Private mInitializing As Boolean
        Private mUnloading As Boolean
        ' True while this form's QueryUnload/Unload run: an Unload of the form from them adds nothing.
        Private mAsking As Boolean
        Private mQueried As Boolean
        Private mToolTip As ToolTip
        Private mMousePointer As Short

        Public Property MDIChild As Boolean
        Public Property HelpContextID As Integer
        Public Property HelpFile As String = ""
        Public Property DrawWidth As Short
        Public Property FillColor As System.Drawing.Color

        Public Sub New()
            AddHandler Disposed, Sub() LoadedForms.Remove(Me)
        End Sub

        Protected Overridable Sub InitializeComponents()
        End Sub

        ''' <summary>While True the designer builds the form; set back to False, the control arrays get wired.</summary>
        Public Property ObjectIsInitializing As Boolean
            Get
                Return mInitializing
            End Get
            Set(value As Boolean)
                Dim lWasInitializing As Boolean = mInitializing
                mInitializing = value
                If lWasInitializing And Not value Then VB6ControlArrayWiring.WireArrays(Me)
            End Set
        End Property

        Public ReadOnly Property ToolTip1 As ToolTip
            Get
                If mToolTip Is Nothing Then mToolTip = New ToolTip()
                Return mToolTip
            End Get
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property MousePointer As Short
            Get
                Return mMousePointer
            End Get
            Set(value As Short)
                mMousePointer = value
                Cursor = VB6Methods.CursorOf(value)
            End Set
        End Property

        ' VB6 border styles 0..5 in order: None, Fixed Single, Sizable, Fixed Dialog, Fixed/Sizable ToolWindow.
        Private Shared ReadOnly cBorders As FormBorderStyle() = {FormBorderStyle.None, FormBorderStyle.FixedSingle, FormBorderStyle.Sizable,
            FormBorderStyle.FixedDialog, FormBorderStyle.FixedToolWindow, FormBorderStyle.SizableToolWindow}

        Public Shadows Property BorderStyle As VBRUN.FormBorderStyleConstants
            Get
                Return CType(Math.Max(0, Array.IndexOf(cBorders, FormBorderStyle)), VBRUN.FormBorderStyleConstants)
            End Get
            Set(value As VBRUN.FormBorderStyleConstants)
                FormBorderStyle = cBorders(CInt(value))
            End Set
        End Property

        Public Property MaxButton As Boolean
            Get
                Return MaximizeBox
            End Get
            Set(value As Boolean)
                MaximizeBox = value
            End Set
        End Property

        Public Property MinButton As Boolean
            Get
                Return MinimizeBox
            End Get
            Set(value As Boolean)
                MinimizeBox = value
            End Set
        End Property

        ' Geometry in twips, 15 to the pixel.
        Public Shadows Property Left As Integer
            Get
                Return MyBase.Left * 15
            End Get
            Set(value As Integer)
                MyBase.Left = value \ 15
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * 15
            End Get
            Set(value As Integer)
                MyBase.Top = value \ 15
            End Set
        End Property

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

        ''' <summary>VB6's Controls collection: every control on the form, inside frames, panels and tabs too.</summary>
        Public Function Controls6() As List(Of Control)
            Dim lAll As New List(Of Control)
            AddControls(Me, lAll)
            Return lAll
        End Function

        ' User controls keep their own constituents, as in VB6.
        Private Shared Sub AddControls(ByVal pParent As Control, ByVal pAll As List(Of Control))
            For Each lCtl As Control In pParent.Controls
                pAll.Add(lCtl)
                If TypeOf lCtl Is GroupBox OrElse TypeOf lCtl Is Panel OrElse TypeOf lCtl Is TabControl OrElse TypeOf lCtl Is PictureBox Then AddControls(lCtl, pAll)
            Next
        End Sub

        ''' <summary>A control of the form by its name, or the element of a control array by name and VB6 Index.</summary>
        Public Function Controls6(ByVal Name As String, Optional ByVal Index As Object = Nothing) As Object
            If Index IsNot Nothing Then Name = Name & "_" & CInt(Index).ToString("000")
            Const lFlags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
            Dim lProp As PropertyInfo = Me.GetType().GetProperty(Name, lFlags)
            If lProp IsNot Nothing AndAlso lProp.GetIndexParameters().Length = 0 Then Return lProp.GetValue(Me, Nothing)
            Dim lField As FieldInfo = Me.GetType().GetField(Name, lFlags)
            If lField IsNot Nothing Then Return lField.GetValue(Me)
            For Each lCtl As Control In Controls6()
                If String.Equals(lCtl.Name, Name, StringComparison.OrdinalIgnoreCase) Then Return lCtl
            Next
            Throw New ArgumentException("Control not found: " & Name)
        End Function

        ' The key under which Form keeps its Load handlers (EVENT_LOAD in .NET, LoadEvent in Mono).
        Private Shared ReadOnly cLoadKey As Object = LoadKey()

        Private Shared Function LoadKey() As Object
            For Each lName As String In {"EVENT_LOAD", "LoadEvent"}
                Dim lField As FieldInfo = GetType(Form).GetField(lName, BindingFlags.Static Or BindingFlags.NonPublic)
                If lField IsNot Nothing Then Return lField.GetValue(Nothing)
            Next
            Return Nothing
        End Function

        ''' <summary>Raises Load once, without showing the form (VB6 Load).</summary>
        Friend Sub DoLoad()
            If mLoaded Then Return
            If cLoadKey Is Nothing Then
                OnLoad(EventArgs.Empty)
                Return
            End If
            ' Only the form's Load handlers run now; Form's own load work waits until the form is
            ' shown (done before, Mono no longer lets a modal form close).
            mLoaded = True
            LoadedForms.Add(Me)
            Dim lHandlers As EventHandler = TryCast(Events(cLoadKey), EventHandler)
            If lHandlers IsNot Nothing Then lHandlers(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            If Not mLoaded Then
                mLoaded = True
                LoadedForms.Add(Me)
                MyBase.OnLoad(e)
                Return
            End If
            ' Loaded before (Load6): Form's own load work, without raising Load a second time.
            If cLoadKey Is Nothing Then Return
            Dim lHandlers As [Delegate] = Events(cLoadKey)
            If lHandlers IsNot Nothing Then Events.RemoveHandler(cLoadKey, lHandlers)
            Try
                MyBase.OnLoad(e)
            Finally
                If lHandlers IsNot Nothing Then Events.AddHandler(cLoadKey, lHandlers)
            End Try
        End Sub

        Protected Overrides Sub OnActivated(e As EventArgs)
            MyBase.OnActivated(e)
            RaiseEvent Activate()
        End Sub

        Public Shadows Sub Show()
            Show(0)
        End Sub

        ''' <summary>Show(1) is modal and returns when the form closes; Show(0) is modeless, an MDI child where MDIChild is set.</summary>
        Public Shadows Sub Show(ByVal Modal As Object, Optional ByVal OwnerForm As Object = Nothing)
            If IsDisposed Then Return
            If CInt(Modal) = 1 Then
                If Visible Then Return
                ShowDialog()
                ' Unloaded once closed, so that My.Forms makes a new one.
                If Not IsDisposed Then Dispose()
                Return
            End If
            If MDIChild AndAlso VB6MdiForm.MainForm IsNot Nothing AndAlso Not VB6MdiForm.MainForm.IsDisposed Then
                MdiParent = VB6MdiForm.MainForm
            End If
            If TypeOf Me Is VB6MdiForm AndAlso Not Application.MessageLoop AndAlso
               Assembly.GetEntryAssembly() Is Me.GetType().Assembly Then
                ' The program's own main window runs the message loop until it closes.
                Application.Run(Me)
            Else
                MyBase.Show()
                If Visible Then BringToFront()
            End If
        End Sub

        ''' <summary>VB6 Unload: QueryUnload, then Unload; a non-zero Cancel keeps the form. Returns True when unloaded.</summary>
        Friend Function DoUnload() As Boolean
            If IsDisposed Then Return True
            ' Unload Me from the form's own QueryUnload or Unload: the unload under way goes on.
            If mAsking Then Return True
            ' A form never loaded has no Unload events to run.
            If mLoaded AndAlso Not AskUnload(1) Then Return False
            mUnloading = True
            Try
                Close()
            Finally
                mUnloading = False
            End Try
            If Not IsDisposed AndAlso Not Modal Then Dispose()
            Return True
        End Function

        ''' <summary>
        ''' VB6's unload sequence: QueryUnload of this form, then of its MDI children (UnloadMode 4); then the
        ''' children's Unload and this form's Unload. Any non-zero Cancel stops it and keeps every form.
        ''' </summary>
        Private Function AskUnload(ByVal pMode As Short) As Boolean
            Dim lChildren As New List(Of VB6Form)
            For Each lChild As Form In MdiChildren
                Dim lVB6 As VB6Form = TryCast(lChild, VB6Form)
                If lVB6 IsNot Nothing AndAlso lVB6.mLoaded AndAlso Not lVB6.mUnloading Then lChildren.Add(lVB6)
            Next
            Dim lDone As Boolean = False
            mAsking = True
            Try
                Dim lCancel As Short = 0
                RaiseEvent QueryUnload(lCancel, pMode)
                If lCancel <> 0 Then Return False
                For Each lChild As VB6Form In lChildren
                    If Not lChild.mQueried Then
                        lChild.RaiseQueryUnload(lCancel, 4)
                        If lCancel <> 0 Then Return False
                    End If
                Next
                For Each lChild As VB6Form In lChildren
                    lChild.RaiseUnload(lCancel)
                    If lCancel <> 0 Then Return False
                    ' Closing with this form, it raises no VB6 event again.
                    lChild.mUnloading = True
                Next
                RaiseEvent Unload(lCancel)
                lDone = lCancel = 0
                Return lDone
            Finally
                mAsking = False
                For Each lChild As VB6Form In lChildren
                    lChild.mQueried = False
                    If Not lDone Then lChild.mUnloading = False
                Next
            End Try
        End Function

        Private Sub RaiseQueryUnload(ByRef pCancel As Short, ByVal pMode As Short)
            RaiseEvent QueryUnload(pCancel, pMode)
        End Sub

        Private Sub RaiseUnload(ByRef pCancel As Short)
            RaiseEvent Unload(pCancel)
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.Cancel Then
                ' A child kept the MDI form open: the children asked are asked again next time.
                For Each lChild As Form In MdiChildren
                    If TypeOf lChild Is VB6Form Then DirectCast(lChild, VB6Form).mQueried = False
                Next
            End If
            ' ApplicationExit6 (VB6 End) closes without the VB6 events.
            If e.Cancel OrElse mUnloading OrElse Not mLoaded OrElse e.CloseReason = CloseReason.ApplicationExitCall Then Return
            If e.CloseReason = CloseReason.MdiFormClosing Then
                ' The user closes the MDI form: WinForms asks the children first; their Unload waits
                ' for the MDI form's QueryUnload (its AskUnload).
                Dim lCancel As Short = 0
                RaiseQueryUnload(lCancel, 4)
                If lCancel <> 0 Then e.Cancel = True Else mQueried = True
                Return
            End If
            If Not AskUnload(UnloadModeOf(e.CloseReason)) Then e.Cancel = True
        End Sub

        ''' <summary>VB6 UnloadMode: 0 control menu, 1 code, 2 Windows ending, 3 task manager, 4 MDI form closing, 5 owner closing.</summary>
        Private Shared Function UnloadModeOf(ByVal pReason As CloseReason) As Short
            Select Case pReason
                Case CloseReason.UserClosing : Return 0
                Case CloseReason.WindowsShutDown : Return 2
                Case CloseReason.TaskManagerClosing : Return 3
                Case CloseReason.MdiFormClosing : Return 4
                Case CloseReason.FormOwnerClosing : Return 5
                Case Else : Return 1
            End Select
        End Function

    End Class

    Public Class VB6MdiForm
        Inherits VB6Form

        Friend Shared MainForm As VB6MdiForm

        Public Sub New()
            IsMdiContainer = True
            MainForm = Me
        End Sub

        ''' <summary>VB6 MDIForm.ActiveForm: the active MDI child.</summary>
        Public Shadows ReadOnly Property ActiveForm As Form
            Get
                Return ActiveMdiChild
            End Get
        End Property
    End Class

End Namespace
