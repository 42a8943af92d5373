''' <summary>
''' A Windows Forms dialog inside AutoCAD that lets the user choose a category in TypeParcel and an
''' entry in cboNumbers, then collects a set of drawing ObjectIds for that choice. On load it fills
''' eight lists of candidate values through TemplateProvider.GetParcelValues and preselects the
''' first category whose list is large enough. CommandButton1 turns the chosen category and number
''' into selectedIds and sourceInstance. Callers read these two public fields after the form's final
''' ImageManager.ReduceProject step. CommandButton2 instead passes the current selectedIds to
''' MenuItemList.ReduceProject, and Button3 only runs the final step.
''' </summary>
Public Class frmSelObjTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first because it creates TypeParcel. The AddHandler below would
    ''' fail on a control that does not exist yet. Because the handler is attached here, it is
    ''' already in place when the Load handler later sets TypeParcel's selection.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf QuoteDialog
    End Sub

    ''' <summary>
    ''' Result of the dialog, read by the caller and passed to MenuItemList by CommandButton2. It
    ''' starts as an empty list. CommandButton1 replaces it only in the branches that assign it, so
    ''' any other path leaves the earlier contents in place.
    ''' </summary>
    Public selectedIds As System.Collections.Generic.List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId) = New System.Collections.Generic.List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
    ''' <summary>
    ''' Set by CommandButton1 in whichever TypeParcel block matches. It stays Nothing if the form
    ''' closes by another button or no block matches.
    ''' </summary>
    Public sourceInstance As String

    ''' <summary>
    ''' firstItems and firstExtraItems are both loaded with the same key. Together they back the
    ''' number list for the first category: numbers covered by firstItems come first, then
    ''' firstExtraItems continues after them.
    ''' </summary>
    Dim firstItems As New System.Collections.Generic.List(Of Object)
    Dim firstExtraItems As New System.Collections.Generic.List(Of Object)
    ''' <summary>
    ''' secondItems and outputID play the same paired role for the second category that firstItems
    ''' and firstExtraItems play for the first.
    ''' </summary>
    Dim secondItems As New System.Collections.Generic.List(Of Object)
    Dim outputID As New System.Collections.Generic.List(Of Object)

    Dim urlInstance As New System.Collections.Generic.List(Of Object)
    Dim optionsInstance As New System.Collections.Generic.List(Of Object)

    ''' <summary>
    ''' wrapperSet is filled on load and takes part in choosing the preselected category. No
    ''' selection path in CommandButton1 reads its entries.
    ''' </summary>
    Dim wrapperSet As New System.Collections.Generic.List(Of Object)

    Dim urlID As New System.Collections.Generic.List(Of Object)
    Dim windowHeader As New System.Collections.Generic.List(Of Object)

    ''' <summary>
    ''' Computed once when the form is built. CommandButton1 compares a value read from cboNumbers
    ''' against it before doing any selection.
    ''' </summary>
    Dim ignoredText As String = VectorDesigner.ReduceProject(36247)


    ''' <summary>
    ''' Load handler. It first passes a gate that may involve a message box, then loads the
    ''' candidate lists. Last, it picks the starting category so that TypeParcel opens on one that
    ''' has entries.
    ''' </summary>
    Private Sub EditCommand(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the check fails, the user is asked through a dialog built from MessageBoxButtons
        ' and MessageBoxIcon values. If the answer does not match the expected DialogResult,
        ' loading stops with the lists still empty.
        If Not MenuInfo.ReduceProject() Then
            Dim answerValue As Object = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(15247), MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14960))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(151792), System.Windows.Forms.MessageBoxButtons), CType(SolutionSite.ReduceProject(151796), System.Windows.Forms.MessageBoxIcon))
            If Not AssistantAttribute.ReduceProject(answerValue, CObj(CType(SolutionSite.ReduceProject(151800), System.Windows.Forms.DialogResult)), SolutionSite.ReduceProject(151804) <> 0) Then
                Exit Sub
            End If
            Dim answer As System.Windows.Forms.DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService())
        End If

        Builder.acm()

        ' The same check runs again after Builder.acm(). If it still fails, the form shows with
        ' empty lists and TypeParcel keeps its designer default.
        If Not MenuInfo.ReduceProject() Then Return

        Dim firstTypeIndex As Integer = DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(35987))
        Dim secondTypeIndex As Integer = DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(36030))
        Dim thirdTypeIndex As Integer = DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(36047))
        Dim fourthTypeIndex As Integer = DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(36124))
        Dim fifthTypeIndex As Integer = DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(48416))
        Dim sixthTypeIndex As Integer = DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(47621))
        Dim seventhTypeIndex As Integer = DockingPaneContext.ReduceProject(PluginToken.ReduceProject(TypeParcel), VectorDesigner.ReduceProject(36177))

        Dim args As Object()

        ' Each of the eight loads below follows one pattern. Build an argument array, call
        ' ConfigStack.ReduceProject with Builder.fp and those arguments, and pass the result
        ' through NetworkLoader.OrderBookmark. Then hand it to GetParcelValues together with a
        ' key. Some calls add a Boolean made from a constant compared with zero; the paired lists
        ' sharing a key differ in that argument.
        args = New Object(SolutionSite.ReduceProject(151808) - 1) {}
        args(SolutionSite.ReduceProject(151812)) = SolutionSite.ReduceProject(151816)
        firstItems = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))

        args = New Object(SolutionSite.ReduceProject(151820) - 1) {}
        args(SolutionSite.ReduceProject(151824)) = SolutionSite.ReduceProject(151828)
        firstExtraItems = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(151832) <> 0)

        args = New Object(SolutionSite.ReduceProject(151836) - 1) {}
        args(SolutionSite.ReduceProject(151840)) = SolutionSite.ReduceProject(151844)
        ' The wrapperSet load uses its own key, which no other list shares.
        wrapperSet = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13386), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))

        args = New Object(SolutionSite.ReduceProject(151848) - 1) {}
        args(SolutionSite.ReduceProject(151852)) = SolutionSite.ReduceProject(151856)
        urlID = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13411), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))

        args = New Object(SolutionSite.ReduceProject(151860) - 1) {}
        args(SolutionSite.ReduceProject(151864)) = SolutionSite.ReduceProject(151868)
        secondItems = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13402), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))

        args = New Object(SolutionSite.ReduceProject(151872) - 1) {}
        args(SolutionSite.ReduceProject(151876)) = SolutionSite.ReduceProject(151880)
        outputID = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13402), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(151884) <> 0)

        args = New Object(SolutionSite.ReduceProject(151888) - 1) {}
        args(SolutionSite.ReduceProject(151892)) = SolutionSite.ReduceProject(151896)
        ' windowHeader uses its own key, 58515. CommandButton1 passes that same key back when it
        ' builds ids for the matching category.
        windowHeader = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(58515), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(151900) <> 0)

        args = New Object(SolutionSite.ReduceProject(151904) - 1) {}
        args(SolutionSite.ReduceProject(151908)) = SolutionSite.ReduceProject(151912)
        ' urlInstance and optionsInstance reuse the key of the first category but with their own
        ' argument arrays and flags. Their entries can therefore differ from firstItems.
        urlInstance = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(151916) <> 0)

        args = New Object(SolutionSite.ReduceProject(151920) - 1) {}
        args(SolutionSite.ReduceProject(151924)) = SolutionSite.ReduceProject(151928)
        optionsInstance = TemplateProvider.GetParcelValues(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(151932) <> 0)

        ' Priority order for the starting category: first pair, second list, outputID, wrapperSet,
        ' urlID, windowHeader, urlInstance, optionsInstance, then a fallback. Each list's count is
        ' compared with its own threshold. For example, if firstItems and firstExtraItems are both
        ' at or below their thresholds but secondItems is above its threshold, the second branch
        ' sets TypeParcel. The use of Or instead of OrElse means both counts are taken even when
        ' the first already passes.
        If AspectStack.ReduceProject(firstItems) > SolutionSite.ReduceProject(151936) Or AspectStack.ReduceProject(firstExtraItems) > SolutionSite.ReduceProject(151940) Then
            ' If this call changes TypeParcel's selection, the SelectedIndexChanged handler
            ' attached in the constructor runs as well.
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(151944))
        ElseIf AspectStack.ReduceProject(secondItems) > SolutionSite.ReduceProject(151948) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(151952))
        ElseIf AspectStack.ReduceProject(outputID) > SolutionSite.ReduceProject(151956) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(151960))
        ElseIf AspectStack.ReduceProject(wrapperSet) > SolutionSite.ReduceProject(151964) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(151968))
        ElseIf AspectStack.ReduceProject(urlID) > SolutionSite.ReduceProject(151972) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(151976))
        ElseIf AspectStack.ReduceProject(windowHeader) > SolutionSite.ReduceProject(151980) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(151984))
        ElseIf AspectStack.ReduceProject(urlInstance) > SolutionSite.ReduceProject(151988) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(151992))
        ElseIf AspectStack.ReduceProject(optionsInstance) > SolutionSite.ReduceProject(151996) Then
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(152000))
        Else
            NodeAttribute.ReduceProject(TypeParcel, SolutionSite.ReduceProject(152004))
        End If

    End Sub


    ''' <summary>
    ''' Hands the current selectedIds, whatever an earlier CommandButton1 click left there, to
    ''' MenuItemList together with the form. It then runs the same closing step as the other
    ''' buttons.
    ''' </summary>
    Private Sub DisableServer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        MenuItemList.ReduceProject(Me, selectedIds)
        ImageManager.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Runs only the closing step, leaving selectedIds and sourceInstance as they were.
    ''' </summary>
    Private Sub Attach(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ImageManager.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Builds the selection for the chosen category and number. The seven blocks below test the
    ''' TypeParcel value against separate constants and are not chained with ElseIf. Each one that
    ''' matches overwrites selectedIds and sourceInstance.
    ''' </summary>
    Private Sub DeployNode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton1.Click
        ' The first early exit fires when the value read from cboNumbers matches ignoredText. The
        ' second fires when the numeric value read from cboNumbers is negative. Either way nothing
        ' is selected and the form stays open, because the closing call at the end is skipped.
        If AssistantAttribute.ReduceProject(NetworkEditorDatabaseLayout.ReduceProject(cboNumbers), ignoredText, SolutionSite.ReduceProject(152648) <> 0) Then Exit Sub
        If CommandEventArgs.ReduceProject(cboNumbers) < 0 Then Exit Sub

        Dim args As Object()

        ' In each block, one particular item number is handled by ConditionFactory.SelectAll
        ' instead of indexing into the lists.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(152652) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(152656) Then
                args = New Object(SolutionSite.ReduceProject(152660) - 1) {}
                args(SolutionSite.ReduceProject(152664)) = SolutionSite.ReduceProject(152668)
                selectedIds = ConditionFactory.SelectAll(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
            ElseIf AspectStack.ReduceProject(firstItems) >= CommandEventArgs.ReduceProject(cboNumbers) Then
                args = New Object(SolutionSite.ReduceProject(152672) - 1) {}
                args(SolutionSite.ReduceProject(152676)) = SolutionSite.ReduceProject(152680)
                ' The chosen firstItems entry is converted by AddinQueue.ReduceProject and passed
                ' with the first category's key to GetParcelBlockIds. The returned ids replace
                ' selectedIds.
                selectedIds = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), AddinQueue.ReduceProject(NodeHelper.ReduceProject(firstItems, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(152684))))
            Else
                args = New Object(SolutionSite.ReduceProject(152688) - 1) {}
                args(SolutionSite.ReduceProject(152692)) = SolutionSite.ReduceProject(152696)
                ' The firstExtraItems entry is converted by SelectionSerializer.ReduceProject and
                ' passed to the GetParcelBlockIds overload that takes an extra Boolean. That
                ' matches how firstExtraItems was loaded with a Boolean flag.
                selectedIds = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(152700) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(firstExtraItems, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(152704) - AspectStack.ReduceProject(firstItems))))
            End If
            ' After the ids are chosen, a separate ConfigStack call converted by
            ' SelectionSerializer supplies sourceInstance for the caller.
            args = New Object(SolutionSite.ReduceProject(152708) - 1) {}
            args(SolutionSite.ReduceProject(152712)) = SolutionSite.ReduceProject(152716)
            sourceInstance = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        End If


        ' Second category: the same layout as the first, with secondItems as the leading list and
        ' outputID continuing past its count. Both use the second category's key.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(152720) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(152724) Then
                args = New Object(SolutionSite.ReduceProject(152728) - 1) {}
                args(SolutionSite.ReduceProject(152732)) = SolutionSite.ReduceProject(152736)
                selectedIds = ConditionFactory.SelectAll(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
            ElseIf AspectStack.ReduceProject(secondItems) >= CommandEventArgs.ReduceProject(cboNumbers) Then
                args = New Object(SolutionSite.ReduceProject(152740) - 1) {}
                args(SolutionSite.ReduceProject(152744)) = SolutionSite.ReduceProject(152748)
                selectedIds = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13402), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), AddinQueue.ReduceProject(NodeHelper.ReduceProject(secondItems, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(152752))))
            Else
                args = New Object(SolutionSite.ReduceProject(152756) - 1) {}
                args(SolutionSite.ReduceProject(152760)) = SolutionSite.ReduceProject(152764)
                ' The outputID position subtracts the offset and the secondItems count, mirroring
                ' the first category's split across two lists.
                selectedIds = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13402), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(152768) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(outputID, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(152772) - AspectStack.ReduceProject(secondItems))))
            End If
            args = New Object(SolutionSite.ReduceProject(152776) - 1) {}
            args(SolutionSite.ReduceProject(152780)) = SolutionSite.ReduceProject(152784)
            sourceInstance = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        End If

        ' Third category: only the special number assigns selectedIds. Any other number leaves
        ' selectedIds as it was, but sourceInstance is still set.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(152788) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(152792) Then
                args = New Object(SolutionSite.ReduceProject(152796) - 1) {}
                args(SolutionSite.ReduceProject(152800)) = SolutionSite.ReduceProject(152804)
                selectedIds = ConditionFactory.SelectAll(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
            End If
            args = New Object(SolutionSite.ReduceProject(152808) - 1) {}
            args(SolutionSite.ReduceProject(152812)) = SolutionSite.ReduceProject(152816)
            sourceInstance = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        End If

        ' Fourth category: a single list, urlID, with no split. Every number other than the
        ' special one indexes urlID at the number minus an offset.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(152820) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(152824) Then
                args = New Object(SolutionSite.ReduceProject(152828) - 1) {}
                args(SolutionSite.ReduceProject(152832)) = SolutionSite.ReduceProject(152836)
                selectedIds = ConditionFactory.SelectAll(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
            Else
                args = New Object(SolutionSite.ReduceProject(152840) - 1) {}
                args(SolutionSite.ReduceProject(152844)) = SolutionSite.ReduceProject(152848)
                selectedIds = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13411), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), AddinQueue.ReduceProject(NodeHelper.ReduceProject(urlID, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(152852))))
            End If
            args = New Object(SolutionSite.ReduceProject(152856) - 1) {}
            args(SolutionSite.ReduceProject(152860)) = SolutionSite.ReduceProject(152864)
            sourceInstance = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        End If

        ' Fifth category: indexes windowHeader and passes its key, 58515, with the Boolean
        ' overload. This matches how windowHeader was loaded.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(152868) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(152872) Then
                args = New Object(SolutionSite.ReduceProject(152876) - 1) {}
                args(SolutionSite.ReduceProject(152880)) = SolutionSite.ReduceProject(152884)
                selectedIds = ConditionFactory.SelectAll(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
            Else
                args = New Object(SolutionSite.ReduceProject(152888) - 1) {}
                args(SolutionSite.ReduceProject(152892)) = SolutionSite.ReduceProject(152896)
                selectedIds = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(58515), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(152900) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(windowHeader, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(152904))))
            End If
            args = New Object(SolutionSite.ReduceProject(152908) - 1) {}
            args(SolutionSite.ReduceProject(152912)) = SolutionSite.ReduceProject(152916)
            sourceInstance = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        End If

        ' Sixth category: indexes urlInstance but passes the first category's key, because
        ' urlInstance was loaded with that key.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(152920) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(152924) Then
                args = New Object(SolutionSite.ReduceProject(152928) - 1) {}
                args(SolutionSite.ReduceProject(152932)) = SolutionSite.ReduceProject(152936)
                selectedIds = ConditionFactory.SelectAll(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
            Else
                args = New Object(SolutionSite.ReduceProject(152940) - 1) {}
                args(SolutionSite.ReduceProject(152944)) = SolutionSite.ReduceProject(152948)
                selectedIds = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(152952) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(urlInstance, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(152956))))
            End If
            args = New Object(SolutionSite.ReduceProject(152960) - 1) {}
            args(SolutionSite.ReduceProject(152964)) = SolutionSite.ReduceProject(152968)
            sourceInstance = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        End If

        ' Seventh category: the same shape as the sixth, indexing optionsInstance with the first
        ' category's key.
        If CommandEventArgs.ReduceProject(TypeParcel) = SolutionSite.ReduceProject(152972) Then
            If CommandEventArgs.ReduceProject(cboNumbers) = SolutionSite.ReduceProject(152976) Then
                args = New Object(SolutionSite.ReduceProject(152980) - 1) {}
                args(SolutionSite.ReduceProject(152984)) = SolutionSite.ReduceProject(152988)
                selectedIds = ConditionFactory.SelectAll(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)))
            Else
                args = New Object(SolutionSite.ReduceProject(152992) - 1) {}
                args(SolutionSite.ReduceProject(152996)) = SolutionSite.ReduceProject(153000)
                selectedIds = TemplateProvider.GetParcelBlockIds(VectorDesigner.ReduceProject(13395), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(Builder.fp, args, Nothing)), SolutionSite.ReduceProject(153004) <> 0, SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(optionsInstance, CommandEventArgs.ReduceProject(cboNumbers) - SolutionSite.ReduceProject(153008))))
            End If
            args = New Object(SolutionSite.ReduceProject(153012) - 1) {}
            args(SolutionSite.ReduceProject(153016)) = SolutionSite.ReduceProject(153020)
            sourceInstance = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(Builder.fp, args, Nothing))
        End If

        ' Runs even when no TypeParcel block matched. In that case the form ends with selectedIds
        ' and sourceInstance unchanged.
        ImageManager.ReduceProject(Me)
    End Sub


    ''' <summary>
    ''' Clicking Label2 has no effect, since the handler body is empty.
    ''' </summary>
    Private Sub OpenServer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' A change in cboNumbers does nothing here. The chosen number is read only when CommandButton1
    ''' is clicked.
    ''' </summary>
    Private Sub FormatActivator(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNumbers.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clicking Label1 has no effect, since the handler body is empty.
    ''' </summary>
    Private Sub BuildPackage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
