Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Imports System.ComponentModel
Imports System.Runtime.InteropServices

Imports MyPlugin.myFunctions2
Imports RenraDor.myFunctions3
Imports RenraDor.My_classes
Imports RenraDor.KR_Setting_project
Imports RenraDor.ModuleProjectSetting
Imports RenraDor.TagFunctions

Partial Public Class Stub
    Dim strTemp As String = ""

    ''' <summary>
    ''' The form fills the group combo from the list source and wires the zone box before the user
    ''' can act.
    ''' </summary>
    Sub New()
        InitializeComponent()
        Dim ListRecord As List(Of String) = ImageAttribute.ReduceProject()
        For Each itemA1 As String In ListRecord
            Dim index As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(cboGroupAtr), itemA1)

        Next
        If DriveOptions.ReduceProject(BitmapResolver.ReduceProject(cboGroupAtr)) = DriveQueue.ReduceProject(119296) Then
            Dim index As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(cboGroupAtr), OutlineProvider.ReduceProject(33335))
        End If

        ToolbarHelper.ReduceProject(cboGroupAtr, DriveQueue.ReduceProject(119300))
        strTemp = ""

        ' Attached in code rather than with Handles, so QuoteDialog runs on every edit of the zone
        ' text, including edits before the first calculation.
        AddHandler txtZone42.TextChanged, AddressOf QuoteDialog
    End Sub

    Private Sub BtnCalcLBClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCalcLBClose.Click
        DeviceAttribute.ReduceProject(Me)

    End Sub

    ''' <summary>
    ''' Runs through every ID returned for the selected group, but only block references that pass
    ''' the name test below are counted and written.
    ''' </summary>
    Private Sub btnCalcLB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcLB.Click
        Dim hasError As Boolean
        Dim result1, result2, valueA, valueB As Double
        Dim strZ, attrText As String
        Dim newString2 As String = ""

        Dim pCalcStorey As String = ViewInfo.ReduceProject(cboGroupAtr)

        Dim counter As Long = DriveQueue.ReduceProject(119096)
        Dim ListselectedEntityIds As List(Of ObjectId) = FileSite.ReduceProject()

        'Создаём рабочий список, состоящий из полученных ID
        ListselectedEntityIds = ImageAttribute.acv(pCalcStorey)

        Dim doc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = SelectionEditor.ReduceProject(doc)
        Using ed As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)

            ' This check can leave before the transaction opens, so nothing in the drawing has
            ' been touched yet.
            If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(119100) <> 0, DriveQueue.ReduceProject(119104) <> 0) Then Exit Sub
            LineLoader.ReduceProject(OutlineProvider.ReduceProject(33060), DriveQueue.ReduceProject(119108), StreamAttribute.ReduceProject(ListselectedEntityIds))
            Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
                Dim idId As ObjectId
                For Each idId In ListselectedEntityIds
                    Dim ent As Entity = CType(LineInfo.ReduceProject(tr, idId, DriveQueue.ReduceProject(119112)), Entity)
                    If TypeOf (ent) Is BlockReference Then
                        Dim blref As Object = ent
                        Dim BlkRec As BlockTableRecord
                        Dim id2 As ObjectId
                        Dim BlkRec2 As BlockTableRecord
                        Dim AttributeCol As Autodesk.AutoCAD.DatabaseServices.AttributeCollection
                        Dim AttItem As AttributeReference
                        Dim attId As ObjectId
                        Dim args As Object()
                        ' The block name is found one of two ways depending on these two settings.
                        If VectorSettings.ai = DriveQueue.aaa(119116) And VectorSettings.aj = DriveQueue.aaa(119124) Then

                            strZ = ""

                            Try
                                ' If any step here throws, the error is reported and strZ stays
                                ' empty for the name test that follows.
                                Dim recordObj As Object = Activity.ReduceProject(blref, Nothing, OutlineProvider.ReduceProject(33145), New Object(DriveQueue.ReduceProject(119132) - 1) {}, Nothing, Nothing, Nothing)
                                Dim recordMember As String = OutlineProvider.ReduceProject(33192)
                                args = New Object(DriveQueue.ReduceProject(119136) - 1) {}
                                args(DriveQueue.ReduceProject(119140)) = CType(DriveQueue.ReduceProject(119144), OpenMode)
                                BlkRec = CType(Activity.ReduceProject(recordObj, Nothing, recordMember, args, Nothing, Nothing, Nothing), BlockTableRecord)
                                id2 = CType(Activity.ReduceProject(blref, Nothing, OutlineProvider.ReduceProject(33145), New Object(DriveQueue.ReduceProject(119148) - 1) {}, Nothing, Nothing, Nothing), ObjectId)
                                BlkRec2 = CType(ToolbarCollection.ReduceProject(tr, id2, DriveQueue.ReduceProject(119152), DriveQueue.ReduceProject(119156) <> 0), BlockTableRecord)
                                strZ = AssemblyHelper.ReduceProject(BlkRec2)
                            Catch ex As System.Exception
                                ConditionService.ReduceProject(ex)
                                PartitionOptions.ReduceProject()
                            End Try

                        Else
                            strZ = ResourceOptions.ReduceProject(Activity.ReduceProject(blref, Nothing, OutlineProvider.ReduceProject(4658), New Object(DriveQueue.ReduceProject(119160) - 1) {}, Nothing, Nothing, Nothing))
                        End If
                        ' Blocks whose name fails this test are skipped and are neither counted
                        ' nor shown in the progress.
                        If DeviceLoader.ReduceProject(strZ, OutlineProvider.ReduceProject(13857), DriveQueue.ReduceProject(119164) <> 0) = DriveQueue.ReduceProject(119168) Then
                            Dim scaleMember1 As String = OutlineProvider.ReduceProject(33211)
                            args = New Object(DriveQueue.ReduceProject(119172) - 1) {}
                            args(DriveQueue.ReduceProject(119176)) = DriveQueue.ReduceProject(119180)
                            valueA = WindowSerializer.ReduceProject(Activity.ReduceProject(blref, Nothing, scaleMember1, args, Nothing, Nothing, Nothing))
                            Dim scaleMember2 As String = OutlineProvider.ReduceProject(33211)
                            args = New Object(DriveQueue.ReduceProject(119184) - 1) {}
                            args(DriveQueue.ReduceProject(119188)) = DriveQueue.ReduceProject(119192)
                            valueB = WindowSerializer.ReduceProject(Activity.ReduceProject(blref, Nothing, scaleMember2, args, Nothing, Nothing, Nothing))

                            ' The zone is checked only after the first matching block is found, so
                            ' with no matching blocks a bad zone value is never reported.
                            EditCommand(hasError)
                            If hasError Then
                                SelectionService.ReduceProject(txtZone42)
                                PartitionSettings.ReduceProject(OutlineProvider.ReduceProject(32979), OutlineProvider.ReduceProject(33228), DriveQueue.ReduceProject(119196), DriveQueue.ReduceProject(119200))
                                FileSerializer.ReduceProject(Me)
                                LineLoader.ReduceProject()
                                Exit Sub
                            End If
                            newString2 = ReferenceHelper.ReduceProject(txtZone42)
                            ' Both results take the second scale value first, then the first one,
                            ' then the zone.
                            result1 = ContextDictionary.fg.UnregisterProject(valueB, valueA, MenuScope.ReduceProject(newString2))
                            result2 = ContextDictionary.fg.DisposeAspect(valueB, valueA, MenuScope.ReduceProject(newString2))
                            attrText = TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(33275), newString2)
                            AttributeCol = CType(Activity.ReduceProject(blref, Nothing, OutlineProvider.ReduceProject(33296), New Object(DriveQueue.ReduceProject(119204) - 1) {}, Nothing, Nothing, Nothing), Autodesk.AutoCAD.DatabaseServices.AttributeCollection)
                            For Each attId In AttributeCol
                                AttItem = CType(LineInfo.ReduceProject(tr, attId, DriveQueue.ReduceProject(119208)), AttributeReference)
                                ' The tag tests run in order and the first match wins, so each
                                ' attribute gets at most one value and attributes matching none
                                ' stay unchanged.
                                If DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(AttItem), OutlineProvider.ReduceProject(20826), DriveQueue.ReduceProject(119212) <> 0) = DriveQueue.ReduceProject(119216) Then
                                    TemplateContext.ReduceProject(AttItem, FunctionProvider.ReduceProject(result2))
                                ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(AttItem), OutlineProvider.ReduceProject(20823), DriveQueue.ReduceProject(119220) <> 0) = DriveQueue.ReduceProject(119224) Then
                                    TemplateContext.ReduceProject(AttItem, FunctionProvider.ReduceProject(result1))
                                ElseIf DeviceLoader.ReduceProject(DatabaseDictionary.ReduceProject(AttItem), OutlineProvider.ReduceProject(19317), DriveQueue.ReduceProject(119228) <> 0) = DriveQueue.ReduceProject(119232) Then
                                    TemplateContext.ReduceProject(AttItem, attrText)
                                End If
                            Next
                            ' The count covers only blocks that were written and is passed to the
                            ' progress update and the final message.
                            counter = counter + DriveQueue.ReduceProject(119236)
                            LineLoader.ReduceProject(OutlineProvider.ReduceProject(33060), DriveQueue.ReduceProject(119240), StreamAttribute.ReduceProject(ListselectedEntityIds), counter)
                            If DockingPaneLayout.ReduceProject(LineLoader.fz, DriveQueue.ReduceProject(119244) <> 0, DriveQueue.ReduceProject(119248) <> 0) Then LineLoader.ReduceProject() : Exit Sub
                        End If
                    End If
                Next

                RegistryAttribute.ReduceProject(tr)
            End Using
        End Using
        ' The message is built from the running count of written blocks.
        Dim result As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(19364), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(19427)), counter), OutlineProvider.ReduceProject(19440))), OutlineProvider.ReduceProject(18689), DriveQueue.ReduceProject(119252), DriveQueue.ReduceProject(119256))
        LineLoader.ReduceProject()
        DeviceAttribute.ReduceProject(Me)

    End Sub
End Class
