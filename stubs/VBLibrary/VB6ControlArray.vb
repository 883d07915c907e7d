' Stand-in for VBLibrary's control arrays (part of the VB6 migration runtime stand-in).
' An array is indexed by the VB6 Index in each control's name suffix (mnuCadOpc_045 is
' mnuCadOpc(45)); its elements' events reach the form's method <arrayName>_<Event>(Index).
Imports System.Reflection
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6ControlArray(Of T)
        Implements IEnumerable(Of T)

        Private ReadOnly mItems As New SortedDictionary(Of Integer, T)

        Public Sub New(ByVal Controls As T())
            For Each lCtl As T In Controls
                If lCtl IsNot Nothing Then mItems(IndexOf(lCtl)) = lCtl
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

    ''' <summary>Receives one element's event and calls the form's handler with the Index first, then the event's own arguments.</summary>
    Friend Class VB6EventSink
        Private ReadOnly mForm As Object
        Private ReadOnly mHandler As MethodInfo
        Private ReadOnly mIndex As Short

        Friend Sub New(ByVal pForm As Object, ByVal pHandler As MethodInfo, ByVal pIndex As Short)
            mForm = pForm
            mHandler = pHandler
            mIndex = pIndex
        End Sub

        Friend Function CreateDelegate(ByVal pType As Type) As [Delegate]
            Dim lParams As ParameterInfo() = pType.GetMethod("Invoke").GetParameters()
            Dim lExprParams As New List(Of System.Linq.Expressions.ParameterExpression)
            For Each lP As ParameterInfo In lParams
                lExprParams.Add(System.Linq.Expressions.Expression.Parameter(lP.ParameterType, lP.Name))
            Next
            Dim lArgs As System.Linq.Expressions.Expression = System.Linq.Expressions.Expression.NewArrayInit(GetType(Object),
                lExprParams.ConvertAll(Function(x) CType(System.Linq.Expressions.Expression.Convert(x, GetType(Object)), System.Linq.Expressions.Expression)))
            Dim lCall As System.Linq.Expressions.Expression = System.Linq.Expressions.Expression.Call(
                System.Linq.Expressions.Expression.Constant(Me), GetType(VB6EventSink).GetMethod("Raise", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public), lArgs)
            Return System.Linq.Expressions.Expression.Lambda(pType, lCall, lExprParams).Compile()
        End Function

        Public Sub Raise(ByVal pArgs As Object())
            Dim lParams As ParameterInfo() = mHandler.GetParameters()
            Dim lCall(lParams.Length - 1) As Object
            If lCall.Length > 0 Then lCall(0) = mIndex
            ' VB6 handlers take (Index, own arguments); WinForms (sender, e) arguments are not passed on.
            Dim lOwn As Integer = 0
            If pArgs.Length = 2 AndAlso TypeOf pArgs(1) Is EventArgs Then lOwn = -1
            For i As Integer = 1 To lCall.Length - 1
                If lOwn >= 0 AndAlso i - 1 < pArgs.Length Then lCall(i) = pArgs(i - 1)
            Next
            mHandler.Invoke(mForm, lCall)
        End Sub
    End Class

End Namespace
