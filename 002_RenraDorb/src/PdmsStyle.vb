Imports System.Windows.Forms
Imports System.Net.Sockets

''' <summary>
''' Instance wrapper that holds no state and passes every call, with its arguments unchanged, to the
''' shared methods of QueueSite.
''' </summary>
Public Class DriveEventArgs

    Public Function DiskCount(ByVal _DrawingExtmax As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Return QueueSite.CompositeParam(_DrawingExtmax, padding, interval)
    End Function

    Public Function AbutParam(ByVal DiskCountWid As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Return QueueSite.MovingParam(DiskCountWid, padding, interval)
    End Function

    Public Function BoxPosition(ByVal movingParamVel As Double, ByVal padding As Double, ByVal interval As Integer) As Double
        Return QueueSite.BoxPosition(movingParamVel, padding, interval)
    End Function

    Public Function BoxSize(ByVal compositeParamOffset As Double, ByVal padding As Double, ByVal interval As Integer) As Double

        Return QueueSite.BoxSize(compositeParamOffset, padding, interval)
    End Function

End Class

''' <summary>
''' Instance wrapper that passes every call unchanged to the shared methods of TreeNodeStream.
''' </summary>
Public Class DomainService

    Public Function TextPosition(ByVal v1 As Double, ByVal v2 As Double, ByVal v3 As Double, ByVal v4 As Double, ByVal bgX As Double, ByVal bgY As Double) As Double
        Return TreeNodeStream.TextPosition(v1, v2, v3, v4, bgX, bgY)
    End Function


    Public Function FontHeight(ByVal bgX As Double, ByVal bgY As Double, ByVal y1 As Double, ByVal textHeight As Double) As Double
        Return TreeNodeStream.FontHeight(bgX, bgY, y1, textHeight)
    End Function

    ''' <summary>
    ''' The arrays are passed ByRef, so a replacement array created by TreeNodeStream reaches the
    ''' caller.
    ''' </summary>
    Public Sub CreateHistory(ByRef rulingCollection() As OutlineSerializer, ByVal _ruling As OutlineSerializer)
        TreeNodeStream.CreateHistory(rulingCollection, _ruling)
    End Sub

    Public Sub CreateHistory(ByRef frameCollection() As PluginList, ByVal count As Integer)
        TreeNodeStream.CreateHistory(frameCollection, count)
    End Sub

    Public Sub CreateHistory(ByRef frameCollection() As PluginList)
        TreeNodeStream.CreateHistory(frameCollection)
    End Sub

    ''' <summary>
    ''' The table is passed ByRef for the same reason; the other arguments are passed by value.
    ''' </summary>
    Public Sub CreateHistory(ByRef table(,) As String, ByVal _ruling As OutlineSerializer, ByVal key As String, ByVal index As Integer, ByVal value As String)
        TreeNodeStream.CreateHistory(table, _ruling, key, index, value)
    End Sub


End Class
