#If nanocad = True Or nanocad = False Then
Namespace DaldaTor.ClipperLib
#End If
''' <summary>
''' Задает выполняемую отсечку
''' </summary>
Public Enum ClipType
    ''' <summary>
    ''' Members are numbered from 0 in listed order, so reordering changes any stored or cast value.
    ''' </summary>
    ctIntersection
    ctUnion
    ctDifference
    ctXor
End Enum
''' <summary>
''' Задает состояние точек многоугольника
''' </summary>
Public Enum PolyType
    ptSubject
    ptClip
End Enum
''' <summary>
''' Задает алгоритм заполнения полигонов (Области внутри многоугольника)
''' </summary>
Public Enum PolyFillType
    ''' <summary>
    ''' Even-odd treats overlapping rings as outside; non-zero keeps them inside.
    ''' </summary>
    pftEvenOdd
    pftNonZero
    pftPositive
    pftNegative
End Enum
''' <summary>
''' Задает тип присоединения вершин
''' </summary>
Public Enum JoinType
    jtSquare
    jtRound
    jtMiter
End Enum
''' <summary>
''' Задает тип замыкания
''' </summary>
Public Enum EndType
    etClosedPolygon
    etClosedLine
    etOpenButt
    etOpenSquare
    etOpenRound
End Enum
#If nanocad = True Or nanocad = False Then
End Namespace
#End If
