' Builds one WindowSite for each object id in o. For each id, MenuInfo picks up entries from the
' object, and each entry becomes a probe. The probe is looked up first in the site's own collected
' list. When that lookup returns the compared value, the probe is looked up in x and the match is
' added. The collected list then passes through PathCollection and PathConverter and becomes the
' site's GeneralList. Each site then goes to PartitionManager with the shared results list.
Imports Autodesk.AutoCAD.DatabaseServices

Module PaneFactory
    Friend Function ReduceProject(ByVal o As List(Of ObjectId), ByVal x As List(Of FormSerializer)) As List(Of WindowSite)
        Dim processedCount As Long
        Dim results As List(Of WindowSite) = DriveDictionary.ReduceProject()
        Dim firstIndex As Long = SolutionSite.ReduceProject(150044)

        Dim lastIndex As Long = ConnectionEditor.ReduceProject(o) - SolutionSite.ReduceProject(150048)
        Dim objectIndex As Long = firstIndex
        While objectIndex <= lastIndex
            Dim filterItems As List(Of Object) = SelectionType.ReduceProject()
            Dim site As WindowSite = New WindowSite
            Dim collected As List(Of FormSerializer) = SelectionToken.ReduceProject()
            ' The list assigned here is replaced by the MenuInfo result before it is read.
            Dim pickedUp As List(Of FormSerializer) = SelectionToken.ReduceProject()
            Dim filterIds As List(Of Integer) = ProjectAttribute.ReduceProject()
            Dim filterResult As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), XmlFile.ReduceProject(o, CInt(objectIndex)), filterIds, filterItems) 'filterproject(divisionproject), cleaning data
            pickedUp = MenuInfo.ReduceProject(XmlFile.ReduceProject(o, CInt(objectIndex)), "", (SolutionSite.ReduceProject(150052) <> 0), SolutionSite.ReduceProject(150056)) 'datapickup, convertformobjects
            ' The inner loop reads pickedUp by index up to this bound, which is derived from
            ' MenuItemTable's value for pickedUp.
            Dim lastEntry As Long = MenuItemTable.ReduceProject(pickedUp) - SolutionSite.ReduceProject(150060)
            ViewConverter.ReduceProject(collected)
            Dim firstEntry As Long = SolutionSite.ReduceProject(150064)
            Dim entryIndex As Long = firstEntry
            While entryIndex <= lastEntry
                Dim entry As FormSerializer = New FormSerializer
                processedCount += SolutionSite.ReduceProject(150068)
                entry.lockInitialized = AssistantEventArgs.ReduceProject(pickedUp, CInt(entryIndex)).lockInitialized
                entry.windowCollection = AssistantEventArgs.ReduceProject(pickedUp, CInt(entryIndex)).windowCollection
                entry.urlInstance = SolutionSite.aaa(150072)
                entry.aw = XmlFile.ReduceProject(o, CInt(objectIndex))
                ' The probe copies only two fields from the picked-up entry and takes the
                ' object's own id as owner; the rest are fixed values.
                Dim foundIndex As Long = Builder.fe.OrderBookmark(collected, entry)
                If foundIndex = SolutionSite.ReduceProject(150080) Then
                    Try
                        ' The index found in x is used directly to read from x. If any step here
                        ' throws, QueueContext is not reached and nothing is added for this entry.
                        foundIndex = Builder.fe.OrderBookmark(x, entry)
                        QueueContext.ReduceProject(collected, AssistantEventArgs.ReduceProject(x, CInt(foundIndex)))
                    Catch ex As Exception
                        ' After the exception is reported and TemplateSite runs, the loop goes on
                        ' to the next entry, so one failing entry does not stop the site.
                        WindowManager.ReduceProject(ex)
                        TemplateSite.ReduceProject()
                    End Try
                End If
                entryIndex += SolutionSite.ReduceProject(150084)
            End While 'skip equal ids, do not "add" them.
            ' The loop's list is reassigned, so PathConverter and GeneralList get the list that
            ' PathCollection returns.
            collected = PathCollection.ReduceProject(collected)
            PathConverter.ReduceProject(collected, XmlFile.ReduceProject(o, CInt(objectIndex)))
            site.GeneralList = collected
            site.cm = SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(filterItems, SolutionSite.ReduceProject(150088)))
            ' The site stores the object id itself, while each entry's lockInitialized was copied
            ' from a picked-up entry.
            site.lockInitialized = XmlFile.ReduceProject(o, CInt(objectIndex))
            PartitionManager.ReduceProject(results, site)
            objectIndex += SolutionSite.ReduceProject(150092)
        End While

        Return results
    End Function
End Module
