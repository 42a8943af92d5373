''' <summary>
''' Forwards each call to WindowEditor. The two four-Double overloads cannot share a name because
''' they differ only in return type, so the Double result comes from aat and aaj returns the Decimal
''' result from WindowEditor.NavigateCondition. Lists and arrays passed ByRef may be replaced by
''' WindowEditor.
''' </summary>
Public Class NodeProvider

    Public Function NavigateCondition(ByRef arr As System.Collections.Generic.List(Of AspectContext), ByVal Point As Integer, ByVal Epsilon As Double) As Integer


        Return WindowEditor.NavigateCondition(arr, Point, Epsilon)


    End Function


    Public Function NavigateCondition(ByRef pt() As Double, ByVal ipt As Integer, ByVal dEpsilon As Double) As Integer


        Return WindowEditor.NavigateCondition(pt, ipt, dEpsilon)
    End Function


    ''' <summary>
    ''' This and SearchServer below take the same list and index range, iStart to iEnd, and differ
    ''' only in which WindowEditor method they reach.
    ''' </summary>
    Public Sub NavigateCondition(ByRef arr As System.Collections.Generic.List(Of AspectContext), ByVal iStart As Integer, ByVal iEnd As Integer)

        WindowEditor.NavigateCondition(arr, iStart, iEnd)


    End Sub

    Public Sub SearchServer(ByRef arr As System.Collections.Generic.List(Of AspectContext), ByVal iStart As Integer, ByVal iEnd As Integer)


        WindowEditor.SearchServer(arr, iStart, iEnd)

    End Sub


    Public Function NavigateCondition(ByVal aValue As Double, ByVal Radix As Integer) As String

        Return WindowEditor.NavigateCondition(aValue, Radix)

    End Function


    Public Function NavigateCondition(ByVal x1 As Double, ByVal Y1 As Double, ByVal x2 As Double, ByVal Y2 As Double) As Double


        Return WindowEditor.aat(x1, Y1, x2, Y2)


    End Function


    Public Function aaj(ByVal x1 As Double, ByVal Y1 As Double, ByVal x2 As Double, ByVal Y2 As Double) As Decimal

        Return WindowEditor.NavigateCondition(x1, Y1, x2, Y2)


    End Function

End Class
