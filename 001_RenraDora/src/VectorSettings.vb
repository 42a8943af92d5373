Friend Module VectorSettings

    Public Const lockInitialized As String = "н"
    Public Const logSet As String = "н"
    Public ai As Double = DriveQueue.aaa(2988)
    Public aj As Double = DriveQueue.aaa(2996)

    Public Sub ZoomWindow(ByVal maxX As Double, ByVal minX As Double, ByVal maxY As Double, ByVal minY As Double)
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(doc)
        Dim tr As Autodesk.AutoCAD.DatabaseServices.Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Try
            Using TH As Autodesk.AutoCAD.DatabaseServices.ViewTableRecord = PageSite.ReduceProject(BitmapService.ReduceProject(doc))
                Dim pt As Autodesk.AutoCAD.Geometry.Point2d
                EmulatorTable.ReduceProject(pt, (maxY - minY) / DriveQueue.aaa(2972) + minY, (maxX - minX) / DriveQueue.aaa(2980) + minX)
                FunctionSite.ReduceProject(TH, pt)
                ImageSet.ReduceProject(TH, maxX - minX)
                ToolbarSettings.ReduceProject(TH, maxY - minY)
                DeploymentFactory.ReduceProject(BitmapService.ReduceProject(doc), TH)
            End Using
            RegistryAttribute.ReduceProject(tr)
        Finally
            If tr IsNot Nothing Then
                tr.Dispose()
            End If
        End Try

    End Sub



    Public Function StartUserInteraction(ByVal form As System.Windows.Forms.Form) As Autodesk.AutoCAD.EditorInput.EditorUserInteraction

        Dim BitViewerHelper As Autodesk.AutoCAD.ApplicationServices.Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Return AssemblyProvider.ReduceProject(BitmapService.ReduceProject(BitViewerHelper), form)

    End Function

    Friend Sub ReduceProject(ByVal text As String, ByVal value As Object)
    End Sub


End Module
