' Reshapes a closed outline held by a frmSelectContourAreaUpdate form so that an area value typed
' into the form is split over chosen sides or single vertices, then applies the result to the
' drawing. The command Sub checks add-in and database readiness, shows the form, and hands it to
' the worker function. The worker builds a padded copy of the outline, records a length per chosen
' side or vertex, and calls one of two iterative solvers for each entry. Each solver grows or
' shrinks a trial ring, measured by the ring-area function, until its area is close to that
' entry's target. Moved points are written into the form's outline and the padded copy during the
' loop, and the drawing changes only after every entry is solved, either by updating polyline
' vertices and marker blocks in a transaction or by handing the outline to DatabaseStack.
' Alongside these sit line and segment helpers built on the implicit line form a·p + b·u + c = 0,
' where p is pathPosition and u is uriCache.
Imports System.Windows.Forms
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports Teigha.Geometry

''' <summary>
''' The module keeps no mutable state of its own. Every routine works from its arguments, the form
''' it is given and the active document, so results depend only on what the caller passes in.
''' </summary>
Module PathSerializer

    Private Const pathPosition As Double = 1.0E-12

    ''' <summary>
    ''' Computes the 2×2 determinant of the rows (m11, m12) and (m21, m22); for (1, 0, 0, 1) it
    ''' returns 1 - 0 = 1. The Cramer's-rule line intersection below uses it for the denominator and
    ''' for both numerators.
    ''' </summary>
    Private Function NavigateReference(m11 As Double, m12 As Double, m21 As Double, m22 As Double) As Double
        Return m11 * m22 - m12 * m21
    End Function

    ''' <summary>
    ''' Segment-against-segment test. Each segment becomes a line with (a, b) = (-du, dp), so points
    ''' on the line give 0 and points on opposite sides give opposite signs: for (0,0)-(2,0), a = 0,
    ''' b = 2 and c = 0, and the point (1, 1) gives 2. startSide and endSide place the first
    ''' segment's ends against the second line, and otherStart and otherEnd do the reverse. On a
    ''' hit, intersection is written through the ByRef argument, and callers that only need the flag
    ''' can omit it.
    ''' </summary>
    Friend Function NavigateReference(start1 As ConfigStream, end1 As ConfigStream, start2 As ConfigStream, end2 As ConfigStream,
                                      Optional ByRef intersection As ConfigStream = Nothing) As Boolean
        Dim dir1 As New ConfigStream With {.pathPosition = end1.pathPosition - start1.pathPosition, .uriCache = end1.uriCache - start1.uriCache}
        Dim dir2 As New ConfigStream With {.pathPosition = end2.pathPosition - start2.pathPosition, .uriCache = end2.uriCache - start2.uriCache}
        Dim a1 As Double = -dir1.uriCache, b1 As Double = dir1.pathPosition,
            c1 As Double = -(a1 * start1.pathPosition + b1 * start1.uriCache),
            a2 As Double = -dir2.uriCache, b2 As Double = dir2.pathPosition,
            c2 As Double = -(a2 * start2.pathPosition + b2 * start2.uriCache)
        Dim startSide As Double = a2 * start1.pathPosition + b2 * start1.uriCache + c2,
            endSide As Double = a2 * end1.pathPosition + b2 * end1.uriCache + c2,
            otherStart As Double = a1 * start2.pathPosition + b1 * start2.uriCache + c1,
            otherEnd As Double = a1 * end2.pathPosition + b1 * end2.uriCache + c1
        ' start2 lying on the first segment is handled before the side tests. A touch at that end
        ' is then reported with start2 itself as the point, without going through the division
        ' below.
        If IsPointOnSegment(start2, start1, end1) Then
            intersection = start2
            Return DirectorySet.NavigateReference(117184) <> 0
        End If
        ' A product of two side values is positive when both ends sit on the same side of the
        ' other line. Each comparison becomes 1 or 0 and is matched against a DirectorySet value,
        ' and a match for either segment returns before any intersection is computed.
        If If(Not (startSide * endSide >= DirectorySet.zv(117188)), 1, 0) = DirectorySet.NavigateReference(117196) Or
           If(Not (otherStart * otherEnd >= DirectorySet.zv(117200)), 1, 0) = DirectorySet.NavigateReference(117208) Then
            Return DirectorySet.NavigateReference(117212) <> 0
        End If
        ' Side values change linearly along the first segment, so ratio is the fraction of dir1 at
        ' which the second line is crossed. For example, startSide = 2 and endSide = -2 give 2 / 4
        ' = 0.5, the midpoint of the first segment.
        Dim ratio As Double = startSide / (startSide - endSide)
        intersection = New ConfigStream With {.pathPosition = start1.pathPosition + ratio * dir1.pathPosition,
            .uriCache = start1.uriCache + ratio * dir1.uriCache}
        Return DirectorySet.NavigateReference(117216) <> 0
    End Function

    ''' <summary>
    ''' Gap between two lines. After dividing by the length of (a, b), c is the signed offset of
    ''' each line along its unit normal. For (0,0)-(1,0) and (0,2)-(1,2) it returns 0 - (-2) = 2.
    ''' When the segments point opposite ways, c2 is negated so that both lines share one normal.
    ''' Each segment needs two distinct ends, since its coefficients are divided by
    ''' a length computed from a and b.
    ''' </summary>
    Friend Function CloseToolbox(start1 As ConfigStream, end1 As ConfigStream, start2 As ConfigStream, end2 As ConfigStream) As Double
        Dim dir1 As New ConfigStream With {.pathPosition = end1.pathPosition - start1.pathPosition, .uriCache = end1.uriCache - start1.uriCache}
        Dim dir2 As New ConfigStream With {.pathPosition = end2.pathPosition - start2.pathPosition, .uriCache = end2.uriCache - start2.uriCache}
        Dim a1 As Double = -dir1.uriCache, b1 As Double = dir1.pathPosition,
            len1 As Double = ResourceDictionary.NavigateReference(a1 * a1 + b1 * b1),
            c1 As Double = -(a1 * start1.pathPosition + b1 * start1.uriCache)
        a1 /= len1 : b1 /= len1 : c1 /= len1

        Dim a2 As Double = -dir2.uriCache, b2 As Double = dir2.pathPosition,
            len2 As Double = ResourceDictionary.NavigateReference(a2 * a2 + b2 * b2),
            c2 As Double = -(a2 * start2.pathPosition + b2 * start2.uriCache)
        a2 /= len2 : b2 /= len2 : c2 /= len2
        ' a1·a2 + b1·b2 is the dot product of the two unit normals. For (0,0)-(1,0) against
        ' (1,2)-(0,2) the normals are (0, 1) and (0, -1), c2 = 2 and the product is -1, so c2
        ' becomes -2 and the gap still comes out as 0 - (-2) = 2.
        If a1 * a2 + b1 * b2 < 0 Then
            c2 = -c2
        End If

        Return c1 - c2
    End Function

    ''' <summary>
    ''' Computes a length-style measure between two points. Each coordinate difference passes
    ''' through WindowType.NavigateReference with a DirectorySet value, and
    ''' ResourceDictionary.NavigateReference combines the sum; that is the same helper that yields
    ''' the normal lengths in CloseToolbox. The worker function repeats this expression inline for
    ''' side lengths.
    ''' </summary>
    Friend Function PublishBuilder(first As ConfigStream, second As ConfigStream) As Double
        Return ResourceDictionary.NavigateReference(WindowType.NavigateReference(first.pathPosition - second.pathPosition, DirectorySet.zv(117220)) + WindowType.NavigateReference(first.uriCache - second.uriCache, DirectorySet.zv(117228)))
    End Function

    ''' <summary>
    ''' Returns a distance-style value of point from the infinite line through lineStart and
    ''' lineEnd, not from the segment, by passing the normalized line value through
    ''' PathOptions.NavigateReference. For the line (0,0)-(2,0), a = 0, b = 2 and length = 2 give a
    ''' = 0, b = 1, c = 0, so the point (3, 5) yields 5 before that call. The two line points must
    ''' differ, because the coefficients are divided by length.
    ''' </summary>
    Friend Function NavigateReference(point As ConfigStream, lineStart As ConfigStream, lineEnd As ConfigStream) As Double
        Dim direction As New ConfigStream With {.pathPosition = lineEnd.pathPosition - lineStart.pathPosition, .uriCache = lineEnd.uriCache - lineStart.uriCache}
        Dim a As Double = -direction.uriCache, b As Double = direction.pathPosition,
            length As Double = ResourceDictionary.NavigateReference(a * a + b * b),
            c As Double = -(a * lineStart.pathPosition + b * lineStart.uriCache)
        a /= length : b /= length : c /= length

        Return PathOptions.NavigateReference(a * point.pathPosition + b * point.uriCache + c)
    End Function

    ''' <summary>
    ''' Tests whether a point lies on a segment, in two stages, using the two vectors
    ''' DatabaseDictionary.NavigateReference builds from point and each end. When those are the
    ''' offsets between point and the ends, their cross product measures how far point strays from
    ''' the line through the ends, and a magnitude beyond the DirectorySet tolerance returns at
    ''' once. The dot product then tells a point between the ends from one beyond either end, where
    ''' both offsets point the same way and the product is positive.
    ''' </summary>
    Friend Function IsPointOnSegment(point As ConfigStream, segmentStart As ConfigStream, segmentEnd As ConfigStream) As Boolean
        Dim toStart As ConfigStream = DatabaseDictionary.NavigateReference(point, segmentStart)
        Dim toEnd As ConfigStream = DatabaseDictionary.NavigateReference(point, segmentEnd)
        Dim tolerance As Double
        Dim product As Double = toStart.pathPosition * toEnd.uriCache - toStart.uriCache * toEnd.pathPosition
        tolerance = DirectorySet.zv(117236)
        If PathOptions.NavigateReference(product) > tolerance Then
            Return DirectorySet.NavigateReference(117244) <> 0
        End If
        ' product is reused for the dot product, so once the first test passes, only the sign of
        ' this second value decides the result.
        product = toStart.pathPosition * toEnd.pathPosition + toStart.uriCache * toEnd.uriCache
        If product > DirectorySet.zv(117248) Then
            Return DirectorySet.NavigateReference(117256) <> 0
        End If
        Return DirectorySet.NavigateReference(117260) <> 0
    End Function

    ''' <summary>
    ''' Side-of-line test that uses only the sign of the cross product, with no tolerance. A point
    ''' exactly on the line and one just beside it therefore go through the same single comparison
    ''' against a DirectorySet value.
    ''' </summary>
    Friend Function CloseToolbox(point As ConfigStream, first As ConfigStream, second As ConfigStream) As Boolean
        Dim toFirst As ConfigStream = DatabaseDictionary.NavigateReference(point, first)
        Dim toSecond As ConfigStream = DatabaseDictionary.NavigateReference(point, second)
        Dim cross As Double = toFirst.pathPosition * toSecond.uriCache - toFirst.uriCache * toSecond.pathPosition
        If cross > DirectorySet.zv(117264) Then
            Return DirectorySet.NavigateReference(117272) <> 0
        End If
        Return DirectorySet.NavigateReference(117276) <> 0
    End Function

    ''' <summary>
    ''' Collinearity test that uses the same cross product as the side test. Here its magnitude is
    ''' compared with a tolerance, so which side the point lies on does not matter.
    ''' </summary>
    Friend Function PublishBuilder(point As ConfigStream, first As ConfigStream, second As ConfigStream) As Boolean
        Dim toFirst As ConfigStream = DatabaseDictionary.NavigateReference(point, first)
        Dim toSecond As ConfigStream = DatabaseDictionary.NavigateReference(point, second)
        Dim tolerance As Double
        Dim cross As Double = toFirst.pathPosition * toSecond.uriCache - toFirst.uriCache * toSecond.pathPosition
        tolerance = DirectorySet.zv(117280)
        If PathOptions.NavigateReference(cross) > tolerance Then
            Return DirectorySet.NavigateReference(117288) <> 0
        End If
        Return DirectorySet.NavigateReference(117292) <> 0
    End Function

    ''' <summary>
    ''' Variant of the segment test in which only the first segment's ends are placed against the
    ''' second line. The second segment's ends are used only to build that line, so the reported
    ''' point may lie anywhere along its extension. intersection is written only when every early
    ''' return is passed.
    ''' </summary>
    Friend Function CloseToolbox(start1 As ConfigStream, end1 As ConfigStream, start2 As ConfigStream, end2 As ConfigStream,
                                 Optional ByRef intersection As ConfigStream = Nothing) As Boolean
        Dim dir1 As New ConfigStream With {.pathPosition = end1.pathPosition - start1.pathPosition, .uriCache = end1.uriCache - start1.uriCache}
        Dim dir2 As New ConfigStream With {.pathPosition = end2.pathPosition - start2.pathPosition, .uriCache = end2.uriCache - start2.uriCache}
        Dim a1 As Double = -dir1.uriCache, b1 As Double = dir1.pathPosition,
            c1 As Double = -(a1 * start1.pathPosition + b1 * start1.uriCache),
            a2 As Double = -dir2.uriCache, b2 As Double = dir2.pathPosition,
            c2 As Double = -(a2 * start2.pathPosition + b2 * start2.uriCache)
        Dim startSide As Double = a2 * start1.pathPosition + b2 * start1.uriCache + c2,
            endSide As Double = a2 * end1.pathPosition + b2 * end1.uriCache + c2
        Dim sum1 As Double = a1 + b1 + c1,
            sum2 As Double = a1 + b1 + c1
        ' An endSide whose magnitude falls under the DirectorySet threshold is replaced by a
        ' DirectorySet value. An end lying almost on the second line is then judged by the later
        ' tests with that fixed value rather than with its rounding residue.
        If PathOptions.NavigateReference(endSide) < DirectorySet.zv(117296) Then
            endSide = DirectorySet.zv(117304)
        End If
        If startSide * endSide > DirectorySet.zv(117312) And sum1 * sum2 > DirectorySet.zv(117320) Then
            Return DirectorySet.NavigateReference(117328) <> 0
        End If
        If sum2 = DirectorySet.zv(117332) And If(endSide = DirectorySet.zv(117340), 1, 0) = DirectorySet.NavigateReference(117348) Then
            Return DirectorySet.NavigateReference(117352) <> 0
        End If
        ' This check guards the divisor of ratio below. The difference vanishes when the first
        ' segment runs parallel to the second line, since side values then stay constant along it.
        If startSide - endSide = DirectorySet.zv(117356) Then
            Return DirectorySet.NavigateReference(117364) <> 0
        End If
        ' Uses the same interpolation as the first segment test: ratio is the fraction of dir1 at
        ' which the side value reaches the second line.
        Dim ratio As Double = startSide / (startSide - endSide)
        intersection = New ConfigStream With {.pathPosition = start1.pathPosition + ratio * dir1.pathPosition,
            .uriCache = start1.uriCache + ratio * dir1.uriCache}
        Return DirectorySet.NavigateReference(117368) <> 0
    End Function

    ''' <summary>
    ''' Intersects the two infinite lines by Cramer's rule, with no check that the point lies within
    ''' either segment. For (0,0)-(2,0) and (1,-1)-(1,1): a1 = 0, b1 = 2, c1 = 0, a2 = -2, b2 = 0,
    ''' c2 = 2 and determinant = 4. That gives pathPosition = -(0·0 - 2·2)/4 = 1 and uriCache =
    ''' -(0·2 - 0·(-2))/4 = 0.
    ''' </summary>
    Friend Function PublishBuilder(start1 As ConfigStream, end1 As ConfigStream, start2 As ConfigStream, end2 As ConfigStream,
                                   Optional ByRef intersection As ConfigStream = Nothing) As Boolean
        Dim dir1 As New ConfigStream With {.pathPosition = end1.pathPosition - start1.pathPosition, .uriCache = end1.uriCache - start1.uriCache}
        Dim dir2 As New ConfigStream With {.pathPosition = end2.pathPosition - start2.pathPosition, .uriCache = end2.uriCache - start2.uriCache}

        Dim a1 As Double = -dir1.uriCache, b1 As Double = dir1.pathPosition, c1 As Double = -(a1 * start1.pathPosition + b1 * start1.uriCache),
            a2 As Double = -dir2.uriCache, b2 As Double = dir2.pathPosition, c2 As Double = -(a2 * start2.pathPosition + b2 * start2.uriCache)
        Dim determinant As Double = NavigateReference(a1, b1, a2, b2)
        ' A determinant whose magnitude is under the DirectorySet threshold means parallel or
        ' nearly parallel lines. Returning here keeps the divisions below from producing huge
        ' coordinates, and leaves the caller's intersection value as it was.
        If PathOptions.NavigateReference(determinant) < DirectorySet.zv(117372) Then
            Return DirectorySet.NavigateReference(117380) <> 0
        End If
        intersection = New ConfigStream With {.pathPosition = -NavigateReference(c1, b1, c2, b2) / determinant,
            .uriCache = -NavigateReference(a1, c1, a2, c2) / determinant}
        Return DirectorySet.NavigateReference(117384) <> 0
    End Function

    ''' <summary>
    ''' Command entry. It checks the add-in state, offers XmlFileDictionary through a message box
    ''' when DatabaseStack is not ready, then shows frmSelectContourAreaUpdate and runs the area command with its
    ''' settings.
    ''' </summary>
    Friend Sub NavigateReference()
        ' When the first AddinManager check fails, the value from the neighbouring AddinManager
        ' call is passed to DomainResolver and the command stops before touching the document.
        If Not AddinManager.ee.NavigateReference() Then
            DomainResolver.NavigateReference(AddinManager.ee.aae())
            Return
        End If

        ' When DatabaseStack is not ready, a question box is shown. Only the answer matching a
        ' DirectorySet value opens XmlFileDictionary, and any other answer ends the command.
        If Not DatabaseStack.NavigateReference() Then
            Try
                ' The message text is built from DeviceSite strings around
                ' DatabaseStack.pathPosition. The buttons and icon come from DirectorySet values
                ' cast to the Windows Forms enums.
                Dim answer As Integer = CInt(PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(10626), DatabaseStack.pathPosition), DeviceSite.NavigateReference(10339))),
                                      DeviceSite.NavigateReference(9280),
                                      CType(DirectorySet.NavigateReference(117388), MessageBoxButtons), CType(DirectorySet.NavigateReference(117392), MessageBoxIcon)))
                If answer = DirectorySet.NavigateReference(117396) Then
                    ' The Using block disposes the dialog once DomainResolver returns, whatever
                    ' the outcome.
                    Using indexDialog As New XmlFileDictionary()
                        DomainResolver.NavigateReference(indexDialog)
                    End Using
                Else
                    Return
                End If

            Catch ex As Exception

                ' An exception is handed to ResourceLoader and followed by a RegistryLoader call,
                ' but the command does not stop here. Control falls through to the readiness check
                ' below.
                ResourceLoader.NavigateReference(ex)

                RegistryLoader.NavigateReference()

            End Try
        End If

        ' AddinManager.acd runs on every path that reaches this point, including after an
        ' exception and after XmlFileDictionary closes.
        AddinManager.acd()

        ' This second readiness check is needed because the dialog above may not have made
        ' DatabaseStack ready, and nothing after this point runs without it.
        If Not DatabaseStack.NavigateReference() Then Return

        Dim table As New frmSelectContourAreaUpdate()

        ' Only a dialog result matching a DirectorySet value starts the work. The drawResult
        ' argument is also a DirectorySet value, so this call always takes the same route between
        ' drawing and the DatabaseStack branch.
        If CInt(DomainResolver.NavigateReference(table)) = DirectorySet.NavigateReference(117400) Then
            NavigateReference(table, DirectorySet.NavigateReference(117404) <> 0)
        End If
    End Sub

    ''' <summary>
    ''' table.isSplit selects the mode. With it, each pair of consecutive entries in table.segmentIndices bounds a
    ''' side whose two end points move. Without it, each entry marks one vertex that moves alone,
    ''' measured with the edges that follow it. Returns Nothing, or the ObjectId from
    ''' DatabaseStack.CloseToolbox when drawResult is False.
    ''' </summary>
    Friend Function NavigateReference(ByVal table As frmSelectContourAreaUpdate, ByVal drawResult As Boolean) As ObjectId
        ' Both branches index points one padding step away from table.outline. That is why reads
        ' and writes on table.outline subtract a DirectorySet offset from an index, while writes
        ' to points use the index as it stands.
        If table.isSplit Then
            ' The first and last entries of table.segmentIndices are compared with fixed values
            ' and with the outline's point count. When both match and the list is longer than a
            ' DirectorySet bound, NetworkSettings adds one more index to the form's own list, and
            ' that change stays on table.segmentIndices after this call returns.
            If SymbolSite.NavigateReference(table.segmentIndices, DirectorySet.NavigateReference(117408)) = DirectorySet.NavigateReference(117412) And
                SymbolSite.NavigateReference(table.segmentIndices, ActivityProvider.NavigateReference(table.segmentIndices) - DirectorySet.NavigateReference(117416)) = PluginProvider.NavigateReference(table.outline.NavigateReference()) - DirectorySet.NavigateReference(117420) And
                ActivityProvider.NavigateReference(table.segmentIndices) > DirectorySet.NavigateReference(117424) Then
                NetworkSettings.NavigateReference(table.segmentIndices, DirectorySet.NavigateReference(117428))
            End If
            ' segments maps a key to an Object array holding an index list and a length.
            ' totalLength gathers those lengths and is combined with each one when the per-entry
            ' targets are formed below.
            Dim segments As Dictionary(Of Integer, Object()) = NodeSettings.NavigateReference()
            Dim totalLength As Decimal = 0D
            ' points is a copy of the outline padded at both ends: PackageQueue receives the
            ' list's last entry and Connection its first. Each real vertex therefore has entries
            ' on both sides even at the seam of the closed ring, which the four-index lists below
            ' rely on.
            Dim points As List(Of ConfigStream) = Toolbox.NavigateReference(table.outline.NavigateReference())
            PackageQueue.NavigateReference(points, DirectorySet.NavigateReference(117432), BuilderCollection.NavigateReference(points, PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(117436)))
            Connection.NavigateReference(points, BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(117440)))
            ' Entries are read in pairs. Each pass takes the entry before index and the entry at
            ' index, both moved into points numbering by DirectorySet offsets.
            For index As Integer = DirectorySet.NavigateReference(117444) To ActivityProvider.NavigateReference(table.segmentIndices) - DirectorySet.NavigateReference(117448) Step DirectorySet.NavigateReference(117552)
                Dim segment(DirectorySet.NavigateReference(117452) - 1) As Object
                Dim indices As List(Of Integer) = ComponentFactory.NavigateReference()
                Dim fromIndex As Integer = SymbolSite.NavigateReference(table.segmentIndices, index - DirectorySet.NavigateReference(117456)) + DirectorySet.NavigateReference(117460),
                    toIndex As Integer = SymbolSite.NavigateReference(table.segmentIndices, index) + DirectorySet.NavigateReference(117464)
                ' A pair joining the first and last vertices spans the seam of the ring. Its four
                ' indices are therefore taken from both ends of points rather than from a
                ' contiguous run.
                If (fromIndex = DirectorySet.NavigateReference(117468) And toIndex = PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(117472)) Or (fromIndex = PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(117476) And toIndex = DirectorySet.NavigateReference(117480)) Then
                    NetworkSettings.NavigateReference(indices, DirectorySet.NavigateReference(117484))
                    NetworkSettings.NavigateReference(indices, DirectorySet.NavigateReference(117488))
                    NetworkSettings.NavigateReference(indices, PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(117492))
                    NetworkSettings.NavigateReference(indices, PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(117496))
                ElseIf ClientDictionary.NavigateReference(fromIndex - toIndex) = DirectorySet.NavigateReference(117500) Then
                    NetworkSettings.NavigateReference(indices, fromIndex - DirectorySet.NavigateReference(117504))
                    NetworkSettings.NavigateReference(indices, fromIndex)
                    NetworkSettings.NavigateReference(indices, toIndex)
                    NetworkSettings.NavigateReference(indices, toIndex + DirectorySet.NavigateReference(117508))
                Else
                    Continue For
                End If
                ' The slot order in segment matters, because the solver loop reads the index list
                ' and the length back from the same DirectorySet positions.
                segment(DirectorySet.NavigateReference(117512)) = indices
                ' The side length is measured between two entries of indices with the same
                ' expression as PublishBuilder. It is converted to Decimal so that totalLength is
                ' summed in Decimal.
                Dim length As Decimal = CDec(ResourceDictionary.NavigateReference(
                    WindowType.NavigateReference(BuilderCollection.NavigateReference(points, SymbolSite.NavigateReference(indices, DirectorySet.NavigateReference(117516))).pathPosition - BuilderCollection.NavigateReference(points, SymbolSite.NavigateReference(indices, DirectorySet.NavigateReference(117520))).pathPosition, DirectorySet.zv(117524)) +
                    WindowType.NavigateReference(BuilderCollection.NavigateReference(points, SymbolSite.NavigateReference(indices, DirectorySet.NavigateReference(117532))).uriCache - BuilderCollection.NavigateReference(points, SymbolSite.NavigateReference(indices, DirectorySet.NavigateReference(117536))).uriCache, DirectorySet.zv(117540))))
                segment(DirectorySet.NavigateReference(117548)) = length
                totalLength = BuilderOptions.NavigateReference(totalLength, length)
                ' Entries are keyed by their position in segmentIndices, and the solver loop below
                ' reads them back by position through ElementAt.
                QueueSerializer.NavigateReference(segments, index, segment)
            Next

            ' direction comes from an AddinManager call on a fresh copy of the outline, and only
            ' its comparison with a DirectorySet value is used. That result decides whether the
            ' side points are reordered before solving and which solver output feeds which vertex.
            Dim direction As Double = AddinManager.ee.aag(Toolbox.NavigateReference(table.outline.NavigateReference()))

            ' The area text on the form is converted through SelectionOptions,
            ' AddinManager.PublishBuilder and PaneAttribute into a Decimal, and it is read once
            ' for all entries.
            Dim area As Decimal = PaneAttribute.NavigateReference(AddinManager.PublishBuilder(SelectionOptions.NavigateReference(table.txtXmlArea)))

            For j As Integer = DirectorySet.NavigateReference(117556) To OptionsProvider.NavigateReference(segments) - DirectorySet.NavigateReference(117560) Step DirectorySet.NavigateReference(117664)
                Dim entry As KeyValuePair(Of Integer, Object()) = segments.ElementAt(j)

                ' The entry's target combines the form's area, the entry's stored length and
                ' totalLength, and becomes a Double for the solver.
                Dim targetArea As Double = ContextHelper.NavigateReference(ControlCollection.NavigateReference(MethodQueue.NavigateReference(area, ConnectionResolver.NavigateReference(entry)(DirectorySet.NavigateReference(117564))), totalLength))
                Dim segmentIndices As List(Of Integer) = DirectCast(ConnectionResolver.NavigateReference(entry)(DirectorySet.NavigateReference(117568)), List(Of Integer))

                ' segmentPoints is rebuilt from points on every pass. A side that shares a vertex
                ' with a side solved earlier therefore starts from that vertex's moved position.
                Dim segmentPoints As List(Of ConfigStream) = DeviceLoader.NavigateReference()
                For Each pointIndex As Integer In segmentIndices
                    Connection.NavigateReference(segmentPoints, BuilderCollection.NavigateReference(points, pointIndex))
                Next
                ' When direction is below the threshold, ActivatorDesigner reorders segmentPoints
                ' before solving. The matching test after the solver then assigns its outputs to
                ' the two vertices the other way round.
                If direction < DirectorySet.zv(117572) Then
                    ActivatorDesigner.NavigateReference(segmentPoints)
                End If

                ' An empty list from the solver ends the whole command with Nothing. Shares
                ' already solved earlier in this loop stay written into table.outline and points, but
                ' nothing reaches the drawing, because drawing only starts after the loop.
                Dim shifted As List(Of ConfigStream) = NavigateReference(segmentPoints, targetArea, table.outline.NavigateReference())
                If PluginProvider.NavigateReference(shifted) = DirectorySet.NavigateReference(117580) Then
                    Return Nothing
                End If

                ' firstVertex and secondVertex are read from table.outline at the indices given by
                ' segmentIndices, less the padding offset. Their coordinates are overwritten below
                ' and then stored back with QueueManager.
                Dim firstVertex As ConfigStream = BuilderCollection.NavigateReference(table.outline.NavigateReference(), SymbolSite.NavigateReference(segmentIndices, DirectorySet.NavigateReference(117584)) - DirectorySet.NavigateReference(117588))
                Dim secondVertex As ConfigStream = BuilderCollection.NavigateReference(table.outline.NavigateReference(), SymbolSite.NavigateReference(segmentIndices, DirectorySet.NavigateReference(117592)) - DirectorySet.NavigateReference(117596))
                ' The output order is chosen by the same direction test that reordered the input,
                ' so each moved point goes to the vertex it was computed for.
                If direction < DirectorySet.zv(117600) Then
                    firstVertex.pathPosition = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117608)).pathPosition
                    firstVertex.uriCache = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117612)).uriCache
                    secondVertex.pathPosition = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117616)).pathPosition
                    secondVertex.uriCache = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117620)).uriCache
                Else
                    firstVertex.pathPosition = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117624)).pathPosition
                    firstVertex.uriCache = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117628)).uriCache
                    secondVertex.pathPosition = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117632)).pathPosition
                    secondVertex.uriCache = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117636)).uriCache
                End If

                ' Both lists are updated. table.outline holds the final shape for drawing, and
                ' points keeps later entries in this loop in step with the moved vertices.
                QueueManager.NavigateReference(table.outline.NavigateReference(), SymbolSite.NavigateReference(segmentIndices, DirectorySet.NavigateReference(117640)) - DirectorySet.NavigateReference(117644), firstVertex)
                QueueManager.NavigateReference(table.outline.NavigateReference(), SymbolSite.NavigateReference(segmentIndices, DirectorySet.NavigateReference(117648)) - DirectorySet.NavigateReference(117652), secondVertex)
                QueueManager.NavigateReference(points, SymbolSite.NavigateReference(segmentIndices, DirectorySet.NavigateReference(117656)), firstVertex)

                QueueManager.NavigateReference(points, SymbolSite.NavigateReference(segmentIndices, DirectorySet.NavigateReference(117660)), secondVertex)

            Next

            ' doc, db and ed are taken from the active document; db supplies the transaction
            ' below.
            Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
            Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)
            Dim ed As Editor = DeploymentAttribute.NavigateReference(doc)
            ' points is replaced with the unpadded outline, so loop index i matches the polyline
            ' vertex index used by MenuItemStack.
            points = table.outline.NavigateReference()
            If drawResult Then

                Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))

                    ' The outline ObjectId is kept in table.outline.pathPosition.
                    Dim outline As Polyline = DirectCast(TreeNodeResolver.NavigateReference(tr, CType(table.outline.pathPosition, ObjectId), CType(DirectorySet.NavigateReference(117668), OpenMode)), Polyline)
                    Dim vertex As Point2d

                    ' For every outline point, the marker block is moved first and then polyline
                    ' vertex i is set, with all vertex changes made through tr.
                    For i As Integer = DirectorySet.NavigateReference(117672) To PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(117676) Step DirectorySet.NavigateReference(117680)

                        Dim markerId As ObjectId = CType(BuilderCollection.NavigateReference(points, i).h, ObjectId)

                        ' The marker routine opens its own transaction on the same database while
                        ' tr is still open, and finishes it before the polyline vertex is set.
                        NavigateReference(markerId, BuilderCollection.NavigateReference(points, i))

                        AspectLayout.NavigateReference(vertex, BuilderCollection.NavigateReference(points, i).pathPosition, BuilderCollection.NavigateReference(points, i).uriCache)
                        MenuItemStack.NavigateReference(outline, i, vertex)
                    Next

                    ' ResourceEventArgs.NavigateReference(tr) is the same closing step the marker
                    ' routine applies to its own transaction. It runs only after every vertex has
                    ' been set.
                    ResourceEventArgs.NavigateReference(tr)
                End Using

            Else
                ' Without drawing, the adjusted outline goes to DatabaseStack.CloseToolbox with an
                ' empty string and two DirectorySet arguments, and that call's ObjectId becomes
                ' the function's result. The stored polyline is not opened in this branch.
                Return DatabaseStack.CloseToolbox(table.outline.NavigateReference(), "", DirectorySet.NavigateReference(117684), DirectorySet.NavigateReference(117688) <> 0)
            End If
            Return Nothing
        Else
            ' Vertex mode pads points in the same way as side mode, but it builds its entries
            ' before reading the area and gives each chosen vertex three indices.
            Dim points As List(Of ConfigStream) = Toolbox.NavigateReference(table.outline.NavigateReference())
            PackageQueue.NavigateReference(points, DirectorySet.NavigateReference(117692), BuilderCollection.NavigateReference(points, PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(117696)))
            Connection.NavigateReference(points, BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(117700)))
            Dim segments As Dictionary(Of Integer, Object()) = NodeSettings.NavigateReference()
            Dim totalLength As Decimal = 0D
            ' Each chosen index gives a list of pointIndex and two more indices at DirectorySet
            ' offsets, all read from the padded points.
            For Each pointIndex As Integer In table.segmentIndices
                Dim segment(DirectorySet.NavigateReference(117704) - 1) As Object
                Dim indices As List(Of Integer) = ComponentFactory.NavigateReference()
                NetworkSettings.NavigateReference(indices, pointIndex)
                NetworkSettings.NavigateReference(indices, pointIndex + DirectorySet.NavigateReference(117708))
                NetworkSettings.NavigateReference(indices, pointIndex + DirectorySet.NavigateReference(117712))
                segment(DirectorySet.NavigateReference(117716)) = indices
                ' The entry's length is the sum of two edge lengths measured between these
                ' indices, each with the same expression as PublishBuilder.
                Dim firstLength As Decimal = CDec(ResourceDictionary.NavigateReference(
                    WindowType.NavigateReference(BuilderCollection.NavigateReference(points, pointIndex).pathPosition - BuilderCollection.NavigateReference(points, pointIndex + DirectorySet.NavigateReference(117720)).pathPosition, DirectorySet.zv(117724)) +
                    WindowType.NavigateReference(BuilderCollection.NavigateReference(points, pointIndex).uriCache - BuilderCollection.NavigateReference(points, pointIndex + DirectorySet.NavigateReference(117732)).uriCache, DirectorySet.zv(117736))))
                Dim secondLength As Decimal = CDec(ResourceDictionary.NavigateReference(
                    WindowType.NavigateReference(BuilderCollection.NavigateReference(points, pointIndex + DirectorySet.NavigateReference(117744)).pathPosition - BuilderCollection.NavigateReference(points, pointIndex + DirectorySet.NavigateReference(117748)).pathPosition, DirectorySet.zv(117752)) +
                    WindowType.NavigateReference(BuilderCollection.NavigateReference(points, pointIndex + DirectorySet.NavigateReference(117760)).uriCache - BuilderCollection.NavigateReference(points, pointIndex + DirectorySet.NavigateReference(117764)).uriCache, DirectorySet.zv(117768))))
                segment(DirectorySet.NavigateReference(117776)) = BuilderOptions.NavigateReference(firstLength, secondLength)
                ' Because segment holds Objects, the stored length is read back and combined with
                ' totalLength through RegistryEventArgs, then converted by ConfigProvider into a
                ' Decimal.
                totalLength = ConfigProvider.NavigateReference(RegistryEventArgs.NavigateReference(totalLength, segment(DirectorySet.NavigateReference(117780))))
                ' The key is pointIndex moved by a DirectorySet offset. It is read back later
                ' through MemoryStream.NavigateReference(entry) to find the vertex in both
                ' table.outline and points.
                QueueSerializer.NavigateReference(segments, pointIndex + DirectorySet.NavigateReference(117784), segment)
            Next

            Dim area As Decimal = PaneAttribute.NavigateReference(AddinManager.PublishBuilder(SelectionOptions.NavigateReference(table.txtXmlArea)))
            ' Unlike side mode, direction here is computed from the outline itself rather than
            ' from a Toolbox copy.
            Dim direction As Double = AddinManager.ee.aag(table.outline.NavigateReference())

            For j As Integer = DirectorySet.NavigateReference(117788) To OptionsProvider.NavigateReference(segments) - DirectorySet.NavigateReference(117792) Step DirectorySet.NavigateReference(117840)
                Dim entry As KeyValuePair(Of Integer, Object()) = segments.ElementAt(j)

                Dim targetArea As Double = ContextHelper.NavigateReference(ControlCollection.NavigateReference(MethodQueue.NavigateReference(area, ConnectionResolver.NavigateReference(entry)(DirectorySet.NavigateReference(117796))), totalLength))
                Dim segmentIndices As List(Of Integer) = DirectCast(ConnectionResolver.NavigateReference(entry)(DirectorySet.NavigateReference(117800)), List(Of Integer))

                Dim segmentPoints As List(Of ConfigStream) = DeviceLoader.NavigateReference()
                For Each segmentIndex As Integer In segmentIndices
                    Connection.NavigateReference(segmentPoints, BuilderCollection.NavigateReference(points, segmentIndex))
                Next
                If direction < DirectorySet.zv(117804) Then
                    ActivatorDesigner.NavigateReference(segmentPoints)
                End If

                ' table.useAngle and table.rotationAngle let a fixed direction be used for the move instead of one
                ' derived from the neighbouring sides.
                Dim shifted As List(Of ConfigStream) = NavigateReference(segmentPoints, targetArea, table.outline.NavigateReference(), table.useAngle, table.rotationAngle)
                If PluginProvider.NavigateReference(shifted) = DirectorySet.NavigateReference(117812) Then
                    Return Nothing
                End If

                ' The vertex solver returns only the moved point. That point replaces the vertex
                ' in table.outline at the key less the padding offset.
                Dim movedVertex As ConfigStream = BuilderCollection.NavigateReference(table.outline.NavigateReference(), MemoryStream.NavigateReference(entry) - DirectorySet.NavigateReference(117816))
                movedVertex.pathPosition = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117820)).pathPosition
                movedVertex.uriCache = BuilderCollection.NavigateReference(shifted, DirectorySet.NavigateReference(117824)).uriCache
                QueueManager.NavigateReference(table.outline.NavigateReference(), MemoryStream.NavigateReference(entry) - DirectorySet.NavigateReference(117828), movedVertex)
                ' For the key tested here, the same vertex also sits as the padded entry at the
                ' end of points. That entry is updated too, so a later entry whose neighbour lies
                ' across the seam reads the moved position.
                If MemoryStream.NavigateReference(entry) = DirectorySet.NavigateReference(117832) Then
                    QueueManager.NavigateReference(points, PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(117836), movedVertex)
                End If
                QueueManager.NavigateReference(points, MemoryStream.NavigateReference(entry), movedVertex)
            Next

            Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
            Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)
            Dim ed As Editor = DeploymentAttribute.NavigateReference(doc)
            ' This is the same drawing step as in side mode: the unpadded outline drives both the
            ' marker moves and the polyline vertices.
            points = table.outline.NavigateReference()
            If drawResult Then

                Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))

                    Dim outline As Polyline = DirectCast(TreeNodeResolver.NavigateReference(tr, CType(table.outline.pathPosition, ObjectId), CType(DirectorySet.NavigateReference(117844), OpenMode)), Polyline)
                    Dim vertex As Point2d

                    For i As Integer = DirectorySet.NavigateReference(117848) To PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(117852) Step DirectorySet.NavigateReference(117856)

                        Dim markerId As ObjectId = CType(BuilderCollection.NavigateReference(points, i).h, ObjectId)

                        NavigateReference(markerId, BuilderCollection.NavigateReference(points, i))

                        AspectLayout.NavigateReference(vertex, BuilderCollection.NavigateReference(points, i).pathPosition, BuilderCollection.NavigateReference(points, i).uriCache)
                        MenuItemStack.NavigateReference(outline, i, vertex)
                    Next

                    ResourceEventArgs.NavigateReference(tr)
                End Using

            Else
                ' When drawing is not requested, the result takes the same DatabaseStack route as
                ' in side mode, and the stored polyline is not opened.
                Return DatabaseStack.CloseToolbox(table.outline.NavigateReference(), "", DirectorySet.NavigateReference(117860), DirectorySet.NavigateReference(117864) <> 0)
            End If
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Moves one marker block to position and rewrites matching attribute texts from that position,
    ''' in a transaction of its own on the active document's database. An id matching Nothing in the
    ''' SolutionFactory check returns before any transaction is opened.
    ''' </summary>
    Private Sub NavigateReference(ByVal markerId As ObjectId, ByVal position As ConfigStream)

        If SolutionFactory.NavigateReference(markerId, Nothing) Then Return

        Dim doc As Document = FileService.NavigateReference(MenuInfo.NavigateReference())
        Dim db As Teigha.DatabaseServices.Database = ToolboxQueue.NavigateReference(doc)
        Dim ed As Editor = DeploymentAttribute.NavigateReference(doc)

        Using tr As Transaction = AspectSet.NavigateReference(Component.NavigateReference(db))
            Dim marker As BlockReference = DirectCast(TreeNodeResolver.NavigateReference(tr, markerId, CType(DirectorySet.NavigateReference(117868), OpenMode)), BlockReference)
            Dim target As Point3d
            ' target takes the two coordinates of position and a DirectorySet value for the third
            ' coordinate.
            FunctionAttribute.NavigateReference(target, position.pathPosition, position.uriCache, DirectorySet.zv(117872))
            ' Attribute texts are set before the block moves. Each tag is compared with two
            ' DeviceSite strings with a Boolean flag, and each matching tag gets text built from
            ' target with its own DirectorySet argument.
            For Each attributeId As ObjectId In ToolbarInfo.NavigateReference(marker)
                Dim label As AttributeReference = DirectCast(TreeNodeResolver.NavigateReference(tr, attributeId, CType(DirectorySet.NavigateReference(117880), OpenMode)), AttributeReference)
                If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(label), DeviceSite.NavigateReference(9485), DirectorySet.NavigateReference(117884) <> 0) = DirectorySet.NavigateReference(117888) Then DockingPaneList.NavigateReference(label, CommandInvoker.NavigateReference(NetworkCollection.NavigateReference(target, DirectorySet.NavigateReference(117892))))
                If EmulatorSite.NavigateReference(DriveInvoker.NavigateReference(label), DeviceSite.NavigateReference(9488), DirectorySet.NavigateReference(117896) <> 0) = DirectorySet.NavigateReference(117900) Then DockingPaneList.NavigateReference(label, CommandInvoker.NavigateReference(NetworkCollection.NavigateReference(target, DirectorySet.NavigateReference(117904))))
            Next
            ' displacement is a Matrix3d built through FileHelper and PathEditor from target and
            ' the point ProjectSite returns for the marker. MenuService applies it to the block
            ' rather than assigning a new position directly.
            Dim displacement As Matrix3d = PathEditor.NavigateReference(FileHelper.NavigateReference(target, ProjectSite.NavigateReference(marker)))
            MenuService.NavigateReference(marker, displacement)
            ResourceEventArgs.NavigateReference(tr)
        End Using
    End Sub

    ''' <summary>
    ''' Solver for moving one side. The start end moves by height along startAngle, and the moved
    ''' side follows baseAngle for a length that depends on height through offsetBase and
    ''' offsetFactor. The search changes only height until the ring startPoint, shiftedStart,
    ''' shiftedEnd, endPoint matches targetArea within a DirectorySet tolerance. An empty list means
    ''' failure, and the caller then aborts.
    ''' </summary>
    Private Function NavigateReference(ByVal sidePoints As List(Of ConfigStream), ByVal targetArea As Double, ByVal boundary As List(Of ConfigStream)) As List(Of ConfigStream)
        ' sign records how targetArea compares with a DirectorySet bound before targetArea is
        ' replaced by its PathOptions value. From then on, sign steers the angle turns and the
        ' boundary probes.
        Dim sign As Integer = If(targetArea > DirectorySet.zv(117908), DirectorySet.NavigateReference(117920), DirectorySet.NavigateReference(117916))
        targetArea = PathOptions.NavigateReference(targetArea)
        Dim firstIndex As Integer = DirectorySet.NavigateReference(117924), secondIndex As Integer = DirectorySet.NavigateReference(117928)
        Dim previousPoint As ConfigStream = BuilderCollection.NavigateReference(sidePoints, DirectorySet.NavigateReference(117932))
        Dim startPoint As ConfigStream = BuilderCollection.NavigateReference(sidePoints, firstIndex)
        Dim endPoint As ConfigStream = BuilderCollection.NavigateReference(sidePoints, secondIndex)
        Dim nextPoint As ConfigStream = BuilderCollection.NavigateReference(sidePoints, DirectorySet.NavigateReference(117936))

        ' startCorner shares startPoint's uriCache, so dy1 is always 0. startAngle is therefore
        ' measured from a reference parallel to the pathPosition axis toward the edge from
        ' startPoint to previousPoint.
        Dim startCorner As New ConfigStream With {.pathPosition = previousPoint.pathPosition, .uriCache = startPoint.uriCache}
        Dim dx1 As Decimal = CDec(startPoint.pathPosition - startCorner.pathPosition)
        Dim dy1 As Decimal = CDec(startPoint.uriCache - startCorner.uriCache)
        Dim dx2 As Decimal = CDec(previousPoint.pathPosition - startPoint.pathPosition)
        Dim dy2 As Decimal = CDec(previousPoint.uriCache - startPoint.uriCache)
        Dim startAngle As Decimal = StubSerializer.NavigateReference(LineSerializer.NavigateReference(dx1), LineSerializer.NavigateReference(dy1), LineSerializer.NavigateReference(dx2), LineSerializer.NavigateReference(dy2))

        ' When sign is below the DirectorySet bound, the angle is turned by a DirectorySet amount.
        ' The amount is subtracted or added depending on which side of another DirectorySet bound
        ' the angle lies.
        If sign < DirectorySet.NavigateReference(117940) Then
            If LineSerializer.NavigateReference(startAngle) >= DirectorySet.zv(117944) Then
                startAngle = CDec(LineSerializer.NavigateReference(startAngle) - DirectorySet.zv(117952))
            Else
                startAngle = CDec(LineSerializer.NavigateReference(startAngle) + DirectorySet.zv(117960))
            End If
        End If

        ' endAngle is built the same way at the other end: the reference again has no uriCache
        ' difference, and the second vector runs from endPoint to nextPoint.
        Dim endCorner As New ConfigStream With {.pathPosition = nextPoint.pathPosition, .uriCache = endPoint.uriCache}
        dx1 = CDec(endPoint.pathPosition - endCorner.pathPosition)
        dy1 = CDec(endPoint.uriCache - endCorner.uriCache)
        dx2 = CDec(nextPoint.pathPosition - endPoint.pathPosition)
        dy2 = CDec(nextPoint.uriCache - endPoint.uriCache)
        Dim endAngle As Decimal = StubSerializer.NavigateReference(LineSerializer.NavigateReference(dx1), LineSerializer.NavigateReference(dy1), LineSerializer.NavigateReference(dx2), LineSerializer.NavigateReference(dy2))
        If sign < DirectorySet.NavigateReference(117968) Then
            If LineSerializer.NavigateReference(endAngle) >= DirectorySet.zv(117972) Then
                endAngle = CDec(LineSerializer.NavigateReference(endAngle) - DirectorySet.zv(117980))
            Else
                endAngle = CDec(LineSerializer.NavigateReference(endAngle) + DirectorySet.zv(117988))
            End If
        End If

        Dim endCos As Decimal = CDec(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(endAngle)))
        Dim endSin As Decimal = CDec(Method.NavigateReference(LineSerializer.NavigateReference(endAngle)))
        ' A probe one cosine/sine step from endPoint along endAngle, scaled by sign, is tested
        ' against the boundary ring with the AddinManager call. When the test holds, the angle is
        ' turned once more and its cosine and sine are recomputed.
        If AddinManager.ee.NavigateReference(TreeNodeQueue.NavigateReference(boundary), endPoint.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(CDec(sign), endCos)), endPoint.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(CDec(sign), endSin))) Then
            If LineSerializer.NavigateReference(endAngle) >= DirectorySet.zv(117996) Then
                endAngle = CDec(LineSerializer.NavigateReference(endAngle) - DirectorySet.zv(118004))
            Else
                endAngle = CDec(LineSerializer.NavigateReference(endAngle) + DirectorySet.zv(118012))
            End If
            endCos = CDec(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(endAngle)))
            endSin = CDec(Method.NavigateReference(LineSerializer.NavigateReference(endAngle)))
        End If

        ' The start direction is probed in the same way, after the end direction, against the same
        ' boundary ring.
        Dim startCos As Decimal = CDec(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(startAngle)))
        Dim startSin As Decimal = CDec(Method.NavigateReference(LineSerializer.NavigateReference(startAngle)))
        If AddinManager.ee.NavigateReference(TreeNodeQueue.NavigateReference(boundary), startPoint.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(CDec(sign), startCos)), startPoint.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(CDec(sign), startSin))) Then
            If LineSerializer.NavigateReference(startAngle) >= DirectorySet.zv(118020) Then
                startAngle = CDec(LineSerializer.NavigateReference(startAngle) - DirectorySet.zv(118028))
            Else
                startAngle = CDec(LineSerializer.NavigateReference(startAngle) + DirectorySet.zv(118036))
            End If
            startCos = CDec(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(startAngle)))
            startSin = CDec(Method.NavigateReference(LineSerializer.NavigateReference(startAngle)))
        End If

        ' baseCorner again yields a reference with no uriCache difference, so baseAngle is the
        ' direction of the side itself, from startPoint toward endPoint.
        Dim baseCorner As New ConfigStream With {.pathPosition = endPoint.pathPosition, .uriCache = startPoint.uriCache}
        dx1 = CDec(startPoint.pathPosition - baseCorner.pathPosition)
        dy1 = CDec(startPoint.uriCache - baseCorner.uriCache)
        dx2 = CDec(endPoint.pathPosition - startPoint.pathPosition)
        dy2 = CDec(endPoint.uriCache - startPoint.uriCache)
        Dim baseAngle As Decimal = StubSerializer.NavigateReference(LineSerializer.NavigateReference(dx1), LineSerializer.NavigateReference(dy1), LineSerializer.NavigateReference(dx2), LineSerializer.NavigateReference(dy2))
        Dim baseCos As Decimal = CDec(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(baseAngle)))
        Dim baseSin As Decimal = CDec(Method.NavigateReference(LineSerializer.NavigateReference(baseAngle)))

        ' stepSign is the direction factor for every height update. It is set once from
        ' DirectorySet and never changed by the search.
        Dim stepSign As Integer = DirectorySet.NavigateReference(118044)
        ' offsetBase is the uriCache gap, at startPoint's pathPosition, between startPoint and the
        ' line through endPoint with slope endSin / endCos. For startPoint (0,0), endPoint (4,0)
        ' and a slope of 1, it is 0 + (0 - 4)·1 - 0 = -4.
        Dim offsetBase As Decimal = CDec(endPoint.uriCache + (startPoint.pathPosition - endPoint.pathPosition) * LineSerializer.NavigateReference(endSin) / LineSerializer.NavigateReference(endCos) - startPoint.uriCache)
        Dim offsetFactor As Decimal = OutlineContext.NavigateReference(ComponentSet.NavigateReference(MenuItemEventArgs.NavigateReference(startCos, endSin), endCos), startSin)
        Dim rawBase As Decimal = offsetBase, rawFactor As Decimal = offsetFactor
        Dim projected As Boolean = DirectorySet.NavigateReference(118048) <> 0

        ' Each pass sets both terms to their unscaled values times scale, built from endCos and
        ' the base direction.
        ' projected, set at the end of a pass, ends the loop on the next pass right after that
        ' rescale. A failing boundary probe ends it at once; otherwise baseAngle moves to the
        ' other branch before the next pass.
        Do
            Dim scale As Decimal = ComponentSet.NavigateReference(endCos, OutlineContext.NavigateReference(MenuItemEventArgs.NavigateReference(endCos, baseSin), MenuItemEventArgs.NavigateReference(baseCos, endSin)))
            offsetBase = MenuItemEventArgs.NavigateReference(rawBase, scale)
            offsetFactor = MenuItemEventArgs.NavigateReference(rawFactor, scale)
            If projected Then
                Exit Do
            End If
            If Not AddinManager.ee.NavigateReference(TreeNodeQueue.NavigateReference(boundary), startPoint.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(BuilderOptions.NavigateReference(offsetBase, offsetFactor), baseCos)), startPoint.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(BuilderOptions.NavigateReference(offsetBase, offsetFactor), baseSin))) Then
                Exit Do
            End If
            If LineSerializer.NavigateReference(baseAngle) >= DirectorySet.zv(118052) Then
                baseAngle = CDec(LineSerializer.NavigateReference(baseAngle) - DirectorySet.zv(118060))
            Else
                baseAngle = CDec(LineSerializer.NavigateReference(baseAngle) + DirectorySet.zv(118068))
            End If
            baseCos = CDec(ResourceHelper.NavigateReference(LineSerializer.NavigateReference(baseAngle)))
            baseSin = CDec(Method.NavigateReference(LineSerializer.NavigateReference(baseAngle)))
            projected = DirectorySet.NavigateReference(118076) <> 0
        Loop

        ' The search starts with height and step both equal to targetArea as adjusted above, so
        ' the first trial moves startPoint that far along startAngle.
        Dim stepLength As Decimal = CDec(targetArea)
        Dim iteration As Integer = DirectorySet.NavigateReference(118084)
        Dim height As Decimal = stepLength
        Do
            ' Each trial is the ring startPoint, shiftedStart, shiftedEnd, endPoint: the strip
            ' between the old side and the moved side, whose area CloseToolbox measures.
            Dim trial As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            Connection.NavigateReference(trial, startPoint)
            Dim shiftedStart As New ConfigStream With {.pathPosition = startPoint.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(height, startCos)),
                .uriCache = startPoint.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(height, startSin))}
            Connection.NavigateReference(trial, shiftedStart)

            ' offset is offsetBase plus offsetFactor times height, so the moved side's length
            ' changes as height changes instead of staying at the old side's length.
            Dim offset As Decimal = BuilderOptions.NavigateReference(offsetBase, MenuItemEventArgs.NavigateReference(offsetFactor, height))
            Dim shiftedEnd As New ConfigStream With {.pathPosition = shiftedStart.pathPosition + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(offset, baseCos)),
                .uriCache = shiftedStart.uriCache + LineSerializer.NavigateReference(MenuItemEventArgs.NavigateReference(offset, baseSin))}
            Connection.NavigateReference(trial, shiftedEnd)
            Connection.NavigateReference(trial, endPoint)

            Dim trialArea As Double = CloseToolbox(trial)
            ' A trial within the DirectorySet tolerance of targetArea is accepted only if the
            ' segment test finds no crossing between the two trial edges picked here. A crossing
            ' means the strip folds over itself, which is reported through PaneInvoker with an
            ' empty list.
            If PathOptions.NavigateReference(targetArea - PathOptions.NavigateReference(trialArea)) < DirectorySet.zv(118088) Then
                Dim result As List(Of ConfigStream) = DeviceLoader.NavigateReference()
                If NavigateReference(BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118096)), BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118100)),
                                     BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118104)), BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118108))) Then
                    PaneInvoker.NavigateReference(DeviceSite.NavigateReference(31483))
                    Return DeviceLoader.NavigateReference()
                End If
                ' The accepted result holds two trial points. The caller writes them to
                ' firstVertex and secondVertex in an order set by its direction test.
                Connection.NavigateReference(result, BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118112)))
                Connection.NavigateReference(result, BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118116)))
                Return result
            End If

            ' stepLength is rescaled on every pass by ComponentSet with a DirectorySet value
            ' before height is adjusted.
            stepLength = ComponentSet.NavigateReference(stepLength, CDec(DirectorySet.NavigateReference(118120)))
            Dim tooLarge As Boolean = targetArea < PathOptions.NavigateReference(trialArea)
            ' Overshooting targetArea, or trial edges that cross, move height one way by stepSign
            ' times stepLength, and otherwise it moves the other way. The area is approached from
            ' both sides as stepLength changes.
            If tooLarge Or NavigateReference(BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118124)), BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118128)),
                                             BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118132)), BuilderCollection.NavigateReference(trial, DirectorySet.NavigateReference(118136))) Then
                height = OutlineContext.NavigateReference(height, MenuItemEventArgs.NavigateReference(CDec(stepSign), stepLength))
            Else
                height = BuilderOptions.NavigateReference(height, MenuItemEventArgs.NavigateReference(CDec(stepSign), stepLength))
            End If
            iteration += DirectorySet.NavigateReference(118140)
            ' The search gives up when DialogDesigner's comparison of stepLength with zero matches
            ' a DirectorySet value, or when the pass count exceeds a DirectorySet limit. The
            ' message is shown, and the empty list makes the caller return Nothing.
            If DialogDesigner.NavigateReference(stepLength, Decimal.Zero) = DirectorySet.NavigateReference(118144) Or iteration > DirectorySet.NavigateReference(118148) Then
                PaneInvoker.NavigateReference(DeviceSite.NavigateReference(31483))
                Return DeviceLoader.NavigateReference()
            End If
        Loop
    End Function

    ''' <summary>
    ''' Solver for moving one vertex. pivot moves along angle while fixedPoint and previousPoint
    ''' stay in place, and angle comes from fixedAngle when useFixedAngle is set, otherwise from the
    ''' edges previousPoint to pivot and pivot to fixedPoint. The result holds only the moved point,
    ''' or is empty on failure.
    ''' </summary>
    Private Function NavigateReference(ByVal sidePoints As List(Of ConfigStream), ByVal targetArea As Double, ByVal boundary As List(Of ConfigStream), ByVal useFixedAngle As Boolean, ByVal fixedAngle As Double) As List(Of ConfigStream)
        ' Unlike the side solver, targetArea keeps its sign here. Comparisons multiply both
        ' targetArea and trialArea by sign, so one test serves either sign of the target.
        Dim sign As Integer = If(targetArea > DirectorySet.zv(118156), DirectorySet.NavigateReference(118168), DirectorySet.NavigateReference(118164))
        Dim previousPoint As ConfigStream = BuilderCollection.NavigateReference(sidePoints, DirectorySet.NavigateReference(118172))
        Dim pivot As ConfigStream = BuilderCollection.NavigateReference(sidePoints, DirectorySet.NavigateReference(118176))
        Dim fixedPoint As ConfigStream = BuilderCollection.NavigateReference(sidePoints, DirectorySet.NavigateReference(118180))
        Dim angle As Double
        If useFixedAngle Then
            angle = fixedAngle
        Else
            angle = StubSerializer.NavigateReference(pivot.pathPosition - previousPoint.pathPosition, pivot.uriCache - previousPoint.uriCache, fixedPoint.pathPosition - pivot.pathPosition, fixedPoint.uriCache - pivot.uriCache)
        End If
        If sign < DirectorySet.NavigateReference(118184) Then
            If angle >= DirectorySet.zv(118188) Then
                angle -= DirectorySet.zv(118196)
            Else
                angle += DirectorySet.zv(118204)
            End If
        End If

        ' The probe lies one cosine/sine step from pivot along angle, scaled by sign, and angle is
        ' turned by a DirectorySet amount when the boundary test holds for it. Because angle is a
        ' Double, its cosine and sine are recomputed wherever they are used.
        If AddinManager.ee.NavigateReference(TreeNodeQueue.NavigateReference(boundary), pivot.pathPosition + sign * ResourceHelper.NavigateReference(angle), pivot.uriCache + sign * Method.NavigateReference(angle)) Then
            If angle >= DirectorySet.zv(118212) Then
                angle -= DirectorySet.zv(118220)
            Else
                angle += DirectorySet.zv(118228)
            End If
        End If

        Dim stepLength As Double, length As Double
        Dim iteration As Integer

        ' length is the distance of movedPoint from pivot and starts at sign * targetArea.
        ' stepLength is divided before the first adjustment, so even the first correction is only
        ' a part of that start.
        stepLength = sign * targetArea
        length = stepLength
        iteration = DirectorySet.NavigateReference(118236)
        Do
            Dim trial As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            ' Each trial ring is movedPoint, fixedPoint, pivot, previousPoint, so its area covers
            ' the region between the old and new vertex positions, with its sign.
            Dim movedPoint As New ConfigStream With {.pathPosition = pivot.pathPosition + length * ResourceHelper.NavigateReference(angle), .uriCache = pivot.uriCache + length * Method.NavigateReference(angle)}
            Connection.NavigateReference(trial, movedPoint)
            Connection.NavigateReference(trial, fixedPoint)
            Connection.NavigateReference(trial, pivot)
            Connection.NavigateReference(trial, previousPoint)

            Dim trialArea As Double = CloseToolbox(trial)

            stepLength /= DirectorySet.zv(118240)
            ' When the signed target exceeds the signed trial area, length grows by stepLength,
            ' and otherwise it shrinks. Because stepLength is divided on every pass, the search
            ' narrows toward the target.
            If sign * targetArea > sign * trialArea Then
                length += stepLength
            Else
                length -= stepLength
            End If
            iteration += DirectorySet.NavigateReference(118248)
            ' result is created fresh on every pass. The success return and the failure return
            ' both hand back a new list, and only the success path adds movedPoint to it.
            Dim result As List(Of ConfigStream) = DeviceLoader.NavigateReference()
            If PathOptions.NavigateReference(sign * targetArea - sign * trialArea) < DirectorySet.zv(118252) Then
                Connection.NavigateReference(result, movedPoint)
                Return result
            End If
            ' After a DirectorySet number of passes, or once stepLength equals a DirectorySet
            ' value, the solver shows the DeviceSite message and returns the empty list.
            If iteration > DirectorySet.NavigateReference(118260) Or stepLength = DirectorySet.zv(118264) Then
                PaneInvoker.NavigateReference(DeviceSite.NavigateReference(31483))
                Return result
            End If
        Loop
    End Function

    ''' <summary>
    ''' Signed ring area. Each term multiplies an entry's pathPosition by the difference of the
    ''' uriCache values of the entries on either side of it, and the sum is divided by a
    ''' DirectorySet value. Reversing the point order swaps those two neighbours and so flips the
    ''' sign, which is why callers apply PathOptions or multiply by sign before comparing with a
    ''' target.
    ''' </summary>
    Friend Function CloseToolbox(ByVal points As List(Of ConfigStream)) As Double
        Dim sum As Double = DirectorySet.zv(118272)
        For i As Integer = DirectorySet.NavigateReference(118280) To PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(118284) Step DirectorySet.NavigateReference(118320)
            ' The first and last indices are handled separately so that the neighbour lookups wrap
            ' around the list instead of running past either end.
            If i = DirectorySet.NavigateReference(118288) Then
                sum += BuilderCollection.NavigateReference(points, i).pathPosition * (BuilderCollection.NavigateReference(points, PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(118292)).uriCache - BuilderCollection.NavigateReference(points, i + DirectorySet.NavigateReference(118296)).uriCache)
            ElseIf i = PluginProvider.NavigateReference(points) - DirectorySet.NavigateReference(118300) Then
                sum += BuilderCollection.NavigateReference(points, i).pathPosition * (BuilderCollection.NavigateReference(points, i - DirectorySet.NavigateReference(118304)).uriCache - BuilderCollection.NavigateReference(points, DirectorySet.NavigateReference(118308)).uriCache)
            Else
                sum += BuilderCollection.NavigateReference(points, i).pathPosition * (BuilderCollection.NavigateReference(points, i - DirectorySet.NavigateReference(118312)).uriCache - BuilderCollection.NavigateReference(points, i + DirectorySet.NavigateReference(118316)).uriCache)
            End If
        Next
        Return sum / DirectorySet.zv(118324)
    End Function

End Module
