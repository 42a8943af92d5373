' MyPoint3d and Parcel, 004's point and parcel types; their twins in 002 are AspectContext and SelectionSet.
Namespace DaldaTor

    ''' <summary>
    ''' A numbered vertex. Equality and hashing use only X and Y; the other fields never affect =,
    ''' &lt;&gt; or Equals.
    ''' </summary>
    Public Structure MyPoint3d
        Public X As Double
        Public Z As Double
        Public Y As Double
        Public x0 As Double
        Public y0 As Double

        Public Type As Integer
        Public ParentObject As Object
        Public Pref As Long
        Public number As String
        Public oldNumber As String
        Public Objec As Object
        Public dictForUpdate As Object
        Public isModified As Boolean
        Public isRenamed As Boolean

        Public Shared Operator <>(ByVal point1 As MyPoint3d, ByVal point2 As MyPoint3d) As Boolean
            If point1.X <> point2.X OrElse point1.Y <> point2.Y Then
                Return True
            Else
                Return False
            End If
        End Operator

        Public Shared Operator =(ByVal point1 As MyPoint3d, ByVal point2 As MyPoint3d) As Boolean
            If point1.X = point2.X Then
                If point1.Y = point2.Y Then
                    Return True
                End If
            End If
            Return False
        End Operator

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            If obj Is Nothing Then
                Return False
            End If

            Dim other As MyPoint3d

            If TypeOf obj Is MyPoint3d Then
                other = CType(obj, MyPoint3d)
                If Me.X <> other.X OrElse Me.Y <> other.Y Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return X.GetHashCode() Xor Y.GetHashCode()
        End Function
    End Structure

    ''' <summary>
    ''' A parcel contour: its points, the parcels inside it, the drawing object it came from.
    ''' </summary>
    Public Class Parcel
        Public Objec As Object
        Private m_locPts As New System.Collections.Generic.List(Of MyPoint3d)
        Private m_childShapes As New System.Collections.Generic.List(Of Parcel)
        ' -1 until a crossing distance is stored (ViewStack's nearest-crossing sort reads it so).
        Friend v As Double = -1
        Friend w As Boolean
        Public XdataParcelPointString As String = ""

        Public Function IntroParcel(ByVal i As Long) As Parcel
            Return m_childShapes(CInt(i))
        End Function

        ''' <summary>
        ''' Leaves IntroParcels empty; the points list is shared with the copy.
        ''' </summary>
        Public Function CopyWithoutIntroParcel() As Parcel
            Dim newShape As New Parcel
            newShape.Objec = Objec
            newShape.AllPoints = AllPoints
            Return newShape
        End Function

        Public Function CopyWithLevel1Parcel() As Parcel
            Dim newShape As New Parcel
            newShape.Objec = Objec
            newShape.AllPoints = AllPoints
            newShape.IntroParcels.AddRange(IntroParcels)
            Return newShape
        End Function

        Public Function Point(ByVal i As Integer) As MyPoint3d
            Return m_locPts(i)
        End Function

        Public Sub IntroParcelClear()
            m_childShapes.Clear()
        End Sub

        Public Property IntroParcels() As System.Collections.Generic.List(Of Parcel)
            Get
                Return m_childShapes
            End Get
            Set(ByVal Value As System.Collections.Generic.List(Of Parcel))
                m_childShapes = Value
            End Set
        End Property

        Public Property AllPoints() As System.Collections.Generic.List(Of MyPoint3d)
            Get
                Return m_locPts
            End Get
            Set(ByVal Value As System.Collections.Generic.List(Of MyPoint3d))
                m_locPts = Value
            End Set
        End Property
    End Class

End Namespace
