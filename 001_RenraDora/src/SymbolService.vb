' Backs a form: on load it runs seven queries against the AutoCAD database, and the first list
' whose count passes its threshold decides the TypeParcel selection. When Button1 is clicked,
' TypeParcel says which category of lists to use and cboNumbers says which entry within it, and
' the matching query result goes into lstInsertsRenamed with a matching strSelectMethod. The load
' handler must run before Button1, because the click handler indexes into the lists it filled;
' until then every list is empty. Button2 and a successful Button1 click end in the same
' DeviceAttribute.ReduceProject(Me) call, and RenameText reshapes a separated name word by word.
Imports Autodesk.AutoCAD.DatabaseServices

Public Class SymbolService

#Region " Definitions"

    ''' <summary>
    ''' Each list is created empty and is replaced, not appended to, by the load handler, so a count
    ''' read before load is zero. The lists pair up by the query key they were loaded with:
    ''' lstNameStyle, lstName and lstWrapType share one key, lstTitle and lstAdditionalInfo share
    ''' another, and lstRemark and lstOpts each have their own.
    ''' </summary>
    Private lstNameStyle As List(Of Object) = New List(Of Object)
    Private lstName As List(Of Object) = New List(Of Object)
    Private lstTitle As List(Of Object) = New List(Of Object)
    Private lstOpts As List(Of Object) = New List(Of Object)
    Private lstAdditionalInfo As List(Of Object) = New List(Of Object)
    Private lstRemark As List(Of Object) = New List(Of Object)
    Private lstWrapType As List(Of Object) = New List(Of Object)

    ''' <summary>
    ''' Set from a constant on load and set again only when Button1 produces a result that passes
    ''' the count check, so after the form finishes it tells whether that happened.
    ''' </summary>
    Public bolDoDuplicate As Boolean
    ''' <summary>
    ''' Reset at the start of every Button1 click and set again only in the branches where the combo
    ''' sits on the entry that queries a category without an item filter.
    ''' </summary>
    Friend bolAllReferences As Boolean
    ''' <summary>
    ''' Compared against the combo's text by the Button1 guard and by the SelectedIndexChanged
    ''' handler, so one fixed combo text both blocks collection and drives the chkNotRename state.
    ''' </summary>
    Private strInsertionKey As String = OutlineProvider.ReduceProject(36238)

    ''' <summary>
    ''' Replaced wholesale by the Button1 branches, so its count after a click reflects only the
    ''' last query run.
    ''' </summary>
    Friend lstInsertsRenamed As New List(Of ObjectId)
    ''' <summary>
    ''' Written in every TypeParcel branch of Button1 from the same kind of call as the query
    ''' arguments, so it always matches the branch that filled lstInsertsRenamed.
    ''' </summary>
    Friend strSelectMethod As String

#End Region

#Region " Constructor "

    Public Sub New()

        InitializeComponent()

    End Sub

#End Region

