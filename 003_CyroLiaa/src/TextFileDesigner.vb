' Drives AutoCAD drawing commands that read polylines and circles and update their coordinates,
' together with the lines, block references and extended data tied to them. ReduceProject() and
' OrderBookmark() follow the same pattern. First comes a check through Builder.fe, then an
' ObjectId read in a short transaction, an optional prompt driven by MenuInfo and modal forms. A
' final transaction then hands the saved ObjectId to DialogDesigner. The two public list overloads
' walk each vertex of each polyline or circle, pass its coordinates through ConditionStack and
' carry the result into the matching line, block reference and polyline vertex. The private Sub
' inserts offset points into polyline segments, the private Function thins a flat X,Y array by
' distance, and CloneMemory writes one extended-data record per selected entity.
Imports System.Windows.Forms

Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Acp = Autodesk.AutoCAD.ApplicationServices

Module TextFileDesigner

	''' <summary>
	''' Command entry point. Builder.acm() runs before the form, and Builder.ack() is reached only
	''' when the form reports isAllSelected; every other path leaves before ack.
	''' </summary>
	Public Sub ReduceProject()
		' When the Builder.fe check fails, only the dialog built by Builder.fe.aan() is shown and
		' nothing in the drawing is read or changed.
		If Builder.fe.ReduceProject() = False Then
			Dim temp_object As DialogResult = DeploymentEventArgs.ReduceProject(Builder.fe.aan())
			Exit Sub
		End If

		' Despite its name this holds a single ObjectId. It is read in the first transaction and
		' used again unchanged in the last one, so the two ends of the command work on the same
		' object.
		Dim OrderedObjectIDs As ObjectId

		Dim values_rx() As Double = New Double(SolutionSite.ReduceProject(71488) - 1) {}

		Dim DatabaseDwg As Database
		Dim PropertiesForm As frmDeclareDigitLn
		Dim ActiveDoc As Acp.Document
		Dim ActiveEditor As Editor
		Dim StatusCodes() As Object
		Dim Steps() As Integer = New Integer(SolutionSite.ReduceProject(71492) - 1) {}

		StatusCodes = New Object(SolutionSite.ReduceProject(71496) - 1) {}

		ActiveDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		DatabaseDwg = DeviceCollection.ReduceProject(ActiveDoc)
		ActiveEditor = ReferenceResolver.ReduceProject(ActiveDoc)

		' This short transaction exists only to read the ObjectId. ComponentHelper receives the
		' transaction before the Using block disposes it.
		Using Transaction1 As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DatabaseDwg))
			OrderedObjectIDs = ConfigFactory.ReduceProject(DatabaseDwg)
			ComponentHelper.ReduceProject(Transaction1)
		End Using

		' MenuInfo.ReduceProject() is tested here and again after Builder.acm(). The
		' ProjectService form shown in between is the only step in this method that runs while the
		' state is False, so a second False result ends the command.
		If MenuInfo.ReduceProject() = False Then
			Try
				' The message box text is put together from VectorDesigner strings and
				' MenuInfo.lockInitialized. Its buttons and icon come from SolutionSite values,
				' and its answer is converted to Integer so it can be compared with another
				' SolutionSite value.
				Dim output_rx As Integer = CInt(TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(15247), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(71500), MessageBoxButtons), CType(SolutionSite.ReduceProject(71504), MessageBoxIcon)))
				If output_rx = SolutionSite.ReduceProject(71508) Then
					Dim temp_object2 As DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService)
				Else
					Exit Sub
				End If
			Catch ex As Exception
				WindowManager.ReduceProject(ex)
				TemplateSite.ReduceProject()
			End Try
		End If

		Builder.acm()

		If MenuInfo.ReduceProject() = False Then Exit Sub

		' Each form is created fresh per command run, so no selection state carries over from an
		' earlier run.
		PropertiesForm = New frmDeclareDigitLn

		Dim temp_object3 As DialogResult = DeploymentEventArgs.ReduceProject(PropertiesForm)
		' isAllSelected is read after the modal call returns. ImageManager receives the form on
		' both paths, so the cancel path must call it before exiting.
		If PropertiesForm.isAllSelected = False Then
			ImageManager.ReduceProject(PropertiesForm)
			Exit Sub
		Else
			TemplateProvider.ReduceProject(PropertiesForm)
		End If
		ImageManager.ReduceProject(PropertiesForm)

		Builder.ack()

		' The closing transaction passes the database and the ObjectId saved at the start to
		' DialogDesigner, then hands the transaction to ComponentHelper as the first block did.
		Using Transaction As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DatabaseDwg))
			DialogDesigner.ReduceProject(DatabaseDwg, OrderedObjectIDs)
			ComponentHelper.ReduceProject(Transaction)
		End Using
	End Sub

	''' <summary>
	''' Same preamble as ReduceProject(). Before the PartitionEditor form, it shows the
	''' frmSelObjProperty selection form and stores both the chosen writer and the selection in
	''' Builder for later use.
	''' </summary>
	Public Sub OrderBookmark()
		If Builder.fe.ReduceProject() = False Then
			Dim temp_object As DialogResult = DeploymentEventArgs.ReduceProject(Builder.fe.aan())
			Exit Sub
		End If

		Dim OrderedObjectIDs As ObjectId

		Dim values_rx() As Double = New Double(SolutionSite.ReduceProject(71512) - 1) {}

		Dim DatabaseDwg As Database
		Dim PropertiesForm As PartitionEditor
		Dim ActiveDoc As Acp.Document
		Dim ActiveEditor As Editor
		Dim StatusCodes() As Object
		Dim Steps() As Integer = New Integer(SolutionSite.ReduceProject(71516) - 1) {}

		StatusCodes = New Object(SolutionSite.ReduceProject(71520) - 1) {}

		ActiveDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		DatabaseDwg = DeviceCollection.ReduceProject(ActiveDoc)
		ActiveEditor = ReferenceResolver.ReduceProject(ActiveDoc)

		Using Transaction1 As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DatabaseDwg))
			OrderedObjectIDs = ConfigFactory.ReduceProject(DatabaseDwg)
			ComponentHelper.ReduceProject(Transaction1)
		End Using

		If MenuInfo.ReduceProject() = False Then
			Try
				Dim output_rx As Integer = CInt(TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(15247), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(71524), MessageBoxButtons), CType(SolutionSite.ReduceProject(71528), MessageBoxIcon)))
				If output_rx = SolutionSite.ReduceProject(71532) Then
					Dim temp_object2 As DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService)
				Else
					Exit Sub
				End If
			Catch ex As Exception
				WindowManager.ReduceProject(ex)
				TemplateSite.ReduceProject()
			End Try
		End If

		Builder.acm()

		If MenuInfo.ReduceProject() = False Then Exit Sub

		Dim PropertiesForm1 As New frmSelObjProperty()
		SelectionEventArgs.ReduceProject(PropertiesForm1, VectorDesigner.ReduceProject(13914))
		' The three flags are set before the form is shown, because the form reads them while it
		' is open. Their values come from SolutionSite.
		PropertiesForm1.OK = SolutionSite.ReduceProject(71536) <> 0
		PropertiesForm1.IsCmdDiesel = SolutionSite.ReduceProject(71540) <> 0
		PropertiesForm1.IsCmdPlusbuss = SolutionSite.ReduceProject(71544) <> 0

		Dim temp_object4 As DialogResult = DeploymentEventArgs.ReduceProject(PropertiesForm1)
		' Builder.fq and Builder.ft are shared fields. They keep the writer and the selection
		' after both forms have been handed to ImageManager.
		Builder.fq = PropertiesForm1.CWriter
		Dim Properties As List(Of ObjectId) = PropertiesForm1.selSet
		ImageManager.ReduceProject(PropertiesForm1)
		' ConnectionEditor gives the selection count. A count equal to the first SolutionSite
		' value ends the command. A count above the second one calls Builder.DisposeAspect()
		' before the selection is stored.
		If ConnectionEditor.ReduceProject(Properties) = SolutionSite.ReduceProject(71548) Then Exit Sub
		If ConnectionEditor.ReduceProject(Properties) > SolutionSite.ReduceProject(71552) Then Builder.DisposeAspect()

		Builder.ft = Properties
		PropertiesForm = New PartitionEditor()

		Dim temp_object3 As DialogResult = DeploymentEventArgs.ReduceProject(PropertiesForm)
		' Only an accepted PartitionEditor leads to Builder.ReduceProject, which receives both the
		' selection and the form. A rejected form ends the command before Builder.ack().
		If PropertiesForm.IsAccepted = False Then
			ImageManager.ReduceProject(PropertiesForm)
			Exit Sub
		Else
			Builder.ReduceProject(Properties, PropertiesForm)
		End If
		ImageManager.ReduceProject(PropertiesForm)
		Builder.ack()

		Using Transaction As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DatabaseDwg))
			DialogDesigner.ReduceProject(DatabaseDwg, OrderedObjectIDs)
			ComponentHelper.ReduceProject(Transaction)
		End Using
	End Sub

	''' <summary>
	''' Walks each polyline or circle in OrderedObjectIDs inside one transaction. For every vertex
	''' it passes X and Y through ConditionStack with ObjectCount and writes the result back into
	''' SplineCoordinated. It then moves the end points of the segment's line, moves the vertex's
	''' block reference and rewrites its two named attributes, and sets the polyline vertex.
	''' Entities of any other type are skipped.
	''' </summary>
	Public Sub ReduceProject(ByVal OrderedObjectIDs As List(Of ObjectId), ByVal ObjectCount As Integer, ByVal PropertiesCol As List(Of FormSerializer), ByVal ReducedProperites As List(Of ServerSettings))
		Dim AttributePoint As Object
		Dim ReducedProperty As ServerSettings
		Dim StartPoint As FormSerializer
		' Steps and StepsType are created once here and handed to FormQueue for every object in
		' the loop below.
		Dim Steps As List(Of Integer) = ProjectAttribute.ReduceProject()
		Dim StepsType As List(Of Object) = SelectionType.ReduceProject()

		Dim DatabaseDwg As Database
		Dim ActiveDoc As Acp.Document
		Dim LStep, CurrentStep, StepCount As Long
		Dim Ptsep As FormSerializer
		Dim PointCollection() As Double
		Dim nextptsep As FormSerializer

		' SplineCoordinated holds the current object's points. Each polyline or circle replaces it
		' before the vertex loop, so the loop never sees points from the previous object.
		Dim SplineCoordinated As List(Of FormSerializer) = SelectionToken.ReduceProject()

		StartPoint = New FormSerializer
		Ptsep = New FormSerializer

		ActiveDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		DatabaseDwg = DeviceCollection.ReduceProject(ActiveDoc)

		Using Transaction As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DatabaseDwg))
			Dim CenterPoint As Point3d
			Dim VertexPoint As Point2d

			For Each ObjectID As ObjectId In OrderedObjectIDs
				Dim Objects As Entity = CType(MethodHelper.ReduceProject(Transaction, ObjectID, CType(SolutionSite.ReduceProject(72884), OpenMode)), Entity)

				' FormQueue fills Steps and StepsType for this object using the VectorDesigner
				' name. StepsType is what decides below whether a vertex's aw field is set to the
				' object's own id.
				If TypeOf Objects Is Polyline Or TypeOf Objects Is Circle Then
					Dim temp_object As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), ObjectID, Steps, StepsType)
					If TypeOf Objects Is Polyline Then
						' A polyline replaces SplineCoordinated with its own vertex list. A
						' circle replaces it with a new list that holds only its centre.
						SplineCoordinated = MenuInfo.ReduceProject(ObjectID, "", SolutionSite.ReduceProject(72888) <> 0, ObjectCount)
					Else
						' A circle is treated as one point. Its centre's X, Y and Z are copied
						' into CircleCenter, passed through ConditionStack, rebuilt into
						' CenterPoint by ProjectOptions and handed back to the circle by
						' PaneLoader.
						Dim Circleobjcet As Circle = CType(Objects, Circle)
						ControlDesigner.ReduceProject(Circleobjcet)
						Dim CircleCenter As FormSerializer = New FormSerializer
						CenterPoint = DriveEditor.ReduceProject(Circleobjcet)
						CircleCenter.lockInitialized = XmlFileStream.ReduceProject(CenterPoint)
						CenterPoint = DriveEditor.ReduceProject(Circleobjcet)
						CircleCenter.windowCollection = ConditionTable.ReduceProject(CenterPoint)
						CenterPoint = DriveEditor.ReduceProject(Circleobjcet)
						CircleCenter.urlInstance = ResourceDesigner.ReduceProject(CenterPoint)
						SplineCoordinated = SelectionToken.ReduceProject()
						QueueContext.ReduceProject(SplineCoordinated, CircleCenter)
						ReDim PointCollection(SolutionSite.ReduceProject(72892) - 1)
						PointCollection(SolutionSite.ReduceProject(72896)) = ConditionStack.ReduceProject(CircleCenter.lockInitialized, ObjectCount)
						PointCollection(SolutionSite.ReduceProject(72900)) = ConditionStack.ReduceProject(CircleCenter.windowCollection, ObjectCount)
						PointCollection(SolutionSite.ReduceProject(72904)) = ConditionStack.ReduceProject(CircleCenter.urlInstance, ObjectCount)
						ProjectOptions.ReduceProject(CenterPoint, PointCollection)
						PaneLoader.ReduceProject(Circleobjcet, CenterPoint)
					End If

					' The last loop index is the point count minus a SolutionSite value. A circle
					' contributes one point to that count.
					StepCount = MenuItemTable.ReduceProject(SplineCoordinated) - SolutionSite.ReduceProject(72908)

					For LStep = SolutionSite.ReduceProject(72912) To StepCount Step SolutionSite.ReduceProject(73028)
						Builder.acm()

						StartPoint = New FormSerializer
						nextptsep = New FormSerializer

						' The first StepsType entry's string is compared with a VectorDesigner
						' string. Only a match ties the vertex to this object's id through aw;
						' otherwise aw gets the value of LineList.ReduceProject().
						If AspectStack.ReduceProject(StepsType) > SolutionSite.ReduceProject(72916) Then
							If DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(StepsType, SolutionSite.ReduceProject(72920))), VectorDesigner.ReduceProject(5304)) Then
								StartPoint.aw = ObjectID
							Else
								StartPoint.aw = LineList.ReduceProject()
							End If
						Else
							StartPoint.aw = LineList.ReduceProject()
						End If

						StartPoint.lockInitialized = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized
						StartPoint.windowCollection = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection

						' While a following point exists, the segment runs from this vertex to the
						' next one. Ptsep keeps the vertex taken on the step equal to
						' SolutionSite.ReduceProject(72932), and the else branch reuses it as the
						' far end, so the last segment looks up the line back to that vertex.
						If LStep + SolutionSite.ReduceProject(72924) <= MenuItemTable.ReduceProject(SplineCoordinated) - SolutionSite.ReduceProject(72928) Then
							If LStep = SolutionSite.ReduceProject(72932) Then
								Ptsep = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep))
							End If
							nextptsep = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep + SolutionSite.ReduceProject(72936)))
							' Builder.fj searches ReducedProperites by the segment's two end
							' coordinates. The ServerSettings it returns carries the id of the
							' segment's line in bb.
							ReducedProperty = Builder.fj.ReduceProject(ReducedProperites, StartPoint.lockInitialized, StartPoint.windowCollection, nextptsep.lockInitialized, nextptsep.windowCollection)
						Else
							nextptsep = Ptsep
							ReducedProperty = Builder.fj.ReduceProject(ReducedProperites, StartPoint.lockInitialized, StartPoint.windowCollection, Ptsep.lockInitialized, Ptsep.windowCollection)
						End If

						' OrderBookmark returns an index into PropertiesCol for this point. Unless
						' it equals the SolutionSite sentinel, StartPoint is replaced by the
						' stored entry, which brings in the ar id used for the block reference
						' below.
						CurrentStep = Builder.fe.OrderBookmark(PropertiesCol, StartPoint)
						If CurrentStep <> SolutionSite.ReduceProject(72940) Then StartPoint = AssistantEventArgs.ReduceProject(PropertiesCol, CInt(CurrentStep))
						' The list entry at LStep is replaced by a new point whose X and Y have
						' passed through ConditionStack. All later reads of this index in the
						' step, and the vertex write at the end, see the new values.
						QueueSerializer.ReduceProject(SplineCoordinated, CInt(LStep), New FormSerializer With {.lockInitialized = ConditionStack.ReduceProject(AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized, ObjectCount), .windowCollection = ConditionStack.ReduceProject(AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection, ObjectCount)})

						' The line is updated only when bb is not Nothing. CenterPoint is reused
						' as a scratch Point3d: it is rebuilt from StartPoint before the first
						' call and from nextptsep before the second, so each end of the line gets
						' its own point.
						If BookmarkConverter.ReduceProject(ReducedProperty.bb, Nothing, SolutionSite.ReduceProject(72944) <> 0) Then
							Dim sobject As Line = CType(MethodHelper.ReduceProject(Transaction, CType(ReducedProperty.bb, ObjectId), CType(SolutionSite.ReduceProject(72948), OpenMode)), Line)
							ReDim PointCollection(SolutionSite.ReduceProject(72952) - 1)
							PointCollection(SolutionSite.ReduceProject(72956)) = ConditionStack.ReduceProject(StartPoint.lockInitialized, ObjectCount)
							PointCollection(SolutionSite.ReduceProject(72960)) = ConditionStack.ReduceProject(StartPoint.windowCollection, ObjectCount)
							ProjectOptions.ReduceProject(CenterPoint, PointCollection)
							DiskQueue.ReduceProject(sobject, CenterPoint)
							PointCollection(SolutionSite.ReduceProject(72964)) = ConditionStack.ReduceProject(nextptsep.lockInitialized, ObjectCount)
							PointCollection(SolutionSite.ReduceProject(72968)) = ConditionStack.ReduceProject(nextptsep.windowCollection, ObjectCount)
							ProjectOptions.ReduceProject(CenterPoint, PointCollection)
							ActivatorSettings.ReduceProject(sobject, CenterPoint)
						End If
						' The block step needs an ar id that differs from LineList.ReduceProject()
						' and is not Nothing. It then compares StartPoint's X or Y with the entry
						' just rewritten at LStep, so whether the block moves depends on what the
						' ConditionStack rewrite changed.
						If TemplateEditor.ReduceProject(CType(StartPoint.ar, ObjectId), LineList.ReduceProject()) And ((StartPoint.ar Is Nothing) = (SolutionSite.ReduceProject(72972) <> 0)) Then
							If ((StartPoint.lockInitialized = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized) = (SolutionSite.ReduceProject(72976) <> 0)) Or ((StartPoint.windowCollection = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection) = (SolutionSite.ReduceProject(72980) <> 0)) Then
								Dim MyBlockRef As BlockReference = CType(MethodHelper.ReduceProject(Transaction, CType(StartPoint.ar, ObjectId), CType(SolutionSite.ReduceProject(72984), OpenMode)), BlockReference)
								' The block's new position is built from the rewritten vertex X
								' and Y plus a SolutionSite Z value. It is kept in AttributePoint
								' for the attribute texts and the final move.
								DeviceOptions.ReduceProject(CenterPoint, AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized, AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection, SolutionSite.aaa(72988))
								AttributePoint = CenterPoint
								Dim MyAttributes As AttributeCollection = ViewScope.ReduceProject(MyBlockRef)
								For Each ArID As ObjectId In MyAttributes
									Dim sobject As AttributeReference = CType(MethodHelper.ReduceProject(Transaction, ArID, CType(SolutionSite.ReduceProject(72996), OpenMode)), AttributeReference)
									' An attribute whose text from ToolboxQueue matches one of two
									' VectorDesigner names gets its text set to the value read
									' from AttributePoint under that same name through
									' SelectionInfo.
									If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(sobject), VectorDesigner.ReduceProject(14119), SolutionSite.ReduceProject(73000) <> 0) = SolutionSite.ReduceProject(73004) Then
										BuilderProvider.ReduceProject(sobject, NetworkLoader.OrderBookmark(SelectionInfo.ReduceProject(AttributePoint, Nothing, VectorDesigner.ReduceProject(14119), New Object(SolutionSite.ReduceProject(73008) - 1) {}, Nothing, Nothing, Nothing)))
									End If
									If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(sobject), VectorDesigner.ReduceProject(14122), SolutionSite.ReduceProject(73012) <> 0) = SolutionSite.ReduceProject(73016) Then
										BuilderProvider.ReduceProject(sobject, NetworkLoader.OrderBookmark(SelectionInfo.ReduceProject(AttributePoint, Nothing, VectorDesigner.ReduceProject(14122), New Object(SolutionSite.ReduceProject(73020) - 1) {}, Nothing, Nothing, Nothing)))
									End If
								Next
								' The block reference is moved only after all of its attributes
								' have been handled, to the same point the attribute texts were
								' read from.
								QueueCollection.ReduceProject(MyBlockRef, CType(AttributePoint, Point3d))
							End If
						End If

						' The polyline is opened again through its own id and vertex LStep is set
						' to the rewritten X and Y. Circles have no vertex to write because their
						' centre was already set above.
						If TypeOf Objects Is Polyline Then
							Try
								Dim Polyline1 As Polyline = CType(MethodHelper.ReduceProject(Transaction, DatabaseProvider.ReduceProject(Objects), CType(SolutionSite.ReduceProject(73024), OpenMode)), Polyline)
								ActivatorTable.ReduceProject(VertexPoint, AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized, AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection)
								DomainCollection.ReduceProject(Polyline1, CInt(LStep), VertexPoint)
							Catch ex As Exception
								WindowManager.ReduceProject(ex)
								TemplateSite.ReduceProject()
							End Try
						End If
					Next
				End If
			Next

			ComponentHelper.ReduceProject(Transaction)
		End Using
	End Sub

	''' <summary>
	''' Same vertex walk as the four-argument overload. In addition it reports progress for each
	''' object under ObjField through SymbolInvoker.Update and stops when SymbolInvoker.fz signals
	''' it.
	''' </summary>
	Public Sub ReduceProject(ByVal OrderedObjectIDs As List(Of ObjectId), ByVal ObjectCount As Integer, ByVal PropertiesCol As List(Of FormSerializer), ByVal ReducedProperites As List(Of ServerSettings), ByVal ObjField As String)
		Dim AttributePoint As Object
		Dim ReducedProperty As ServerSettings
		Dim StartPoint As FormSerializer
		Dim Steps As List(Of Integer) = ProjectAttribute.ReduceProject()
		Dim StepsType As List(Of Object) = SelectionType.ReduceProject()

		Dim DatabaseDwg As Database
		Dim ActiveDoc As Acp.Document
		Dim LStep, CurrentStep, StepCount As Long
		Dim i As Integer
		Dim Ptsep As FormSerializer
		Dim PointCollection() As Double
		Dim nextptsep As FormSerializer

		Dim SplineCoordinated As List(Of FormSerializer) = SelectionToken.ReduceProject()

		StartPoint = New FormSerializer
		Ptsep = New FormSerializer

		ActiveDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		DatabaseDwg = DeviceCollection.ReduceProject(ActiveDoc)

		' i counts processed objects and is passed to SymbolInvoker.Update with a maximum derived
		' from the list count, before this object's vertices are handled.
		i = SolutionSite.ReduceProject(73032)
		Using Transaction As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DatabaseDwg))
			Dim CenterPoint As Point3d
			Dim VertexPoint As Point2d

			For Each ObjectID As ObjectId In OrderedObjectIDs
				Dim Objects As Entity = CType(MethodHelper.ReduceProject(Transaction, ObjectID, CType(SolutionSite.ReduceProject(73036), OpenMode)), Entity)

				SymbolInvoker.Update(ObjField, SolutionSite.ReduceProject(73040), CLng(ConnectionEditor.ReduceProject(OrderedObjectIDs) - SolutionSite.ReduceProject(73044)), CLng(i))
				i = i + SolutionSite.ReduceProject(73048)
				' Exit Sub here leaves through the Using block, so ComponentHelper at the end is
				' not called for this transaction. Changes already made to earlier objects in this
				' run are not followed by that call.
				If AssistantAttribute.ReduceProject(SymbolInvoker.fz, SolutionSite.ReduceProject(73052) <> 0, SolutionSite.ReduceProject(73056) <> 0) Then Exit Sub
				If TypeOf Objects Is Polyline Or TypeOf Objects Is Circle Then
					Dim temp_object As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), ObjectID, Steps, StepsType)
					If TypeOf Objects Is Polyline Then
						SplineCoordinated = MenuInfo.ReduceProject(ObjectID, "", SolutionSite.ReduceProject(73060) <> 0, ObjectCount)
					Else
						Dim Circleobjcet As Circle = CType(Objects, Circle)
						ControlDesigner.ReduceProject(Circleobjcet)
						Dim CircleCenter As FormSerializer = New FormSerializer
						CenterPoint = DriveEditor.ReduceProject(Circleobjcet)
						CircleCenter.lockInitialized = XmlFileStream.ReduceProject(CenterPoint)
						CenterPoint = DriveEditor.ReduceProject(Circleobjcet)
						CircleCenter.windowCollection = ConditionTable.ReduceProject(CenterPoint)
						CenterPoint = DriveEditor.ReduceProject(Circleobjcet)
						CircleCenter.urlInstance = ResourceDesigner.ReduceProject(CenterPoint)
						SplineCoordinated = SelectionToken.ReduceProject()
						QueueContext.ReduceProject(SplineCoordinated, CircleCenter)
						ReDim PointCollection(SolutionSite.ReduceProject(73064) - 1)
						PointCollection(SolutionSite.ReduceProject(73068)) = ConditionStack.ReduceProject(CircleCenter.lockInitialized, ObjectCount)
						PointCollection(SolutionSite.ReduceProject(73072)) = ConditionStack.ReduceProject(CircleCenter.windowCollection, ObjectCount)
						PointCollection(SolutionSite.ReduceProject(73076)) = ConditionStack.ReduceProject(CircleCenter.urlInstance, ObjectCount)
						ProjectOptions.ReduceProject(CenterPoint, PointCollection)
						PaneLoader.ReduceProject(Circleobjcet, CenterPoint)
					End If

					StepCount = MenuItemTable.ReduceProject(SplineCoordinated) - SolutionSite.ReduceProject(73080)

					For LStep = SolutionSite.ReduceProject(73084) To StepCount Step SolutionSite.ReduceProject(73200)
						Builder.acm()

						StartPoint = New FormSerializer
						nextptsep = New FormSerializer

						If AspectStack.ReduceProject(StepsType) > SolutionSite.ReduceProject(73088) Then
							If DriveDesigner.ReduceProject(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(StepsType, SolutionSite.ReduceProject(73092))), VectorDesigner.ReduceProject(5304)) Then
								StartPoint.aw = ObjectID
							Else
								StartPoint.aw = LineList.ReduceProject()
							End If
						Else
							StartPoint.aw = LineList.ReduceProject()
						End If

						StartPoint.lockInitialized = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized
						StartPoint.windowCollection = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection

						If LStep + SolutionSite.ReduceProject(73096) <= MenuItemTable.ReduceProject(SplineCoordinated) - SolutionSite.ReduceProject(73100) Then
							If LStep = SolutionSite.ReduceProject(73104) Then
								Ptsep = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep))
							End If
							nextptsep = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep + SolutionSite.ReduceProject(73108)))
							ReducedProperty = Builder.fj.ReduceProject(ReducedProperites, StartPoint.lockInitialized, StartPoint.windowCollection, nextptsep.lockInitialized, nextptsep.windowCollection)
						Else
							nextptsep = Ptsep
							ReducedProperty = Builder.fj.ReduceProject(ReducedProperites, StartPoint.lockInitialized, StartPoint.windowCollection, Ptsep.lockInitialized, Ptsep.windowCollection)
						End If

						CurrentStep = Builder.fe.OrderBookmark(PropertiesCol, StartPoint)
						If CurrentStep <> SolutionSite.ReduceProject(73112) Then StartPoint = AssistantEventArgs.ReduceProject(PropertiesCol, CInt(CurrentStep))
						QueueSerializer.ReduceProject(SplineCoordinated, CInt(LStep), New FormSerializer With {.lockInitialized = ConditionStack.ReduceProject(AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized, ObjectCount), .windowCollection = ConditionStack.ReduceProject(AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection, ObjectCount)})

						If BookmarkConverter.ReduceProject(ReducedProperty.bb, Nothing, SolutionSite.ReduceProject(73116) <> 0) Then
							Dim sobject As Line = CType(MethodHelper.ReduceProject(Transaction, CType(ReducedProperty.bb, ObjectId), CType(SolutionSite.ReduceProject(73120), OpenMode)), Line)
							ReDim PointCollection(SolutionSite.ReduceProject(73124) - 1)
							PointCollection(SolutionSite.ReduceProject(73128)) = ConditionStack.ReduceProject(StartPoint.lockInitialized, ObjectCount)
							PointCollection(SolutionSite.ReduceProject(73132)) = ConditionStack.ReduceProject(StartPoint.windowCollection, ObjectCount)
							ProjectOptions.ReduceProject(CenterPoint, PointCollection)
							DiskQueue.ReduceProject(sobject, CenterPoint)
							PointCollection(SolutionSite.ReduceProject(73136)) = ConditionStack.ReduceProject(nextptsep.lockInitialized, ObjectCount)
							PointCollection(SolutionSite.ReduceProject(73140)) = ConditionStack.ReduceProject(nextptsep.windowCollection, ObjectCount)
							ProjectOptions.ReduceProject(CenterPoint, PointCollection)
							ActivatorSettings.ReduceProject(sobject, CenterPoint)
						End If
						If TemplateEditor.ReduceProject(CType(StartPoint.ar, ObjectId), LineList.ReduceProject()) And ((StartPoint.ar Is Nothing) = (SolutionSite.ReduceProject(73144) <> 0)) Then
							If ((StartPoint.lockInitialized = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized) = (SolutionSite.ReduceProject(73148) <> 0)) Or ((StartPoint.windowCollection = AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection) = (SolutionSite.ReduceProject(73152) <> 0)) Then
								Dim MyBlockRef As BlockReference = CType(MethodHelper.ReduceProject(Transaction, CType(StartPoint.ar, ObjectId), CType(SolutionSite.ReduceProject(73156), OpenMode)), BlockReference)
								DeviceOptions.ReduceProject(CenterPoint, AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized, AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection, SolutionSite.aaa(73160))
								AttributePoint = CenterPoint
								Dim MyAttributes As AttributeCollection = ViewScope.ReduceProject(MyBlockRef)
								For Each ArID As ObjectId In MyAttributes
									Dim sobject As AttributeReference = CType(MethodHelper.ReduceProject(Transaction, ArID, CType(SolutionSite.ReduceProject(73168), OpenMode)), AttributeReference)
									If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(sobject), VectorDesigner.ReduceProject(14119), SolutionSite.ReduceProject(73172) <> 0) = SolutionSite.ReduceProject(73176) Then
										BuilderProvider.ReduceProject(sobject, NetworkLoader.OrderBookmark(SelectionInfo.ReduceProject(AttributePoint, Nothing, VectorDesigner.ReduceProject(14119), New Object(SolutionSite.ReduceProject(73180) - 1) {}, Nothing, Nothing, Nothing)))
									End If
									If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(sobject), VectorDesigner.ReduceProject(14122), SolutionSite.ReduceProject(73184) <> 0) = SolutionSite.ReduceProject(73188) Then
										BuilderProvider.ReduceProject(sobject, NetworkLoader.OrderBookmark(SelectionInfo.ReduceProject(AttributePoint, Nothing, VectorDesigner.ReduceProject(14122), New Object(SolutionSite.ReduceProject(73192) - 1) {}, Nothing, Nothing, Nothing)))
									End If
								Next
								QueueCollection.ReduceProject(MyBlockRef, CType(AttributePoint, Point3d))
							End If
						End If

						If TypeOf Objects Is Polyline Then
							Try
								Dim Polyline1 As Polyline = CType(MethodHelper.ReduceProject(Transaction, DatabaseProvider.ReduceProject(Objects), CType(SolutionSite.ReduceProject(73196), OpenMode)), Polyline)
								ActivatorTable.ReduceProject(VertexPoint, AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).lockInitialized, AssistantEventArgs.ReduceProject(SplineCoordinated, CInt(LStep)).windowCollection)
								DomainCollection.ReduceProject(Polyline1, CInt(LStep), VertexPoint)
							Catch ex As Exception
								WindowManager.ReduceProject(ex)
								TemplateSite.ReduceProject()
							End Try
						End If
					Next
				End If
			Next

			ComponentHelper.ReduceProject(Transaction)
		End Using
	End Sub

	''' <summary>
	''' Thins PointColl, a flat array of X,Y pairs. It keeps the first pair and then tests each
	''' later pair against currentpoint, the index of the last pair that failed the closeness test.
	''' Whether the new array replaces PointColl, along with the result and Num, depends on the
	''' length of Collection1. PointColl and Num are ByRef, so the caller sees the replacement and
	''' the count.
	''' </summary>
	Private Function ReduceProject(ByRef PointColl() As Double, ByRef dist As Double, ByRef Num As Long) As Boolean
		Dim brx As Boolean
		Dim Result As Boolean
		Dim Collection1() As Double
		Dim i As Integer
		' k is the last index the loop may start a pair from. Each step reads i and i plus an
		' offset, so k keeps that second read inside the array.
		Dim k As Integer = PointColl.Length - SolutionSite.ReduceProject(73444)
		Dim j As Integer = SolutionSite.ReduceProject(73448)
		Dim currentpoint As Integer = SolutionSite.ReduceProject(73452)

		Collection1 = New Double(SolutionSite.ReduceProject(73456) - 1) {}
		Collection1(SolutionSite.ReduceProject(73460)) = PointColl(SolutionSite.ReduceProject(73464))
		Collection1(SolutionSite.ReduceProject(73468)) = PointColl(SolutionSite.ReduceProject(73472))

		For i = SolutionSite.ReduceProject(73476) To k Step SolutionSite.ReduceProject(73544)
			' Each difference in X and Y between the anchor pair and pair i is passed through
			' ActionStack, and their sum is compared with dist passed through the same call. This
			' measures closeness to the anchor, not to the previous pair.
			If ActionStack.ReduceProject(PointColl(currentpoint) - PointColl(i), SolutionSite.aaa(73480)) + ActionStack.ReduceProject(PointColl(currentpoint + SolutionSite.ReduceProject(73488)) - PointColl(i + SolutionSite.ReduceProject(73492)), SolutionSite.aaa(73496)) < ActionStack.ReduceProject(dist, SolutionSite.aaa(73504)) Then
				brx = SolutionSite.ReduceProject(73512) <> 0
			Else
				brx = SolutionSite.ReduceProject(73516) <> 0
				' The anchor moves only when a pair is not close, so a run of close points is
				' always measured from the same pair.
				currentpoint = i
			End If
			' ReDim Preserve grows Collection1 by one pair at a time and copies the existing
			' values each time. j always points at the next free X slot.
			If brx Then
				ReDim Preserve Collection1(j + SolutionSite.ReduceProject(73520) + SolutionSite.ReduceProject(73524) - 1)
				Collection1(j) = PointColl(i)
				Collection1(j + SolutionSite.ReduceProject(73528)) = PointColl(i + SolutionSite.ReduceProject(73532))
				j = j + SolutionSite.ReduceProject(73536)
			End If
			' The loop also stops once i is within a SolutionSite value of k, so a step that
			' overshoots k never starts reading a partial pair.
			If i >= k - SolutionSite.ReduceProject(73540) Then Exit For
		Next i

		' If too few pairs were collected, PointColl is left as it was and Num is not written.
		If Collection1.Length > SolutionSite.ReduceProject(73548) Then
			PointColl = New Double(Collection1.Length - SolutionSite.ReduceProject(73552) + SolutionSite.ReduceProject(73556) - 1) {}
			PointColl = Collection1
			Result = SolutionSite.ReduceProject(73560) <> 0
			' Num is computed by NodeList from the difference between the original array's scaled
			' length and Collection1's scaled length.
			Num = CLng(NodeList.ReduceProject((k + SolutionSite.ReduceProject(73564)) / SolutionSite.aaa(73568) - Collection1.Length / SolutionSite.aaa(73576)))
		Else
			Result = SolutionSite.ReduceProject(73584) <> 0
		End If
		Return Result
	End Function

	''' <summary>
	''' Inserts points into each polyline found for field. For every segment, Builder.fe computes
	''' new points from Offsets and Distance. Each point's X and Y pass through ConditionStack with
	''' Decimals, and a new vertex is added when the lookup of that point in CoordCof returns
	''' SolutionSite.ReduceProject(73728). PropertiesCol is ByVal, so the caller's list is not
	''' changed.
	''' </summary>
	Private Sub ReduceProject(ByVal field As String, ByVal PropertiesCol As List(Of FormSerializer), ByVal Offsets As List(Of Double))
		Dim CoordCof As List(Of FormSerializer)
		Dim ObjectIds As List(Of ObjectId)
		Dim DatabaseDwg As Database
		Dim ActiveDoc As Acp.Document
		Dim Distance As Double
		Dim StartPoint As FormSerializer
		Dim StepI As Long, StepCount As Long
		Dim Decimals As Integer
		Dim PointCount, k, LStep As Long
		Dim PointCollection() As Double
		Dim VertexIndex As Long
		Dim NewPoints() As FormSerializer = Nothing
		Dim NewDistances() As Double = Nothing

		CoordCof = SelectionToken.ReduceProject()
		PointCollection = New Double(SolutionSite.ReduceProject(73588) - 1) {}

		Dim NextPoint, NewPoint As FormSerializer
		Dim StepsType As List(Of Object)
		Dim Steps As List(Of Integer)
		Dim obejctType As Entity
		Dim IsClosed As Boolean
		Dim Polyline1, Polyline2 As Polyline

		Dim Arguments() As Object = New Object(SolutionSite.ReduceProject(73592) - 1) {}
		Arguments(SolutionSite.ReduceProject(73596)) = SolutionSite.ReduceProject(73600)
		' Decimals and Distance are both read by a call on Builder.fp. A one-element argument
		' array is built for each read, and a new array is used for the second read.
		Decimals = FormType.ReduceProject(CommandTable.ReduceProject(ConfigStack.ReduceProject(Builder.fp, Arguments, Nothing)))
		Arguments = New Object(SolutionSite.ReduceProject(73604) - 1) {}
		Arguments(SolutionSite.ReduceProject(73608)) = SolutionSite.ReduceProject(73612)
		Distance = ViewList.ReduceProject(Builder.UnregisterProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, Arguments, Nothing))))

		ObjectIds = AssemblyDesigner.ReduceProject()
		ObjectIds = ConditionFactory.acv(field)

		ActiveDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		DatabaseDwg = DeviceCollection.ReduceProject(ActiveDoc)

		Using Transaction As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DatabaseDwg))
			Dim VertexPoint As Point2d

			' StepsType and Steps are recreated for each object, so a value read from one object
			' cannot decide whether the next one is skipped.
			For StepI = SolutionSite.ReduceProject(73616) To ConnectionEditor.ReduceProject(ObjectIds) - SolutionSite.ReduceProject(73620) Step SolutionSite.ReduceProject(73768)
				StepsType = SelectionType.ReduceProject()
				Steps = ProjectAttribute.ReduceProject()
				Dim temp_object As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), XmlFile.ReduceProject(ObjectIds, CInt(StepI)), Steps, StepsType)
				' When FormQueue returned entries, AssistantAttribute tests the first one against
				' a SolutionSite value and can skip the whole object.
				If AspectStack.ReduceProject(StepsType) > SolutionSite.ReduceProject(73624) Then
					If AssistantAttribute.ReduceProject(NodeHelper.ReduceProject(StepsType, SolutionSite.ReduceProject(73628)), SolutionSite.ReduceProject(73632), SolutionSite.ReduceProject(73636) <> 0) Then
						Continue For
					End If
				End If

				obejctType = CType(MethodHelper.ReduceProject(Transaction, XmlFile.ReduceProject(ObjectIds, CInt(StepI)), CType(SolutionSite.ReduceProject(73640), OpenMode)), Entity)
				PropertiesCol = MenuInfo.ReduceProject(XmlFile.ReduceProject(ObjectIds, CInt(StepI)), "", SolutionSite.ReduceProject(73644) <> 0, SolutionSite.ReduceProject(73648))
				' CoordCof is taken from the original vertex list through PathCollection. For a
				' polyline the first vertex is appended at the end, so the point lookups also see
				' the closing point.
				CoordCof = PathCollection.ReduceProject(PropertiesCol)
				IsClosed = SolutionSite.ReduceProject(73652) <> 0
				If TypeOf obejctType Is Polyline Then
					Polyline1 = CType(obejctType, Polyline)
					IsClosed = LineDictionary.ReduceProject(Polyline1)
					QueueContext.ReduceProject(CoordCof, AssistantEventArgs.ReduceProject(CoordCof, SolutionSite.ReduceProject(73656)))
				End If
				' A closed polyline has as many segments as vertices, and an open one has fewer by
				' a SolutionSite value. This is why StepCount depends on IsClosed.
				If IsClosed Then
					StepCount = MenuItemTable.ReduceProject(PropertiesCol)
				End If
				If Not IsClosed Then
					StepCount = MenuItemTable.ReduceProject(PropertiesCol) - SolutionSite.ReduceProject(73660)
				End If

				VertexIndex = SolutionSite.ReduceProject(73664)
				For LStep = SolutionSite.ReduceProject(73668) To StepCount - SolutionSite.ReduceProject(73672) Step SolutionSite.ReduceProject(73764)
					' The far end of the segment is either the next vertex or the vertex at a
					' fixed index. The choice depends on whether this is the final step and on
					' IsClosed, and the fixed-index case gives the closing segment back to the
					' start.
					If ((LStep = StepCount - SolutionSite.ReduceProject(73676)) = (SolutionSite.ReduceProject(73680) <> 0)) Or (IsClosed = (SolutionSite.ReduceProject(73684) <> 0)) Then
						NextPoint = AssistantEventArgs.ReduceProject(PropertiesCol, CInt(LStep + SolutionSite.ReduceProject(73688)))
					Else
						NextPoint = AssistantEventArgs.ReduceProject(PropertiesCol, SolutionSite.ReduceProject(73692))
					End If
					StartPoint = AssistantEventArgs.ReduceProject(PropertiesCol, CInt(LStep))
					' VertexIndex moves by a fixed step per original segment and by another after
					' each inserted point. Later insertions therefore account for vertices already
					' added to the same polyline.
					VertexIndex = SolutionSite.ReduceProject(73696) + VertexIndex
					' NewPoints and NewDistances come back from this call. They are reset to
					' Nothing after each segment, so the Nothing test tells whether this segment
					' produced any points.
					Builder.fe.ReduceProject(Offsets, NewPoints, NewDistances, Distance, StartPoint, NextPoint)
					If NewPoints IsNot Nothing Then
						If NewPoints.Length <> SolutionSite.ReduceProject(73700) Then
							' Builder.fe is called again on both arrays over the index range from
							' a SolutionSite value to the last point, before the points are
							' inserted.
							Builder.fe.ReduceProject(NewDistances, NewPoints, CLng(SolutionSite.ReduceProject(73704)), CLng(NewPoints.Length - SolutionSite.ReduceProject(73708)))
							PointCount = NewPoints.Length - SolutionSite.ReduceProject(73712)
							For k = SolutionSite.ReduceProject(73716) To PointCount Step SolutionSite.ReduceProject(73760)
								NewPoint = NewPoints(CInt(k))
								PointCollection(SolutionSite.ReduceProject(73720)) = ConditionStack.ReduceProject(NewPoint.lockInitialized, Decimals)
								PointCollection(SolutionSite.ReduceProject(73724)) = ConditionStack.ReduceProject(NewPoint.windowCollection, Decimals)
								Try
									' The insertion runs inside a Try, so a point that fails is
									' reported through WindowManager and TemplateSite and the
									' remaining points of the segment are still handled.
									If Builder.fe.ReduceProject(CoordCof, NewPoint) = SolutionSite.ReduceProject(73728) Then
										Polyline2 = CType(obejctType, Polyline)
										ControlDesigner.ReduceProject(obejctType)
										ContextInfo.ReduceProject(VertexPoint, PointCollection)
										StoreSet.ReduceProject(Polyline2, CInt(VertexIndex), VertexPoint, SolutionSite.aaa(73732), SolutionSite.aaa(73740), SolutionSite.aaa(73748))
										VertexIndex = VertexIndex + SolutionSite.ReduceProject(73756)
									End If
								Catch ex As Exception
									WindowManager.ReduceProject(ex)
									TemplateSite.ReduceProject()
								End Try
							Next
						End If
						NewPoints = Nothing
						NewDistances = Nothing
					End If
				Next
			Next

			ComponentHelper.ReduceProject(Transaction)
		End Using
	End Sub

	''' <summary>
	''' Same opening as OrderBookmark. For every selected entity it builds one extended-data record
	''' from the entity's points matched against a stored point list, then hands the record to
	''' FormQueue.WriteXData.
	''' </summary>
	Public Sub CloneMemory()
		Dim CenterPoint As Point3d
		If Builder.fe.ReduceProject() = False Then
			Dim temp_object As DialogResult = DeploymentEventArgs.ReduceProject(Builder.fe.aan())
			Exit Sub
		End If

		Dim OrderedObjectIDs As ObjectId
		Dim PropertiesCol As List(Of FormSerializer)

		Dim values_rx() As Double = New Double(SolutionSite.ReduceProject(74228) - 1) {}

		Dim DatabaseDwg As Database
		Dim ActiveDoc As Acp.Document
		Dim ActiveEditor As Editor
		Dim StatusCodes() As Object
		Dim Steps() As Integer = New Integer(SolutionSite.ReduceProject(74232) - 1) {}

		StatusCodes = New Object(SolutionSite.ReduceProject(74236) - 1) {}

		ActiveDoc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		DatabaseDwg = DeviceCollection.ReduceProject(ActiveDoc)
		ActiveEditor = ReferenceResolver.ReduceProject(ActiveDoc)

		Using Transaction1 As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DatabaseDwg))
			OrderedObjectIDs = ConfigFactory.ReduceProject(DatabaseDwg)
			ComponentHelper.ReduceProject(Transaction1)
		End Using

		If MenuInfo.ReduceProject() = False Then
			Try
				Dim output_rx As Integer = CInt(TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(15247), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(74240), MessageBoxButtons), CType(SolutionSite.ReduceProject(74244), MessageBoxIcon)))
				If output_rx = SolutionSite.ReduceProject(74248) Then
					Dim temp_object2 As DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService)
				Else
					Exit Sub
				End If
			Catch ex As Exception
				WindowManager.ReduceProject(ex)
				TemplateSite.ReduceProject()
			End Try
		End If

		Builder.acm()

		If MenuInfo.ReduceProject() = False Then Exit Sub

		Dim PropertiesForm1 As New frmSelObjProperty()
		SelectionEventArgs.ReduceProject(PropertiesForm1, VectorDesigner.ReduceProject(13914))
		PropertiesForm1.OK = SolutionSite.ReduceProject(74252) <> 0
		PropertiesForm1.IsCmdDiesel = SolutionSite.ReduceProject(74256) <> 0
		PropertiesForm1.IsCmdPlusbuss = SolutionSite.ReduceProject(74260) <> 0

		Dim temp_object3 As DialogResult = DeploymentEventArgs.ReduceProject(PropertiesForm1)
		Builder.fq = PropertiesForm1.CWriter
		Dim Properties As List(Of ObjectId) = PropertiesForm1.selSet
		ImageManager.ReduceProject(PropertiesForm1)

		If ConnectionEditor.ReduceProject(Properties) = SolutionSite.ReduceProject(74264) Then Exit Sub

		Dim Dirs As List(Of Object)
		Dim FieldNames As List(Of Integer)
		Dim PropertiesCol2 As List(Of FormSerializer)
		Dim i, PropID, k As Integer
		Dim Human, entity1 As FormSerializer

		Dim Arguments() As Object = New Object(SolutionSite.ReduceProject(74268) - 1) {}
		Arguments(SolutionSite.ReduceProject(74272)) = SolutionSite.ReduceProject(74276)
		' PropertiesCol is the stored point list that every vertex is matched against. It is
		' loaded once, before any entity is processed.
		PropertiesCol = PageToken.OrderBookmark(CommandTable.ReduceProject(ConfigStack.ReduceProject(Builder.fp, Arguments, Nothing)), SolutionSite.ReduceProject(74280) <> 0)

		Using Transaction As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DatabaseDwg))
			' FieldNames and Dirs are parallel lists. Each ClientScope call adds a type code and
			' the Drive call that follows adds its value, so the two lists stay the same length;
			' both are rebuilt for every entity.
			For i = SolutionSite.ReduceProject(74284) To ConnectionEditor.ReduceProject(Properties) - SolutionSite.ReduceProject(74288) Step SolutionSite.ReduceProject(74340)
				Dirs = SelectionType.ReduceProject()
				FieldNames = ProjectAttribute.ReduceProject()

				ClientScope.ReduceProject(FieldNames, SolutionSite.ReduceProject(74292))
				Drive.ReduceProject(Dirs, VectorDesigner.ReduceProject(16062))

				PropertiesCol2 = MenuInfo.ReduceProject(XmlFile.ReduceProject(Properties, i), "", SolutionSite.ReduceProject(74296) <> 0, SolutionSite.ReduceProject(74300))
				For k = SolutionSite.ReduceProject(74304) To MenuItemTable.ReduceProject(PropertiesCol2) - SolutionSite.ReduceProject(74308) Step SolutionSite.ReduceProject(74336)

					Human = AssistantEventArgs.ReduceProject(PropertiesCol2, k)

					PropID = CInt(Builder.fe.OrderBookmark(PropertiesCol, Human))
					' A vertex with no match in PropertiesCol stops the whole command. The message
					' is shown, BuilderResolver receives the transaction, and ComponentHelper at
					' the end is never reached.
					If PropID = SolutionSite.ReduceProject(74312) Then
						Dim temp_object4 As DialogResult = ClientInvoker.ReduceProject(VectorDesigner.ReduceProject(16079))
						BuilderResolver.ReduceProject(Transaction)
						Exit Sub
					End If

					entity1 = AssistantEventArgs.ReduceProject(PropertiesCol, PropID)

					' Each matched vertex adds three code and value pairs: the ar handle as text,
					' the au value, and a point built from the entry's X and Y with a SolutionSite
					' Z value.
					ClientScope.ReduceProject(FieldNames, SolutionSite.ReduceProject(74316))
					Drive.ReduceProject(Dirs, CommandTable.ReduceProject(entity1.ar))
					ClientScope.ReduceProject(FieldNames, SolutionSite.ReduceProject(74320))
					Drive.ReduceProject(Dirs, entity1.au)
					ClientScope.ReduceProject(FieldNames, SolutionSite.ReduceProject(74324))

					DeviceOptions.ReduceProject(CenterPoint, entity1.lockInitialized, entity1.windowCollection, SolutionSite.aaa(74328))
					Drive.ReduceProject(Dirs, CenterPoint)
				Next

				' The record is written once per entity, after all of its vertices have been
				' matched, so an entity's data is either written whole or not at all.
				FormQueue.WriteXData(XmlFile.ReduceProject(Properties, i), FieldNames, Dirs)
			Next i

			ComponentHelper.ReduceProject(Transaction)
		End Using

	End Sub
End Module
