' Does 2-D geometry on Teigha drawings: segment and line intersection, point-to-line tests, a
' wrap-around area sum, and two iterative solvers that move polyline vertices until a polygon's
' area reaches a target. The entry Sub runs gate checks through AssemblySet and PageLayout, shows
' a BuilderLoader dialog, and hands the loader to the builder function. The builder pads a working
' copy of loader.ja.Points and records indices and lengths for each line or corner. It then gives
' each one a share of a scaled total and runs a solver on it. Solved points go back into
' loader.ja.Points and, when applyChanges is set, into the polyline and its per-vertex blocks
' inside transactions.
Imports System.Windows.Forms

Imports Teigha
Imports Teigha.Runtime
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports Teigha.Colors
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput

''' <summary>
''' The module keeps no mutable fields. In every formula, pathHeader acts as the first coordinate
''' and messageEnabled as the second, so a maintainer adding a method must keep that pairing.
''' </summary>
Friend Module StreamAttribute

	Const pathHeader As Double = 0.000000000001

	''' <summary>
	''' Computes the 2x2 determinant m11*m22 - m12*m21, which the Cramer's-rule intersection below
	''' uses. For (1, 2, 3, 4) it gives 1*4 - 2*3 = -2.
	''' </summary>
	Private Function NavigateCondition(ByVal m11 As Double, ByVal m12 As Double, ByVal m21 As Double, ByVal m22 As Double) As Double
		Return m11 * m22 - m12 * m21
	End Function

	''' <summary>
	''' Intersects segment A with segment B through the line form a*x + b*y + c = 0 of each.
	''' intersection is assigned only when B's start lies on A or when the straddle test lets the
	''' interpolation run, so callers must not read it after the other return.
	''' </summary>
	Friend Function NavigateCondition(ByVal startA As AspectContext, ByVal endA As AspectContext, ByVal startB As AspectContext, ByVal endB As AspectContext, Optional ByRef intersection As AspectContext = Nothing) As Boolean
		Dim a1 As Double
		Dim a2 As Double
		Dim b1 As Double
		Dim b2 As Double
		Dim c1 As Double
		Dim c2 As Double
		Dim dirA As AspectContext
		Dim dirB As AspectContext
		Dim sideStartB As Double
		Dim sideEndA As Double
		Dim sideEndB As Double
		Dim sideStartA As Double
		Dim ratio As Double

		dirA = New AspectContext
		dirA.pathHeader = endA.pathHeader - startA.pathHeader
		dirA.messageEnabled = endA.messageEnabled - startA.messageEnabled
		dirB = New AspectContext
		dirB.pathHeader = endB.pathHeader - startB.pathHeader
		dirB.messageEnabled = endB.messageEnabled - startB.messageEnabled
		' Each line's normal is its direction (dx, dy) turned to (-dy, dx), and c makes the start
		' point evaluate to zero. For A from (0,0) to (2,2) this gives a1 = -2, b1 = 2, c1 = 0.
		a1 = -dirA.messageEnabled
		b1 = dirA.pathHeader
		c1 = -(a1 * startA.pathHeader + b1 * startA.messageEnabled)
		a2 = -dirB.messageEnabled
		b2 = dirB.pathHeader
		c2 = -(a2 * startB.pathHeader + b2 * startB.messageEnabled)
		' Each side value puts a point into the other segment's line equation, and its sign tells
		' which side the point is on. With B from (0,2) to (2,0) (a2 = 2, b2 = 2, c2 = -4), startA
		' (0,0) gives -4 and endA (2,2) gives 4, so A crosses line B.
		sideStartA = a2 * startA.pathHeader + b2 * startA.messageEnabled + c2
		sideEndA = a2 * endA.pathHeader + b2 * endA.messageEnabled + c2
		sideStartB = a1 * startB.pathHeader + b1 * startB.messageEnabled + c1
		sideEndB = a1 * endB.pathHeader + b1 * endB.messageEnabled + c1
		' When the start of B lies on segment A, startB itself is reported before any straddle
		' test. This way a touch at that endpoint is caught even when a side value there is zero.
		If IsOnSegment(startB, startA, endA) Then '判定是否在要素上
			intersection = startB
			Return ConditionFactory.NavigateCondition(117184) <> 0
		End If
		' The two products compare the ends of each segment against the other's line. If either
		' comparison result matches its ConditionFactory value, the method returns without
		' assigning intersection.
		If If(Not (sideStartA * sideEndA >= ConditionFactory.zw(117188)), 1, 0) = ConditionFactory.NavigateCondition(117196) Or If(Not (sideStartB * sideEndB >= ConditionFactory.zw(117200)), 1, 0) = ConditionFactory.NavigateCondition(117208) Then
			Return ConditionFactory.NavigateCondition(117212) <> 0
		End If
		' ratio is the fraction along A at which the side value reaches zero. In the example above
		' it is -4 / (-4 - 4) = 0.5, giving (0 + 0.5*2, 0 + 0.5*2) = (1, 1).
		ratio = sideStartA / (sideStartA - sideEndA)
		intersection = New AspectContext
		intersection.pathHeader = startA.pathHeader + ratio * dirA.pathHeader
		intersection.messageEnabled = startA.messageEnabled + ratio * dirA.messageEnabled
		Return ConditionFactory.NavigateCondition(117216) <> 0
	End Function

	''' <summary>
	''' Both line equations are scaled by length1 and length2 before c1 - c2 is taken. When the
	''' segments run in opposite directions, c2 is negated so that both equations share one
	''' normal.
	''' </summary>
	Friend Function SearchServer(ByVal startA As AspectContext, ByVal endA As AspectContext, ByVal startB As AspectContext, ByVal endB As AspectContext) As Double
		' Returns the signed gap between the line through A and the line through B. It takes the
		' difference of their constant terms after each equation is divided by what
		' OptionsCollection.NavigateCondition returns for a*a + b*b. The difference compares like
		' quantities only when the two normals are parallel.
		Dim a1 As Double
		Dim a2 As Double
		Dim b1 As Double
		Dim c1 As Double
		Dim b2 As Double
		Dim c2 As Double
		Dim dirA As AspectContext
		Dim dirB As AspectContext
		Dim length1 As Double
		Dim length2 As Double

		dirA = New AspectContext
		dirA.pathHeader = endA.pathHeader - startA.pathHeader
		dirA.messageEnabled = endA.messageEnabled - startA.messageEnabled
		dirB = New AspectContext
		dirB.pathHeader = endB.pathHeader - startB.pathHeader
		dirB.messageEnabled = endB.messageEnabled - startB.messageEnabled
		a1 = -dirA.messageEnabled
		b1 = dirA.pathHeader
		length1 = OptionsCollection.NavigateCondition(a1 * a1 + b1 * b1)
		c1 = -(a1 * startA.pathHeader + b1 * startA.messageEnabled)
		a1 = a1 / length1
		b1 = b1 / length1
		c1 = c1 / length1
		a2 = -dirB.messageEnabled
		b2 = dirB.pathHeader
		length2 = OptionsCollection.NavigateCondition(a2 * a2 + b2 * b2)
		c2 = -(a2 * startB.pathHeader + b2 * startB.messageEnabled)
		a2 = a2 / length2
		b2 = b2 / length2
		c2 = c2 / length2
		' The test uses the divided normals, so its sign does not depend on segment length. a2 and
		' b2 are not read after this point, so only c2 needs flipping.
		If a1 * a2 + b1 * b2 < 0 Then
			c2 = -c2
		End If
		' For A from (0,0) to (4,0) and B from (0,3) to (4,3), before division c1 = 0 and c2 =
		' -(0*0 + 4*3) = -12. When both divisors are the same value L, the result is 12 / L, which
		' is 3 when L is 4.
		Return c1 - c2
	End Function

	''' <summary>
	''' Gives a distance-style value between two points. It builds the value from the coordinate
	''' differences through AspectProvider and OptionsCollection, the same pattern the builder uses
	''' for lineLength, firstLength and secondLength.
	''' </summary>
	Friend Function HideTreeNode(ByVal first As AspectContext, ByVal second As AspectContext) As Double
		Return OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(first.pathHeader - second.pathHeader, ConditionFactory.zw(117220)) + AspectProvider.NavigateCondition(first.messageEnabled - second.messageEnabled, ConditionFactory.zw(117228)))
	End Function

	''' <summary>
	''' Measures a point against the unbounded line through lineStart and lineEnd, so points past
	''' either end are measured against its extension. The point goes into the line equation, is
	''' divided by the same normaliser as the parallel-gap SearchServer, and passes through
	''' FileSettings.NavigateCondition.
	''' </summary>
	Friend Function NavigateCondition(ByVal point As AspectContext, ByVal lineStart As AspectContext, ByVal lineEnd As AspectContext) As Double
		Dim x As Double
		Dim y As Double
		Dim c As Double
		Dim direction As AspectContext
		Dim length As Double

		direction = New AspectContext
		direction.pathHeader = lineEnd.pathHeader - lineStart.pathHeader
		direction.messageEnabled = lineEnd.messageEnabled - lineStart.messageEnabled
		x = -direction.messageEnabled
		y = direction.pathHeader
		length = OptionsCollection.NavigateCondition(x * x + y * y)
		c = -(x * lineStart.pathHeader + y * lineStart.messageEnabled)
		x = x / length
		y = y / length
		c = c / length
		' For the line (0,0)-(4,0), x = 0, y = 4 and c = 0 before division, so the point (1,3)
		' gives 4*3 = 12 divided by length.
		Return FileSettings.NavigateCondition(x * point.pathHeader + y * point.messageEnabled + c)
	End Function

	''' <summary>
	''' Decides whether point lies on the closed segment, using the two vectors formed between point
	''' and each end. The three return statements cover, in order, points off the line, collinear
	''' points beyond an end, and points between or on the ends.
	''' </summary>
	Friend Function IsOnSegment(ByVal point As AspectContext, ByVal segmentStart As AspectContext, ByVal segmentEnd As AspectContext) As Boolean
		Dim x As AspectContext = ToolboxEditor.NavigateCondition(point, segmentStart)
		Dim y As AspectContext = ToolboxEditor.NavigateCondition(point, segmentEnd)
		Dim tolerance As Double
		' A cross product whose size exceeds tolerance means the three points are not collinear.
		' Both vectors are formed in the same order, so neither this test nor the dot product
		' depends on which way ToolboxEditor subtracts.
		Dim product As Double = x.pathHeader * y.messageEnabled - x.messageEnabled * y.pathHeader
		tolerance = ConditionFactory.zw(117236)
		If FileSettings.NavigateCondition(product) > tolerance Then
			Return ConditionFactory.NavigateCondition(117244) <> 0
		End If
		' For collinear points, a positive dot product means both ends lie on the same side of
		' point, so point is outside. For example, point (3,0) against (0,0)-(2,0) gives x parts 3
		' and 1 (or -3 and -1), a product of 3. Point (1,0) gives 1 times -1 = -1.
		product = x.pathHeader * y.pathHeader + x.messageEnabled * y.messageEnabled
		If product > ConditionFactory.zw(117248) Then
			Return ConditionFactory.NavigateCondition(117256) <> 0
		End If
		Return ConditionFactory.NavigateCondition(117260) <> 0
	End Function

	''' <summary>
	''' Performs a side test. The raw cross product, taken without absolute value, is compared
	''' strictly against a ConditionFactory threshold, so the result tells which side of the
	''' directed line from lineStart to lineEnd the point lies on.
	''' </summary>
	Friend Function SearchServer(ByVal point As AspectContext, ByVal lineStart As AspectContext, ByVal lineEnd As AspectContext) As Boolean
		Dim x As AspectContext = ToolboxEditor.NavigateCondition(point, lineStart)
		Dim y As AspectContext = ToolboxEditor.NavigateCondition(point, lineEnd)
		Dim cross As Double = x.pathHeader * y.messageEnabled - x.messageEnabled * y.pathHeader
		Dim check As Double = (point.pathHeader - lineStart.pathHeader) * (point.messageEnabled - lineEnd.messageEnabled) - (point.messageEnabled - lineStart.messageEnabled) * (point.pathHeader - lineEnd.pathHeader)
		If cross > ConditionFactory.zw(117264) Then
			Return ConditionFactory.NavigateCondition(117272) <> 0
		Else
			Return ConditionFactory.NavigateCondition(117276) <> 0
		End If
	End Function

	''' <summary>
	''' 点到直线过滤
	''' </summary>
	Friend Function HideTreeNode(ByVal point As AspectContext, ByVal lineStart As AspectContext, ByVal lineEnd As AspectContext) As Boolean
		' Tests collinearity without the range check of IsOnSegment. Only the size of the cross
		' product is compared with tolerance, so a point on the line's extension beyond an end
		' gives the same result as one between the ends.
		Dim x As AspectContext
		Dim y As AspectContext
		Dim tolerance As Double
		Dim cross As Double

		x = ToolboxEditor.NavigateCondition(point, lineStart)
		y = ToolboxEditor.NavigateCondition(point, lineEnd)
		cross = x.pathHeader * y.messageEnabled - x.messageEnabled * y.pathHeader
		tolerance = ConditionFactory.zw(117280)
		If (FileSettings.NavigateCondition(cross) > tolerance) Then
			Return ConditionFactory.NavigateCondition(117288) <> 0
		Else
			Return ConditionFactory.NavigateCondition(117292) <> 0
		End If
	End Function

	''' <summary>
	''' 求解直线的公有点,要判定起终点是否被另外一线段所包含 -- 一个点可以在另外点上
	''' </summary>
	Friend Function SearchServer(ByVal startA As AspectContext, ByVal endA As AspectContext, ByVal startB As AspectContext, ByVal endB As AspectContext, Optional ByRef intersection As AspectContext = Nothing) As Boolean
		' Unlike the first intersection method, A is bounded here but B is only the line through
		' startB and endB, and there is no start-on-segment shortcut. intersection is assigned
		' only on the final path.
		Dim a1 As Double
		Dim a2 As Double
		Dim product As Double
		Dim b1 As Double
		Dim b2 As Double
		Dim c1 As Double
		Dim c2 As Double
		Dim dirA As AspectContext
		Dim dirB As AspectContext
		Dim sideEndA As Double
		Dim sideStartA As Double
		Dim sideEndB As Double
		Dim sideStartB As Double
		Dim ratio As Double

		dirA = New AspectContext
		dirA.pathHeader = endA.pathHeader - startA.pathHeader
		dirA.messageEnabled = endA.messageEnabled - startA.messageEnabled
		dirB = New AspectContext
		dirB.pathHeader = endB.pathHeader - startB.pathHeader
		dirB.messageEnabled = endB.messageEnabled - startB.messageEnabled
		a1 = -dirA.messageEnabled
		b1 = dirA.pathHeader
		c1 = -(a1 * startA.pathHeader + b1 * startA.messageEnabled)
		a2 = -dirB.messageEnabled
		b2 = dirB.pathHeader
		c2 = -(a2 * startB.pathHeader + b2 * startB.messageEnabled)
		sideStartA = a2 * startA.pathHeader + b2 * startA.messageEnabled + c2
		sideEndA = a2 * endA.pathHeader + b2 * endA.messageEnabled + c2
		sideStartB = a1 * startB.pathHeader + b1 * startB.messageEnabled + c1
		sideEndB = a1 * endB.pathHeader + b1 * endB.messageEnabled + c1
		product = sideStartA * sideEndA
		' If an end of A lies within tolerance of line B, its side value is replaced by a fixed
		' ConditionFactory value. The straddle, collinear and ratio steps below then see that
		' value instead of a tiny rounding residue.
		If FileSettings.NavigateCondition(sideEndA) < ConditionFactory.zw(117296) Then
			sideEndA = ConditionFactory.zw(117304)
		End If
		' A positive product means both ends of A lie on one side of line B, so no point of
		' segment A is on that line and the pair is rejected. B is a cut line through its
		' start and is not bounded by its end.
		If sideStartA * sideEndA > ConditionFactory.zw(117312) Then
			Return ConditionFactory.NavigateCondition(117328) <> 0
		End If
		' The equality tests are exact, so this return fires only when both end values equal their
		' ConditionFactory values. The snap above is what lets sideEndA reach its value after
		' rounding.
		If sideEndB = ConditionFactory.zw(117332) And If(sideEndA = ConditionFactory.zw(117340), 1, 0) = ConditionFactory.NavigateCondition(117348) Then '共线--判定将重复的线不加入到交点
			Return ConditionFactory.NavigateCondition(117352) <> 0
		End If
		' Equal side values at both ends of A would make the ratio divide by zero, so this guard
		' returns before that step.
		If sideStartA - sideEndA = ConditionFactory.zw(117356) Then
			Return ConditionFactory.NavigateCondition(117364) <> 0
		End If
		' The interpolation is the same as in the first method: sideStartA = -4 and sideEndA = 4
		' give ratio 0.5, putting the point halfway along A.
		ratio = sideStartA / (sideStartA - sideEndA)
		intersection = New AspectContext
		intersection.pathHeader = startA.pathHeader + ratio * dirA.pathHeader
		intersection.messageEnabled = startA.messageEnabled + ratio * dirA.messageEnabled
		Return ConditionFactory.NavigateCondition(117368) <> 0
	End Function

	''' <summary>
	''' Intersects the infinite lines through A and through B with Cramer's rule. No range check is
	''' made, so the point may lie outside both segments.
	''' </summary>
	Friend Function HideTreeNode(ByVal startA As AspectContext, ByVal endA As AspectContext, ByVal startB As AspectContext, ByVal endB As AspectContext, Optional ByRef intersection As AspectContext = Nothing) As Boolean
		Dim a1 As Double
		Dim a2 As Double
		Dim b1 As Double
		Dim b2 As Double
		Dim c1 As Double
		Dim c2 As Double
		Dim dirA As AspectContext
		Dim dirB As AspectContext
		Dim determinant As Double

		dirA = New AspectContext
		dirA.pathHeader = endA.pathHeader - startA.pathHeader
		dirA.messageEnabled = endA.messageEnabled - startA.messageEnabled
		dirB = New AspectContext
		dirB.pathHeader = endB.pathHeader - startB.pathHeader
		dirB.messageEnabled = endB.messageEnabled - startB.messageEnabled
		a1 = -dirA.messageEnabled
		b1 = dirA.pathHeader
		c1 = -(a1 * startA.pathHeader + b1 * startA.messageEnabled)
		a2 = -dirB.messageEnabled
		b2 = dirB.pathHeader
		c2 = -(a2 * startB.pathHeader + b2 * startB.messageEnabled)
		determinant = NavigateCondition(a1, b1, a2, b2)
		' When the determinant a1*b2 - b1*a2 is smaller in size than the tolerance, the lines are
		' treated as parallel and the method returns without assigning intersection.
		If FileSettings.NavigateCondition(determinant) < ConditionFactory.zw(117372) Then
			Return ConditionFactory.NavigateCondition(117380) <> 0
		End If
		intersection = New AspectContext
		' For the lines through (0,0)-(2,2) and (0,2)-(2,0): a1 = -2, b1 = 2, c1 = 0, a2 = 2, b2 =
		' 2, c2 = -4, and the determinant is -8. Then x = -(0*2 - 2*(-4)) / -8 = 1 and y =
		' -((-2)*(-4) - 0*2) / -8 = 1.
		intersection.pathHeader = -NavigateCondition(c1, b1, c2, b2) / determinant
		intersection.messageEnabled = -NavigateCondition(a1, c1, a2, c2) / determinant
		Return ConditionFactory.NavigateCondition(117384) <> 0
	End Function

	''' <summary>
	''' Command entry. It runs the gate checks, asks the user to act when the PageLayout condition
	''' fails, shows the BuilderLoader dialog, and runs the builder only on the accepting result.
	''' </summary>
	Friend Sub NavigateCondition()
		' If the check through AssemblySet.ee fails, a dialog built from AssemblySet.ee.aaf() is
		' shown and the command stops before anything else runs.
		If Not AssemblySet.ee.NavigateCondition() Then
			Dim result As DialogResult = XmlFileManager.NavigateCondition(AssemblySet.ee.aaf())
			Return
		End If
		Dim loader As BuilderLoader
		If Not PageLayout.NavigateCondition() Then
			Try
				' The question text is joined from TreeNodeSerializer strings around
				' PageLayout.pathHeader. Only the answer that matches the ConditionFactory value
				' opens the StubEditor dialog; any other answer ends the command.
				Dim answer As Integer = CInt(PaneTable.NavigateCondition(Emulator.NavigateCondition(ClientStream.NavigateCondition(ClientStream.NavigateCondition(TreeNodeSerializer.NavigateCondition(10626), PageLayout.pathHeader), TreeNodeSerializer.NavigateCondition(10339))), TreeNodeSerializer.NavigateCondition(9280), CType(ConditionFactory.NavigateCondition(117388), MessageBoxButtons), CType(ConditionFactory.NavigateCondition(117392), MessageBoxIcon)))
				If answer = ConditionFactory.NavigateCondition(117396) Then
					Using editor As New StubEditor()
						Dim result As DialogResult = XmlFileManager.NavigateCondition(editor)
					End Using
				Else
					Return
				End If
			Catch ex As System.Exception
				' An exception while asking or editing goes to OutlineQueue and then
				' CommandProvider. Execution then falls through to the re-check, which ends the
				' command if the condition still fails.
				OutlineQueue.NavigateCondition(ex)
				CommandProvider.NavigateCondition()
			End Try
		End If
		' AssemblySet.ace runs on every path that gets this far. The PageLayout check is repeated
		' because the StubEditor dialog may have been shown between the two checks.
		AssemblySet.ace()
		If Not PageLayout.NavigateCondition() Then
			Return
		End If
		loader = New BuilderLoader()
		' The builder runs only when the dialog result matches the ConditionFactory value. It
		' receives the loader filled in by the dialog and a flag taken from ConditionFactory.
		If CInt(XmlFileManager.NavigateCondition(loader)) = ConditionFactory.NavigateCondition(117400) Then
			Dim lineId As ObjectId = NavigateCondition(loader, ConditionFactory.NavigateCondition(117404) <> 0)
		End If
	End Sub

	''' <summary>
	''' Moves vertices of loader.ja.Points so that each line or corner meets its area share. It then
	''' either commits them to the polyline and its blocks when applyChanges is set, or returns
	''' PageLayout.SearchServer's ObjectId for the adjusted points. loader.je selects between two
	''' layouts of loader.jd. The builder returns emptyId as soon as a solver yields an empty list,
	''' and vertices already updated for earlier entries are not restored.
	''' </summary>
	Friend Function NavigateCondition(ByVal loader As BuilderLoader, ByVal applyChanges As Boolean) As ObjectId
		Dim resultId As ObjectId = Nothing
		Dim emptyId As ObjectId = Nothing
		Dim database As Teigha.DatabaseServices.Database
		Dim lineTable As Dictionary(Of Integer, Object())
		Dim scale As Decimal
		Dim document As Document
		Dim editor As Editor
		Dim totalLength As Decimal
		Dim points As List(Of AspectContext)
		Dim averageLength As Double
		Dim lineLength As Decimal
		Dim nodeIndex As Integer
		Dim lineInfo As Object()
		Dim lineIndexes As List(Of Integer)
		Dim startIndex As Integer
		Dim endIndex As Integer
		Dim offset As Double
		Dim entry As KeyValuePair(Of Integer, Object())
		Dim startPoint As AspectContext
		Dim endPoint As AspectContext
		Dim entryIndex As Integer
		Dim linePoints As List(Of AspectContext)
		Dim pointIndexes As List(Of Integer)
		Dim offsetPoints As List(Of AspectContext)
		Dim pointIndex As Integer
		Dim tr As Transaction
		Dim polyline As Polyline
		Dim vertexId As ObjectId
		Dim vertexIndex As Integer
		Dim nodeDatabase As Teigha.DatabaseServices.Database
		Dim nodeLines As Dictionary(Of Integer, Object())
		Dim nodeScale As Decimal
		Dim nodeDocument As Document
		Dim nodeEditor As Editor
		Dim nodeTotalLength As Decimal
		Dim nodePoints As List(Of AspectContext)
		Dim nodeAverageLength As Double
		Dim firstLength As Decimal
		Dim nodeStart As Integer
		Dim nodeInfo As Object()
		Dim nodeIndexes As List(Of Integer)
		Dim secondLength As Decimal
		Dim nodeOffset As Double
		Dim nodeEntry As KeyValuePair(Of Integer, Object())
		Dim nodePoint As AspectContext
		Dim nodeEntryIndex As Integer
		Dim nodeLinePoints As List(Of AspectContext)
		Dim nodePointIndexes As List(Of Integer)
		Dim nodeOffsetPoints As List(Of AspectContext)
		Dim nodePointIndex As Integer
		Dim nodeTr As Transaction
		Dim nodePolyline As Polyline
		Dim nodeVertexId As ObjectId
		Dim nodeVertexIndex As Integer
		Dim indexEnumerator As List(Of Integer).Enumerator = Nothing
		Dim vertex As Point2d = Nothing

		' In this layout, each entry of loader.jd is paired with the previous entry to name a
		' line.
		If loader.je Then
			' When loader.jd starts and ends with particular values, the last one tied to the
			' vertex count, and holds more than a ConditionFactory count of entries,
			' MemoryLayout.NavigateCondition is applied to it with one more value. This is the
			' same call that fills lineIndexes below.
			If PackageOptions.NavigateCondition(loader.jd, ConditionFactory.NavigateCondition(117408)) = ConditionFactory.NavigateCondition(117412) And PackageOptions.NavigateCondition(loader.jd, ToolboxResolver.NavigateCondition(loader.jd) - ConditionFactory.NavigateCondition(117416)) = Assistant.NavigateCondition(loader.ja.Points) - ConditionFactory.NavigateCondition(117420) And ToolboxResolver.NavigateCondition(loader.jd) > ConditionFactory.NavigateCondition(117424) Then
				MemoryLayout.NavigateCondition(loader.jd, ConditionFactory.NavigateCondition(117428))
			End If
			' lineTable maps a loader.jd position to a two-slot array: one slot for the point
			' indices and one for the line's length.
			lineTable = ProjectToken.NavigateCondition()
			totalLength = 0D
			' points is a working copy of the vertices, and the two calls after it extend the copy
			' with vertices from its other end. Neighbours of the first and last vertices can then
			' be read without wrapping. As the write-back shows, index k in points matches index k
			' minus a constant in loader.ja.Points.
			points = PluginTable.NavigateCondition(loader.ja.Points)
			PackageConverter.NavigateCondition(points, ConditionFactory.NavigateCondition(117432), QueueCollection.NavigateCondition(points, Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(117436)))
			FunctionStream.NavigateCondition(points, QueueCollection.NavigateCondition(points, ConditionFactory.NavigateCondition(117440)))
			For nodeIndex = ConditionFactory.NavigateCondition(117444) To ToolboxResolver.NavigateCondition(loader.jd) - ConditionFactory.NavigateCondition(117448) Step ConditionFactory.NavigateCondition(117552)
				lineInfo = New Object(ConditionFactory.NavigateCondition(117452) - 1) {}
				lineIndexes = TreeNodeStream.NavigateCondition()
				' Both node values are moved into the padded numbering of points before the pair
				' is classified.
				startIndex = PackageOptions.NavigateCondition(loader.jd, nodeIndex - ConditionFactory.NavigateCondition(117456)) + ConditionFactory.NavigateCondition(117460)
				endIndex = PackageOptions.NavigateCondition(loader.jd, nodeIndex) + ConditionFactory.NavigateCondition(117464)
				' The first and last vertex together form a line across the seam of the ring. Its
				' four indices are taken from both ends of points so that a neighbour on each side
				' is included.
				If startIndex = ConditionFactory.NavigateCondition(117468) And endIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(117472) Or startIndex = Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(117476) And endIndex = ConditionFactory.NavigateCondition(117480) Then
					MemoryLayout.NavigateCondition(lineIndexes, ConditionFactory.NavigateCondition(117484))
					MemoryLayout.NavigateCondition(lineIndexes, ConditionFactory.NavigateCondition(117488))
					MemoryLayout.NavigateCondition(lineIndexes, Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(117492))
					MemoryLayout.NavigateCondition(lineIndexes, Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(117496))
				Else
					' Any other pair must be a fixed index distance apart; pairs that are not name
					' no line and are skipped, so lineTable can hold fewer entries than loader.jd
					' has pairs. The four stored indices are one outer neighbour, the start, the
					' end, and the other outer neighbour.
					If XmlFileEditor.NavigateCondition(startIndex - endIndex) <> ConditionFactory.NavigateCondition(117500) Then
						Continue For
					End If
					MemoryLayout.NavigateCondition(lineIndexes, startIndex - ConditionFactory.NavigateCondition(117504))
					MemoryLayout.NavigateCondition(lineIndexes, startIndex)
					MemoryLayout.NavigateCondition(lineIndexes, endIndex)
					MemoryLayout.NavigateCondition(lineIndexes, endIndex + ConditionFactory.NavigateCondition(117508))
				End If
				lineInfo(ConditionFactory.NavigateCondition(117512)) = lineIndexes
				' lineLength is measured between two of the four stored points, in the same
				' pattern as HideTreeNode(first, second). It is stored as Decimal so that the sums
				' and shares below stay in decimal arithmetic.
				lineLength = New Decimal(OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(QueueCollection.NavigateCondition(points, PackageOptions.NavigateCondition(lineIndexes, ConditionFactory.NavigateCondition(117516))).pathHeader - QueueCollection.NavigateCondition(points, PackageOptions.NavigateCondition(lineIndexes, ConditionFactory.NavigateCondition(117520))).pathHeader, ConditionFactory.zw(117524)) + AspectProvider.NavigateCondition(QueueCollection.NavigateCondition(points, PackageOptions.NavigateCondition(lineIndexes, ConditionFactory.NavigateCondition(117532))).messageEnabled - QueueCollection.NavigateCondition(points, PackageOptions.NavigateCondition(lineIndexes, ConditionFactory.NavigateCondition(117536))).messageEnabled, ConditionFactory.zw(117540))))
				lineInfo(ConditionFactory.NavigateCondition(117548)) = lineLength
				' totalLength adds up every stored line length and is later divided into each
				' line's share.
				totalLength = ReferenceContext.NavigateCondition(totalLength, lineLength)
				ConnectionDesigner.NavigateCondition(lineTable, nodeIndex, lineInfo)
			Next
			' averageLength is computed from a fresh copy of loader.ja.Points, not from the padded
			' points. It then decides both how linePoints is prepared and which solver outputs
			' become the new start and end.
			averageLength = AssemblySet.ee.aah(PluginTable.NavigateCondition(loader.ja.Points))
			' scale comes from the loader's own value passed through ConnectionOptions,
			' AssemblySet.HideTreeNode and ToolboxFactory. It is the total that gets divided among
			' the lines.
			scale = ToolboxFactory.NavigateCondition(AssemblySet.HideTreeNode(ConnectionOptions.NavigateCondition(loader.NavigateCondition())))
			For entryIndex = ConditionFactory.NavigateCondition(117556) To OptionsConverter.NavigateCondition(lineTable) - ConditionFactory.NavigateCondition(117560) Step ConditionFactory.NavigateCondition(117664)
				entry = lineTable.ElementAt(entryIndex)
				' offset is built from scale, the entry's stored length and totalLength, and it
				' becomes the solver's targetArea for this line.
				offset = ContextCollection.NavigateCondition(TemplateTable.NavigateCondition(PcitureInfo.NavigateCondition(scale, ImageContext.NavigateCondition(entry)(ConditionFactory.NavigateCondition(117564))), totalLength))
				pointIndexes = CType(ImageContext.NavigateCondition(entry)(ConditionFactory.NavigateCondition(117568)), List(Of Integer))
				linePoints = ClientList.NavigateCondition()
				Try
					' The enumerator is disposed in Finally, so each pass releases it even if
					' reading a point throws.
					indexEnumerator = ConditionInfo.NavigateCondition(pointIndexes)
					While ConfigHelper.NavigateCondition(indexEnumerator)
						pointIndex = AddinDictionary.NavigateCondition(indexEnumerator)
						FunctionStream.NavigateCondition(linePoints, QueueCollection.NavigateCondition(points, pointIndex))
					End While
				Finally
					indexEnumerator.Dispose()
				End Try
				' Below the averageLength threshold, AddinInvoker.NavigateCondition is applied to
				' linePoints before the solver reads them. The same comparison later chooses
				' different indices in the solver result.
				If averageLength < ConditionFactory.zw(117572) Then
					AddinInvoker.NavigateCondition(linePoints)
				End If
				' The solver receives the line's four points, the target, and the unpadded vertex
				' list as the boundary for its probe checks.
				offsetPoints = NavigateCondition(linePoints, offset, loader.ja.Points)
				' An empty list means the solver has already shown its message, so the builder
				' stops without touching the drawing.
				If Assistant.NavigateCondition(offsetPoints) = ConditionFactory.NavigateCondition(117580) Then
					Return emptyId
				End If
				' The vertices to move are read from loader.ja.Points at the padded indices minus
				' a constant, which selects the same vertices in the unpadded numbering.
				startPoint = QueueCollection.NavigateCondition(loader.ja.Points, PackageOptions.NavigateCondition(pointIndexes, ConditionFactory.NavigateCondition(117584)) - ConditionFactory.NavigateCondition(117588))
				endPoint = QueueCollection.NavigateCondition(loader.ja.Points, PackageOptions.NavigateCondition(pointIndexes, ConditionFactory.NavigateCondition(117592)) - ConditionFactory.NavigateCondition(117596))
				' The two branches take the new start and end coordinates from different positions
				' in offsetPoints, chosen by the same averageLength threshold that decided whether
				' AddinInvoker ran.
				If averageLength < ConditionFactory.zw(117600) Then
					startPoint.pathHeader = QueueCollection.NavigateCondition(offsetPoints, ConditionFactory.NavigateCondition(117608)).pathHeader
					startPoint.messageEnabled = QueueCollection.NavigateCondition(offsetPoints, ConditionFactory.NavigateCondition(117612)).messageEnabled
					endPoint.pathHeader = QueueCollection.NavigateCondition(offsetPoints, ConditionFactory.NavigateCondition(117616)).pathHeader
					endPoint.messageEnabled = QueueCollection.NavigateCondition(offsetPoints, ConditionFactory.NavigateCondition(117620)).messageEnabled
				Else
					startPoint.pathHeader = QueueCollection.NavigateCondition(offsetPoints, ConditionFactory.NavigateCondition(117624)).pathHeader
					startPoint.messageEnabled = QueueCollection.NavigateCondition(offsetPoints, ConditionFactory.NavigateCondition(117628)).messageEnabled
					endPoint.pathHeader = QueueCollection.NavigateCondition(offsetPoints, ConditionFactory.NavigateCondition(117632)).pathHeader
					endPoint.messageEnabled = QueueCollection.NavigateCondition(offsetPoints, ConditionFactory.NavigateCondition(117636)).messageEnabled
				End If
				' The new positions go into both lists. loader.ja.Points is the output, and points
				' keeps later lines that share a vertex measuring from the moved position, because
				' linePoints is rebuilt from points on each pass.
				FileService.NavigateCondition(loader.ja.Points, PackageOptions.NavigateCondition(pointIndexes, ConditionFactory.NavigateCondition(117640)) - ConditionFactory.NavigateCondition(117644), startPoint)
				FileService.NavigateCondition(loader.ja.Points, PackageOptions.NavigateCondition(pointIndexes, ConditionFactory.NavigateCondition(117648)) - ConditionFactory.NavigateCondition(117652), endPoint)
				FileService.NavigateCondition(points, PackageOptions.NavigateCondition(pointIndexes, ConditionFactory.NavigateCondition(117656)), startPoint)
				FileService.NavigateCondition(points, PackageOptions.NavigateCondition(pointIndexes, ConditionFactory.NavigateCondition(117660)), endPoint)
			Next
			' The document, database and editor are fetched only after every line is solved. From
			' here points refers to loader.ja.Points, so the indices below are unpadded.
			document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
			database = PartitionScope.NavigateCondition(document)
			editor = DeviceScope.NavigateCondition(document)
			points = loader.ja.Points
			If applyChanges Then
				tr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(database))
				Try
					' The polyline is opened through the ObjectId held in loader.ja.pathHeader,
					' with the open mode taken from ConditionFactory.
					polyline = CType(TextFileQueue.NavigateCondition(tr, CType(loader.ja.pathHeader, ObjectId), CType(ConditionFactory.NavigateCondition(117668), OpenMode)), Polyline)
					For vertexIndex = ConditionFactory.NavigateCondition(117672) To Assistant.NavigateCondition(points) - ConditionFactory.NavigateCondition(117676) Step ConditionFactory.NavigateCondition(117680)
						' Each point's h holds the ObjectId of a block placed at that vertex. The
						' private Sub moves the block and rewrites its attributes in its own
						' transaction before the polyline vertex is set from the same coordinates.
						vertexId = CType(QueueCollection.NavigateCondition(points, vertexIndex).h, ObjectId)
						NavigateCondition(vertexId, QueueCollection.NavigateCondition(points, vertexIndex))
						VectorEditor.NavigateCondition(vertex, QueueCollection.NavigateCondition(points, vertexIndex).pathHeader, QueueCollection.NavigateCondition(points, vertexIndex).messageEnabled)
						NodeResolver.NavigateCondition(polyline, vertexIndex, vertex)
					Next
					' The commit happens once, after the whole vertex loop. The Finally block
					' disposes the transaction on every path, so an exception inside the loop
					' leaves the polyline changes uncommitted.
					DriveSerializer.NavigateCondition(tr)
				Finally
					If tr IsNot Nothing Then
						OutlineDictionary.NavigateCondition(tr)
					End If
				End Try
			Else
				' Without applyChanges the drawing is left unchanged, and the ObjectId that
				' PageLayout.SearchServer returns for the adjusted point list is returned instead.
				Return PageLayout.SearchServer(loader.ja.Points, "", ConditionFactory.NavigateCondition(117684), ConditionFactory.NavigateCondition(117688) <> 0)
			End If
			Return emptyId
		End If
		' In the corner layout, each loader.jd entry is the first of three points. The working
		' copy is padded the same way as in the line layout.
		nodePoints = PluginTable.NavigateCondition(loader.ja.Points)
		PackageConverter.NavigateCondition(nodePoints, ConditionFactory.NavigateCondition(117692), QueueCollection.NavigateCondition(nodePoints, Assistant.NavigateCondition(nodePoints) - ConditionFactory.NavigateCondition(117696)))
		FunctionStream.NavigateCondition(nodePoints, QueueCollection.NavigateCondition(nodePoints, ConditionFactory.NavigateCondition(117700)))
		nodeLines = ProjectToken.NavigateCondition()
		nodeTotalLength = 0D
		Dim nodeEnumerator As List(Of Integer).Enumerator = Nothing
		Try
			nodeEnumerator = ConditionInfo.NavigateCondition(loader.jd)
			While ConfigHelper.NavigateCondition(nodeEnumerator)
				nodeStart = AddinDictionary.NavigateCondition(nodeEnumerator)
				' nodeInfo holds the three indices in one slot and the summed length of the two
				' segments between them in another. The entry is keyed by nodeStart plus a
				' constant, and that key is the vertex later replaced.
				nodeInfo = New Object(ConditionFactory.NavigateCondition(117704) - 1) {}
				nodeIndexes = TreeNodeStream.NavigateCondition()
				MemoryLayout.NavigateCondition(nodeIndexes, nodeStart)
				MemoryLayout.NavigateCondition(nodeIndexes, nodeStart + ConditionFactory.NavigateCondition(117708))
				MemoryLayout.NavigateCondition(nodeIndexes, nodeStart + ConditionFactory.NavigateCondition(117712))
				nodeInfo(ConditionFactory.NavigateCondition(117716)) = nodeIndexes
				firstLength = New Decimal(OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(QueueCollection.NavigateCondition(nodePoints, nodeStart).pathHeader - QueueCollection.NavigateCondition(nodePoints, nodeStart + ConditionFactory.NavigateCondition(117720)).pathHeader, ConditionFactory.zw(117724)) + AspectProvider.NavigateCondition(QueueCollection.NavigateCondition(nodePoints, nodeStart).messageEnabled - QueueCollection.NavigateCondition(nodePoints, nodeStart + ConditionFactory.NavigateCondition(117732)).messageEnabled, ConditionFactory.zw(117736))))
				secondLength = New Decimal(OptionsCollection.NavigateCondition(AspectProvider.NavigateCondition(QueueCollection.NavigateCondition(nodePoints, nodeStart + ConditionFactory.NavigateCondition(117744)).pathHeader - QueueCollection.NavigateCondition(nodePoints, nodeStart + ConditionFactory.NavigateCondition(117748)).pathHeader, ConditionFactory.zw(117752)) + AspectProvider.NavigateCondition(QueueCollection.NavigateCondition(nodePoints, nodeStart + ConditionFactory.NavigateCondition(117760)).messageEnabled - QueueCollection.NavigateCondition(nodePoints, nodeStart + ConditionFactory.NavigateCondition(117764)).messageEnabled, ConditionFactory.zw(117768))))
				nodeInfo(ConditionFactory.NavigateCondition(117776)) = ReferenceContext.NavigateCondition(firstLength, secondLength)
				' nodeTotalLength adds up the corner lengths and is divided into each corner's
				' share, the same role totalLength plays in the line layout.
				nodeTotalLength = LineDictionary.NavigateCondition(DomainConverter.NavigateCondition(nodeTotalLength, nodeInfo(ConditionFactory.NavigateCondition(117780))))
				ConnectionDesigner.NavigateCondition(nodeLines, nodeStart + ConditionFactory.NavigateCondition(117784), nodeInfo)
			End While
		Finally
			nodeEnumerator.Dispose()
		End Try
		' Unlike the line layout, nodeAverageLength is computed from loader.ja.Points directly
		' rather than from a copy.
		nodeScale = ToolboxFactory.NavigateCondition(AssemblySet.HideTreeNode(ConnectionOptions.NavigateCondition(loader.NavigateCondition())))
		nodeAverageLength = AssemblySet.ee.aah(loader.ja.Points)
		Dim nodeIndexEnumerator As List(Of Integer).Enumerator = Nothing
		For nodeEntryIndex = ConditionFactory.NavigateCondition(117788) To OptionsConverter.NavigateCondition(nodeLines) - ConditionFactory.NavigateCondition(117792) Step ConditionFactory.NavigateCondition(117840)
			nodeEntry = nodeLines.ElementAt(nodeEntryIndex)
			' nodeOffset is built from nodeScale, the corner's summed length and nodeTotalLength,
			' and becomes the corner solver's target.
			nodeOffset = ContextCollection.NavigateCondition(TemplateTable.NavigateCondition(PcitureInfo.NavigateCondition(nodeScale, ImageContext.NavigateCondition(nodeEntry)(ConditionFactory.NavigateCondition(117796))), nodeTotalLength))
			nodePointIndexes = CType(ImageContext.NavigateCondition(nodeEntry)(ConditionFactory.NavigateCondition(117800)), List(Of Integer))
			nodeLinePoints = ClientList.NavigateCondition()
			Try
				nodeIndexEnumerator = ConditionInfo.NavigateCondition(nodePointIndexes)
				While ConfigHelper.NavigateCondition(nodeIndexEnumerator)
					nodePointIndex = AddinDictionary.NavigateCondition(nodeIndexEnumerator)
					FunctionStream.NavigateCondition(nodeLinePoints, QueueCollection.NavigateCondition(nodePoints, nodePointIndex))
				End While
			Finally
				nodeIndexEnumerator.Dispose()
			End Try
			If nodeAverageLength < ConditionFactory.zw(117804) Then
				AddinInvoker.NavigateCondition(nodeLinePoints)
			End If
			' The corner solver receives loader.iz and loader.iy as its fixed-angle switch and
			' angle, so the direction of the moved vertex can come from the loader instead of from
			' the corner's edges.
			nodeOffsetPoints = NavigateCondition(nodeLinePoints, nodeOffset, loader.ja.Points, loader.iz, loader.iy)
			' As in the line layout, an empty result stops the builder with emptyId.
			If Assistant.NavigateCondition(nodeOffsetPoints) = ConditionFactory.NavigateCondition(117812) Then
				Return emptyId
			End If
			' Only the first solver point is used. It replaces the vertex at the entry's key,
			' converted to the unpadded numbering.
			nodePoint = QueueCollection.NavigateCondition(loader.ja.Points, PackageSerializer.NavigateCondition(nodeEntry) - ConditionFactory.NavigateCondition(117816))
			nodePoint.pathHeader = QueueCollection.NavigateCondition(nodeOffsetPoints, ConditionFactory.NavigateCondition(117820)).pathHeader
			nodePoint.messageEnabled = QueueCollection.NavigateCondition(nodeOffsetPoints, ConditionFactory.NavigateCondition(117824)).messageEnabled
			FileService.NavigateCondition(loader.ja.Points, PackageSerializer.NavigateCondition(nodeEntry) - ConditionFactory.NavigateCondition(117828), nodePoint)
			' When the key equals a ConditionFactory value, the padding copy at the end of
			' nodePoints is also given the point. This keeps the wrap-around copy equal to the
			' original for later corners that read it.
			If PackageSerializer.NavigateCondition(nodeEntry) = ConditionFactory.NavigateCondition(117832) Then
				FileService.NavigateCondition(nodePoints, Assistant.NavigateCondition(nodePoints) - ConditionFactory.NavigateCondition(117836), nodePoint)
			End If
			' nodePoints is updated so that later corners sharing this vertex measure from its new
			' position.
			FileService.NavigateCondition(nodePoints, PackageSerializer.NavigateCondition(nodeEntry), nodePoint)
		Next
		nodeDocument = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
		nodeDatabase = PartitionScope.NavigateCondition(nodeDocument)
		nodeEditor = DeviceScope.NavigateCondition(nodeDocument)
		nodePoints = loader.ja.Points
		' The write-back follows the line layout: blocks and polyline vertices are updated in one
		' transaction, which is committed once and disposed in Finally.
		If applyChanges Then
			nodeTr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(nodeDatabase))
			Try
				nodePolyline = CType(TextFileQueue.NavigateCondition(nodeTr, CType(loader.ja.pathHeader, ObjectId), CType(ConditionFactory.NavigateCondition(117844), OpenMode)), Polyline)
				For nodeVertexIndex = ConditionFactory.NavigateCondition(117848) To Assistant.NavigateCondition(nodePoints) - ConditionFactory.NavigateCondition(117852) Step ConditionFactory.NavigateCondition(117856)
					nodeVertexId = CType(QueueCollection.NavigateCondition(nodePoints, nodeVertexIndex).h, ObjectId)
					NavigateCondition(nodeVertexId, QueueCollection.NavigateCondition(nodePoints, nodeVertexIndex))
					VectorEditor.NavigateCondition(vertex, QueueCollection.NavigateCondition(nodePoints, nodeVertexIndex).pathHeader, QueueCollection.NavigateCondition(nodePoints, nodeVertexIndex).messageEnabled)
					NodeResolver.NavigateCondition(nodePolyline, nodeVertexIndex, vertex)
				Next
				DriveSerializer.NavigateCondition(nodeTr)
			Finally
				If nodeTr IsNot Nothing Then
					OutlineDictionary.NavigateCondition(nodeTr)
				End If
			End Try
		Else
			Return PageLayout.SearchServer(loader.ja.Points, "", ConditionFactory.NavigateCondition(117860), ConditionFactory.NavigateCondition(117864) <> 0)
		End If
		' resultId keeps the default value it was declared with, so this path returns the same
		' value as emptyId.
		Return resultId
	End Function

	''' <summary>
	''' Moves the block at blockId to position and rewrites two tagged attributes from the new
	''' position. It returns immediately for an ObjectId equal to the default, so vertices without a
	''' block are skipped.
	''' </summary>
	Private Sub NavigateCondition(ByVal blockId As ObjectId, ByVal position As AspectContext)
		Dim database As Teigha.DatabaseServices.Database
		Dim document As Document
		Dim editor As Editor
		Dim tr As Transaction
		Dim attributes As AttributeCollection
		Dim targetPoint As Point3d = Nothing
		Dim blockRef As BlockReference
		Dim transform As Matrix3d
		Dim attRef As AttributeReference
		Dim attId As ObjectId
		Dim emptyId As ObjectId = Nothing

		If MemoryCollection.NavigateCondition(blockId, emptyId) Then
			Return
		End If
		document = XmlFileCollection.NavigateCondition(BitmapLoader.NavigateCondition())
		database = PartitionScope.NavigateCondition(document)
		editor = DeviceScope.NavigateCondition(document)
		' This transaction is separate from the builder's own. It is committed after the move and
		' disposed in the outer Finally on every path.
		tr = PluginEventArgs.NavigateCondition(ProcessAttribute.NavigateCondition(database))
		Dim blockPosition As Point3d
		Dim attEnumerator As System.Collections.IEnumerator = Nothing
		Try
			blockRef = CType(TextFileQueue.NavigateCondition(tr, blockId, CType(ConditionFactory.NavigateCondition(117868), OpenMode)), BlockReference)
			' targetPoint takes both coordinates from position and a fixed third coordinate from
			' ConditionFactory.
			DeploymentEventArgs.NavigateCondition(targetPoint, position.pathHeader, position.messageEnabled, ConditionFactory.zw(117872))
			' Each attribute reference is opened through the transaction. Only those whose tag
			' TemplateQueue matches against one of two TreeNodeSerializer strings, with a
			' ConditionFactory flag, are rewritten.
			attributes = ActivatorFactory.NavigateCondition(blockRef)
			Try
				attEnumerator = EditorOptions.NavigateCondition(attributes)
				While PluginCollection.NavigateCondition(attEnumerator)
					attId = CType(LineManager.NavigateCondition(attEnumerator), ObjectId)
					attRef = CType(TextFileQueue.NavigateCondition(tr, attId, CType(ConditionFactory.NavigateCondition(117880), OpenMode)), AttributeReference)
					Dim value As Double
					' The attribute text comes from targetPoint, the position the block is
					' moved to by the displacement at the end of this method.
					If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(attRef), TreeNodeSerializer.NavigateCondition(9485), ConditionFactory.NavigateCondition(117884) <> 0) = ConditionFactory.NavigateCondition(117888) Then
						blockPosition = targetPoint
						value = AssemblyFactory.NavigateCondition(blockPosition, ConditionFactory.NavigateCondition(117892))
						DirectoryToken.NavigateCondition(attRef, OutlineDesigner.NavigateCondition(value))
					End If
					' The second tag is filled the same way but with a different selector passed
					' to AssemblyFactory, so the two attributes receive different values taken
					' from targetPoint.
					If TemplateQueue.NavigateCondition(DomainType.NavigateCondition(attRef), TreeNodeSerializer.NavigateCondition(9488), ConditionFactory.NavigateCondition(117896) <> 0) = ConditionFactory.NavigateCondition(117900) Then
						blockPosition = targetPoint
						value = AssemblyFactory.NavigateCondition(blockPosition, ConditionFactory.NavigateCondition(117904))
						DirectoryToken.NavigateCondition(attRef, OutlineDesigner.NavigateCondition(value))
					End If
				End While
			Finally
				' The attribute enumerator is disposed only when it implements IDisposable,
				' because a non-generic IEnumerator need not.
				If TypeOf attEnumerator Is System.IDisposable Then
					OutlineDictionary.NavigateCondition(TryCast(attEnumerator, System.IDisposable))
				End If
			End Try
			' LineOptions pairs targetPoint with the block's current position, and DirectoryLayout
			' turns that pair into the matrix applied to blockRef. If an attribute step throws, no
			' move is committed, because the transaction then closes uncommitted.
			transform = DirectoryLayout.NavigateCondition(LineOptions.NavigateCondition(targetPoint, NodeManager.NavigateCondition(blockRef)))
			AssistantSerializer.NavigateCondition(blockRef, transform)
			DriveSerializer.NavigateCondition(tr)
		Finally
			If tr IsNot Nothing Then
				OutlineDictionary.NavigateCondition(tr)
			End If
		End Try
	End Sub

	''' <summary>
	''' Solves one line with a neighbour on each side. It reads prevPoint, startPoint, endPoint and
	''' nextPoint from linePoints, then slides startPoint and endPoint until the polygon start,
	''' offsetStart, offsetEnd, endPoint has the target area. It returns the two new points, or an
	''' empty list after a message when edges cross or the search runs out.
	''' </summary>
	Private Function NavigateCondition(ByVal linePoints As List(Of AspectContext), ByVal targetArea As Double, ByVal boundary As List(Of AspectContext)) As List(Of AspectContext)
		Dim startPoint As AspectContext
		Dim startAngle As Decimal
		Dim endAngle As Decimal
		Dim middleAngle As Decimal
		Dim endPoint As AspectContext
		Dim cornerB As AspectContext
		Dim nextPoint As AspectContext
		Dim cornerC As AspectContext
		Dim baseLength As Decimal
		Dim lengthFactor As Decimal
		Dim startCos As Decimal
		Dim endCos As Decimal
		Dim middleCos As Decimal
		Dim prevPoint As AspectContext
		Dim cornerA As AspectContext
		Dim dx1 As Decimal
		Dim dx2 As Decimal
		Dim dy1 As Decimal
		Dim dy2 As Decimal
		Dim iteration As Integer
		Dim found As Boolean
		Dim adjusted As Boolean
		Dim startIndex As Integer
		Dim endIndex As Integer
		Dim startSin As Decimal
		Dim endSin As Decimal
		Dim middleSin As Decimal
		Dim stepSize As Decimal
		Dim correction As Decimal
		Dim distance As Decimal

		' sign records which way the target points, and targetArea is then replaced by its size.
		' Angles are shifted for a negative sign so that the search uses the other direction.
		Dim sign As Integer = If(targetArea > ConditionFactory.zw(117908), ConditionFactory.NavigateCondition(117920), ConditionFactory.NavigateCondition(117916))
		targetArea = FileSettings.NavigateCondition(targetArea)
		startIndex = ConditionFactory.NavigateCondition(117924)
		endIndex = ConditionFactory.NavigateCondition(117928)
		prevPoint = QueueCollection.NavigateCondition(linePoints, ConditionFactory.NavigateCondition(117932))
		startPoint = QueueCollection.NavigateCondition(linePoints, startIndex)
		endPoint = QueueCollection.NavigateCondition(linePoints, endIndex)
		nextPoint = QueueCollection.NavigateCondition(linePoints, ConditionFactory.NavigateCondition(117936))
		Dim direction As Integer
		Dim currentArea As Double
		Dim offsetStart As AspectContext
		Dim offsetEnd As AspectContext
		Dim polygon As List(Of AspectContext)
		Dim sideLength As Decimal
		Dim result As List(Of AspectContext)

		' cornerA takes prevPoint's first coordinate and startPoint's second, so
		' StubSerializer.NavigateReference receives an axis-aligned leg and the edge from
		' startPoint to prevPoint. The resulting startAngle is the direction in which startPoint
		' slides.
		cornerA = New AspectContext
		cornerA.pathHeader = prevPoint.pathHeader
		cornerA.messageEnabled = startPoint.messageEnabled
		dx1 = New Decimal(startPoint.pathHeader - cornerA.pathHeader)
		dy1 = New Decimal(startPoint.messageEnabled - cornerA.messageEnabled)
		dx2 = New Decimal(prevPoint.pathHeader - startPoint.pathHeader)
		dy2 = New Decimal(prevPoint.messageEnabled - startPoint.messageEnabled)
		startAngle = StubSerializer.NavigateReference(MethodResolver.NavigateCondition(dx1), MethodResolver.NavigateCondition(dy1), MethodResolver.NavigateCondition(dx2), MethodResolver.NavigateCondition(dy2))
		' For a negative sign the angle is shifted by a ConditionFactory amount: down when it is
		' at or above a threshold, up otherwise. endAngle gets the same treatment just below.
		If sign < ConditionFactory.NavigateCondition(117940) Then
			If MethodResolver.NavigateCondition(startAngle) >= ConditionFactory.zw(117944) Then
				startAngle = New Decimal(MethodResolver.NavigateCondition(startAngle) - ConditionFactory.zw(117952))
			Else
				startAngle = New Decimal(MethodResolver.NavigateCondition(startAngle) + ConditionFactory.zw(117960))
			End If
		End If
		cornerC = New AspectContext
		cornerC.pathHeader = nextPoint.pathHeader
		cornerC.messageEnabled = endPoint.messageEnabled
		dx1 = New Decimal(endPoint.pathHeader - cornerC.pathHeader)
		dy1 = New Decimal(endPoint.messageEnabled - cornerC.messageEnabled)
		dx2 = New Decimal(nextPoint.pathHeader - endPoint.pathHeader)
		dy2 = New Decimal(nextPoint.messageEnabled - endPoint.messageEnabled)
		endAngle = StubSerializer.NavigateReference(MethodResolver.NavigateCondition(dx1), MethodResolver.NavigateCondition(dy1), MethodResolver.NavigateCondition(dx2), MethodResolver.NavigateCondition(dy2))
		If sign < ConditionFactory.NavigateCondition(117968) Then
			If MethodResolver.NavigateCondition(endAngle) >= ConditionFactory.zw(117972) Then
				endAngle = New Decimal(MethodResolver.NavigateCondition(endAngle) - ConditionFactory.zw(117980))
			Else
				endAngle = New Decimal(MethodResolver.NavigateCondition(endAngle) + ConditionFactory.zw(117988))
			End If
		End If
		endCos = New Decimal(StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(endAngle)))
		endSin = New Decimal(StubSettings.NavigateCondition(MethodResolver.NavigateCondition(endAngle)))
		' The probe point lies sign times (endCos, endSin) away from endPoint. If the check
		' through AssemblySet.ee on the boundary accepts it, endAngle is shifted by the same rule
		' and endCos and endSin are recomputed. startAngle is probed the same way next.
		If AssemblySet.ee.NavigateCondition(DeviceTable.NavigateCondition(boundary), endPoint.pathHeader + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(New Decimal(sign), endCos)), endPoint.messageEnabled + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(New Decimal(sign), endSin))) Then
			If MethodResolver.NavigateCondition(endAngle) >= ConditionFactory.zw(117996) Then
				endAngle = New Decimal(MethodResolver.NavigateCondition(endAngle) - ConditionFactory.zw(118004))
			Else
				endAngle = New Decimal(MethodResolver.NavigateCondition(endAngle) + ConditionFactory.zw(118012))
			End If
			endCos = New Decimal(StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(endAngle)))
			endSin = New Decimal(StubSettings.NavigateCondition(MethodResolver.NavigateCondition(endAngle)))
		End If
		startCos = New Decimal(StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(startAngle)))
		startSin = New Decimal(StubSettings.NavigateCondition(MethodResolver.NavigateCondition(startAngle)))
		If AssemblySet.ee.NavigateCondition(DeviceTable.NavigateCondition(boundary), startPoint.pathHeader + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(New Decimal(sign), startCos)), startPoint.messageEnabled + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(New Decimal(sign), startSin))) Then
			If MethodResolver.NavigateCondition(startAngle) >= ConditionFactory.zw(118020) Then
				startAngle = New Decimal(MethodResolver.NavigateCondition(startAngle) - ConditionFactory.zw(118028))
			Else
				startAngle = New Decimal(MethodResolver.NavigateCondition(startAngle) + ConditionFactory.zw(118036))
			End If
			startCos = New Decimal(StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(startAngle)))
			startSin = New Decimal(StubSettings.NavigateCondition(MethodResolver.NavigateCondition(startAngle)))
		End If
		' cornerB takes endPoint's first coordinate and startPoint's second, so middleAngle comes
		' from a leg along the first axis and the edge from startPoint to endPoint. The moved edge
		' keeps this direction unless the loop below shifts it.
		cornerB = New AspectContext
		cornerB.pathHeader = endPoint.pathHeader
		cornerB.messageEnabled = startPoint.messageEnabled
		dx1 = New Decimal(startPoint.pathHeader - cornerB.pathHeader)
		dy1 = New Decimal(startPoint.messageEnabled - cornerB.messageEnabled)
		dx2 = New Decimal(endPoint.pathHeader - startPoint.pathHeader)
		dy2 = New Decimal(endPoint.messageEnabled - startPoint.messageEnabled)
		middleAngle = StubSerializer.NavigateReference(MethodResolver.NavigateCondition(dx1), MethodResolver.NavigateCondition(dy1), MethodResolver.NavigateCondition(dx2), MethodResolver.NavigateCondition(dy2))
		middleCos = New Decimal(StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(middleAngle)))
		middleSin = New Decimal(StubSettings.NavigateCondition(MethodResolver.NavigateCondition(middleAngle)))
		direction = ConditionFactory.NavigateCondition(118044)
		' baseLength is the rise, along the second coordinate above startPoint, at which the line
		' through endPoint with slope endSin/endCos meets startPoint's first coordinate. For
		' example, endPoint (4,0), startPoint (0,0) and slope 1 give 0 + (0 - 4) * 1 - 0 = -4.
		baseLength = New Decimal(endPoint.messageEnabled + (startPoint.pathHeader - endPoint.pathHeader) * MethodResolver.NavigateCondition(endSin) / MethodResolver.NavigateCondition(endCos) - startPoint.messageEnabled)
		' lengthFactor is formed from startCos, endSin, endCos and startSin through the same
		' helper calls. Together with baseLength, it sets sideLength for each trial distance in
		' the area search.
		lengthFactor = ContextScope.NavigateCondition(FormEventArgs.NavigateCondition(ActionCollection.NavigateCondition(startCos, endSin), endCos), startSin)
		' The uncorrected values are kept because each pass of the angle loop rescales from them,
		' not from the previous pass's result.
		Dim rawBaseLength As Decimal = baseLength
		Dim rawLengthFactor As Decimal = lengthFactor
		' adjusted starts from the low byte of a ConditionFactory value, and that value decides
		' whether the loop exits right after its first rescale.
		adjusted = (ConditionFactory.NavigateCondition(118048) And &HFF) <> 0
		' Every pass sets baseLength and lengthFactor to their uncorrected values times the
		' current correction. The loop stops when adjusted is set or when the probe point
		' along middleAngle fails the boundary test. Otherwise it shifts middleAngle and
		' recomputes its cosine and sine before the next pass.
		Do
			' correction is computed from endCos together with middleSin, middleCos and endSin, so
			' every change of middleAngle produces a fresh factor for the raw lengths.
			correction = FormEventArgs.NavigateCondition(endCos, ContextScope.NavigateCondition(ActionCollection.NavigateCondition(endCos, middleSin), ActionCollection.NavigateCondition(middleCos, endSin)))
			baseLength = ActionCollection.NavigateCondition(rawBaseLength, correction)
			lengthFactor = ActionCollection.NavigateCondition(rawLengthFactor, correction)
			If adjusted Then
				Exit Do
			End If
			If Not AssemblySet.ee.NavigateCondition(DeviceTable.NavigateCondition(boundary), startPoint.pathHeader + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(ReferenceContext.NavigateCondition(baseLength, lengthFactor), middleCos)), startPoint.messageEnabled + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(ReferenceContext.NavigateCondition(baseLength, lengthFactor), middleSin))) Then
				Exit Do
			End If
			If MethodResolver.NavigateCondition(middleAngle) >= ConditionFactory.zw(118052) Then
				middleAngle = New Decimal(MethodResolver.NavigateCondition(middleAngle) - ConditionFactory.zw(118060))
			Else
				middleAngle = New Decimal(MethodResolver.NavigateCondition(middleAngle) + ConditionFactory.zw(118068))
			End If
			middleCos = New Decimal(StreamOptions.NavigateCondition(MethodResolver.NavigateCondition(middleAngle)))
			middleSin = New Decimal(StubSettings.NavigateCondition(MethodResolver.NavigateCondition(middleAngle)))
			' adjusted is set again from a ConditionFactory value, which decides whether the next
			' pass stops after rescaling or probes again.
			adjusted = (ConditionFactory.NavigateCondition(118076) And &HFF) <> 0
		Loop
		found = ConditionFactory.NavigateCondition(118080) <> 0
		' The area search starts with stepSize and distance equal to the target size and direction
		' from ConditionFactory. It keeps the start and middle directions fixed and varies only
		' distance.
		stepSize = New Decimal(targetArea)
		iteration = ConditionFactory.NavigateCondition(118084)
		distance = stepSize
		Do
			' Each trial builds a new polygon in the order startPoint, offsetStart, offsetEnd,
			' endPoint, so nothing from a rejected trial is reused.
			polygon = ClientList.NavigateCondition()
			FunctionStream.NavigateCondition(polygon, startPoint)
			offsetStart = New AspectContext
			offsetStart.pathHeader = startPoint.pathHeader + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(distance, startCos))
			offsetStart.messageEnabled = startPoint.messageEnabled + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(distance, startSin))
			FunctionStream.NavigateCondition(polygon, offsetStart)
			sideLength = ReferenceContext.NavigateCondition(baseLength, ActionCollection.NavigateCondition(lengthFactor, distance))
			offsetEnd = New AspectContext
			offsetEnd.pathHeader = offsetStart.pathHeader + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(sideLength, middleCos))
			offsetEnd.messageEnabled = offsetStart.messageEnabled + MethodResolver.NavigateCondition(ActionCollection.NavigateCondition(sideLength, middleSin))
			FunctionStream.NavigateCondition(polygon, offsetEnd)
			FunctionStream.NavigateCondition(polygon, endPoint)
			' SearchServer(polygon) returns a signed sum whose sign depends on the vertex order,
			' so only its size is compared with targetArea.
			currentArea = SearchServer(polygon)
			' A trial within tolerance of the target is accepted unless two of its edges cross,
			' which the first intersection method checks on four polygon points. A crossing shows
			' a message and returns an empty list, which the builder treats as failure.
			If FileSettings.NavigateCondition(targetArea - FileSettings.NavigateCondition(currentArea)) < ConditionFactory.zw(118088) Then
				result = ClientList.NavigateCondition()
				If NavigateCondition(QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118096)), QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118100)), QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118104)), QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118108))) Then
					Dim answer As DialogResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(31483))
					Return ClientList.NavigateCondition()
				End If
				' The returned list holds two polygon points: the new positions for the line's
				' start and end vertices.
				FunctionStream.NavigateCondition(result, QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118112)))
				FunctionStream.NavigateCondition(result, QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118116)))
				Return result
			End If
			' stepSize is divided by a ConditionFactory value on every pass, so each correction to
			' distance is smaller than the one before.
			stepSize = FormEventArgs.NavigateCondition(stepSize, New Decimal(CLng(ConditionFactory.NavigateCondition(118120))))
			' Too much area, or an edge crossing, moves distance back by direction times stepSize.
			' Too little area moves it forward by the same amount.
			If targetArea < FileSettings.NavigateCondition(currentArea) Or NavigateCondition(QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118124)), QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118128)), QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118132)), QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118136))) Then
				distance = ContextScope.NavigateCondition(distance, ActionCollection.NavigateCondition(New Decimal(direction), stepSize))
			Else
				distance = ReferenceContext.NavigateCondition(distance, ActionCollection.NavigateCondition(New Decimal(direction), stepSize))
			End If
			iteration = iteration + ConditionFactory.NavigateCondition(118140)
			' The search gives up when stepSize compares equal to Decimal zero or the iteration
			' limit is passed. direction is flipped, but the method returns at once with the same
			' message as the crossing case.
			If AspectSerializer.NavigateCondition(stepSize, Decimal.Zero) = ConditionFactory.NavigateCondition(118144) Or iteration > ConditionFactory.NavigateCondition(118148) Then
				direction = ConditionFactory.NavigateCondition(118152) - direction
				Dim answer As DialogResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(31483))
				Return ClientList.NavigateCondition()
			End If
		Loop
	End Function

	''' <summary>
	''' Solves one corner. It reads firstPoint, cornerPoint and lastPoint, picks a direction
	''' turnAngle, and slides a new point from cornerPoint along it. It stops when the polygon
	''' endPoint, lastPoint, cornerPoint, firstPoint has the target area, and it returns that point
	''' alone or an empty list after a message.
	''' </summary>
	Private Function NavigateCondition(ByVal linePoints As List(Of AspectContext), ByVal targetArea As Double, ByVal boundary As List(Of AspectContext), ByVal useFixedAngle As Boolean, ByVal fixedAngle As Double) As List(Of AspectContext)
		Dim firstPoint As AspectContext
		Dim turnAngle As Double
		Dim lastPoint As AspectContext
		Dim iteration As Integer
		Dim cornerPoint As AspectContext
		Dim stepLength As Double
		Dim distance As Double

		Dim sign As Integer = If(targetArea > ConditionFactory.zw(118156), ConditionFactory.NavigateCondition(118168), ConditionFactory.NavigateCondition(118164))
		firstPoint = QueueCollection.NavigateCondition(linePoints, ConditionFactory.NavigateCondition(118172))
		cornerPoint = QueueCollection.NavigateCondition(linePoints, ConditionFactory.NavigateCondition(118176))
		lastPoint = QueueCollection.NavigateCondition(linePoints, ConditionFactory.NavigateCondition(118180))
		' With useFixedAngle set, the loader's angle is used as given. Otherwise turnAngle comes
		' from StubSerializer.aap applied to the edges firstPoint to cornerPoint and cornerPoint
		' to lastPoint.
		If useFixedAngle Then
			turnAngle = fixedAngle
		Else
			Dim dx1 As Double = cornerPoint.pathHeader - firstPoint.pathHeader
			Dim dx2 As Double
			Dim dy1 As Double = cornerPoint.messageEnabled - firstPoint.messageEnabled
			dx2 = lastPoint.pathHeader - cornerPoint.pathHeader
			Dim dy2 As Double = lastPoint.messageEnabled - cornerPoint.messageEnabled
			turnAngle = StubSerializer.aap(dx1, dy1, dx2, dy2)
		End If
		' A negative sign, and then an accepted boundary probe, each shift turnAngle by a
		' ConditionFactory amount. The rule is the same as in the line solver, but here it runs in
		' Double arithmetic.
		If sign < ConditionFactory.NavigateCondition(118184) Then
			If turnAngle >= ConditionFactory.zw(118188) Then
				turnAngle = turnAngle - ConditionFactory.zw(118196)
			Else
				turnAngle = turnAngle + ConditionFactory.zw(118204)
			End If
		End If
		If AssemblySet.ee.NavigateCondition(DeviceTable.NavigateCondition(boundary), cornerPoint.pathHeader + sign * StreamOptions.NavigateCondition(turnAngle), cornerPoint.messageEnabled + sign * StubSettings.NavigateCondition(turnAngle)) Then
			If turnAngle >= ConditionFactory.zw(118212) Then
				turnAngle = turnAngle - ConditionFactory.zw(118220)
			Else
				turnAngle = turnAngle + ConditionFactory.zw(118228)
			End If
		End If
		' stepLength and distance both start at sign times targetArea, and stepLength is divided
		' by a ConditionFactory value on each pass.
		stepLength = sign * targetArea
		distance = stepLength
		iteration = ConditionFactory.NavigateCondition(118236)
		Do
			Dim currentArea As Double
			Dim endPoint As AspectContext
			Dim polygon As List(Of AspectContext) = ClientList.NavigateCondition()
			endPoint = New AspectContext
			endPoint.pathHeader = cornerPoint.pathHeader + distance * StreamOptions.NavigateCondition(turnAngle)
			endPoint.messageEnabled = cornerPoint.messageEnabled + distance * StubSettings.NavigateCondition(turnAngle)
			FunctionStream.NavigateCondition(polygon, endPoint)
			FunctionStream.NavigateCondition(polygon, lastPoint)
			FunctionStream.NavigateCondition(polygon, cornerPoint)
			FunctionStream.NavigateCondition(polygon, firstPoint)
			currentArea = SearchServer(polygon)
			' distance is updated before the convergence test. So when the test passes, the
			' returned endPoint is the one whose area was measured, not the point for the new
			' distance.
			stepLength = stepLength / ConditionFactory.zw(118240)
			If sign * targetArea > sign * currentArea Then
				distance = distance + stepLength
			Else
				distance = distance - stepLength
			End If
			iteration = iteration + ConditionFactory.NavigateCondition(118248)
			Dim result As List(Of AspectContext) = ClientList.NavigateCondition()
			' The difference is taken after both values are multiplied by sign, so the same
			' tolerance applies to positive and negative targets.
			If FileSettings.NavigateCondition(sign * targetArea - sign * currentArea) < ConditionFactory.zw(118252) Then
				FunctionStream.NavigateCondition(result, endPoint)
				Return result
			End If
			' Either limit ends the search with the shared message, and the empty result makes the
			' builder stop.
			If iteration > ConditionFactory.NavigateCondition(118260) Or stepLength = ConditionFactory.zw(118264) Then
				Dim answer As DialogResult = GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(31483))
				Return result
			End If
		Loop
	End Function

	''' <summary>
	''' Returns a signed area-style sum for a closed ring of points: each vertex's first coordinate
	''' times the difference of its neighbours' second coordinates. The first index takes its
	''' predecessor from the end of the list and the last index takes its successor from the start,
	''' so the ring closes without a repeated point.
	''' </summary>
	Friend Function SearchServer(ByVal polygon As List(Of AspectContext)) As Double
		Dim area As Double = ConditionFactory.zw(118272)
		' Traced with immediate neighbours, the square (0,0), (1,0), (1,1), (0,1) gives terms 0,
		' 1*(0-1), 1*(0-1) and 0, summing to -2 before the final division. Reversing the vertex
		' order flips the sign.
		For index As Integer = ConditionFactory.NavigateCondition(118280) To Assistant.NavigateCondition(polygon) - ConditionFactory.NavigateCondition(118284) Step ConditionFactory.NavigateCondition(118320)
			If index = ConditionFactory.NavigateCondition(118288) Then
				area = area + QueueCollection.NavigateCondition(polygon, index).pathHeader * (QueueCollection.NavigateCondition(polygon, Assistant.NavigateCondition(polygon) - ConditionFactory.NavigateCondition(118292)).messageEnabled - QueueCollection.NavigateCondition(polygon, index + ConditionFactory.NavigateCondition(118296)).messageEnabled)
			ElseIf index = Assistant.NavigateCondition(polygon) - ConditionFactory.NavigateCondition(118300) Then
				area = area + QueueCollection.NavigateCondition(polygon, index).pathHeader * (QueueCollection.NavigateCondition(polygon, index - ConditionFactory.NavigateCondition(118304)).messageEnabled - QueueCollection.NavigateCondition(polygon, ConditionFactory.NavigateCondition(118308)).messageEnabled)
			Else
				area = area + QueueCollection.NavigateCondition(polygon, index).pathHeader * (QueueCollection.NavigateCondition(polygon, index - ConditionFactory.NavigateCondition(118312)).messageEnabled - QueueCollection.NavigateCondition(polygon, index + ConditionFactory.NavigateCondition(118316)).messageEnabled)
			End If
		Next
		Return area / ConditionFactory.zw(118324)
	End Function

End Module
