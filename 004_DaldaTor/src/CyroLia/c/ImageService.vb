' Numbers and labels a tree of Parcel objects in the active drawing, storing each entity's label
' and measures in a pair of parallel lists that StreamSet.UncheckAspect reads and
' StreamSet.BatchBuildCommand writes back. The main recursive routine builds a base label from the
' SelectPackage text and the mode chosen in the UncheckAspect combo. For each parcel it measures
' circles and polylines, fills slots 7, 9, 12, 13, 19, 20 and 21, then descends into IntroParcels
' with the depth raised by one. Helper functions scan the members of a group picked by the same
' combo index to find a number for a prefix, or to rewrite labels that clash with a planned range.
' Other routines clear labels, stamp form settings into slots 24 and 25, trim label suffixes, and
' gather distinct vertices from a list of entities.
Option Strict Off
Option Explicit On
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports DaldaTor
#Disable Warning BC42105
#Disable Warning BC42106
Namespace CyroLia.c
Module ImageService

	''' <summary>
	''' pathDisposed is the depth: the caller passes 0 and each recursion passes depth+1, with
	''' syncObjectSet carrying the parent's label. Mode choices (zexk) are set only at depth 0, so
	''' on nested calls zexk keeps its default 0 and the label comes from the depth branch inside
	''' the transaction.
	''' </summary>
	Public Sub BatchBuildCommand(ByRef userData As List(Of DaldaTor.Parcel), ByVal pathDisposed As Long, ByVal syncObjectSet As String, ByVal pathCache As DaldaTor.frmTabOrder)
		Dim zStr1, zref2 As String
		Dim zPcArea As Double
		Dim zTotalMeasure As Double
		Dim index As Double
		Dim zMeasure As Double
		Dim ZPercent As Long
		Dim zexk As Integer
		Dim pstr As String
		Dim k1 As Long
		Dim Aparcel As New Parcel
		Dim Aparcel1() As Parcel
		Dim i1 As Integer
		Dim j As Long
		Dim kd As Long
		Dim Zfacc As String
		Dim Entidad As Entity
		Dim EntObject As Object
		Dim Zpolyline As Polyline
		Dim intoParcels As List(Of Object)

		Aparcel1 = New Parcel() {New Parcel()}
		zref2 = ""
		Zfacc = pathCache.SelectPackage.Text
		' Top level only: clear old labels, then choose a base suffix from the combo index and the
		' DisableAspect check.
		If pathDisposed = 0 Then
			UncheckAspect(userData, pathCache)
			zexk = pathCache.UncheckAspect.SelectedIndex
			If zexk = 0 Or zexk = 1 Then
				If pathCache.DisableAspect.Checked Then
					If pathCache.DeployLine.Checked And zexk = 0 Then
						' zref2 is still empty here, so the Right() comparison passes and the
						' string is appended.
						If Right(zref2, 1) <> SolutionStream.BatchBuildCommand(3768) Then zref2 += SolutionStream.BatchBuildCommand(3768)
					End If
				Else
					' This branch tests against one string but appends a different one; the same
					' pattern holds for the mode 5, 6, 3 and 4 branches.
					If Right(zref2, 1) <> SolutionStream.BatchBuildCommand(3768) Then zref2 += SolutionStream.BatchBuildCommand(8761)
				End If
			ElseIf zexk = 5 Then
				If Right(zref2, 1) <> SolutionStream.BatchBuildCommand(3768) Then zref2 += SolutionStream.BatchBuildCommand(8752)
			ElseIf zexk = 6 Then
				If Right(zref2, 1) <> SolutionStream.BatchBuildCommand(3768) Then zref2 += SolutionStream.BatchBuildCommand(8777)
			ElseIf zexk = 4 Or zexk = 3 Then
				If pathCache.DisableAspect.Checked Then
					If Right(zref2, 1) <> SolutionStream.BatchBuildCommand(3774) Then zref2 += SolutionStream.BatchBuildCommand(3774)
				Else
					If Right(zref2, 1) <> SolutionStream.BatchBuildCommand(3774) Then zref2 += SolutionStream.BatchBuildCommand(8768)
				End If
			End If
			' The starting number is the ExitDialog index plus one, so index 0 starts at 1.
			ZPercent = pathCache.ExitDialog.SelectedIndex + 1
			If pathCache.ExitDialog.Enabled And zexk <> 2 And pathDisposed = 0 Then
				k1 = ZPercent
				zStr1 = zref2
				' The Integer count widens to Long, so this calls the private range-rewrite
				' overload with count, start and base label. For example, 3 parcels starting at 5
				' check whether existing numbers 5 to 7 are already taken.
				BatchBuildCommand(userData.Count, ZPercent, zref2, pathCache)
			End If
			' In modes 1 and 4 the starting number becomes part of the base label itself, not a
			' per-parcel counter.
			If (zexk = 1 Or zexk = 4) And pathDisposed = 0 Then
				zref2 &= ZPercent
			End If
			' Mode 5 then follows the mode 0 path in the loop. Mode 6 follows the mode 1 path when
			' there are parcels, and the mode 0 path otherwise.
			If zexk = 5 And pathDisposed = 0 Then zexk = 0
			If zexk = 6 And pathDisposed = 0 Then
				If userData.Count <> 0 Then
					zref2 &= ZPercent
					zexk = 1
				Else
					zexk = 0
				End If
			End If
		Else
			zref2 = syncObjectSet
		End If
		' In modes 1 and 4 the totals are computed once over the whole list. UncheckAspect(List)
		' also adds in the children. Other modes set the totals per parcel further down.
		If zexk = 1 Or zexk = 4 Then
			zPcArea = BatchBuildCommand(userData)
			zTotalMeasure = UncheckAspect(userData)
		End If

		For j = 0 To userData.Count - 1
			Dim new4 As New List(Of Integer)
			Dim list2 As New List(Of Object)
			Dim list6 As New List(Of Integer)
			Dim list7 As New List(Of Object)
			' pstr is reset to the base label for every parcel, so suffixes never pile up across
			' siblings.
			pstr = zref2
			Aparcel = userData.Item(CInt(j))
			' Reads the entity's existing code/value lists. A Count of 2 or less is treated below
			' as having no stored data.
			Call StreamSet.UncheckAspect(Aparcel.Objec, list6, list7)
			index = 0.0
			zMeasure = 0.0
			' These 26 codes pair one-to-one with the 26 values placed in list2 below. They are
			' written only when the entity has no stored list.
			new4.Add(1001)
			new4.Add(1070)
			new4.Add(1000)
			new4.Add(1000)
			new4.Add(1000)
			new4.Add(1000)
			new4.Add(1000)
			new4.Add(1000)
			new4.Add(1071)
			new4.Add(1040)
			new4.Add(1000)
			new4.Add(1071)
			new4.Add(1040)
			new4.Add(1040)
			new4.Add(1040)
			new4.Add(1040)
			new4.Add(1040)
			new4.Add(1071)
			new4.Add(1040)
			new4.Add(1040)
			new4.Add(1040)
			new4.Add(1000)
			new4.Add(1000)
			new4.Add(1000)
			new4.Add(1000)
			new4.Add(1000)
			list2.Add(SolutionStream.BatchBuildCommand(9825))
			list2.Add(1)
			For i1 = 2 To 25
				list2.Add("")
			Next
			' Modes 1 and 4 append the number from the GetNumbDigit scan. The scan runs again on
			' each pass, after the previous parcel's label has been written, so it sees earlier
			' results. With DisableAspect the label is rebuilt from Zfacc instead of extended.
			If zexk = 1 And pathDisposed = 0 Then
				If pathCache.DisableAspect.Checked Then
					pstr = SolutionStream.BatchBuildCommand(5897) & UncheckAspect(Zfacc & SolutionStream.BatchBuildCommand(5897), pathCache).ToString & SolutionStream.BatchBuildCommand(9256)
				Else
					pstr += SolutionStream.BatchBuildCommand(5897) & UncheckAspect(pstr & SolutionStream.BatchBuildCommand(5897), pathCache).ToString & SolutionStream.BatchBuildCommand(9256)
				End If
			ElseIf zexk = 0 And pathDisposed = 0 Then
				If Not pathCache.DisableAspect.Checked Then pstr += ZPercent.ToString
				ZPercent += 1
			ElseIf zexk = 3 And pathDisposed = 0 Then
				pstr += ZPercent.ToString
				ZPercent += 1
			ElseIf zexk = 4 And pathDisposed = 0 Then
				If pathCache.DisableAspect.Checked Then
					pstr = SolutionStream.BatchBuildCommand(5897) & UncheckAspect(Zfacc & SolutionStream.BatchBuildCommand(5897), pathCache).ToString & SolutionStream.BatchBuildCommand(9256)
				Else
					pstr += SolutionStream.BatchBuildCommand(5897) & UncheckAspect(pstr & SolutionStream.BatchBuildCommand(5897), pathCache).ToString & SolutionStream.BatchBuildCommand(9256)
				End If
			End If
			' Each parcel gets its own transaction. It only opens objects for read, and it is
			' committed after each parcel.
			Dim document1 As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
			Dim database1 As Database = document1.Database
			Using transaction1 As Transaction = database1.TransactionManager.StartTransaction
				If pathDisposed = 0 Then
					Aparcel1(0) = userData.Item(CInt(j))
					Entidad = CType(transaction1.GetObject(Aparcel1(0).Objec, OpenMode.ForRead), Entity)
					If TypeOf Entidad Is Circle Then
						EntObject = Entidad
						' Circles are read through late-bound property getters by name, which
						' Option Strict Off allows.
						index = CDbl(CallByName(EntObject, SolutionStream.BatchBuildCommand(9838), CallType.Get))
						' When DeviceEditor.ec is 17 and ed is 0, the measure is the difference of
						' one getter evaluated at two other properties' values; otherwise a single
						' property is read.
						If DeviceEditor.ec = 17.0# And DeviceEditor.ed = 0.0# Then
							zMeasure = CDbl(CallByName(EntObject, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(EntObject, SolutionStream.BatchBuildCommand(9892), CallType.Get)) - CallByName(EntObject, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(EntObject, SolutionStream.BatchBuildCommand(9909), CallType.Get)))
						Else
							zMeasure = CDbl(CallByName(EntObject, SolutionStream.BatchBuildCommand(9930), CallType.Get))
						End If


					ElseIf TypeOf Entidad Is Polyline Then
						Zpolyline = CType(Entidad, Polyline)
						' An open polyline leaves index at 0. zMeasure comes from UncheckAspect on
						' a one-item list, so it also includes this parcel's children.
						If Zpolyline.Closed Then index = NetworkToken.cf.PolygonArea(Aparcel1)
						zMeasure = UncheckAspect(Aparcel1.ToList())
					End If
					' Outside modes 1 and 4, the totals are just this parcel's own values.
					If zexk <> 1 And zexk <> 4 Then
						zPcArea = index
						zTotalMeasure = zMeasure
					End If

					pstr = pstr

				ElseIf pathCache.DisableAspect.Checked Then
					pstr += SolutionStream.BatchBuildCommand(3101) & BatchBuildCommand(Zfacc & pstr & SolutionStream.BatchBuildCommand(3101), pathCache).ToString
				Else
					pstr += SolutionStream.BatchBuildCommand(3101) & BatchBuildCommand(pstr & SolutionStream.BatchBuildCommand(3101), pathCache).ToString
				End If
				transaction1.Commit()
			End Using

			If list7.Count > 2 Then
				' An existing slot-7 label that still has text after one string is removed takes
				' precedence over the freshly built label.
				If list7.Item(7).ToString.Replace(SolutionStream.BatchBuildCommand(4436), "") <> "" Then
					pstr = CStr(list7.Item(7))
				End If
			End If
			list2.Item(8) = 0
			list2.Item(9) = 0
			list2.Item(10) = 0
			list2.Item(11) = 0
			list2.Item(12) = 0
			list2.Item(13) = 0
			list2.Item(14) = 0
			list2.Item(15) = 0
			list2.Item(16) = 0
			list2.Item(17) = 0
			list2.Item(18) = 0
			list2.Item(19) = 0
			list2.Item(20) = 0
			' Modes 1 and 4 keep two decimals on the parcel value and round the total to a whole
			' number; other modes round both to whole numbers. Math.Round rounds halves to even,
			' so 12.5 becomes 12 and 12.345 with two decimals becomes 12.35 (12.34 if the binary
			' value lies just below).
			If zexk = 1 Or zexk = 4 Then
				index = Math.Round(index, 2)
				zPcArea = Math.Round(zPcArea)
			Else
				index = Math.Round(index)
				zPcArea = Math.Round(zPcArea)
			End If
			zMeasure = Math.Round(zMeasure, 2)
			zTotalMeasure = Math.Round(zTotalMeasure, 2)
			If pathDisposed = 0 Then
				' At the top level the rounded area also goes into slot 3 of the entity's XData
				' list, but only when that list is not empty.
				intoParcels = DirectoryList.userData.GetXData(Aparcel.Objec)
				If intoParcels.Count > 0 Then
					intoParcels.Item(3) = zPcArea.ToString
					DirectoryList.userData.SetXData(Aparcel.Objec, intoParcels)
				End If
			End If
			' With FreeSymbol, the label is always overwritten. Slot 13 keeps an existing non-zero
			' value.
			If pathCache.FreeSymbol.Checked Then
				If list7.Count > 2 Then
					list7.Item(7) = Zfacc & pstr
					list7.Item(21) = Zfacc & pstr
					If pathDisposed = 0 Then
						list7.Item(12) = index
						list7.Item(13) = If(list7.Item(13) = 0, index, list7.Item(13))
						list7.Item(9) = zMeasure
						list7.Item(19) = zTotalMeasure
						list7.Item(20) = zPcArea
					End If
					StreamSet.BatchBuildCommand(Aparcel.Objec, list6, list7)
				Else
					list2.Item(7) = Zfacc & pstr
					list2.Item(21) = Zfacc & pstr
					If pathDisposed = 0 Then
						list2.Item(12) = index
						list2.Item(13) = index
						list2.Item(9) = zMeasure
						list2.Item(19) = zTotalMeasure
						list2.Item(20) = zPcArea
					End If

					StreamSet.BatchBuildCommand(Aparcel.Objec, new4, list2)
				End If
			ElseIf list7.Count > 2 Then
				If list7.Item(7) = "" Then
					list7.Item(6) = Zfacc
					list7.Item(7) = Zfacc & pstr
					list7.Item(21) = Zfacc & pstr
				End If
				If list7.Item(12) = 0 And pathDisposed = 0 Then
					list7.Item(12) = index
					list7.Item(13) = If(list7.Item(13) = 0, index, list7.Item(13))
					list7.Item(9) = zMeasure
					list7.Item(19) = zTotalMeasure
					list7.Item(20) = zPcArea
				End If
				StreamSet.BatchBuildCommand(Aparcel.Objec, list6, list7)
			Else
				list2.Item(7) = Zfacc & pstr
				list2.Item(21) = Zfacc & pstr
				If pathDisposed = 0 Then
					list2.Item(12) = index
					list2.Item(13) = index
					list2.Item(9) = zMeasure
					list2.Item(19) = zTotalMeasure
					list2.Item(20) = zPcArea
				End If
				StreamSet.BatchBuildCommand(Aparcel.Objec, new4, list2)
			End If

			' Children are numbered with this parcel's final label as their base, one level
			' deeper.
			If Aparcel.IntroParcels.Count > 0 Then
				kd = pathDisposed + 1
				BatchBuildCommand(Aparcel.IntroParcels, kd, pstr, pathCache)
			End If
		Next
	End Sub

	''' <summary>
	''' Walks the tree and writes slot 24 as reasonSet joined to the DisableAspect and
	''' ToggleEmulator states, and slot 25 as the parcel's point string. The two lists are reused
	''' from one parcel to the next.
	''' </summary>
	Public Sub BatchBuildCommand(ByVal userData As List(Of DaldaTor.Parcel), ByVal pathDisposed As DaldaTor.frmTabOrder)
		Dim list2 As New List(Of Object)
		Dim new4 As New List(Of Integer)
		For n As Integer = 0 To userData.Count - 1
			Call StreamSet.UncheckAspect(userData.Item(CInt(n)).Objec, new4, list2)
			list2.Item(24) = NetworkToken.reasonSet.ToString & SolutionStream.BatchBuildCommand(1142) & pathDisposed.DisableAspect.Checked.ToString & SolutionStream.BatchBuildCommand(1142) & pathDisposed.ToggleEmulator.Checked.ToString
			list2.Item(25) = userData.Item(n).XdataParcelPointString
			Call StreamSet.BatchBuildCommand(userData.Item(CInt(n)).Objec, new4, list2)
			If userData.Item(CInt(n)).IntroParcels.Count > 0 Then
				BatchBuildCommand(userData.Item(CInt(n)).IntroParcels, pathDisposed)
			End If
		Next
	End Sub
	''' <summary>
	''' Trims each label in the tree using three markers, here called A (string 5897), B (3101) and
	''' C (3768). zstrAdeer is the tail from the last A, or the whole label when there is no A.
	''' zstr2 is the tail from the last B. zstr is everything before the last C. For example, "P" C
	''' "12" A "3" becomes "P" A "3". pathDisposed comes back increased by one for every parcel that
	''' has children.
	''' </summary>
	Public Sub BatchBuildCommand(ByRef userData As List(Of DaldaTor.Parcel), ByRef pathDisposed As Long, ByVal syncObjectSet As Long)
		Dim zstr As String
		Dim i As Long
		Dim Aparcel As New Parcel
		Dim new4 As New List(Of Integer)
		Dim list2 As New List(Of Object)
		Dim zstr2 As String
		Dim boolean3 As Boolean
		Dim boolean4 As Boolean
		Dim index As Long
		Dim Zitem As String
		zstr2 = ""
		For i = 0 To userData.Count - 1
			zstr = ""
			zstr2 = ""
			Dim zstrAdeer = ""
			boolean3 = True
			boolean4 = False

			Aparcel = userData.Item(CInt(i))
			StreamSet.UncheckAspect(Aparcel.Objec, new4, list2)
			' The scan runs backwards one character at a time and builds the tail by prepending,
			' so the result keeps the original order.
			For index = list2.Item(7).ToString.Length To 1 Step -1
				Zitem = Mid(CStr(list2.Item(7)), index, 1)
				If Zitem = SolutionStream.BatchBuildCommand(5897) Then
					zstrAdeer = Zitem & zstrAdeer
					boolean3 = False
					Exit For
				End If
				zstrAdeer = Zitem & zstrAdeer
			Next

			For index = list2.Item(7).ToString.Length To 1 Step -1
				Zitem = Mid(CStr(list2.Item(7)), index, 1)
				If Zitem = SolutionStream.BatchBuildCommand(3101) Then
					zstr2 = Zitem & zstr2
					boolean4 = True
					Exit For
				End If
				zstr2 = Zitem & zstr2
			Next

			For index = list2.Item(7).ToString.Length To 1 Step -1
				Zitem = Mid(CStr(list2.Item(7)), index, 1)
				If Zitem = SolutionStream.BatchBuildCommand(3768) Then
					zstr = Left(CStr(list2.Item(7)), index - 1)
					Exit For
				End If
			Next

			' The order of these tests matters. Keeping an A tail wins first. When syncObjectSet
			' is 0 and the prefix before C is not empty, the label is cut to that prefix, with the
			' B tail added back when a B exists. Otherwise the label ends up unchanged.
			If Not boolean3 Then
				list2.Item(7) = zstr & zstrAdeer
			ElseIf syncObjectSet = 0 And Not boolean4 And zstr <> "" Then
				list2.Item(7) = zstr
			ElseIf boolean4 And syncObjectSet = 0 And zstr <> "" Then
				list2.Item(7) = zstr & zstr2
			Else
				list2.Item(7) = zstrAdeer
			End If

			StreamSet.BatchBuildCommand(Aparcel.Objec, new4, list2)
			If Aparcel.IntroParcels.Count > 0 Then
				pathDisposed = pathDisposed + 1
				BatchBuildCommand(Aparcel.IntroParcels, pathDisposed, syncObjectSet)
			End If
		Next
	End Sub
	''' <summary>
	''' Clears label slots 7, 21 and 24 and zeroes slot 12 for the whole tree, but only when
	''' FreeSymbol or DisableAspect is checked. On Error Resume Next means a failing read or write
	''' skips that statement and continues.
	''' </summary>
	Private Sub UncheckAspect(ByVal userData As List(Of DaldaTor.Parcel), ByVal pathDisposed As DaldaTor.frmTabOrder)
		On Error Resume Next
		Dim index As Long
		Dim Yolo1 As New Parcel
		Dim list7 As List(Of Object)
		Dim new4 As List(Of Integer)
		If pathDisposed.FreeSymbol.Checked Or pathDisposed.DisableAspect.Checked Then
			For index = 0 To userData.Count - 1
				Yolo1 = userData.Item(CInt(index))
				new4 = New List(Of Integer)
				list7 = New List(Of Object)
				Call StreamSet.UncheckAspect(Yolo1.Objec, new4, list7)
				If list7.Count > 2 Then
					list7.Item(7) = ""
					list7.Item(12) = 0
					list7.Item(21) = ""
					list7.Item(24) = ""
				End If
				Call StreamSet.BatchBuildCommand(Yolo1.Objec, new4, list7)
				If Yolo1.IntroParcels.Count > 0 Then UncheckAspect(Yolo1.IntroParcels, pathDisposed)
			Next
		End If
	End Sub
	''' <summary>
	''' Picks a group name from NetworkToken.cq by combo index: 25 by default, 71 for indexes 3 and
	''' 4, 58 for 5 and 57 for 6. It collects one point, numbered by GetNumbTable minus one, for
	''' every member whose slot 7 contains the prefix. The result comes from OldPointStartNumb over
	''' those points.
	''' </summary>
	Public Function BatchBuildCommand(ByVal userData As String, pathDisposed As DaldaTor.frmTabOrder) As Long
		Dim zstr As String
		Dim Zlist As New List(Of Integer)
		Dim Zlist1 As New List(Of Object)
		Dim zinstance As Document
		Dim zdb As Database
		Dim zTrans As Transaction
		Dim zEntidad As Entity
		Dim zpoint0 As List(Of MyPoint3d)
		Dim zPoint2 As MyPoint3d
		Dim zresult As Long
		Dim zGroupObjectId As List(Of ObjectId)
		Dim zlayer As String
		Dim klist As Long
		Dim k As Integer
		zstr = CStr(NetworkToken.cq(25))
		If pathDisposed.UncheckAspect.SelectedIndex = 4 Then zstr = CStr(NetworkToken.cq(71))
		If pathDisposed.UncheckAspect.SelectedIndex = 3 Then zstr = CStr(NetworkToken.cq(71))
		If pathDisposed.UncheckAspect.SelectedIndex = 5 Then zstr = CStr(NetworkToken.cq(58))
		If pathDisposed.UncheckAspect.SelectedIndex = 6 Then zstr = CStr(NetworkToken.cq(57))
		FuncForGroup.IsGroup(zstr)

		zGroupObjectId = New List(Of ObjectId)()
		zGroupObjectId = FuncForGroup.GetGroupSSet(zstr)
		zpoint0 = New List(Of MyPoint3d)()

		k = 0
		zinstance = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
		zdb = zinstance.Database
		zTrans = zdb.TransactionManager.StartTransaction()
		Using zTrans
			For k = 0 To zGroupObjectId.Count - 1
				zEntidad = CType(zTrans.GetObject(zGroupObjectId(CInt(k)), OpenMode.ForRead), Entity)
				StreamSet.UncheckAspect(zGroupObjectId.Item(CInt(k)), Zlist, Zlist1)
				If Zlist.Count > 2 Then
					zlayer = Zlist1.Item(7)
					If zlayer.Contains(userData) Then
						zPoint2 = New MyPoint3d
						klist = NetworkToken.cf.GetNumbTable(zlayer, userData) - 1
						zPoint2.number = klist
						zPoint2.Type = 0
						zpoint0.Add(zPoint2)
					End If
				End If
			Next
			zTrans.Commit()
		End Using
		zresult = NetworkToken.cf.OldPointStartNumb(zpoint0, 0, True, 1, False)
		Return zresult
	End Function
	''' <summary>
	''' Same scan as the GetNumbTable version above, except that each member's number comes from
	''' GetNumbDigit.
	''' </summary>
	Public Function UncheckAspect(ByVal userData As String, pathDisposed As DaldaTor.frmTabOrder) As Long
		Dim zstr As String
		Dim Zlist As New List(Of Integer)
		Dim Zlist1 As New List(Of Object)
		Dim zinstance As Document
		Dim zdb As Database
		Dim zTrans As Transaction
		Dim zEntidad As Entity
		Dim zpoint0 As List(Of MyPoint3d)
		Dim zPoint2 As MyPoint3d
		Dim zresult As Long
		Dim zGroupObjectId As List(Of ObjectId)
		Dim zlayer As String
		Dim klist As Long
		Dim k As Integer
		zstr = CStr(NetworkToken.cq(25))
		If pathDisposed.UncheckAspect.SelectedIndex = 4 Then zstr = CStr(NetworkToken.cq(71))
		If pathDisposed.UncheckAspect.SelectedIndex = 3 Then zstr = CStr(NetworkToken.cq(71))
		If pathDisposed.UncheckAspect.SelectedIndex = 5 Then zstr = CStr(NetworkToken.cq(58))
		If pathDisposed.UncheckAspect.SelectedIndex = 6 Then zstr = CStr(NetworkToken.cq(57))
		FuncForGroup.IsGroup(zstr)

		zGroupObjectId = New List(Of ObjectId)()
		zGroupObjectId = FuncForGroup.GetGroupSSet(zstr)
		zpoint0 = New List(Of MyPoint3d)()

		zinstance = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
		zdb = zinstance.Database
		zTrans = zdb.TransactionManager.StartTransaction()
		Using zTrans
			For k = 0 To zGroupObjectId.Count - 1
				zEntidad = CType(zTrans.GetObject(zGroupObjectId(CInt(k)), OpenMode.ForRead), Entity)
				StreamSet.UncheckAspect(zGroupObjectId.Item(CInt(k)), Zlist, Zlist1)
				If Zlist.Count > 2 Then
					zlayer = Zlist1.Item(7)
					If zlayer.Contains(userData) Then
						zPoint2 = New MyPoint3d
						klist = NetworkToken.cf.GetNumbDigit(zlayer, userData) - 1
						zPoint2.number = klist
						zPoint2.Type = 0
						zpoint0.Add(zPoint2)
					End If
				End If
			Next
			zTrans.Commit()
		End Using
		zresult = NetworkToken.cf.OldPointStartNumb(zpoint0, 0, True, 1, False)
		Return zresult
	End Function

	''' <summary>
	''' Two passes over the same group. The first pass checks whether any member's number falls
	''' inside [pathDisposed, pathDisposed+userData-1]. Only when one does, the second pass rewrites
	''' the label of every member numbered at or above pathDisposed through GetCadString with the
	''' count. For example, start 5 with count 3 checks the range 5 to 7.
	''' </summary>
	Private Sub BatchBuildCommand(ByVal userData As Long, pathDisposed As Long, syncObjectSet As String, pathCache As DaldaTor.frmTabOrder)
		Dim zstr As String
		Dim Zlist As New List(Of Integer)
		Dim Zlist1 As New List(Of Object)
		Dim Zlist2 As List(Of ObjectId)
		Dim Zlist3 As New List(Of Object)
		Dim k As Integer
		Dim zlayer As String
		Dim zpo As Long
		Dim template As Boolean
		template = False
		zstr = CStr(NetworkToken.cq(25))
		If pathCache.UncheckAspect.SelectedIndex = 3 Then zstr = CStr(NetworkToken.cq(71))
		If pathCache.UncheckAspect.SelectedIndex = 4 Then zstr = CStr(NetworkToken.cq(71))
		If pathCache.UncheckAspect.SelectedIndex = 5 Then zstr = CStr(NetworkToken.cq(58))
		If pathCache.UncheckAspect.SelectedIndex = 6 Then zstr = CStr(NetworkToken.cq(57))
		FuncForGroup.IsGroup(zstr)

		Zlist2 = New List(Of ObjectId)()
		Zlist2 = FuncForGroup.GetGroupSSet(zstr)

		For k = 0 To Zlist2.Count - 1

			StreamSet.UncheckAspect(Zlist2.Item(CInt(k)), Zlist, Zlist1)
			' From here on, errors in the loop skip the failing statement instead of ending the
			' procedure.
			On Error Resume Next
			If Zlist.Count > 2 Then
				zlayer = ""
				zlayer = Zlist1.Item(7)
				If zlayer.Contains(syncObjectSet) Then
					zpo = NetworkToken.cf.GetNumbTable(zlayer, syncObjectSet) - 1
					If zpo <= userData + pathDisposed - 1 And zpo >= pathDisposed Then
						template = True
						If Not Zlist3.Contains(zpo) Then Zlist3.Add(zpo)
					End If
				End If
			End If
		Next

		If template Then
			For k = 0 To Zlist2.Count - 1
				template = True
				StreamSet.UncheckAspect(Zlist2.Item(CInt(k)), Zlist, Zlist1)
				On Error Resume Next
				If Zlist.Count > 2 Then
					zlayer = ""
					zlayer = Zlist1.Item(7)
					If InStr(zlayer, syncObjectSet) > 0 Then
						zpo = NetworkToken.cf.GetNumbTable(zlayer, syncObjectSet) - 1
						If zpo >= pathDisposed Then
							Zlist1.Item(7) = NetworkToken.cf.GetCadString(zlayer, syncObjectSet, userData)
							Zlist1.Item(21) = Zlist1.Item(7)
							StreamSet.BatchBuildCommand(Zlist2.Item(CInt(k)), Zlist, Zlist1)
						End If
					End If
				End If
			Next
		End If
	End Sub

	''' <summary>
	''' Adds Circle.Area for circles and the PolygonArea result for closed polylines. Open polylines
	''' and other entity types add nothing, and children are not included.
	''' </summary>
	Public Function BatchBuildCommand(ByVal userData As List(Of DaldaTor.Parcel)) As Double
		Dim index As Long
		Dim index2 As Double
		Dim index3 As Double
		Dim Aparcel1() As Parcel
		Aparcel1 = New Parcel() {New Parcel()}
		Dim zinstance As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
		Dim zdb As Database = zinstance.Database
		Dim zTrans As Transaction = zdb.TransactionManager.StartTransaction()
		Dim zEntidad As Entity
		Dim zCircle As Circle
		Dim zPolyline As Polyline
		Using zTrans
			For index = 0 To userData.Count - 1
				Aparcel1(0) = userData.Item(CInt(index))
				zEntidad = CType(zTrans.GetObject(Aparcel1(0).Objec, OpenMode.ForRead), Entity)
				If TypeOf zEntidad Is Circle Then
					zCircle = CType(zEntidad, Circle)
					index3 += zCircle.Area
				ElseIf TypeOf zEntidad Is Polyline Then
					zPolyline = CType(zEntidad, Polyline)
					If zPolyline.Closed Then index3 += NetworkToken.cf.PolygonArea(Aparcel1)
				End If
			Next
			index2 = index3
			zTrans.Commit()
		End Using
		Return index2
	End Function
	''' <summary>
	''' Adds each parcel's measure using the same getter and DeviceEditor rule as the circle branch
	''' of the main routine. It then recurses into IntroParcels, so the total covers the whole
	''' subtree.
	''' </summary>
	Public Function UncheckAspect(ByVal userData As List(Of DaldaTor.Parcel)) As Double
		Dim index As Long
		Dim index2 As Double
		Dim index3 As Double
		Dim Aparcel1() As Parcel
		Aparcel1 = New Parcel() {New Parcel()}
		Dim zinstance As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
		Dim zdb As Database = zinstance.Database
		Dim zTrans As Transaction = zdb.TransactionManager.StartTransaction()
		Dim zEntidad As Entity
		Dim zCircle As Object
		Dim zPolyline As Object
		Using zTrans
			For index = 0 To userData.Count - 1
				Aparcel1(0) = userData.Item(CInt(index))
				zEntidad = CType(zTrans.GetObject(Aparcel1(0).Objec, OpenMode.ForRead), Entity)
				If TypeOf zEntidad Is Circle Then
					zCircle = zEntidad
					If DeviceEditor.ec = 17.0# And DeviceEditor.ed = 0.0# Then
						index3 = index3 + CallByName(zCircle, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(zCircle, SolutionStream.BatchBuildCommand(9892), CallType.Get)) - CallByName(zCircle, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(zCircle, SolutionStream.BatchBuildCommand(9909), CallType.Get))
					Else
						index3 += CallByName(zCircle, SolutionStream.BatchBuildCommand(9930), CallType.Get)
					End If

				ElseIf TypeOf zEntidad Is Polyline Then
					zPolyline = zEntidad
					If DeviceEditor.ec = 17.0# And DeviceEditor.ed = 0.0# Then
						index3 = index3 + CallByName(zPolyline, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(zPolyline, SolutionStream.BatchBuildCommand(9892), CallType.Get)) - CallByName(zPolyline, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(zPolyline, SolutionStream.BatchBuildCommand(9909), CallType.Get))
					Else
						index3 += CallByName(zPolyline, SolutionStream.BatchBuildCommand(1145), CallType.Get)
					End If

				End If
				If Aparcel1(0).IntroParcels.Count > 0 Then index3 += CDbl(UncheckAspect(Aparcel1(0).IntroParcels))
			Next
			index2 = index3
			zTrans.Commit()
		End Using
		Return index2
	End Function
	''' <summary>
	''' Adds each entity's distinct vertices to pathDisposed, with syncObjectSet counting the points
	''' added. A progress display is opened, updated after each entity and closed at the end.
	''' </summary>
	Public Sub BatchBuildCommand(ByRef userData As List(Of ObjectId), ByRef pathDisposed As List(Of MyPoint3d), ByRef syncObjectSet As Long)
		Dim zsList As New List(Of MyPoint3d)
		Dim numArray1(1) As Double
		Dim list7 As New List(Of Integer)
		Dim list2 As New List(Of Object)
		Dim new3 As Database
		Dim instance2 As Document
		Dim num2, num3, num4, num5, num6, num7, num8, num9, num10 As Double
		Dim index As Integer
		Dim boolean1 As Boolean
		Dim num12, index2 As Integer
		Dim num13 As Integer
		Dim boolean2 As Boolean
		Dim Zstr1 As String
		Zstr1 = SolutionStream.BatchBuildCommand(9006)
		' Returns at once if ConnectionDictionary.UserExited is already set, so no progress display is
		' opened.
		If ConnectionDictionary.UserExited = True Then Exit Sub

		Call ConnectionDictionary.BatchBuildCommand(Zstr1, 0, userData.Count - 1)
		instance2 = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
		new3 = instance2.Database
		Using zTransaction As Transaction = new3.TransactionManager.StartTransaction
			For index = 0 To userData.Count - 1
				zsList = MenuSettings.BatchBuildCommand(userData.Item(CInt(index)), "", False, 0)
				Dim object1 As Entity = CType(zTransaction.GetObject(userData.Item(CInt(index)), OpenMode.ForRead), Entity)
				numArray1(0) = object1.GeometricExtents.MinPoint.X
				numArray1(1) = object1.GeometricExtents.MaxPoint.Y
				Dim count As Integer = zsList.Count - 1
				' num13 is the vertex index returned for the entity's minimum X extent. Its two
				' neighbours wrap around at either end of the range 0 to count-1.
				num13 = NetworkToken.ci.GetNumPointMinX(zsList, count, numArray1(0))
				num9 = zsList.Item(num13).x
				num5 = zsList.Item(num13).y
				boolean2 = False
				If (((num13 - 1) >= 0) And ((num13 + 1) < count)) Then
					num4 = CDbl(zsList.Item((num13 + 1)).y)
					num6 = CDbl(zsList.Item((num13 - 1)).y)
					num2 = CDbl(zsList.Item((num13 + 1)).x)
					num7 = CDbl(zsList.Item((num13 - 1)).x)

				ElseIf (num13 = 0) Then
					num4 = CDbl(zsList.Item((num13 + 1)).y)
					num6 = CDbl(zsList.Item((count - 1)).y)
					num2 = CDbl(zsList.Item((num13 + 1)).x)
					num7 = CDbl(zsList.Item((count - 1)).x)

				ElseIf num13 = (count - 1) Then
					num4 = CDbl(zsList.Item(0).y)
					num6 = CDbl(zsList.Item((num13 - 1)).y)
					num2 = CDbl(zsList.Item(0).x)
					num7 = CDbl(zsList.Item((num13 - 1)).x)
				End If

				' Takes the neighbour with the smaller X, evaluates the line from the min-X vertex
				' through it at the other neighbour's X, and compares Y values. For vertex (0,0),
				' next (2,2) and previous (1,-1), the line gives 1 at X=1, and 1 > -1 sets
				' boolean2.
				If (num7 < num2) Then
					num10 = num7
					num8 = (num5 + ((CDbl((num10 - num9)) / CDbl((num2 - num9))) * CDbl((num4 - num5))))
					If (num8 > num6) Then boolean2 = True

				ElseIf (num7 > num2) Then
					num10 = num2
					num8 = (num5 + ((CDbl((num10 - num9)) / CDbl((num7 - num9))) * CDbl((num6 - num5))))
					If (num4 > num8) Then boolean2 = True

				ElseIf (num4 > num6) Then
					boolean2 = True
				End If

				' boolean2 decides the reordering: ShiftLeft by num13, or ShiftRight followed by
				' reversing the list.
				If boolean2 Then
					If (num13 > 0) Then
						NetworkToken.ci.ShiftLeft(zsList, count, num13)
					End If
				Else
					If num13 < (count - 1) Then
						NetworkToken.ci.ShiftRight(zsList, count, ((count - 1) - num13))
					End If
					zsList.Reverse()
				End If

				' Two points count as the same when both X and Y differ by at most 0.00001. For
				' example, (1.000004, 2) matches a stored (1, 2).
				num3 = 0.00001
				' The first entity seeds an empty result with its first vertex and sets the count
				' to 1. That vertex is then skipped as a duplicate in the loop below.
				If (pathDisposed.Count = 0) Then
					pathDisposed.Add(zsList.Item(0))
					syncObjectSet = 1
				End If
				For index2 = 0 To (zsList.Count - 1)
					boolean1 = True
					For num12 = 0 To (pathDisposed.Count - 1)
						If ((Math.Abs((zsList.Item(CInt(index2)).x - pathDisposed.Item(CInt(num12)).x)) <= num3) And (Math.Abs((zsList.Item(CInt(index2)).y - pathDisposed.Item(CInt(num12)).y)) <= num3)) Then
							boolean1 = False
							Exit For
						End If
					Next

					If (boolean1 = True) Then
						Dim point12 As MyPoint3d = New MyPoint3d
						point12.x = zsList.Item(CInt(index2)).x
						point12.y = zsList.Item(CInt(index2)).y
						syncObjectSet = (syncObjectSet + 1)
						pathDisposed.Add(point12)
					End If
				Next
				Call ConnectionDictionary.BatchBuildCommand(Zstr1, 0, userData.Count - 1, index)
				' Leaving here disposes the transaction without committing it and skips the final
				' progress close call.
				If (ConnectionDictionary.UserExited = True) Then
					Exit Sub
				End If
			Next

			zTransaction.Commit()
		End Using
		ConnectionDictionary.BatchBuildCommand()
	End Sub


End Module
End Namespace
