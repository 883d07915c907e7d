' Stand-in for VBLibrary, the VB6 migration runtime that CadGer's forms are built on:
' VB6Form and VB6MdiForm over WinForms, with the VB6 life cycle (Load, QueryUnload, Unload),
' modal Show(1), MDI children, twips geometry and control-array event wiring.
Imports System.Windows.Forms
Imports System.Reflection

Namespace VBLibrary

    Public Class VB6Form
        Inherits Form

        Public Event Unload(ByRef Cancel As Short)
        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)
        Public Shadows Event Activate()

        Private mLoaded As Boolean
        Private mInitializing As Boolean
        Private mUnloading As Boolean
        Private mToolTip As ToolTip
        Private mMousePointer As Short

        Public Property MDIChild As Boolean
        Public Property HelpContextID As Integer
        Public Property HelpFile As String = ""
        Public Property DrawWidth As Short
        Public Property FillColor As System.Drawing.Color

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

        Public Shadows Property BorderStyle As VBRUN.FormBorderStyleConstants
            Get
                Return CType(FormBorderStyle, VBRUN.FormBorderStyleConstants)
            End Get
            Set(value As VBRUN.FormBorderStyleConstants)
                FormBorderStyle = CType(value, FormBorderStyle)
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

        ''' <summary>A control of the form by its name, or the element of a control array by name and VB6 Index.</summary>
        Public Function Controls6(ByVal Name As String, Optional ByVal Index As Object = Nothing) As Object
            If Index IsNot Nothing Then Name = Name & "_" & CInt(Index).ToString("000")
            Const lFlags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
            Dim lProp As PropertyInfo = Me.GetType().GetProperty(Name, lFlags)
            If lProp IsNot Nothing AndAlso lProp.GetIndexParameters().Length = 0 Then Return lProp.GetValue(Me, Nothing)
            Dim lField As FieldInfo = Me.GetType().GetField(Name, lFlags)
            If lField IsNot Nothing Then Return lField.GetValue(Me)
            Throw New ArgumentException("Control not found: " & Name)
        End Function

        ''' <summary>Raises Load once, without showing the form (VB6 Load).</summary>
        Friend Sub DoLoad()
            If Not mLoaded Then OnLoad(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            If mLoaded Then Return
            mLoaded = True
            MyBase.OnLoad(e)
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
            If Not AskUnload(1) Then Return False
            mUnloading = True
            Try
                Close()
            Finally
                mUnloading = False
            End Try
            If Not IsDisposed AndAlso Not Modal Then Dispose()
            Return True
        End Function

        Private Function AskUnload(ByVal pMode As Short) As Boolean
            Dim lCancel As Short = 0
            RaiseEvent QueryUnload(lCancel, pMode)
            If lCancel <> 0 Then Return False
            RaiseEvent Unload(lCancel)
            Return lCancel = 0
        End Function

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.Cancel OrElse mUnloading Then Return
            If Not AskUnload(CShort(If(e.CloseReason = CloseReason.UserClosing, 0, 2))) Then e.Cancel = True
        End Sub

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
