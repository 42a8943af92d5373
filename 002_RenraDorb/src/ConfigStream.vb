''' <summary>
''' Only pathPosition and uriCache take part in =, &lt;&gt;, Equals and GetHashCode; the other fields are ignored
''' there.
''' </summary>
Public Structure ConfigStream
    Public pathPosition As Double
    Public variableToken As Double
    Public uriCache As Double
    Public containerSet As Double
    Public syncObjectHeader As Double
    Public g As Integer
    Public h As Object
    Public i As Long
    Public j As String
    Public k As String
    Public l As Object
    Public m As Object
    Public n As Boolean
    Public p As Boolean

    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        Me.pathPosition = x
        Me.uriCache = y
    End Sub

    Public Sub New(ByVal x As Double, ByVal y As Double)
        ' Floor truncates toward negative infinity: 2.7 gives 2 and -2.3 gives -3. Round after
        ' Floor leaves the value unchanged.
        Me.pathPosition = CInt(Fix(ActionInfo.Round(ControlProvider.Floor(x))))
        Me.uriCache = CInt(Fix(ActionInfo.Round(ControlProvider.Floor(y))))
    End Sub

    ''' <summary>
    ''' Copies only pathPosition and uriCache; syncObjectHeader, j and the remaining fields keep their defaults.
    ''' </summary>
    Public Sub New(ByVal other As ConfigStream)
        Me.pathPosition = other.pathPosition
        Me.uriCache = other.uriCache
    End Sub

    ''' <summary>
    ''' The results come from offsets 340 (X or Y differ) and 344 (both equal) of the constants
    ''' table, not from literals.
    ''' </summary>
    Public Shared Operator =(ByVal a As ConfigStream, ByVal b As ConfigStream) As Boolean
        If a.pathPosition <> b.pathPosition OrElse a.uriCache <> b.uriCache Then
            Return DirectorySet.getIntItem(340) <> 0
        End If
        Return DirectorySet.getIntItem(344) <> 0
    End Operator

    ''' <summary>
    ''' Offset 348 is returned when both coordinates match and offset 352 otherwise.
    ''' </summary>
    Public Shared Operator <>(ByVal a As ConfigStream, ByVal b As ConfigStream) As Boolean
        If a.pathPosition = b.pathPosition Then
            If a.uriCache = b.uriCache Then
                Return DirectorySet.getIntItem(348) <> 0
            End If
        End If
        Return DirectorySet.getIntItem(352) <> 0
    End Operator

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Nothing uses offset 356, an object that is not a ConfigStream uses 368, and ConfigStream
        ' uses 360 or 364.
        If obj Is Nothing Then
            Return DirectorySet.getIntItem(356) <> 0
        End If
        If TypeOf obj Is ConfigStream Then
            Dim other As ConfigStream = CType(obj, ConfigStream)
            If pathPosition <> other.pathPosition OrElse uriCache <> other.uriCache Then
                Return DirectorySet.getIntItem(360) <> 0
            End If
            Return DirectorySet.getIntItem(364) <> 0
        End If
        Return DirectorySet.getIntItem(368) <> 0
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Equal X and Y always give equal hashes. Any point with X = Y hashes to 0, so (5,5) and
        ' (7,7) collide.
        Return pathPosition.GetHashCode() Xor uriCache.GetHashCode()
    End Function

End Structure
