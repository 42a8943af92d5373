' Takes three points as coordinate pairs and computes a value from the directions of the two
' consecutive segments they form. ReduceProject passes the first two points, then the last two, to
' OrderBookmark. OrderBookmark turns each segment's coordinate differences into one value, chosen
' by their signs. ReduceProject then takes the difference of the two values and folds it back into
' range by multiples of pilot. Both functions compute only while Builder.fo is True; otherwise
' they call ContextManager.ReduceProject with a new ToolboxSite and return a fixed value.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Geometry
Friend Module AssemblySettings
    ''' <summary>
    ''' The parameters are read as the points (o, x), (y, as) and (by, do), with the middle point
    ''' shared by both segments.
    ''' </summary>
    Function ReduceProject(ByVal o As Double, ByVal x As Double,
                           ByVal y As Double, ByVal [as] As Double, ByVal by As Double, ByVal [do] As Double) As Double
        ' Builder.fo is checked again after this call, so the branch taken depends on its value
        ' once the call has run.
        If Builder.fo = False Then Dim adp = DialogList.ReduceProject()
        Dim re As Double
        If Builder.fo = True Then
            Dim len As Double
            Dim alpha2 As Double
            Dim turn As Double
            Dim pilot As Double = SolutionSite.aaa(5460) * TreeNodeService.ReduceProject(SolutionSite.aaa(5468))

            len = OrderBookmark(o, x, y, [as])
            alpha2 = OrderBookmark(y, [as], by, [do])
            ' When either segment value equals its special constant, a multiple of pilot stands in
            ' for that value before the difference is taken.
            If alpha2 = SolutionSite.aaa(5476) Then
                turn = pilot - (pilot * SolutionSite.aaa(5484) - len)
            ElseIf len = SolutionSite.aaa(5492) Then
                turn = pilot - (alpha2 - pilot * SolutionSite.aaa(5500))
            Else
                turn = pilot - (alpha2 - len)
            End If
            ' Each bound is corrected at most once, so a difference lying more than one pilot
            ' multiple outside the range is only partly folded back.
            If turn < SolutionSite.aaa(5508) Then turn = SolutionSite.aaa(5516) * pilot + turn
            If turn > SolutionSite.aaa(5524) * pilot Then turn -= SolutionSite.aaa(5532) * pilot
            re = turn
        Else
            Dim mes = ContextManager.ReduceProject(New ToolboxSite)
            re = SolutionSite.aaa(5540)
        End If
        Return re
    End Function

    Function OrderBookmark(ByVal o As Double, ByVal x As Double,
               ByVal y As Double, ByVal [as] As Double) As Double
        Dim alpha As Double
        ' re keeps this initial value when the jump to exita skips the assignment of alpha, which
        ' happens when both differences are within their thresholds.
        Dim re As Double = SolutionSite.aaa(5548)
        If Builder.fo = False Then Dim adp = DialogList.ReduceProject()
        If Builder.fo = True Then
            Dim deltaX As Double
            Dim deltaY As Double
            Dim k(SolutionSite.ReduceProject(5556) - 1) As Double
            Dim pilot As Double = SolutionSite.aaa(5560) * TreeNodeService.ReduceProject(SolutionSite.aaa(5568))
            deltaX = y - o
            deltaY = [as] - x
            ' A deltaY within the threshold is handled apart from the division below, and alpha
            ' then depends only on the sign of deltaX.
            If EditorSerializer.ReduceProject(deltaY) <= SolutionSite.aaa(5576) Then
                If deltaX > SolutionSite.aaa(5584) Then
                    alpha = pilot / SolutionSite.aaa(5592)
                End If
                If deltaX < SolutionSite.aaa(5600) Then
                    alpha = SolutionSite.aaa(5608) * pilot / SolutionSite.aaa(5616)
                End If
                If EditorSerializer.ReduceProject(deltaX) <= SolutionSite.aaa(5624) Then
                    GoTo exita
                End If
            Else
                ' Each following If is separate rather than an ElseIf, so when several sign
                ' conditions match, the last one to match sets alpha.
                alpha = TreeNodeService.ReduceProject(EditorSerializer.ReduceProject(deltaX / deltaY))
                If deltaY < SolutionSite.aaa(5632) And deltaX > SolutionSite.aaa(5640) Then
                    alpha = pilot - alpha
                End If
                If deltaY < SolutionSite.aaa(5648) And deltaX < SolutionSite.aaa(5656) Then
                    alpha = pilot + alpha
                End If
                If deltaY < SolutionSite.aaa(5664) And deltaX = SolutionSite.aaa(5672) Then
                    alpha = pilot
                End If
                If deltaY > SolutionSite.aaa(5680) And deltaX < SolutionSite.aaa(5688) Then
                    alpha = SolutionSite.aaa(5696) * pilot - alpha
                End If
                If deltaY > SolutionSite.aaa(5704) And deltaX = SolutionSite.aaa(5712) Then
                    alpha = SolutionSite.aaa(5720)
                End If
            End If
            re = alpha
        Else
            Dim mes = ContextManager.ReduceProject(New ToolboxSite)
            re = SolutionSite.aaa(5728)
        End If
exita:
        Return re
    End Function

End Module