#Region " Load Form "

    ''' <summary>
    ''' Every list is built the same way: a one-slot argument array is filled with a constant,
    ''' passed with ContextDictionary.fp to BuilderToken.ReduceProject, wrapped by
    ''' ConfigTable.OrderBookmark, and handed with a key to RegistryFactory.ReduceProject. Some
    ''' calls pass an extra Boolean, which lets two lists share a key yet hold different results.
    ''' </summary>
    Private Sub ChangeTitleDescription(o As Object, x As EventArgs) Handles MyBase.Load

        ' Resets the flag on every load so a value left over from an earlier showing of the form
        ' cannot survive.
        bolDoDuplicate = DriveQueue.ReduceProject(121196) <> 0
        ' These five index lookups run against the TypeParcel control but are not read again in
        ' this handler.
        Dim intTitleIndex As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(TypeParcel), OutlineProvider.ReduceProject(35978))
        Dim intDescriptionIndex As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(TypeParcel), OutlineProvider.ReduceProject(36021))
        Dim intAddDescriptionIndex As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(TypeParcel), OutlineProvider.ReduceProject(36038))
        Dim intRemarkDescriptionIndex As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(TypeParcel), OutlineProvider.ReduceProject(36115))
        Dim intWrapTypeDescriptionIndex As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(TypeParcel), OutlineProvider.ReduceProject(36168))

        Dim args As Object()

        args = New Object(DriveQueue.ReduceProject(121200) - 1) {}
        args(DriveQueue.ReduceProject(121204)) = DriveQueue.ReduceProject(121208)
        ' lstNameStyle and lstName share a key; only lstName passes the extra Boolean, and Button1
        ' relies on that split when it maps combo positions onto the two lists.
        lstNameStyle = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))

        args = New Object(DriveQueue.ReduceProject(121212) - 1) {}
        args(DriveQueue.ReduceProject(121216)) = DriveQueue.ReduceProject(121220)
        lstName = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(121224) <> 0)

        args = New Object(DriveQueue.ReduceProject(121228) - 1) {}
        args(DriveQueue.ReduceProject(121232)) = DriveQueue.ReduceProject(121236)
        lstRemark = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13377), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))

        args = New Object(DriveQueue.ReduceProject(121240) - 1) {}
        args(DriveQueue.ReduceProject(121244)) = DriveQueue.ReduceProject(121248)
        lstOpts = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13402), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))

        args = New Object(DriveQueue.ReduceProject(121252) - 1) {}
        args(DriveQueue.ReduceProject(121256)) = DriveQueue.ReduceProject(121260)
        lstTitle = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))

        args = New Object(DriveQueue.ReduceProject(121264) - 1) {}
        args(DriveQueue.ReduceProject(121268)) = DriveQueue.ReduceProject(121272)
        ' Same key as lstTitle, told apart only by the extra Boolean, which mirrors the
        ' lstNameStyle and lstName pair.
        lstAdditionalInfo = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(121276) <> 0)

        args = New Object(DriveQueue.ReduceProject(121280) - 1) {}
        args(DriveQueue.ReduceProject(121284)) = DriveQueue.ReduceProject(121288)
        lstWrapType = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(121292) <> 0)

        ' The order of this ElseIf chain sets priority: the first list whose count passes its
        ' threshold wins, even if later lists also hold items. For example, if lstTitle and
        ' lstRemark both have enough items, only the lstTitle branch runs. The final Else sets
        ' TypeParcel when none qualify.
        If SymbolResolver.ReduceProject(lstNameStyle) > DriveQueue.ReduceProject(121296) Then
            ToolbarHelper.ReduceProject(TypeParcel, DriveQueue.ReduceProject(121300))
        ElseIf SymbolResolver.ReduceProject(lstName) > DriveQueue.ReduceProject(121304) Then
            ToolbarHelper.ReduceProject(TypeParcel, DriveQueue.ReduceProject(121308))
        ElseIf SymbolResolver.ReduceProject(lstTitle) > DriveQueue.ReduceProject(121312) Then
            ToolbarHelper.ReduceProject(TypeParcel, DriveQueue.ReduceProject(121316))
        ElseIf SymbolResolver.ReduceProject(lstAdditionalInfo) > DriveQueue.ReduceProject(121320) Then
            ToolbarHelper.ReduceProject(TypeParcel, DriveQueue.ReduceProject(121324))
        ElseIf SymbolResolver.ReduceProject(lstRemark) > DriveQueue.ReduceProject(121328) Then
            ToolbarHelper.ReduceProject(TypeParcel, DriveQueue.ReduceProject(121332))
        ElseIf SymbolResolver.ReduceProject(lstOpts) > DriveQueue.ReduceProject(121336) Then
            ToolbarHelper.ReduceProject(TypeParcel, DriveQueue.ReduceProject(121340))
        ElseIf SymbolResolver.ReduceProject(lstWrapType) > DriveQueue.ReduceProject(121344) Then
            ToolbarHelper.ReduceProject(TypeParcel, DriveQueue.ReduceProject(121348))
        Else
            ToolbarHelper.ReduceProject(TypeParcel, DriveQueue.ReduceProject(121352))
        End If

    End Sub

