' Builds one Parcel per entity id, drawing each parcel's points from the shared pathDisposed list.
' For each id, extended data is read into xdata, the entity's vertices are fetched and flattened
' to Z = 0, and each vertex not yet collected is replaced by its matching entry from pathDisposed.
' The collected points pass through MenuHelper.BatchBuildCommand before being stored on the parcel
' with the eighth xdata item.
Imports DaldaTor
Imports Teigha.DatabaseServices

Namespace CyroLia.c
Module PartitionProvider
    Friend Function BatchBuildCommand(ByVal userData As List(Of ObjectId), _
                                      ByVal pathDisposed As List(Of MyPoint3d)) As List(Of Parcel)
        Dim parcels As New List(Of Parcel)

        Dim river As Long
        Dim j As Long
        Dim k As Long = 0
        Dim emptyParent As ObjectId

        For river = 0 To userData.Count - 1
            Dim xdata As New List(Of Object)
            Dim truck1 As New Parcel
            Dim perFishing As New List(Of MyPoint3d)
            Dim huntingList As New List(Of Integer)
            Dim tempParcelOne = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), userData.Item(river), huntingList, xdata)

            Dim pathFishing As List(Of MyPoint3d) = MenuSettings.BatchBuildCommand(userData.Item(river), "", False, 0)

            Dim countSource = pathFishing.Count - 1
            Dim indexFish As Long

            perFishing.Clear()

            For j = 0 To countSource
                Dim threeFishing As New MyPoint3d
                k = k + 1
                threeFishing.x = pathFishing(j).x
                threeFishing.y = pathFishing(j).y
                threeFishing.Z = 0
                threeFishing.ParentObject = emptyParent
                indexFish = NetworkToken.cf.IndexPointWithParent(perFishing, threeFishing)
                ' Only vertices not already in this parcel's list are looked up in pathDisposed; a
                ' -1 result makes the list index throw, and the empty Catch silently drops that
                ' vertex.
                If indexFish = -1 Then
                    Try
                        indexFish = NetworkToken.cf.IndexPointWithParent(pathDisposed, threeFishing)
                        perFishing.Add(pathDisposed(indexFish))
                    Catch

                    End Try
                End If

            Next
            perFishing = New List(Of MyPoint3d)(perFishing)
            MenuHelper.BatchBuildCommand(perFishing, userData.Item(river))
            truck1.AllPoints = perFishing
            ' xdata must hold at least eight items or this index throws.
            truck1.XdataParcelPointString = CStr(xdata(7))
            truck1.Objec = userData.Item(river)
            parcels.Add(truck1)
        Next

        BatchBuildCommand = parcels
    End Function

End Module
End Namespace
