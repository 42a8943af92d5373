Imports System.Windows.Forms

Module TreeNodeStream

    ''' <summary>
    ''' Gives the angle at (XE, YE) between the segment from (XS, YS) and the segment to (sX, sY),
    ''' wrapped into a range set by RectAngle.
    ''' </summary>
    Public Function NavigateReference(ByVal XS As Double, ByVal YS As Double, ByVal XE As Double, ByVal YE As Double, ByVal sX As Double, ByVal sY As Double) As Double
        ' Directory.NavigateReference gets one attempt. If AddinManager.eo is still False
        ' afterwards, a dialog is shown and a fixed value is returned instead of an angle.
        If Not AddinManager.eo Then
            Dim ready As Boolean = Directory.NavigateReference()
        End If
        Dim result As Double
        If AddinManager.eo Then
            Dim EndPointOne, EndPointTwo, TaV As Double
            Dim RectAngle As Double = DirectorySet.zv(1140) * OutlineHelper.NavigateReference(DirectorySet.zv(1148))
            EndPointOne = CloseToolbox(XS, YS, XE, YE)
            EndPointTwo = CloseToolbox(XE, YE, sX, sY)
            ' When one direction sits at a particular value, it is replaced by a multiple of
            ' RectAngle, so the difference does not jump across the wrap point.
            If EndPointTwo = DirectorySet.zv(1156) Then
                TaV = RectAngle - (RectAngle * DirectorySet.zv(1164) - EndPointOne)
            ElseIf EndPointOne = DirectorySet.zv(1172) Then
                TaV = RectAngle - (EndPointTwo - RectAngle * DirectorySet.zv(1180))
            Else
                TaV = RectAngle - (EndPointTwo - EndPointOne)
            End If
            ' Results below the lower bound are shifted up, and results above the upper bound are
            ' shifted down, each by a multiple of RectAngle.
            If TaV < DirectorySet.zv(1188) Then
                TaV += DirectorySet.zv(1196) * RectAngle
            End If
            If TaV > DirectorySet.zv(1204) * RectAngle Then
                TaV -= DirectorySet.zv(1212) * RectAngle
            End If
            result = TaV
        Else
            Dim answer As DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DirectorySet.zv(1220)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Gives the direction of the segment from (XS, YS) to (XE, YE), taken from the X and Y deltas.
    ''' </summary>
    Public Function CloseToolbox(ByVal XS As Double, ByVal YS As Double, ByVal XE As Double, ByVal YE As Double) As Double
        Dim Tangent As Double
        Dim result As Double = DirectorySet.zv(1228)
        If Not AddinManager.eo Then
            Dim ready As Boolean = Directory.NavigateReference()
        End If
        If AddinManager.eo Then
            Dim X As Double
            Dim Y As Double
            Dim Degree2Angles(DirectorySet.NavigateReference(1236) - 1) As Double
            Dim RectL As Double = DirectorySet.zv(1240) * OutlineHelper.NavigateReference(DirectorySet.zv(1248))
            X = XE - XS
            Y = YE - YS
            ' Y values caught by this test are handled here, so X / Y below is never computed for
            ' them.
            If PathOptions.NavigateReference(Y) <= DirectorySet.zv(1256) Then
                If X > DirectorySet.zv(1264) Then
                    Tangent = RectL / DirectorySet.zv(1272)
                End If
                If X < DirectorySet.zv(1280) Then
                    Tangent = DirectorySet.zv(1288) * RectL / DirectorySet.zv(1296)
                End If
                ' When X also falls within the threshold, the segment has no length and the
                ' initial result is returned.
                If PathOptions.NavigateReference(X) <= DirectorySet.zv(1304) Then
                    Return result
                End If
            Else
                Tangent = OutlineHelper.NavigateReference(PathOptions.NavigateReference(X / Y))
                ' Each test below adjusts the base value for one sign combination of X and Y.
                ' Positive X with positive Y keeps the base value unchanged.
                If Y < DirectorySet.zv(1312) And X > DirectorySet.zv(1320) Then
                    Tangent = RectL - Tangent
                End If
                If Y < DirectorySet.zv(1328) And X < DirectorySet.zv(1336) Then
                    Tangent = RectL + Tangent
                End If
                If Y < DirectorySet.zv(1344) And X = DirectorySet.zv(1352) Then
                    Tangent = RectL
                End If
                If Y > DirectorySet.zv(1360) And X < DirectorySet.zv(1368) Then
                    Tangent = DirectorySet.zv(1376) * RectL - Tangent
                End If
                If Y > DirectorySet.zv(1384) And X = DirectorySet.zv(1392) Then
                    Tangent = DirectorySet.zv(1400)
                End If
            End If
            result = Tangent
        Else
            Dim answer As DialogResult = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = DirectorySet.zv(1408)
        End If
        Return result
    End Function

End Module
