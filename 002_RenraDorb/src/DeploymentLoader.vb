''' <summary>
''' Thin instance facade in which most members forward their arguments to ToolboxEditor, picking the
''' target overload by the argument types. Overloads with the same parameters, or ones that would
''' differ only in return type, are routed to differently named targets (aax, aay, aaz,
''' SearchServer). The exceptions are the parameterless NavigateCondition, which reads
''' ClientEventArgs, and aaf, which builds a ConditionContext form. Because overload resolution is
''' by type, passing a List instead of an array, or a Long instead of an Integer count, reaches a
''' different ToolboxEditor method.
''' </summary>
Public Class DeploymentLoader

    Private Const PI = 3.14159265358979


    Public Function NavigateCondition(ByVal CheckPoint As AspectContext, ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext)) As Integer

        Return ToolboxEditor.NavigateCondition(CheckPoint, arrExclusions)


    End Function


    ''' <summary>
    ''' The value is returned as read and is not cached, so every call queries ClientEventArgs
    ''' again.
    ''' </summary>
    Public Function NavigateCondition() As Boolean

        Dim bGood As Boolean = ClientEventArgs.NavigateCondition
        Return bGood

    End Function


    ''' <summary>
    ''' Each call creates a new form instance, and the caller is responsible for showing and
    ''' disposing it.
    ''' </summary>
    Public Function aaf() As System.Windows.Forms.Form
        Return New ConditionContext()
    End Function

    ''' <summary>
    ''' Both arguments are first converted by ProcessService.NavigateCondition, and the result goes
    ''' to ToolboxEditor.NavigateCondition, not ToolboxEditor.SearchServer as this method's name
    ''' would suggest.
    ''' </summary>
    Public Function SearchServer(ByVal vFirstPt As Object, ByVal vSecondPt As Object) As Boolean

        Return ToolboxEditor.NavigateCondition(ProcessService.NavigateCondition(vFirstPt), ProcessService.NavigateCondition(vSecondPt))

    End Function


    Public Function NavigateCondition(ByVal vFirstPt() As Object, ByVal key As String) As Boolean

        Return ToolboxEditor.NavigateCondition(vFirstPt, key)

    End Function


    Public Function NavigateCondition(ByVal vPt() As Double, ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal field As String) As Boolean

        Return ToolboxEditor.NavigateCondition(vPt, arrExclusions, field)

    End Function


    ''' <summary>
    ''' The List form of the shape overload; the array form further down goes to the same
    ''' ToolboxEditor name.
    ''' </summary>
    Public Function NavigateCondition(ByVal Shapes As System.Collections.Generic.List(Of SelectionSet)) As Double

        Return ToolboxEditor.NavigateCondition(Shapes)

    End Function


    Public Function NavigateCondition(ByVal key As String, ByVal handle As String) As Long

        Return ToolboxEditor.NavigateCondition(key, handle)

    End Function

    Public Function SearchServer(ByVal key As String, ByVal range As String) As Long
        Return ToolboxEditor.SearchServer(key, range)

    End Function

    Public Function NavigateCondition(ByVal key As String, ByVal Val As String, ByVal Times As Long) As String

        Return ToolboxEditor.NavigateCondition(key, Val, Times)

    End Function

    Public Function SearchServer(ByVal key As String, ByVal Val As String, ByVal Times As Long) As String

        Return ToolboxEditor.SearchServer(key, Val, Times)
    End Function


    Public Function NavigateCondition(ByVal Shapes() As SelectionSet) As Double

        Return ToolboxEditor.NavigateCondition(Shapes)

    End Function


    ''' <summary>
    ''' The defaults Offset = 1 and LeaveGaps = False are filled in here, so ToolboxEditor always
    ''' receives explicit values. Whatever ToolboxEditor writes to arrExclusions and bIsRenegadeEsri
    ''' reaches the caller through ByRef.
    ''' </summary>
    Public Function NavigateCondition(ByRef arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal Count As Integer, ByRef bIsRenegadeEsri As Boolean, Optional ByVal Offset As Integer = 1, Optional ByVal LeaveGaps As Boolean = False) As Long

        Return ToolboxEditor.NavigateCondition(arrExclusions, Count, bIsRenegadeEsri, Offset, LeaveGaps)

    End Function

    Public Function NavigateCondition(ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext)) As Long

        Return ToolboxEditor.NavigateCondition(arrExclusions)

    End Function

    ''' <summary>
    ''' Routed to aax, because the Long-returning overload with the same parameter list already
    ''' takes the NavigateCondition name.
    ''' </summary>
    Public Function aah(ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext)) As Double

        Return ToolboxEditor.aax(arrExclusions)

    End Function

    ''' <summary>
    ''' Count is ByRef Long here, so ToolboxEditor can hand back a changed count. The overload
    ''' below, which takes an Integer count by value, cannot.
    ''' </summary>
    Public Function NavigateCondition(ByRef tArray As System.Collections.Generic.List(Of SelectionSet), ByRef Count As Long) As System.Collections.Generic.List(Of SelectionSet)

        Return ToolboxEditor.NavigateCondition(tArray, Count)


    End Function

    ''' <summary>
    ''' Both arrays are ByRef, so if ToolboxEditor reassigns them, the caller's variables point to
    ''' the new arrays.
    ''' </summary>
    Public Sub NavigateCondition(ByRef vPts() As Double, ByRef arrExclusions() As AspectContext, ByVal Count As Long, ByVal Offset As Long)

        ToolboxEditor.NavigateCondition(vPts, arrExclusions, Count, Offset)

    End Sub

    Public Sub NavigateCondition(ByRef vArr() As Object, ByVal Count As Long, ByVal Offset As Long)

        ToolboxEditor.NavigateCondition(vArr, Count, Offset)
    End Sub


    Public Sub NavigateCondition(ByRef CompSource() As DiskService, ByVal Count As Long, ByVal Offset As Long)
        ToolboxEditor.NavigateCondition(CompSource, Count, Offset)

    End Sub


    Public Function NavigateCondition(ByRef arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal Count As Integer) As System.Collections.Generic.List(Of AspectContext)


        Return ToolboxEditor.NavigateCondition(arrExclusions, Count)

    End Function


    Public Function NavigateCondition(ByRef arrExclusions() As AspectContext) As AspectContext()

        Return ToolboxEditor.NavigateCondition(arrExclusions)

    End Function

    Public Function NavigateCondition(ByVal locPt() As AspectContext, ByVal x As Double, ByVal Y As Double) As Boolean


        Return ToolboxEditor.NavigateCondition(locPt, x, Y)


    End Function


    Public Function NavigateCondition(ByVal locPt As AspectContext, ByVal ptLeft As AspectContext, ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal field As String) As Boolean

        Return ToolboxEditor.NavigateCondition(locPt, ptLeft, arrExclusions, field)

    End Function


    Public Function NavigateCondition(ByVal aValues() As ReferenceDictionary, ByVal x As Double, ByVal Y As Double, ByVal W As Double, ByVal h As Double) As Long

        Return ToolboxEditor.NavigateCondition(aValues, x, Y, W, h)

    End Function


    ''' <summary>
    ''' Goes to ToolboxEditor.aay, while SearchServer with the identical parameter list below goes
    ''' to ToolboxEditor.SearchServer.
    ''' </summary>
    Public Function NavigateCondition(ByVal arr As System.Collections.Generic.List(Of AspectContext), ByVal Point As AspectContext) As Long
        Return ToolboxEditor.aay(arr, Point)
    End Function


    Public Function SearchServer(ByVal arr As System.Collections.Generic.List(Of AspectContext), ByVal locPt As AspectContext) As Long

        Return ToolboxEditor.SearchServer(arr, locPt)
    End Function


    ''' <summary>
    ''' The array-of-Double form. The next overload takes a List(Of Double) and otherwise passes the
    ''' same angle, centre and left-point arguments.
    ''' </summary>
    Public Sub NavigateCondition(ByVal vPt() As Double, ByRef tarray() As AspectContext, ByRef vRangles() As Double, ByVal dAngle As Double, ByVal ptCenter As AspectContext, ByVal ptLeft As AspectContext)

        ToolboxEditor.NavigateCondition(vPt, tarray, vRangles, dAngle, ptCenter, ptLeft)

    End Sub

    Public Sub NavigateCondition(ByVal arr As System.Collections.Generic.List(Of Double), ByRef tarray() As AspectContext, ByRef vRangles() As Double, ByVal dAngle As Double, ByVal ptCenter As AspectContext, ByVal ptLeft As AspectContext)

        ToolboxEditor.NavigateCondition(arr, tarray, vRangles, dAngle, ptCenter, ptLeft)


    End Sub


    Public Function NavigateCondition(ByRef tArray As System.Collections.Generic.List(Of SelectionSet), ByVal Count As Integer) As System.Collections.Generic.List(Of SelectionSet)


        Return ToolboxEditor.NavigateCondition(tArray, Count)

    End Function

    Public Function NavigateCondition(ByVal arr As System.Collections.Generic.List(Of Double), ByVal vPt As AspectContext) As Boolean

        Return ToolboxEditor.NavigateCondition(arr, vPt)


    End Function

    Public Function NavigateCondition(ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal locator As Long) As Boolean

        Return ToolboxEditor.NavigateCondition(arrExclusions, locator)

    End Function


    ''' <summary>
    ''' VB does not allow overloads that differ only in return type. The Double result therefore
    ''' comes from aaz, and the Integer result for the same string is exposed as aai.
    ''' </summary>
    Public Function NavigateCondition(ByVal Val As String) As Double


        Return ToolboxEditor.aaz(Val)


    End Function


    Public Function aai(ByVal Val As String) As Integer

        Return ToolboxEditor.NavigateCondition(Val)



    End Function


    ''' <summary>
    ''' The grid is passed ByRef, so ToolboxEditor may replace the caller's array as well as return
    ''' one.
    ''' </summary>
    Public Function NavigateCondition(ByRef Val(,) As String) As String(,)

        Return ToolboxEditor.NavigateCondition(Val)

    End Function

End Class
