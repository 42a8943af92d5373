' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module Line

    Friend Function OrderBookmark(ByVal points As List(Of AssemblyScope)) As Double
        Return GetArea(points)
    End Function

    Friend Function OrderBookmark(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope, ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        Return GetWayNewFromSegment(segmentLine1, segmentLine2, ENDLINE1, ENDLINE2, ByPoint)
    End Function

    Friend Function UnregisterProject(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope, ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        Return GetWayNewFromSegmentGauss(segmentLine1, segmentLine2, ENDLINE1, ENDLINE2, ByPoint)
    End Function

    Friend Function ReduceProject(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope, ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        Return Perspectiveline80(segmentLine1, segmentLine2, ENDLINE1, ENDLINE2, ByPoint)
    End Function

    Friend Function UnregisterProject(ByVal point1 As AssemblyScope, ByVal point2 As AssemblyScope) As Double
        Return GetLength(point1, point2)
    End Function

    Friend Function UnregisterProject(ByVal point As AssemblyScope, ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope) As Boolean
        Return Perspective(point, segmentLine1, segmentLine2)
    End Function

    Friend Function adk(ByVal point As AssemblyScope, ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope) As Boolean
        Return PerspectiveLeft(point, segmentLine1, segmentLine2)
    End Function

End Module

Partial Public Class StubTable

    Friend Function ReduceProject() As List(Of AssemblyScope)
        Return Points
    End Function

    Friend Sub ReduceProject(ByVal value As List(Of AssemblyScope))
        Points = value
    End Sub

    Friend Sub ReduceProject(ByVal value As List(Of StubTable))
        Children = value
    End Sub

End Class

' Fields that callers reach under the build's names while the declaring file spells them out: each name stands for the field declared in its place.
Partial Module RegistryOptions
    Partial Friend Class QueueOptions
        Friend Property jd As Double
            Get
                Return distance
            End Get
            Set(ByVal value As Double)
                distance = value
            End Set
        End Property

        Friend Property je As Integer
            Get
                Return Index
            End Get
            Set(ByVal value As Integer)
                Index = value
            End Set
        End Property

    End Class
End Module

Partial Public Class ConfigContext
    Friend Property hy As StubTable
        Get
            Return pointTable
        End Get
        Set(ByVal value As StubTable)
            pointTable = value
        End Set
    End Property

    Friend Property hz As List(Of Integer)
        Get
            Return selectedIndexes
        End Get
        Set(ByVal value As List(Of Integer))
            selectedIndexes = value
        End Set
    End Property

End Class

Partial Public Class Form
    Friend Property iw As Double
        Get
            Return option_text_size
        End Get
        Set(ByVal value As Double)
            option_text_size = value
        End Set
    End Property

    Friend Property ix As Boolean
        Get
            Return option_line_width
        End Get
        Set(ByVal value As Boolean)
            option_line_width = value
        End Set
    End Property

    Friend Property iy As StubTable
        Get
            Return existingstring
        End Get
        Set(ByVal value As StubTable)
            existingstring = value
        End Set
    End Property

    Friend Property iz As List(Of AssemblyScope)
        Get
            Return rowprties
        End Get
        Set(ByVal value As List(Of AssemblyScope))
            rowprties = value
        End Set
    End Property

    Friend Property ja As ObjectId
        Get
            Return lyrId
        End Get
        Set(ByVal value As ObjectId)
            lyrId = value
        End Set
    End Property

    Friend Property jb As List(Of Integer)
        Get
            Return rButtonsIdxs
        End Get
        Set(ByVal value As List(Of Integer))
            rButtonsIdxs = value
        End Set
    End Property

    Friend Property jc As Boolean
        Get
            Return flg_chg_const_col_try
        End Get
        Set(ByVal value As Boolean)
            flg_chg_const_col_try = value
        End Set
    End Property

End Class

Partial Public Structure MethodProvider
    Friend Property bb As Object
        Get
            Return extraValue
        End Get
        Set(ByVal value As Object)
            extraValue = value
        End Set
    End Property

End Structure

Partial Public Structure MenuItemSerializer
    Friend Property bo As Object
        Get
            Return Value
        End Get
        Set(ByVal value As Object)
            Value = value
        End Set
    End Property

    Friend Property bp As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

End Structure

Partial Public Structure OptionsOptions
    Friend Property bc As Double
        Get
            Return firstNumber
        End Get
        Set(ByVal value As Double)
            firstNumber = value
        End Set
    End Property

    Friend Property bd As Double
        Get
            Return secondNumber
        End Get
        Set(ByVal value As Double)
            secondNumber = value
        End Set
    End Property

    Friend Property be As Object
        Get
            Return firstItem
        End Get
        Set(ByVal value As Object)
            firstItem = value
        End Set
    End Property

    Friend Property bf As Object
        Get
            Return secondItem
        End Get
        Set(ByVal value As Object)
            secondItem = value
        End Set
    End Property

    Friend Property bg As String
        Get
            Return labelText
        End Get
        Set(ByVal value As String)
            labelText = value
        End Set
    End Property

    Friend Property bh As Integer
        Get
            Return countValue
        End Get
        Set(ByVal value As Integer)
            countValue = value
        End Set
    End Property

    Friend Property bi As String
        Get
            Return firstText
        End Get
        Set(ByVal value As String)
            firstText = value
        End Set
    End Property

    Friend Property bj As String
        Get
            Return secondText
        End Get
        Set(ByVal value As String)
            secondText = value
        End Set
    End Property

End Structure

Partial Public Class DeviceInvoker
    Friend Property wl As List(Of ObjectId)
        Get
            Return myIntsNumbers
        End Get
        Set(ByVal value As List(Of ObjectId))
            myIntsNumbers = value
        End Set
    End Property

    Friend Property wm As Boolean
        Get
            Return myBool
        End Get
        Set(ByVal value As Boolean)
            myBool = value
        End Set
    End Property

    Friend Property wn As Boolean
        Get
            Return idx
        End Get
        Set(ByVal value As Boolean)
            idx = value
        End Set
    End Property

    Friend Property wo As Boolean
        Get
            Return idxa
        End Get
        Set(ByVal value As Boolean)
            idxa = value
        End Set
    End Property

    Friend Property wp As String
        Get
            Return myString
        End Get
        Set(ByVal value As String)
            myString = value
        End Set
    End Property

    Friend Property wq As Integer
        Get
            Return myint
        End Get
        Set(ByVal value As Integer)
            myint = value
        End Set
    End Property

End Class

Partial Public Class SymbolService
    Friend Property kn As Boolean
        Get
            Return bolDoDuplicate
        End Get
        Set(ByVal value As Boolean)
            bolDoDuplicate = value
        End Set
    End Property

    Friend Property ko As Boolean
        Get
            Return bolAllReferences
        End Get
        Set(ByVal value As Boolean)
            bolAllReferences = value
        End Set
    End Property

    Friend Property kq As List(Of ObjectId)
        Get
            Return lstInsertsRenamed
        End Get
        Set(ByVal value As List(Of ObjectId))
            lstInsertsRenamed = value
        End Set
    End Property

    Friend Property kr As String
        Get
            Return strSelectMethod
        End Get
        Set(ByVal value As String)
            strSelectMethod = value
        End Set
    End Property

End Class

Partial Public Class AssistantManager
    Friend Property hc As StubTable
        Get
            Return nodeTable
        End Get
        Set(ByVal value As StubTable)
            nodeTable = value
        End Set
    End Property

    Friend Property hd As List(Of Integer)
        Get
            Return debugOptions
        End Get
        Set(ByVal value As List(Of Integer))
            debugOptions = value
        End Set
    End Property

End Class

Partial Public Class ActivityDictionary
    Friend Property qs As System.Windows.Rect
        Get
            Return BorderText
        End Get
        Set(ByVal value As System.Windows.Rect)
            BorderText = value
        End Set
    End Property

End Class

Partial Public Class DirectoryProvider
    Friend Property fu As List(Of String)
        Get
            Return logSet
        End Get
        Set(ByVal value As List(Of String))
            logSet = value
        End Set
    End Property

End Class
Partial Public Class DirectoryProvider
    Friend Function acp(ByVal entityId As ObjectId) As List(Of Object)
        Return EntityStack(entityId)
    End Function
End Class

Partial Module Line
    Friend Function ReduceProject(ByVal point1 As AssemblyScope, ByVal line1b1 As AssemblyScope, ByVal line1b2 As AssemblyScope) As Double
        Return GetDistanceFromlinePoint(point1, line1b1, line1b2)
    End Function
End Module

Partial Public Class AspectDictionary
    Friend Function ReduceProject(ByVal text As String) As String
        Return Encrypt(text)
    End Function
End Class

Partial Public Class AspectDictionary
    Friend Function OrderBookmark(ByVal text As String) As String
        Return Decrypt(text)
    End Function
End Class
