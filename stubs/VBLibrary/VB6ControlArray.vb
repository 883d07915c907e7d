' Stand-in for VBLibrary's control arrays (part of the VB6 migration runtime stand-in).
' An array is indexed by the VB6 Index in each control's name suffix (mnuCadOpc_045 is
' mnuCadOpc(45)); its elements' events reach the form's method <arrayName>_<Event>(Index, the
' event's own arguments): a VB6-style event passes them (ByRef ones come back), a WinForms
' (sender, e) event passes the Index only. An element with an Index property gets its Index.
Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6ControlArray(Of T)
        Implements IEnumerable(Of T)

        Private ReadOnly mItems As New SortedDictionary(Of Integer, T)

        Public Sub New(ByVal Controls As T())
            For Each lCtl As T In Controls
                If lCtl Is Nothing Then Continue For
                Dim lIndex As Integer = IndexOf(lCtl)
                mItems(lIndex) = lCtl
                SetIndex(lCtl, lIndex)
            Next
        End Sub

        ''' <summary>An element with a writable Index property (a VB6 control's Index) gets its VB6 Index.</summary>
        Private Shared Sub SetIndex(ByVal pCtl As Object, ByVal pIndex As Integer)
            For Each lProp As PropertyInfo In pCtl.GetType().GetProperties(BindingFlags.Instance Or BindingFlags.Public)
                If String.Equals(lProp.Name, "Index", StringComparison.OrdinalIgnoreCase) AndAlso lProp.CanWrite AndAlso
                   lProp.GetIndexParameters().Length = 0 Then
                    lProp.SetValue(pCtl, Conversions.ChangeType(pIndex, lProp.PropertyType), Nothing)
                    Return
                End If
            Next
        End Sub

        Friend Shared Function IndexOf(ByVal pCtl As Object) As Integer
            Dim lName As String = CStr(CallByName(pCtl, "Name", CallType.Get))
            Dim lPos As Integer = lName.LastIndexOf("_"c)
            Return CInt(lName.Substring(lPos + 1))
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Integer) As T
            Get
                Return mItems(Index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Friend ReadOnly Property Pairs As IEnumerable(Of KeyValuePair(Of Integer, T))
            Get
                Return mItems
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return mItems.Values.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Friend Module VB6ControlArrayWiring

        Private Const cFlags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

        ''' <summary>Hooks every event of every array element to the form's method named &lt;array&gt;_&lt;event&gt;, passing the element's Index.</summary>
        Friend Sub WireArrays(ByVal pForm As Object)
            Dim lType As Type = pForm.GetType()
            Dim lMethods As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)
            Dim lT As Type = lType
            Do While lT IsNot Nothing AndAlso lT IsNot GetType(VB6Form)
                For Each lM As MethodInfo In lT.GetMethods(cFlags Or BindingFlags.DeclaredOnly)
                    If Not lMethods.ContainsKey(lM.Name) Then lMethods(lM.Name) = lM
                Next
                lT = lT.BaseType
            Loop
            For Each lField As FieldInfo In lType.GetFields(cFlags)
                If Not lField.FieldType.IsGenericType OrElse lField.FieldType.GetGenericTypeDefinition() IsNot GetType(VB6ControlArray(Of )) Then Continue For
                Dim lArray As Object = lField.GetValue(pForm)
                If lArray Is Nothing Then Continue For
                Dim lPairs As IEnumerable = CType(lArray.GetType().GetProperty("Pairs", cFlags).GetValue(lArray, Nothing), IEnumerable)
                For Each lPair As Object In lPairs
                    Dim lIndex As Integer = CInt(lPair.Key)
                    Dim lCtl As Object = lPair.Value
                    Dim lWired As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                    For Each lEvent As EventInfo In System.Linq.Enumerable.OrderByDescending(lCtl.GetType().GetEvents(), Function(x) Depth(x.DeclaringType))
                        Dim lHandler As MethodInfo = Nothing
                        If lWired.Add(lEvent.Name) AndAlso lMethods.TryGetValue(lField.Name & "_" & lEvent.Name, lHandler) Then
                            Dim lSink As New VB6EventSink(pForm, lHandler, CShort(lIndex))
                            lEvent.AddEventHandler(lCtl, lSink.CreateDelegate(lEvent.EventHandlerType))
                        End If
                    Next
                Next
            Next
        End Sub

        Private Function Depth(ByVal pType As Type) As Integer
            Dim lDepth As Integer = 0
            Do While pType IsNot Nothing
                lDepth += 1
                pType = pType.BaseType
            Loop
            Return lDepth
        End Function

    End Module

    ''' <summary>
    ''' Receives one element's event and calls the form's handler with the Index first; a VB6-style event
    ''' (e.g. KeyPress(ByRef KeyAscii)) also passes its own arguments after the Index, and what the handler
    ''' writes to a ByRef one goes back to the event. A WinForms (sender, e) event passes the Index only.
    ''' </summary>
    Friend Class VB6EventSink
        Private ReadOnly mForm As Object
        Private ReadOnly mHandler As MethodInfo
        Private ReadOnly mIndex As Short
        Private mPassArgs As Boolean
        Private mArgTypes As Type()

        Friend Sub New(ByVal pForm As Object, ByVal pHandler As MethodInfo, ByVal pIndex As Short)
            mForm = pForm
            mHandler = pHandler
            mIndex = pIndex
        End Sub

        ''' <summary>A delegate of the event's type that packs its arguments, calls Raise and writes ByRef ones back.</summary>
        Friend Function CreateDelegate(ByVal pType As Type) As [Delegate]
            Dim lParams As ParameterInfo() = pType.GetMethod("Invoke").GetParameters()
            mPassArgs = Not (lParams.Length = 2 AndAlso lParams(0).ParameterType Is GetType(Object) AndAlso
                             GetType(EventArgs).IsAssignableFrom(lParams(1).ParameterType))
            mArgTypes = Array.ConvertAll(lParams, AddressOf ElementType)
            Dim lExprParams As New List(Of ParameterExpression)
            For Each lP As ParameterInfo In lParams
                lExprParams.Add(Expression.Parameter(lP.ParameterType, lP.Name))
            Next
            Dim lArgs As ParameterExpression = Expression.Variable(GetType(Object()), "args")
            Dim lBody As New List(Of Expression)
            lBody.Add(Expression.Assign(lArgs, Expression.NewArrayInit(GetType(Object),
                lExprParams.ConvertAll(Function(x) CType(Expression.Convert(x, GetType(Object)), Expression)))))
            lBody.Add(Expression.Call(Expression.Constant(Me), GetType(VB6EventSink).GetMethod("Raise"), lArgs))
            For i As Integer = 0 To lParams.Length - 1
                If lParams(i).ParameterType.IsByRef Then
                    lBody.Add(Expression.Assign(lExprParams(i),
                        Expression.Convert(Expression.ArrayIndex(lArgs, Expression.Constant(i)), lExprParams(i).Type)))
                End If
            Next
            lBody.Add(Expression.Empty())
            Return Expression.Lambda(pType, Expression.Block({lArgs}, lBody), lExprParams).Compile()
        End Function

        Public Sub Raise(ByVal pArgs As Object())
            Dim lParams As ParameterInfo() = mHandler.GetParameters()
            Dim lCall(lParams.Length - 1) As Object
            Dim lOwn As Integer = If(mPassArgs, Math.Min(pArgs.Length, lCall.Length - 1), 0)
            If lCall.Length > 0 Then lCall(0) = Conversions.ChangeType(mIndex, ElementType(lParams(0)))
            For i As Integer = 1 To lOwn
                lCall(i) = Conversions.ChangeType(pArgs(i - 1), ElementType(lParams(i)))
            Next
            Try
                mHandler.Invoke(mForm, lCall)
            Catch ex As TargetInvocationException
                ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            End Try
            For i As Integer = 1 To lOwn
                If lParams(i).ParameterType.IsByRef Then pArgs(i - 1) = Conversions.ChangeType(lCall(i), mArgTypes(i - 1))
            Next
        End Sub

        Private Shared Function ElementType(ByVal pParam As ParameterInfo) As Type
            Return If(pParam.ParameterType.IsByRef, pParam.ParameterType.GetElementType(), pParam.ParameterType)
        End Function
    End Class

End Namespace