#End Region

#Region " Close Button "


    ''' <summary>
    ''' Ends the form through the same call the Button1 handler makes after a successful collection.
    ''' </summary>
    Private Sub CloseForm(o As Object, x As EventArgs) Handles Button2.Click

        DeviceAttribute.ReduceProject(Me)

    End Sub

#End Region

#Region " Rename Process "

    ''' <summary>
    ''' Splits the name on a separator, reshapes each of up to four leading words by its length, and
    ''' rejoins them with that same separator. The word count chooses the rejoin form; any count not
    ''' matched by a branch falls through and returns the original name unchanged.
    ''' </summary>
    Private Function RenameText(ByVal name As String) As String

        ' The StringSplitOptions value is cast from a constant, so whether empty pieces survive
        ' the split, and so what the word count is, depends on that constant.
        Dim strWords() As String = ToolbarOptions.ReduceProject(name, TextFileSettings.ReduceProject(OutlineProvider.ReduceProject(8399)), CType(DriveQueue.ReduceProject(121856), StringSplitOptions))

        ' This early exit returns an empty string rather than the name when the split yields the
        ' tested count.
        If strWords.Length = DriveQueue.ReduceProject(121860) Then
            Return ""
        Else

            ' Each word gets one of two treatments: above one length bound it goes through
            ' NetworkManager.ReduceProject with two numeric arguments, and below another it goes
            ' through ControlOptions.ReduceProject with a number and a character built by ChrW. A
            ' word between the bounds is left as is.
            If PackageAttribute.ReduceProject(strWords(DriveQueue.ReduceProject(121864))) > DriveQueue.ReduceProject(121868) Then
                strWords(DriveQueue.ReduceProject(121872)) = NetworkManager.ReduceProject(strWords(DriveQueue.ReduceProject(121876)), DriveQueue.ReduceProject(121880), DriveQueue.ReduceProject(121884))
            ElseIf PackageAttribute.ReduceProject(strWords(DriveQueue.ReduceProject(121888))) < DriveQueue.ReduceProject(121892) Then
                strWords(DriveQueue.ReduceProject(121896)) = ControlOptions.ReduceProject(strWords(DriveQueue.ReduceProject(121900)), DriveQueue.ReduceProject(121904), ChrW(DriveQueue.ReduceProject(121908)))
            End If

            If PackageAttribute.ReduceProject(strWords(DriveQueue.ReduceProject(121912))) > DriveQueue.ReduceProject(121916) Then
                strWords(DriveQueue.ReduceProject(121920)) = NetworkManager.ReduceProject(strWords(DriveQueue.ReduceProject(121924)), DriveQueue.ReduceProject(121928), DriveQueue.ReduceProject(121932))
            ElseIf PackageAttribute.ReduceProject(strWords(DriveQueue.ReduceProject(121936))) < DriveQueue.ReduceProject(121940) Then
                strWords(DriveQueue.ReduceProject(121944)) = ControlOptions.ReduceProject(strWords(DriveQueue.ReduceProject(121948)), DriveQueue.ReduceProject(121952), ChrW(DriveQueue.ReduceProject(121956)))
            End If

            ' Later words are touched only after a length check, so shorter splits never index
            ' past the end of the array.
            If strWords.Length > DriveQueue.ReduceProject(121960) Then

                If PackageAttribute.ReduceProject(strWords(DriveQueue.ReduceProject(121964))) > DriveQueue.ReduceProject(121968) Then
                    strWords(DriveQueue.ReduceProject(121972)) = NetworkManager.ReduceProject(strWords(DriveQueue.ReduceProject(121976)), DriveQueue.ReduceProject(121980), DriveQueue.ReduceProject(121984))
                ElseIf PackageAttribute.ReduceProject(strWords(DriveQueue.ReduceProject(121988))) < DriveQueue.ReduceProject(121992) Then
                    strWords(DriveQueue.ReduceProject(121996)) = ControlOptions.ReduceProject(strWords(DriveQueue.ReduceProject(122000)), DriveQueue.ReduceProject(122004), ChrW(DriveQueue.ReduceProject(122008)))
                End If

            End If

            If strWords.Length > DriveQueue.ReduceProject(122012) Then

                If PackageAttribute.ReduceProject(strWords(DriveQueue.ReduceProject(122016))) > DriveQueue.ReduceProject(122020) Then
                    strWords(DriveQueue.ReduceProject(122024)) = NetworkManager.ReduceProject(strWords(DriveQueue.ReduceProject(122028)), DriveQueue.ReduceProject(122032), DriveQueue.ReduceProject(122036))
                ElseIf PackageAttribute.ReduceProject(strWords(DriveQueue.ReduceProject(122040))) < DriveQueue.ReduceProject(122044) Then
                    strWords(DriveQueue.ReduceProject(122048)) = ControlOptions.ReduceProject(strWords(DriveQueue.ReduceProject(122052)), DriveQueue.ReduceProject(122056), ChrW(DriveQueue.ReduceProject(122060)))
                End If

            End If

            ' Each rejoin branch rebuilds the string with the same separator that was used to
            ' split, so reshaped words end up back in their original order.
            If strWords.Length = DriveQueue.ReduceProject(122064) Then
                Return NetworkContext.ReduceProject(strWords(DriveQueue.ReduceProject(122068)), OutlineProvider.ReduceProject(8399), strWords(DriveQueue.ReduceProject(122072)))

            ElseIf strWords.Length = DriveQueue.ReduceProject(122076) Then
                ' The rejoin alternates word, separator, word, separator, word before
                ' ComponentScope.ReduceProject joins the parts.
                Dim strTempArray(DriveQueue.ReduceProject(122080) - 1) As String
                strTempArray(DriveQueue.ReduceProject(122084)) = strWords(DriveQueue.ReduceProject(122088))
                strTempArray(DriveQueue.ReduceProject(122092)) = OutlineProvider.ReduceProject(8399)
                strTempArray(DriveQueue.ReduceProject(122096)) = strWords(DriveQueue.ReduceProject(122100))
                strTempArray(DriveQueue.ReduceProject(122104)) = OutlineProvider.ReduceProject(8399)
                strTempArray(DriveQueue.ReduceProject(122108)) = strWords(DriveQueue.ReduceProject(122112))
                Return ComponentScope.ReduceProject(strTempArray)

            ElseIf strWords.Length = DriveQueue.ReduceProject(122116) Then
                ' Same pattern as the shorter rejoin, extended by one more separator and word.
                Dim strTempArray(DriveQueue.ReduceProject(122120) - 1) As String
                strTempArray(DriveQueue.ReduceProject(122124)) = strWords(DriveQueue.ReduceProject(122128))
                strTempArray(DriveQueue.ReduceProject(122132)) = OutlineProvider.ReduceProject(8399)
                strTempArray(DriveQueue.ReduceProject(122136)) = strWords(DriveQueue.ReduceProject(122140))
                strTempArray(DriveQueue.ReduceProject(122144)) = OutlineProvider.ReduceProject(8399)
                strTempArray(DriveQueue.ReduceProject(122148)) = strWords(DriveQueue.ReduceProject(122152))
                strTempArray(DriveQueue.ReduceProject(122156)) = OutlineProvider.ReduceProject(8399)
                strTempArray(DriveQueue.ReduceProject(122160)) = strWords(DriveQueue.ReduceProject(122164))
                Return ComponentScope.ReduceProject(strTempArray)
            End If
        End If

        ' Reached when the split produced a word count that no rejoin branch handles.
        Return name
    End Function

