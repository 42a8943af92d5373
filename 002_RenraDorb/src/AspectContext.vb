''' <summary>
''' A value type holding two Double coordinates, pathHeader and messageEnabled, which SelectionSet
''' fills as X and Y of a point. Equality, inequality, Equals and the hash use only these two
''' fields. The constructors set only these two fields, so the other fields of a new or copied value
''' keep their defaults (0, Nothing, False). Comparisons are exact Double comparisons with no
''' tolerance, so 0.1 + 0.2 and 0.3 count as different, and a value holding NaN is unequal even to
''' itself. Swapped pairs such as (1,2) and (2,1) hash alike because the hash XORs the two field
''' hashes.
''' </summary>
Public Structure AspectContext
    Public pathHeader As Double
    Public uriLength As Double
    Public messageEnabled As Double
    Public line As Double
    Public lockSet As Double

    Public g As Integer
    Public h As Object
    Public i As Long
    Public j As String
    Public k As String
    Public l As Object
    Public m As Object
    Public n As Boolean
    Public p As Boolean

    Public Sub New(ByVal pathHeader As Integer, ByVal messageEnabled As Integer)
        Me.pathHeader = pathHeader
        Me.messageEnabled = messageEnabled
    End Sub


    ''' <summary>
    ''' CInt rounds to the nearest whole number, with halves going to the even neighbour (2.5
    ''' becomes 2), so these Double fields always end up holding whole numbers here. Results outside
    ''' the Integer range throw OverflowException.
    ''' </summary>
    Public Sub New(ByVal Point As Double, ByVal Latitude As Double)

        Me.pathHeader = CInt(ActivityContext.NavigateCondition(ActivityDictionary.NavigateCondition(Point)))
        Me.messageEnabled = CInt(ActivityContext.NavigateCondition(ActivityDictionary.NavigateCondition(Latitude)))
    End Sub

    ''' <summary>
    ''' Only the two coordinates are copied, so fields g through p of Orig are not carried over.
    ''' </summary>
    Public Sub New(ByVal Orig As AspectContext)
        Me.pathHeader = Orig.pathHeader
        Me.messageEnabled = Orig.messageEnabled
    End Sub


    Public Shared Operator <>(ByVal cA1 As AspectContext, ByVal cA2 As AspectContext) As Boolean
        If cA1.pathHeader <> cA2.pathHeader OrElse cA1.messageEnabled <> cA2.messageEnabled Then
            Return True
        Else
            Return False
        End If
    End Operator

    Public Shared Operator =(ByVal cA1 As AspectContext, ByVal cA2 As AspectContext) As Boolean
        If cA1.pathHeader = cA2.pathHeader Then
            If cA1.messageEnabled = cA2.messageEnabled Then
                Return True
            End If
        End If
        Return False
    End Operator

    ''' <summary>
    ''' Nothing, or a boxed value of any other type, gives False rather than throwing.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing Then
            Return False
        End If

        Dim cA As AspectContext

        If TypeOf obj Is AspectContext Then
            cA = CType(obj, AspectContext)
            If Me.pathHeader <> cA.pathHeader OrElse Me.messageEnabled <> cA.messageEnabled Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return pathHeader.GetHashCode() Xor messageEnabled.GetHashCode()
    End Function
End Structure
