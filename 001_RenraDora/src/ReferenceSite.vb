' Turns a list of AutoCAD object IDs into MenuItemSerializer entries, and works back over such
' lists. For each ID, the main function passes itemData to DomainSerializer.ReadXData and picks an
' owner ID from the result. It then builds one AssemblyScope for each element that
' TemplateScope.GetVertices returns, drawing matching records from the caller's x list. acr tests
' whether a list already holds an entry with the same bo ID. The one-argument overload flattens
' each entry's lockInitialized list back into a single list, filtering on au.
Imports Autodesk.AutoCAD.DatabaseServices
Friend Module ReferenceSite
	''' <summary>
	''' Each pass of the outer loop handles one ObjectId of o and appends a menu item built from it,
	''' while x supplies the AssemblyScope records reused for each vertex.
	''' </summary>
	Public Function ReduceProject(ByVal o As List(Of ObjectId), ByVal x As List(Of AssemblyScope)) As List(Of MenuItemSerializer)
		Dim menuList As List(Of MenuItemSerializer) = ToolbarManager.ReduceProject
		Dim i As Long = DriveQueue.ReduceProject(91088)
		Dim lastRow As Long = StreamAttribute.ReduceProject(o) - DriveQueue.ReduceProject(91092)
		While i <= lastRow
			Dim itemData As List(Of Object) = MemoryAttribute.ReduceProject
			Dim menuItem As MenuItemSerializer = Nothing
			Dim instanceList As List(Of AssemblyScope) = SelectionDictionary.ReduceProject
			Dim itemList As List(Of AssemblyScope) = SelectionDictionary.ReduceProject
			Dim indexList As List(Of Integer) = DeploymentTable.ReduceProject
			Dim result As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), BitmapLoader.ReduceProject(o, CInt(i)), indexList, itemData)
			Dim currentId As ObjectId
			' The ID itself becomes the owner only when itemData has more elements than the
			' threshold and the chosen element passes the StoreStream test. Otherwise WindowEditor
			' supplies the ID, so short data never reaches the indexed element lookup.
			If SymbolResolver.ReduceProject(itemData) > DriveQueue.ReduceProject(91096) Then
				If StoreStream.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(itemData, DriveQueue.ReduceProject(91100))), OutlineProvider.ReduceProject(5295)) Then
					currentId = BitmapLoader.ReduceProject(o, CInt(i))
				Else
					currentId = WindowEditor.ReduceProject()
				End If
			Else
				currentId = WindowEditor.ReduceProject()
			End If
			Dim counter As Long
			itemList = TemplateScope.GetVertices(BitmapLoader.ReduceProject(o, CInt(i)), "", DriveQueue.ReduceProject(91104) <> 0, DriveQueue.ReduceProject(91108))
			Dim lastIndex As Long = MenuItemResolver.ReduceProject(itemList) - DriveQueue.ReduceProject(91112)
			' instanceList is a fresh list on each pass and is handed to ClientSite before any
			' vertex is matched.
			ClientSite.ReduceProject(instanceList)
			Dim j As Long = DriveQueue.ReduceProject(91116)
			While j <= lastIndex
				Dim currentItem As AssemblyScope = Nothing
				counter += DriveQueue.ReduceProject(91120) 'incrementor
				currentItem.lockInitialized = ImageService.ReduceProject(itemList, CInt(j)).lockInitialized
				currentItem.windowCollection = ImageService.ReduceProject(itemList, CInt(j)).windowCollection
				currentItem.urlInstance = DriveQueue.aaa(91124)
				currentItem.aw = currentId

				' A record already in instanceList is not added again. Only a miss, where the
				' index equals the sentinel value, leads to a search of x.
				Dim index As Long = ContextDictionary.fe.OrderBookmark(instanceList, currentItem)
				If index = DriveQueue.ReduceProject(91132) Then
					Try
						index = ContextDictionary.fe.OrderBookmark(x, currentItem)
						DatabaseManager.ReduceProject(instanceList, ImageService.ReduceProject(x, CInt(index)))
					Catch ex As System.Exception
						ConditionService.ReduceProject(ex)
						currentItem.au = OutlineProvider.ReduceProject(21143)
						DatabaseManager.ReduceProject(instanceList, currentItem)
						PartitionOptions.ReduceProject()
					End Try
				End If
				j += DriveQueue.ReduceProject(91136)
			End While

			' The gathered records pass through ProcessAttribute and then DeploymentSerializer
			' with the ID before becoming the item's lockInitialized list. Text comes from an
			' itemData element, and bo keeps the ID for later comparison by acr.
			Dim algoList As List(Of AssemblyScope) = ProcessAttribute.ReduceProject(instanceList)
			DeploymentSerializer.ReduceProject(algoList, BitmapLoader.ReduceProject(o, CInt(i)))
			menuItem.lockInitialized = algoList
			menuItem.Text = ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(itemData, DriveQueue.ReduceProject(91140)))
			menuItem.bo = BitmapLoader.ReduceProject(o, CInt(i))
			FormToken.ReduceProject(menuList, menuItem)
			i += DriveQueue.ReduceProject(91144)
		End While
		Return menuList
	End Function
	Friend Function acr(ByVal o As List(Of MenuItemSerializer), ByVal x As MenuItemSerializer) As Boolean
		' This is a linear scan that returns one DriveQueue flag at the first item whose bo
		' matches x.bo under DockingPaneLayout. If no item matches, including when the list is
		' empty, it returns the final flag.
		For i As Integer = DriveQueue.ReduceProject(91732) To MenuSettings.ReduceProject(o) - DriveQueue.ReduceProject(91736) Step DriveQueue.ReduceProject(91748)
			If DockingPaneLayout.ReduceProject(AddinStack.ReduceProject(o, i).bo, x.bo, DriveQueue.ReduceProject(91740) <> 0) Then
				Return DriveQueue.ReduceProject(91744) <> 0
			End If
		Next
		Return DriveQueue.ReduceProject(91752) <> 0
	End Function
	Friend Function ReduceProject(ByVal o As List(Of MenuItemSerializer)) As List(Of AssemblyScope)
		Dim x As List(Of AssemblyScope) = SelectionDictionary.ReduceProject
		' Concatenates every item's lockInitialized list in order, leaving out records whose au
		' passes the StoreStream test against the OutlineProvider string. Duplicates across items
		' are kept.
		For i As Integer = DriveQueue.ReduceProject(91756) To MenuSettings.ReduceProject(o) - DriveQueue.ReduceProject(91760) Step DriveQueue.ReduceProject(91776)
			Dim menuItem As MenuItemSerializer = AddinStack.ReduceProject(o, i)
			For k As Integer = DriveQueue.ReduceProject(91764) To MenuItemResolver.ReduceProject(menuItem.lockInitialized) - DriveQueue.ReduceProject(91768) Step DriveQueue.ReduceProject(91772)
				Dim instanceName As AssemblyScope = ImageService.ReduceProject(menuItem.lockInitialized, k)
				If Not StoreStream.ReduceProject(instanceName.au, OutlineProvider.ReduceProject(7747)) Then
					DatabaseManager.ReduceProject(x, instanceName)
				End If
			Next
		Next
		Return x
	End Function

End Module