#End Region

#Region " Collect Selected Objects "


    ''' <summary>
    ''' Collects the ObjectIds for the combo's current entry. The outer branch is chosen by the
    ''' TypeParcel index set at load, and the inner branch by the combo index. If the final list
    ''' passes the count check, the flag is set and the form ends; otherwise the form stays open.
    ''' </summary>
    Private Sub CopyKey(o As Object, x As EventArgs) Handles Button1.Click

        ' A combo whose text matches strInsertionKey stops the collection before anything is
        ' reset.
        If DockingPaneLayout.ReduceProject(EmulatorStream.ReduceProject(cboNumbers), strInsertionKey, DriveQueue.ReduceProject(122168) <> 0) Then Return
        ' A negative index means nothing is selected, so leaving here avoids negative offsets into
        ' the lists below.
        If LineEventArgs.ReduceProject(cboNumbers) < 0 Then Return

        ' Cleared before branching so only a branch that explicitly sets it leaves it on.
        bolAllReferences = DriveQueue.ReduceProject(122172) <> 0

        Dim args As Object()

        ' This branch serves the lstNameStyle and lstName category, using the same query key those
        ' lists were loaded with.
        If LineEventArgs.ReduceProject(TypeParcel) = DriveQueue.ReduceProject(122176) Then
            If LineEventArgs.ReduceProject(cboNumbers) = DriveQueue.ReduceProject(122180) Then
                args = New Object(DriveQueue.ReduceProject(122184) - 1) {}
                args(DriveQueue.ReduceProject(122188)) = DriveQueue.ReduceProject(122192)
                ' This call passes a raw constant as the third argument rather than a Boolean or
                ' an item.
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122196))
                args = New Object(DriveQueue.ReduceProject(122200) - 1) {}
                args(DriveQueue.ReduceProject(122204)) = DriveQueue.ReduceProject(122208)
                ' Sends the list with a second query's result to PluginStack.ReduceProject; the
                ' return value is not used, so any effect falls on the arguments.
                PluginStack.ReduceProject(lstInsertsRenamed, RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122212) <> 0, ""))
                bolAllReferences = DriveQueue.ReduceProject(122216) <> 0
            ElseIf SymbolResolver.ReduceProject(lstNameStyle) >= LineEventArgs.ReduceProject(cboNumbers) Then
                args = New Object(DriveQueue.ReduceProject(122220) - 1) {}
                args(DriveQueue.ReduceProject(122224)) = DriveQueue.ReduceProject(122228)
                ' Combo positions after the first entry map onto lstNameStyle first, hence the
                ' count comparison. The item at the combo index minus the subtracted constant is
                ' passed on as a filter.
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), ProjectManager.ReduceProject(ReferenceDesigner.ReduceProject(lstNameStyle, LineEventArgs.ReduceProject(cboNumbers) - DriveQueue.ReduceProject(122232))))
            Else
                args = New Object(DriveQueue.ReduceProject(122236) - 1) {}
                args(DriveQueue.ReduceProject(122240)) = DriveQueue.ReduceProject(122244)
                ' Positions past lstNameStyle map onto lstName, so lstNameStyle's count is
                ' subtracted as well. For example, with three styles loaded, combo index k reads
                ' lstName at k minus the constant minus 3, which keeps the two lists in one
                ' sequence in the combo.
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122248) <> 0, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(lstName, LineEventArgs.ReduceProject(cboNumbers) - DriveQueue.ReduceProject(122252) - SymbolResolver.ReduceProject(lstNameStyle))))
            End If
            args = New Object(DriveQueue.ReduceProject(122256) - 1) {}
            args(DriveQueue.ReduceProject(122260)) = DriveQueue.ReduceProject(122264)
            strSelectMethod = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If

        ' This branch mirrors the first one for the lstTitle and lstAdditionalInfo category under
        ' their shared key.
        If LineEventArgs.ReduceProject(TypeParcel) = DriveQueue.ReduceProject(122268) Then
            If LineEventArgs.ReduceProject(cboNumbers) = DriveQueue.ReduceProject(122272) Then
                args = New Object(DriveQueue.ReduceProject(122276) - 1) {}
                args(DriveQueue.ReduceProject(122280)) = DriveQueue.ReduceProject(122284)
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122288))
                args = New Object(DriveQueue.ReduceProject(122292) - 1) {}
                args(DriveQueue.ReduceProject(122296)) = DriveQueue.ReduceProject(122300)
                PluginStack.ReduceProject(lstInsertsRenamed, RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122304) <> 0, ""))
                bolAllReferences = DriveQueue.ReduceProject(122308) <> 0
            ElseIf SymbolResolver.ReduceProject(lstTitle) >= LineEventArgs.ReduceProject(cboNumbers) Then
                args = New Object(DriveQueue.ReduceProject(122312) - 1) {}
                args(DriveQueue.ReduceProject(122316)) = DriveQueue.ReduceProject(122320)
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), ProjectManager.ReduceProject(ReferenceDesigner.ReduceProject(lstTitle, LineEventArgs.ReduceProject(cboNumbers) - DriveQueue.ReduceProject(122324))))
            Else
                args = New Object(DriveQueue.ReduceProject(122328) - 1) {}
                args(DriveQueue.ReduceProject(122332)) = DriveQueue.ReduceProject(122336)
                ' As in the first category, lstTitle's count is subtracted so positions past the
                ' titles land on lstAdditionalInfo.
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122340) <> 0, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(lstAdditionalInfo, LineEventArgs.ReduceProject(cboNumbers) - DriveQueue.ReduceProject(122344) - SymbolResolver.ReduceProject(lstTitle))))
            End If
            args = New Object(DriveQueue.ReduceProject(122348) - 1) {}
            args(DriveQueue.ReduceProject(122352)) = DriveQueue.ReduceProject(122356)
            strSelectMethod = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If

        ' The lstRemark category has no per-item filter: only the first combo entry fills the
        ' list, and any other entry leaves the list untouched yet still sets strSelectMethod.
        If LineEventArgs.ReduceProject(TypeParcel) = DriveQueue.ReduceProject(122360) Then
            If LineEventArgs.ReduceProject(cboNumbers) = DriveQueue.ReduceProject(122364) Then
                args = New Object(DriveQueue.ReduceProject(122368) - 1) {}
                args(DriveQueue.ReduceProject(122372)) = DriveQueue.ReduceProject(122376)
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13377), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122380))
                bolAllReferences = DriveQueue.ReduceProject(122384) <> 0
            End If
            args = New Object(DriveQueue.ReduceProject(122388) - 1) {}
            args(DriveQueue.ReduceProject(122392)) = DriveQueue.ReduceProject(122396)
            strSelectMethod = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If

        ' The lstOpts category is a single list, so only the first-entry offset is subtracted,
        ' with no count of another list.
        If LineEventArgs.ReduceProject(TypeParcel) = DriveQueue.ReduceProject(122400) Then
            If LineEventArgs.ReduceProject(cboNumbers) = DriveQueue.ReduceProject(122404) Then
                args = New Object(DriveQueue.ReduceProject(122408) - 1) {}
                args(DriveQueue.ReduceProject(122412)) = DriveQueue.ReduceProject(122416)
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13402), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122420))
                bolAllReferences = DriveQueue.ReduceProject(122424) <> 0
            Else
                args = New Object(DriveQueue.ReduceProject(122428) - 1) {}
                args(DriveQueue.ReduceProject(122432)) = DriveQueue.ReduceProject(122436)
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13402), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), ProjectManager.ReduceProject(ReferenceDesigner.ReduceProject(lstOpts, LineEventArgs.ReduceProject(cboNumbers) - DriveQueue.ReduceProject(122440))))
            End If
            args = New Object(DriveQueue.ReduceProject(122444) - 1) {}
            args(DriveQueue.ReduceProject(122448)) = DriveQueue.ReduceProject(122452)
            strSelectMethod = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If

        ' The lstWrapType category repeats the lstOpts pattern, but under the key shared with
        ' lstNameStyle and lstName, filtered by the selected lstWrapType item.
        If LineEventArgs.ReduceProject(TypeParcel) = DriveQueue.ReduceProject(122456) Then
            If LineEventArgs.ReduceProject(cboNumbers) = DriveQueue.ReduceProject(122460) Then
                args = New Object(DriveQueue.ReduceProject(122464) - 1) {}
                args(DriveQueue.ReduceProject(122468)) = DriveQueue.ReduceProject(122472)
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122476) <> 0, "")
                bolAllReferences = DriveQueue.ReduceProject(122480) <> 0
            Else
                args = New Object(DriveQueue.ReduceProject(122484) - 1) {}
                args(DriveQueue.ReduceProject(122488)) = DriveQueue.ReduceProject(122492)
                lstInsertsRenamed = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)), DriveQueue.ReduceProject(122496) <> 0, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(lstWrapType, LineEventArgs.ReduceProject(cboNumbers) - DriveQueue.ReduceProject(122500))))
            End If
            args = New Object(DriveQueue.ReduceProject(122504) - 1) {}
            args(DriveQueue.ReduceProject(122508)) = DriveQueue.ReduceProject(122512)
            strSelectMethod = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
        End If

        ' The form ends only when enough ObjectIds were gathered; with too few it stays open and
        ' bolDoDuplicate keeps its load-time value.
        If StreamAttribute.ReduceProject(lstInsertsRenamed) >= DriveQueue.ReduceProject(122516) Then
            bolDoDuplicate = DriveQueue.ReduceProject(122520) <> 0
            DeviceAttribute.ReduceProject(Me)
        End If

    End Sub

#End Region

#Region " Update Rename Option "

    ''' <summary>
    ''' Keeps chkNotRename in step with the combo: two different property calls are set together in
    ''' the first two branches, and only one in the last.
    ''' </summary>
    Private Sub EmptyTextBoxes(o As Object, x As EventArgs) Handles cboNumbers.SelectedIndexChanged

        ' The result of an index equality and a strInsertionKey comparison goes through
        ' VectorLayout.ReduceProject and then ConfigLoader.ReduceProject, and that result picks
        ' the first branch.
        If ConfigLoader.ReduceProject(VectorLayout.ReduceProject(LineEventArgs.ReduceProject(cboNumbers) = DriveQueue.ReduceProject(122524), BookmarkToken.ReduceProject(EmulatorStream.ReduceProject(cboNumbers), strInsertionKey, DriveQueue.ReduceProject(122528) <> 0))) Then
            RegistryContext.ReduceProject(chkNotRename, DriveQueue.ReduceProject(122532) <> 0)
            StubSet.ReduceProject(chkNotRename, DriveQueue.ReduceProject(122536) <> 0)
        Else
            ' A second comparison against strInsertionKey, this time through
            ' MethodResolver.ReduceProject, separates the remaining selections.
            If MethodResolver.ReduceProject(EmulatorStream.ReduceProject(cboNumbers), strInsertionKey, DriveQueue.ReduceProject(122540) <> 0) Then
                RegistryContext.ReduceProject(chkNotRename, DriveQueue.ReduceProject(122544) <> 0)
                StubSet.ReduceProject(chkNotRename, DriveQueue.ReduceProject(122548) <> 0)
            Else
                ' In this branch only the StubSet call runs, so the state set by RegistryContext
                ' stays as an earlier selection left it.
                StubSet.ReduceProject(chkNotRename, DriveQueue.ReduceProject(122552) <> 0)
            End If
        End If

    End Sub

#End Region

End Class
