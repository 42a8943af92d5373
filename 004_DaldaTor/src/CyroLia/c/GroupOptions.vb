' Commands that edit attributes and extended data (xdata) in the active drawing. They copy a
' number and coordinates from one picked entity to a target block, re-sync block coordinates for a
' batch of points, and switch a prefix and flag on the 13891 attribute of many blocks. They also
' apply shared xdata to selected lines, can join those lines into new polylines, and edit a
' 26-item xdata record per object through frmLotData. In UncheckAspect, the lookup function passes
' the matched block id, its 13891 text and its 13894 value by reference to
' UpdateMatchingCoordinates, which filters the point list through an OptionsConverter. ExitDialog
' packs fields into MyLine.Objec, and BuildPolylineFromLines uses up that array by reference.
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports DaldaTor
Imports DaldaTor.FuncForGroup
Imports HostMgd.EditorInput
Imports Teigha.Geometry
Imports System.Windows.Forms
Imports Application = HostMgd.ApplicationServices.Application

Namespace CyroLia.c
    ''' <summary>
    ''' The module has no fields of its own. Each command reads the active document again and keeps
    ''' its state in locals, in an OptionsConverter, or in the other modules it calls.
    ''' </summary>
    Module GroupOptions
#Region "批构件"
        ''' <summary>
        ''' Finds the first entry of pathDisposed whose x and y are each within 0.00001 of
        ''' userData(0) and userData(1); z is never compared. On a match it returns True, stores the
        ''' entry's Objec in syncObjectSet, and reads two attributes of that block into pathCache
        ''' and idPosition. On a miss, all three ByRef arguments keep what the caller passed.
        ''' Example: an entry at (100.000004, 50) matches a query of (100, 50), but one at
        ''' (100.00002, 50) does not.
        ''' </summary>
        Public Function BatchBuildCommand(userData() As Double, pathDisposed As List(Of MyPoint3d), ByRef syncObjectSet As ObjectId, ByRef pathCache As String, Optional ByRef idPosition As Integer = Nothing) As Boolean
            Dim oneObj As Object
            Dim tempPoint(2) As Double
            Dim acSSet As SelectionSet
            Dim acCadDb As Database
            Dim acDoc As Document
            ' The document is looked up on every call, so the search always runs against whichever
            ' drawing is active at that moment.
            acDoc = Application.DocumentManager.MdiActiveDocument
            acCadDb = acDoc.Database

            Dim isFound As Boolean = False
            isFound = False
            Dim i As Long
            Dim acTs As Transaction
            Dim acAtts As AttributeCollection
            Dim acRef As BlockReference
            Dim acAttRef As AttributeReference

            Dim oneMyPoint3d As MyPoint3d
            ' Commit runs whether or not an entry matched, so the transaction ends normally on a
            ' miss as well as on a hit.
            acTs = acCadDb.TransactionManager.StartTransaction

            Using acTs
                For i = 0 To pathDisposed.Count - 1
                    oneMyPoint3d = pathDisposed.Item(i)
                    If Math.Abs(oneMyPoint3d.x - userData(0)) <= 0.00001 And Math.Abs(oneMyPoint3d.y - userData(1)) <= 0.00001 Then
                        ' Objec must hold the ObjectId of a block reference. If it holds anything
                        ' else, the cast or the assignment of GetObject's result to a
                        ' BlockReference throws, and the exception reaches the caller.
                        syncObjectSet = CType(oneMyPoint3d.Objec, ObjectId)
                        acRef = acTs.GetObject(syncObjectSet, OpenMode.ForWrite)
                        acAtts = acRef.AttributeCollection
                        For Each oneObj In acAtts
                            acAttRef = acTs.GetObject(oneObj, OpenMode.ForRead)
                            ' Each tag is compared exactly with one of two strings. Any other
                            ' attribute is ignored, and if neither tag exists both ByRef values
                            ' keep what the caller passed.
                            If acAttRef.Tag = SolutionStream.BatchBuildCommand(13891) Then
                                pathCache = CType(acAttRef, DBText).TextString
                            ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(13894) Then
                                ' An empty attribute gives 0. Any other text goes to
                                ' Convert.ToInt32, which throws on non-numeric text such as "A".
                                ' Example: "2" sets idPosition to 2, which
                                ' UpdateMatchingCoordinates then uses as the type to accept.
                                idPosition = If(CType(acAttRef, DBText).TextString = "", 0, Convert.ToInt32(CType(acAttRef, DBText).TextString))
                            End If
                        Next
                        isFound = True
                        ' Exit For keeps the first match in list order. Later entries at the same
                        ' spot are never read, even if they refer to other blocks.
                        Exit For
                    End If
                Next
                acTs.Commit()
            End Using
            Return isFound
        End Function

        ''' <summary>
        ''' Writes coordinates into block syncObjectSet. They come from another entry of type 0 or 1
        ''' with the same number, or from the block's own entry when it is the only match and
        ''' ViewStack.ParseNumber of the number is nonzero. Every qualifying entry overwrites the same two
        ''' attributes, so the last one in list order wins. Returns 1 if anything was written,
        ''' otherwise 0, never a count of entries.
        ''' </summary>
        Public Function UpdateMatchingCoordinates(userData() As Double, pathDisposed As List(Of MyPoint3d), syncObjectSet As ObjectId, pathCache As String, idPosition As Integer) As Integer
            ' FindAll accepts only a one-argument predicate, so the number and type to look for
            ' are stored on an OptionsConverter before the search.
            Dim converter As New OptionsConverter
            converter.xa = idPosition
            converter.userData = pathCache
            Dim oneObj As Object
            Dim tempPoint(2) As Double
            Dim acSSet As SelectionSet
            Dim acCadDb As Database
            Dim acDoc As Document
            Dim isFound As Boolean = False
            acDoc = Application.DocumentManager.MdiActiveDocument
            acCadDb = acDoc.Database

            Dim i As Long
            Dim found As List(Of MyPoint3d)
            Dim acTs As Transaction
            Dim count As Integer
            Dim acAtts As AttributeCollection
            Dim acRef As BlockReference
            Dim acAttRef As AttributeReference
            Dim oneMyPoint3d As MyPoint3d

            acTs = acCadDb.TransactionManager.StartTransaction
            Using acTs
                ' FindAll returns, in list order, every entry whose number equals pathCache and
                ' whose Type is idPosition or 0. The target block's own entry is normally one of
                ' them.
                found = pathDisposed.FindAll(AddressOf converter.BatchBuildCommand)
                '找到了
                count = 0
                ' Each pass can write the target's two coordinate attributes. Count becomes 1 on
                ' the first write and never goes higher.
                For i = 0 To found.Count - 1
                    isFound = False
                    oneMyPoint3d = found(i)
                    If converter.userData = oneMyPoint3d.number Then
                        isFound = True
                    End If
                    If isFound Then
                        ' The target block is opened for write on each qualifying pass. Within one
                        ' transaction, GetObject returns the same open object each time, so the
                        ' writes add up in one place.
                        acRef = acTs.GetObject(syncObjectSet, OpenMode.ForWrite)
                        acAtts = acRef.AttributeCollection
                        ' A different block of Type 0 or 1 gives its coordinates to the target.
                        ' Example: with idPosition 2, a match of Type 2 from another block is
                        ' skipped here, because only Type 0 passes both the FindAll filter and
                        ' this test.
                        If CType(oneMyPoint3d.Objec, ObjectId) <> syncObjectSet And (oneMyPoint3d.Type = 0 Or oneMyPoint3d.Type = 1) Then
                            count = 1
                            For Each oneObj In acAtts
                                acAttRef = acTs.GetObject(oneObj, OpenMode.ForWrite)
                                If acAttRef.Tag = SolutionStream.BatchBuildCommand(13919) Then
                                    ' Double.ToString formats with the current culture and full
                                    ' precision. Example: 10.5 is written as "10.5" where the
                                    ' decimal separator is a point.
                                    CType(acAttRef, DBText).TextString = oneMyPoint3d.x.ToString
                                ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(13924) Then
                                    CType(acAttRef, DBText).TextString = oneMyPoint3d.y.ToString
                                End If
                            Next
                        ElseIf CType(oneMyPoint3d.Objec, ObjectId) = syncObjectSet And Not ViewStack.ParseNumber(converter.userData) = 0 And found.Count = 1 Then
                            count = 1
                            For Each oneObj In acAtts
                                acAttRef = acTs.GetObject(oneObj, OpenMode.ForWrite)
                                If acAttRef.Tag = SolutionStream.BatchBuildCommand(13919) Then
                                    CType(acAttRef, DBText).TextString = oneMyPoint3d.x.ToString
                                ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(13924) Then
                                    CType(acAttRef, DBText).TextString = oneMyPoint3d.y.ToString
                                End If
                            Next
                        End If
                    End If
                Next
                acTs.Commit()
            End Using
            Return count
        End Function

        ''' <summary>
        ''' Repeats an interactive copy. The user picks a source (an attributed block, MText or
        ''' DBText) and then a target block. The target's 13891 attribute gets the source's number,
        ''' its 14359 attribute is set from whether that number parses to zero, and the coordinate
        ''' attributes are copied only when a source block supplied them. The loop ends only when a
        ''' prompt is cancelled and the next question is answered No, or when an error jumps to
        ''' ending.
        ''' </summary>
        Public Sub BatchBuildCommand()
            ' When NetworkToken.cf.IsRegist is False, the command only shows the form cf supplies
            ' and returns. The public commands below open with the same test.
            If Not NetworkToken.cf.IsRegist Then
                Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow)
                Exit Sub
            End If
            Dim MsgBoxRe As Integer
            Dim builder_id As String = ""
            ' From here on, any runtime error jumps to ending, and the command ends with no
            ' message.
            On Error GoTo ending

            MsgBoxRe = MessageBox.Show(SolutionStream.BatchBuildCommand(13929) & MenuSettings.userData & SolutionStream.BatchBuildCommand(14006), SolutionStream.BatchBuildCommand(14077), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            ' A No to the opening question ends the command before anything is picked.
            If MsgBoxRe = vbYes Then
                Do
                    ' Each pass starts with no coordinates, so only a source that carries them
                    ' has them written into the target.
                    Dim startStations As String = Nothing
                    Dim bulidFlow As String = Nothing
                    Dim acCurDoc As Document
                    Dim acCurDb As Database
                    acCurDoc = Application.DocumentManager.MdiActiveDocument
                    acCurDb = acCurDoc.Database
                    ' One transaction covers both picks of a pass. The source is read and the
                    ' target written in the same transaction, and both are committed once at the
                    ' end of the pass.
                    Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()

                        '选择设备
                        Dim promptResult As PromptEntityResult = acCurDoc.Editor.GetEntity(SolutionStream.BatchBuildCommand(14154))

                        Dim acTransBlockRef As Entity

                        Dim acAttsBlockRef As AttributeCollection
                        Dim id As ObjectId
                        If promptResult.Status = PromptStatus.OK Then
                            ' The source is opened read-only and is never changed.
                            acTransBlockRef = acTrans.GetObject(promptResult.ObjectId, OpenMode.ForRead)
                            ' The source's type decides what is read. A block can supply all three
                            ' attributes, while text entities supply only the number and leave
                            ' both coordinates as Nothing.
                            If TypeOf acTransBlockRef Is BlockReference Then
                                Dim acRef As BlockReference = acTransBlockRef
                                acAttsBlockRef = acRef.AttributeCollection
                                For Each id In acAttsBlockRef
                                    Dim acAttRef As AttributeReference = acTrans.GetObject(id, OpenMode.ForRead)
                                    If acAttRef.Tag = SolutionStream.BatchBuildCommand(13891) Then
                                        builder_id = CType(acAttRef, DBText).TextString
                                    ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(13919) Then
                                        startStations = CType(acAttRef, DBText).TextString
                                    ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(13924) Then
                                        bulidFlow = CType(acAttRef, DBText).TextString

                                    End If
                                Next
                            ElseIf TypeOf acTransBlockRef Is MText Then
                                Dim textObj As Object = acTransBlockRef
                                ' CallByName reads a property of the MText late-bound. Which of
                                ' the two property names it uses depends on DeviceEditor.ec and
                                ' DeviceEditor.ed together.
                                If DeviceEditor.ec = 17 And DeviceEditor.ed = 0 Then
                                    builder_id = CallByName(textObj, SolutionStream.BatchBuildCommand(12165), CallType.Get)
                                Else
                                    builder_id = CallByName(textObj, SolutionStream.BatchBuildCommand(12670), CallType.Get)

                                End If
                            ElseIf TypeOf acTransBlockRef Is DBText Then
                                Dim textEnt As DBText = acTransBlockRef
                                builder_id = textEnt.TextString
                            Else
                                ' Any other entity type starts a new pass with a fresh source
                                ' prompt. Leaving the Using block without Commit ends this pass's
                                ' transaction, which has not written anything yet.
                                Continue Do
                            End If
                            ' The target prompt repeats until a block reference is picked. Picking
                            ' a non-block entity just prompts again, with no message.
                            While True
                                promptResult = acCurDoc.Editor.GetEntity(SolutionStream.BatchBuildCommand(14318))
                                If promptResult.Status = PromptStatus.OK Then
                                    Dim acTransBlockRef0 As Entity = acTrans.GetObject(promptResult.ObjectId, OpenMode.ForRead)

                                    If TypeOf acTransBlockRef0 Is BlockReference Then
                                        Dim acRef As BlockReference = acTransBlockRef0
                                        Dim acAttsBlockRef0 As AttributeCollection = acRef.AttributeCollection

                                        For Each id In acAttsBlockRef0

                                            ' Attributes are opened for write because this loop
                                            ' assigns their text. Tags the loop does not recognise
                                            ' are left as they are.
                                            Dim acAttRef As AttributeReference = acTrans.GetObject(id, OpenMode.ForWrite)
                                            If acAttRef.Tag = SolutionStream.BatchBuildCommand(13891) Then
                                                acAttRef.TextString = builder_id
                                            ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(14359) Then
                                                ' Example: a number that ViewStack.ParseNumber reads
                                                ' as 0 stores the 5882 string, and any other number
                                                ' stores the 5885 string. ChangeMethod pairs these
                                                ' two strings with its prefix handling.
                                                If ViewStack.ParseNumber(builder_id) = 0 Then
                                                    acAttRef.TextString = SolutionStream.BatchBuildCommand(5882)
                                                Else
                                                    acAttRef.TextString = SolutionStream.BatchBuildCommand(5885)
                                                End If
                                            ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(13919) And startStations IsNot Nothing Then
                                                acAttRef.TextString = startStations
                                            ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(13924) And bulidFlow IsNot Nothing Then
                                                acAttRef.TextString = bulidFlow

                                            End If
                                        Next
                                        ' After one target block has been written, the inner loop
                                        ' ends, the pass commits, and the outer loop asks for a
                                        ' new source.
                                        Exit While
                                    End If
                                Else
                                    ' Cancelling the target prompt asks whether to go on. Yes
                                    ' prompts for a target again, and No leaves both loops without
                                    ' Commit. This pass loses no writes, because writes happen
                                    ' only just before Exit While.
                                    MsgBoxRe = MessageBox.Show(SolutionStream.BatchBuildCommand(14368) & MenuSettings.userData & SolutionStream.BatchBuildCommand(14252), SolutionStream.BatchBuildCommand(14419), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                                    If MsgBoxRe = vbYes Then

                                        Continue While

                                    Else
                                        Exit Do
                                    End If

                                End If
                            End While
                        Else
                            ' Cancelling the source prompt gives the same choice. Yes starts a new
                            ' pass, and No ends the command.
                            MsgBoxRe = MessageBox.Show(SolutionStream.BatchBuildCommand(14201) & MenuSettings.userData & SolutionStream.BatchBuildCommand(14252), SolutionStream.BatchBuildCommand(14273), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                            If MsgBoxRe = vbYes Then

                                Continue Do

                            Else
                                Exit Do
                            End If


                        End If


                        acTrans.Commit()
                    End Using
                Loop
            End If
ending:
        End Sub
#End Region

#Region "批解除"
        ''' <summary>
        ''' Re-syncs coordinates for a batch. For each point taken from the selected objects, the
        ''' lookup function finds the block at that spot. UpdateMatchingCoordinates then copies
        ''' coordinates into it from a matching entry in the group's point list. The final message
        ''' reports how many blocks received coordinates.
        ''' </summary>
        Public Sub UncheckAspect()
            '检查密码
            If Not NetworkToken.cf.IsRegist Then
                Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow)
                Exit Sub
            End If
            '变量定义
            Dim sets As New List(Of MyPoint3d)
            Dim realSSet As List(Of ObjectId)
            Dim groupNumber As String
            Dim evalationCtr As String
            Dim resPoint(2) As Double
            Dim resMyPoint3d As MyPoint3d
            Dim selForm As frmSelObjProperty
            Dim oid As ObjectId
            Dim isFound As Integer
            Dim res As String = ""
            Dim i As Long
            Dim MsgBoxRe As Integer
            Dim totalCount As Long
            Dim removedCount As Long
            Dim lei As List(Of ObjectId)
            Dim getSets As New List(Of MyPoint3d)
            Dim vector As String

            On Error GoTo ending
            MenuSettings.UncheckAspect()


            ' If MenuSettings.BatchBuildCommand returns False, the user may open frmParameter. The
            ' test runs again afterwards, so the command continues only if that dialog changed the
            ' result.
            If Not MenuSettings.BatchBuildCommand() Then
                MsgBoxRe = MessageBox.Show(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(11102), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If MsgBoxRe = vbYes Then
                    Application.ShowModalDialog(New frmParameter)
                Else
                    Exit Sub

                End If
            End If
            If Not MenuSettings.BatchBuildCommand() Then
                Exit Sub
            End If

            ' The selection form allows both closed and unclosed objects. Its sset list is read
            ' before the form is closed, and an empty list ends the command.
            selForm = New frmSelObjProperty
            selForm.Text = SolutionStream.BatchBuildCommand(14458)

            selForm.IsClosedFind = True
            selForm.IsUnClosedFind = True
            Application.ShowModalDialog(selForm)
            lei = selForm.sset
            selForm.Close()
            If lei.Count = 0 Then
                Exit Sub
            End If
            ' The first NetworkToken.cq entry is the name passed to IsGroup and to
            ' DatabaseQueue.BatchBuildCommand. That call returns the point list the lookups
            ' search.
            groupNumber = NetworkToken.cq(0)
            IsGroup(groupNumber)
            NetworkToken.FreeSymbol()
            sets = New List(Of MyPoint3d)
            resMyPoint3d = New MyPoint3d
            sets = DatabaseQueue.BatchBuildCommand(groupNumber, False)
            ' ImageService.BatchBuildCommand fills getSets and totalCount from the selection. It
            ' runs again after DatabaseQueue.BatchBuildCommand(True), and the loop below uses
            ' whatever the second call leaves.
            ImageService.BatchBuildCommand(lei, getSets, totalCount)
            vector = SolutionStream.BatchBuildCommand(14523)
            DatabaseQueue.BatchBuildCommand(True)
            ImageService.BatchBuildCommand(lei, getSets, totalCount)
            If ConnectionDictionary.UserExited = True Then
                Exit Sub
            End If
            ' ConnectionDictionary.BatchBuildCommand is called with the label, 0 and totalCount
            ' before the loop, and again with i after each point. UserExited is checked after each
            ' call. Leaving through those checks skips the parameterless call at ending.
            ConnectionDictionary.BatchBuildCommand(vector, 0, totalCount)
            ' getSets must hold at least totalCount entries, because getSets(i) is read for every
            ' i below totalCount.
            For i = 0 To totalCount - 1

                resPoint(0) = getSets(i).x
                resPoint(1) = getSets(i).y
                resPoint(2) = 0
                ' isFound is reset for each point. The lookup writes the block's 13894 value into
                ' it by reference, and UpdateMatchingCoordinates then uses it as the type to
                ' accept.
                isFound = 0 ' 寻找是否已经添加属性
                ' Example: a point at (10, 20) hits a block whose 13891 text is "7" and whose
                ' 13894 value is 1. Those values go to UpdateMatchingCoordinates, and removedCount
                ' grows by 1 only if some matching entry supplied coordinates.
                If BatchBuildCommand(resPoint, sets, oid, res, isFound) Then
                    '修改

                    removedCount = removedCount + UpdateMatchingCoordinates(resPoint, sets, oid, res, isFound)
                End If
                ConnectionDictionary.BatchBuildCommand(vector, 0, totalCount, i)
                If ConnectionDictionary.UserExited = True Then
                    Exit Sub
                End If

            Next

            ' The total is the number of blocks written, not the number of points. A point that
            ' hits no block adds nothing.
            MessageBox.Show(SolutionStream.BatchBuildCommand(14604) + removedCount.ToString)
ending:

            ' Both the normal path and any error reach this call. The Exit Sub returns above do
            ' not.
            ConnectionDictionary.BatchBuildCommand()
        End Sub

        ''' <summary>
        ''' Sets the same attribute values on every selected attributed block: a type text chosen
        ''' from one combo, a value, a description and an optional extra text. A mode either adds or
        ''' strips a prefix on the 13891 attribute and sets the 14359 attribute to match.
        ''' changedCount counts block references processed, whether or not any of their tags
        ''' matched.
        ''' </summary>
        Public Sub ChangeMethod()
            If Not NetworkToken.cf.IsRegist Then
                Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow)
                Exit Sub
            End If
            Dim pointForm As frmPointAtrr
            Dim i As Long
            Dim attIndex As Integer
            Dim changedCount As Long
            Dim tagIndex As Integer
            Dim numberText As String
            Dim valueText As String
            Dim modeText As String
            Dim typeText As String = ""
            modeText = ""
            MenuSettings.UncheckAspect()
            On Error GoTo ending
            pointForm = New frmPointAtrr
            Application.ShowModalDialog(pointForm)
            ' isClosed True means the dialog was dismissed, and the command ends with no changes.
            If Not pointForm.isClosed Then
                ' typeText stays "" when the combo text matches none of the three choices. That
                ' empty text is still written to the 14717 attribute.
                If pointForm.CboPatrZakr.Text = SolutionStream.BatchBuildCommand(8406) Then
                    typeText = SolutionStream.BatchBuildCommand(8381)
                End If
                If pointForm.CboPatrZakr.Text = SolutionStream.BatchBuildCommand(8486) Then
                    typeText = SolutionStream.BatchBuildCommand(8461)
                End If
                If pointForm.CboPatrZakr.Text = SolutionStream.BatchBuildCommand(8556) Then
                    typeText = SolutionStream.BatchBuildCommand(8531)
                End If
                If pointForm.CboPatrType.SelectedIndex = 0 Then
                    modeText = SolutionStream.BatchBuildCommand(5882)
                End If
                If pointForm.CboPatrType.SelectedIndex = 1 Then
                    modeText = SolutionStream.BatchBuildCommand(5885)
                End If
                ' The text test comes after the index tests, so a combo text equal to the 14643
                ' string chooses the 5888 mode even when an index test also matched.
                If pointForm.CboPatrType.Text = SolutionStream.BatchBuildCommand(14643) Then
                    modeText = SolutionStream.BatchBuildCommand(5888)
                End If
                valueText = pointForm.TxtPatrS.Text
                Dim acCurDb As Database
                Dim acCurDoc As Document
                Dim extraText As String
                Dim descText As String = pointForm.Cbo_Geopoint_Opred.Text
                extraText = pointForm.TxtFormula.Text
                changedCount = 0
                Dim selectedIds As New List(Of ObjectId)
                acCurDoc = Application.DocumentManager.MdiActiveDocument
                acCurDb = acCurDoc.Database
                ' The first transaction only collects ids from the selection and is committed
                ' straight away. The edits are made in a second transaction.
                Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                    Dim selResult As PromptSelectionResult = acCurDoc.Editor.GetSelection()
                    If selResult.Status = PromptStatus.OK Then
                        Dim selSet As SelectionSet = selResult.Value
                        For Each selObj As SelectedObject In selSet
                            selectedIds.Add(selObj.ObjectId)
                        Next
                    End If
                    acTrans.Commit()
                End Using
                If selectedIds.Count = 0 Then
                    Exit Sub
                End If
                Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                    ' Leaving through UserExited inside this Using block skips Commit, so every
                    ' attribute change made in this transaction is discarded.
                    If ConnectionDictionary.UserExited = True Then
                        Exit Sub
                    End If
                    ' The same label and range are passed again with i after each object, and
                    ' UserExited is checked after each of those calls.
                    ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(14662), 0, selectedIds.Count - 1)
                    For i = 0 To selectedIds.Count - 1
                        Dim ent As Entity = acTrans.GetObject(selectedIds(i), OpenMode.ForRead)
                        ' Entities that are not block references are skipped and are not counted.
                        If TypeOf ent Is BlockReference Then
                            Dim acRef As BlockReference = ent
                            Dim acAtts As AttributeCollection = acRef.AttributeCollection
                            For Each attId As ObjectId In acAtts
                                Dim acAttRef As AttributeReference = acTrans.GetObject(attId, OpenMode.ForWrite)
                                If acAttRef.Tag = SolutionStream.BatchBuildCommand(14717) Then
                                    acAttRef.TextString = typeText
                                ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(14726) Then
                                    acAttRef.TextString = valueText
                                ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(14729) Then
                                    acAttRef.TextString = descText
                                ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(14758) And Not extraText = "" Then
                                    acAttRef.TextString = extraText
                                ElseIf acAttRef.Tag = SolutionStream.BatchBuildCommand(14359) Then
                                    For attIndex = 0 To acAtts.Count - 1
                                        acAttRef = acTrans.GetObject(acAtts(attIndex), OpenMode.ForWrite)
                                        If acAttRef.Tag = SolutionStream.BatchBuildCommand(13891) Then
                                            ' Every occurrence of the prefix is removed before it
                                            ' is added again, so repeated runs never double it.
                                            ' Example with prefix P: "P12" becomes "12" in the
                                            ' 5885 mode, and "P12" in every other mode, including
                                            ' the 5888 mode and an empty mode.
                                            numberText = acAttRef.TextString.Replace(SolutionStream.BatchBuildCommand(3104), "")
                                            If modeText = SolutionStream.BatchBuildCommand(5885) Then
                                                acAttRef.TextString = numberText
                                                ' The 14359 attribute is set to match the result:
                                                ' the 5885 string when the prefix was removed, and
                                                ' the 5882 string when it was added.
                                                For tagIndex = 0 To acAtts.Count - 1
                                                    acAttRef = acTrans.GetObject(acAtts(tagIndex), OpenMode.ForWrite)
                                                    If acAttRef.Tag = SolutionStream.BatchBuildCommand(14359) Then
                                                        acAttRef.TextString = SolutionStream.BatchBuildCommand(5885)
                                                        Exit For
                                                    End If
                                                Next
                                            Else
                                                acAttRef.TextString = SolutionStream.BatchBuildCommand(3104) & numberText
                                                For tagIndex = 0 To acAtts.Count - 1
                                                    acAttRef = acTrans.GetObject(acAtts(tagIndex), OpenMode.ForWrite)
                                                    If acAttRef.Tag = SolutionStream.BatchBuildCommand(14359) Then
                                                        acAttRef.TextString = SolutionStream.BatchBuildCommand(5882)
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                            ' Only the first 13891 attribute is changed.
                                            Exit For
                                        End If
                                    Next
                                End If
                            Next
                            changedCount = changedCount + 1
                        End If
                        ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(14662), 0, selectedIds.Count - 1, i)
                        If ConnectionDictionary.UserExited = True Then
                            Exit Sub
                        End If
                    Next
                    ' The parameterless ConnectionDictionary call runs before Commit. An error
                    ' before this point jumps to ending and skips both this call and the final
                    ' message.
                    ConnectionDictionary.BatchBuildCommand()
                    acTrans.Commit()
                End Using
                MessageBox.Show(SolutionStream.BatchBuildCommand(14773) & MenuSettings.userData & SolutionStream.BatchBuildCommand(14836) & changedCount & SolutionStream.BatchBuildCommand(14849), SolutionStream.BatchBuildCommand(14077), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
ending:
        End Sub

        ''' <summary>
        ''' Applies shared xdata to selected lines. It can find group polylines that have a segment
        ''' matching a selected line, and then either erase them or add them to another group. It
        ''' shows frmAbutOwn filled with the values all lines share, and writes each nine-item
        ''' record back with non-empty form fields taking priority. It can also join the lines into
        ''' new polylines that carry a 26-item record.
        ''' </summary>
        Public Sub ExitDialog()
            If Not NetworkToken.cf.IsRegist Then
                Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow)
                Exit Sub
            End If
            Dim groupIds As List(Of ObjectId)
            Dim groupName As String
            Dim types(8) As Integer
            Dim values(8) As Object
            Dim commonTypes() As Integer = Nothing
            Dim commonValues() As Object = Nothing
            Dim xTypes As New List(Of Integer)
            Dim xValues As New List(Of Object)
            Dim acCurDb As Database
            Dim abutForm As frmAbutOwn
            Dim acCurDoc As Document
            Dim k As Integer
            On Error GoTo ending
            Dim j As Integer
            Dim pointCount As Long
            ' The first question is asked before anything is read. Only Yes lets
            ' FileHelper.BatchBuildCommand fill selectedLines and limitedEdit.
            Dim MsgBoxRe As Integer = MessageBox.Show(SolutionStream.BatchBuildCommand(14862) & MenuSettings.userData & SolutionStream.BatchBuildCommand(14915), SolutionStream.BatchBuildCommand(14972), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            acCurDoc = Application.DocumentManager.MdiActiveDocument
            acCurDb = acCurDoc.Database
            Dim limitedEdit As Boolean
            Dim index As Long
            Dim segIndex As Long
            Dim groupNames As List(Of Object)
            Dim message As String
            Dim points As List(Of MyPoint3d)
            Dim outlineIds() As ObjectId
            Dim polylineChoice As Object
            Dim eraseChoice As DialogResult
            Dim useOutlines As DialogResult
            Dim selectedLines As New List(Of ObjectId)
            limitedEdit = False
            If MsgBoxRe = vbYes Then
                FileHelper.BatchBuildCommand(selectedLines, limitedEdit)
                If selectedLines.Count = 0 Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            ' eraseChoice starts as OK, which a Yes/No box never returns, so it stays OK exactly
            ' when no outline polyline was found. That later decides whether the join question is
            ' asked.
            eraseChoice = DialogResult.OK
            groupIds = New List(Of ObjectId)
            points = New List(Of MyPoint3d)
            outlineIds = Nothing
            segIndex = 0
            useOutlines = MessageBox.Show(SolutionStream.BatchBuildCommand(15041), SolutionStream.BatchBuildCommand(15166), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Dim outlineLines() As MyLine
            Dim outlineId As ObjectId
            Dim lastIndex As Long
            Dim containIndex As Long
            Dim newLines() As MyLine
            If useOutlines = DialogResult.Yes Then
                outlineLines = Nothing
                ' Outlines come from the group named by NetworkToken.cq(77). Each Polyline in it
                ' is split into straight segments, and each segment carries the polyline's id in
                ' Objec.
                groupName = NetworkToken.cq(77)
                IsGroup(groupName)
                groupIds = GetGroupSSet(groupName)
                Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                    For index = 0 To groupIds.Count - 1
                        Dim ent As Entity = acTrans.GetObject(groupIds(index), OpenMode.ForRead)
                        If TypeOf ent Is Polyline Then
                            Dim pline As Polyline = ent
                            outlineId = pline.ObjectId
                            ' The segment loop treats the returned points as vertices in order.
                            points = MenuSettings.BatchBuildCommand(outlineId, "", False, 0)
                            pointCount = points.Count
                            lastIndex = pointCount - 1
                            ' Example: a closed polyline with 4 points gives segments 0-1, 1-2,
                            ' 2-3 and 3-0. An open one gives only 0-1, 1-2 and 2-3, because
                            ' segIndex never reaches lastIndex.
                            If Not pline.Closed Then
                                pointCount = pointCount - 1
                            End If
                            For segIndex = 0 To pointCount - 1
                                If outlineLines Is Nothing Then
                                    ReDim outlineLines(0)
                                Else
                                    ' The array grows by one slot per segment, and ReDim Preserve
                                    ' copies the existing segments each time.
                                    ReDim Preserve outlineLines(outlineLines.Length)
                                End If
                                If segIndex <> lastIndex Then
                                    outlineLines(outlineLines.Length - 1).Objec = outlineId
                                    outlineLines(outlineLines.Length - 1).StartPoint.x = points(segIndex).x
                                    outlineLines(outlineLines.Length - 1).StartPoint.y = points(segIndex).y
                                    outlineLines(outlineLines.Length - 1).EndPoint.x = points(segIndex + 1).x
                                    outlineLines(outlineLines.Length - 1).EndPoint.y = points(segIndex + 1).y
                                Else
                                    outlineLines(outlineLines.Length - 1).Objec = outlineId
                                    outlineLines(outlineLines.Length - 1).StartPoint.x = points(segIndex).x
                                    outlineLines(outlineLines.Length - 1).StartPoint.y = points(segIndex).y
                                    outlineLines(outlineLines.Length - 1).EndPoint.x = points(0).x
                                    outlineLines(outlineLines.Length - 1).EndPoint.y = points(0).y
                                End If
                            Next
                        End If
                    Next
                    acTrans.Commit()
                End Using
                Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                    For k = 0 To selectedLines.Count - 1
                        Dim lineEnt As Line = acTrans.GetObject(selectedLines(k), OpenMode.ForRead)
                        ' IsContainsLine returns the index of the matching outline segment or -1.
                        ' Each selected id must be a Line, because any other entity fails the cast
                        ' and the command jumps to ending.
                        containIndex = NetworkToken.cf.IsContainsLine(outlineLines, Convert.ToDouble(lineEnt.StartPoint(0)), Convert.ToDouble(lineEnt.StartPoint(1)), Convert.ToDouble(lineEnt.EndPoint(0)), Convert.ToDouble(lineEnt.EndPoint(1)))
                        If containIndex <> -1 Then
                            If outlineIds Is Nothing Then
                                ReDim outlineIds(0)
                                outlineIds(0) = outlineLines(containIndex).Objec
                            ElseIf Not NetworkToken.cf.Contains(outlineIds, outlineLines(containIndex).Objec) Then
                                ReDim Preserve outlineIds(outlineIds.Length)
                                outlineIds(outlineIds.Length - 1) = outlineLines(containIndex).Objec
                            End If
                            segIndex = segIndex + 1
                        End If
                    Next
                    acTrans.Commit()
                End Using
            End If
            abutForm = New frmAbutOwn
            ' Every control is enabled first, so only the branches below can disable any.
            For k = 0 To abutForm.Controls.Count - 1
                abutForm.Controls(k).Enabled = True
            Next
            If outlineIds IsNot Nothing Then
                ' With limitedEdit set, the erase question is skipped and treated as No.
                If Not limitedEdit Then
                    eraseChoice = MessageBox.Show(SolutionStream.BatchBuildCommand(15219) + MenuSettings.userData + SolutionStream.BatchBuildCommand(15379), SolutionStream.BatchBuildCommand(15166), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Else
                    eraseChoice = DialogResult.No
                End If
                If eraseChoice = DialogResult.Yes Then
                    Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                        For k = 0 To outlineIds.Length - 1
                            Dim ent As Entity = acTrans.GetObject(outlineIds(k), OpenMode.ForWrite)
                            ' Erasure takes effect when the transaction is committed.
                            ent.Erase()
                        Next
                        acTrans.Commit()
                    End Using
                Else
                    ' Keeping the outlines adds them to the group named by NetworkToken.cq(76) and
                    ' leaves only the four named controls enabled.
                    AddObjsToGrp(NetworkToken.cq(76), outlineIds.ToList, Nothing)
                    For k = 0 To abutForm.Controls.Count - 1
                        If Not abutForm.Controls(k).Name = SolutionStream.BatchBuildCommand(15448) And Not abutForm.Controls(k).Name = SolutionStream.BatchBuildCommand(15479) And Not abutForm.Controls(k).Name = SolutionStream.BatchBuildCommand(15504) And Not abutForm.Controls(k).Name = SolutionStream.BatchBuildCommand(15519) Then
                            abutForm.Controls(k).Enabled = False
                        End If
                    Next
                End If
            End If
            ' limitedEdit restricts the form to the same four controls, whether or not any
            ' outlines were found.
            If limitedEdit Then
                For k = 0 To abutForm.Controls.Count - 1
                    If Not abutForm.Controls(k).Name = SolutionStream.BatchBuildCommand(15448) And Not abutForm.Controls(k).Name = SolutionStream.BatchBuildCommand(15479) And Not abutForm.Controls(k).Name = SolutionStream.BatchBuildCommand(15504) And Not abutForm.Controls(k).Name = SolutionStream.BatchBuildCommand(15519) Then
                        abutForm.Controls(k).Enabled = False
                    End If
                Next
            End If
            ' GetCommonXData gives each slot its shared value or "". Slots 2 to 8 fill the form,
            ' and slot 7 goes into the number list first, so SelectedIndex 0 selects it, even when
            ' it is "".
            GetCommonXData(selectedLines, commonTypes, commonValues)
            abutForm.Text = SolutionStream.BatchBuildCommand(15534)
            abutForm.cboAbutName.Text = commonValues(2)
            abutForm.cboAbutOwner.Text = commonValues(3)
            abutForm.cboAbutLocation.Text = commonValues(4)
            abutForm.cboLandCategory.Text = commonValues(5)
            abutForm.cboKadSquare.Text = commonValues(6)
            abutForm.cboAbutKadNumb.Items.Add(commonValues(7))
            ' Names from DiskScope.GetParcelNames are added after that first item, skipping any
            ' already in the list.
            groupNames = DiskScope.GetParcelNames(SolutionStream.BatchBuildCommand(8761), NetworkToken.cq(77).ToString, True)
            Dim nameIndex As Integer
            For nameIndex = 0 To groupNames.Count - 1
                If Not abutForm.cboAbutKadNumb.Items.Contains(groupNames(nameIndex)) Then
                    abutForm.cboAbutKadNumb.Items.Add(groupNames(nameIndex))
                End If
            Next
            abutForm.cboAbutKadNumb.SelectedIndex = 0
            abutForm.Prohogd.Text = commonValues(8)
            Application.ShowModalDialog(abutForm)
            ' Group codes follow DXF xdata: 1001 is the application name, 1070 a 16-bit integer,
            ' and 1000 a string.
            types(0) = 1001
            types(1) = 1070
            types(2) = 1000
            types(3) = 1000
            types(4) = 1000
            types(5) = 1000
            types(6) = 1000
            types(7) = 1000
            types(8) = 1000
            If abutForm.isClosed = False Then
                If ConnectionDictionary.UserExited = True Then
                    Exit Sub
                End If
                ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(15581), 0, selectedLines.Count - 1)
                For k = 0 To selectedLines.Count - 1
                    ' StreamSet.BatchBuildCommand with the application name reads the line's xdata
                    ' into xTypes and xValues. After the copy loop, j equals xTypes.Count.
                    StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), selectedLines(k), xTypes, xValues)
                    For j = 0 To xTypes.Count - 1
                        values(j) = xValues(j)
                    Next
                    ' A record of any length other than nine is replaced by the default, which has
                    ' 2 in the integer slot. Example: a line with no xdata gives j = 0 and starts
                    ' from empty fields.
                    If j <> 9 Then
                        values(0) = SolutionStream.BatchBuildCommand(5611)
                        values(1) = 2
                        values(2) = ""
                        values(3) = ""
                        values(4) = ""
                        values(5) = ""
                        values(6) = ""
                        values(7) = ""
                        values(8) = ""
                    End If
                    ' Each form field takes priority only when it is not empty, so a blank field
                    ' keeps each line's own value even where the lines differed.
                    values(2) = If(abutForm.cboAbutName.Text = "", values(2), abutForm.cboAbutName.Text)
                    values(3) = If(abutForm.cboAbutOwner.Text = "", values(3), abutForm.cboAbutOwner.Text)
                    values(4) = If(abutForm.cboAbutLocation.Text = "", values(4), abutForm.cboAbutLocation.Text)
                    values(5) = If(abutForm.cboLandCategory.Text = "", values(5), abutForm.cboLandCategory.Text)
                    values(6) = If(abutForm.cboKadSquare.Text = "", values(6), abutForm.cboKadSquare.Text)
                    values(7) = If(abutForm.cboAbutKadNumb.Text = "", values(7), abutForm.cboAbutKadNumb.Text)
                    values(8) = If(abutForm.Prohogd.Text = "", values(8), abutForm.Prohogd.Text)
                    StreamSet.BatchBuildCommand(selectedLines(k), types.ToList, values.ToList)
                    ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(15581), 0, selectedLines.Count - 1, k)
                    If ConnectionDictionary.UserExited = True Then
                        Exit Sub
                    End If
                Next
                ' newLines has one MyLine per selected line, in selection order, holding the
                ' line's end points and the packed Objec text.
                ReDim newLines(selectedLines.Count - 1)
                Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                    For k = 0 To selectedLines.Count - 1
                        Dim lineEnt As Line = acTrans.GetObject(selectedLines(k), OpenMode.ForRead)
                        newLines(k).StartPoint.x = lineEnt.StartPoint(0)
                        newLines(k).StartPoint.y = lineEnt.StartPoint(1)
                        newLines(k).EndPoint.x = lineEnt.EndPoint(0)
                        newLines(k).EndPoint.y = lineEnt.EndPoint(1)
                        ' The xdata is read again here, so the packed fields include the form
                        ' edits written just above.
                        StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), selectedLines(k), xTypes, xValues)
                        For j = 0 To xTypes.Count - 1
                            values(j) = xValues(j)
                        Next
                        ' Objec is built as separator plus field for each of indexes 2 to 8, with
                        ' slot 5 replaced by cboLandCategory.SelectedIndex. Example: fields a, b, c,
                        ' index 3, d, e, f give sep a sep b sep c sep 3 sep d sep e sep f, which
                        ' splits into "", a, b, c, 3, d, e, f. A field that contains the separator
                        ' shifts every later item.
                        For j = 2 To values.Length - 1
                            If j = 5 Then
                                newLines(k).Objec = newLines(k).Objec + SolutionStream.BatchBuildCommand(15630) + abutForm.cboLandCategory.SelectedIndex.ToString
                            Else
                                newLines(k).Objec = newLines(k).Objec + SolutionStream.BatchBuildCommand(15630) + values(j).ToString
                            End If
                        Next
                    Next
                    acTrans.Commit()
                End Using
                ' The join question is shown only when no outline was found. Erasing the outlines
                ' joins the lines without asking, and keeping them skips the join.
                polylineChoice = DialogResult.No
                If newLines.Length > 0 Then
                    If eraseChoice = DialogResult.OK Then
                        polylineChoice = MessageBox.Show(SolutionStream.BatchBuildCommand(15637), SolutionStream.BatchBuildCommand(15166), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    End If
                    If polylineChoice = DialogResult.Yes Or eraseChoice = DialogResult.Yes Then
                        ' Errors are ignored from here on. Each call builds one polyline and
                        ' leaves the unused lines in newLines, setting it to Nothing once every
                        ' line is used, which ends the loop.
                        On Error Resume Next
                        While newLines IsNot Nothing
                            ' values(7) comes from the last line read in the loop above, and every
                            ' polyline uses it as the name for its second group.
                            BuildPolylineFromLines(newLines, values(7))
                        End While
                    End If
                End If
                ConnectionDictionary.BatchBuildCommand()
                abutForm.Close()
                ' k has run one past the last index, so it equals selectedLines.Count. With 5
                ' lines the message ends in 5.
                message = SolutionStream.BatchBuildCommand(11396) & CStr(k)
                MessageBox.Show(message, SolutionStream.BatchBuildCommand(14972), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
ending:
        End Sub

        ''' <summary>
        ''' Grows one chain from remainingLines by joining lines end to start within the IsSamePoint
        ''' tolerance, either at the tail or at the head; no line is ever reversed. Lines that do
        ''' not join in a pass are tried again in the next. The chain stops when a pass joins
        ''' nothing or no lines remain, and the lines left over stay in remainingLines for the
        ''' caller's next call.
        ''' </summary>
        Private Sub BuildPolylineFromLines(ByRef remainingLines() As MyLine, groupName As String)
            Dim acCurDb As Database
            Dim acCurDoc As Document
            acCurDoc = Application.DocumentManager.MdiActiveDocument
            acCurDb = acCurDoc.Database
            Dim lines() As MyLine = Nothing
            Dim tempLines() As MyLine = Nothing
            Dim isFinished As Boolean = False
            Dim i As Long
            Dim pointArray() As Double
            Dim newLine As MyLine
            Dim Flag As Boolean
            ' Example: lines A (0,0)-(1,0), C (2,0)-(3,0) and B (1,0)-(2,0), in that order. Pass 1
            ' starts with A, sets C aside and appends B. Pass 2 appends C, and pass 3 finds
            ' nothing left, giving the chain A, B, C.
            While Not isFinished
                On Error Resume Next
                If remainingLines Is Nothing Then
                    isFinished = True
                Else
                    If remainingLines.Length = 0 Then
                        isFinished = True
                    Else

                        Flag = False
                        For i = 0 To remainingLines.Length - 1
                            newLine = remainingLines(i)
                            ' The first line of each call always starts the chain, so every call
                            ' uses at least one line and the caller's loop ends.
                            If lines Is Nothing Then
                                ReDim lines(0)
                                lines(0) = newLine
                                Flag = True
                            Else
                                If IsSamePoint(lines(lines.Length - 1).EndPoint, newLine.StartPoint) Then
                                    ReDim Preserve lines(lines.Length)
                                    lines(lines.Length - 1) = newLine
                                    Flag = True
                                ElseIf IsSamePoint(lines(0).StartPoint, newLine.EndPoint) Then
                                    ReDim Preserve lines(lines.Length)
                                    Dim j As Long
                                    For j = lines.Length - 1 To 1 Step -1
                                        lines(j) = lines(j - 1)
                                    Next
                                    lines(0) = newLine
                                    Flag = True
                                Else
                                    If tempLines Is Nothing Then
                                        ReDim tempLines(0)
                                    Else
                                        ReDim Preserve tempLines(tempLines.Length)
                                    End If

                                    tempLines(tempLines.Length - 1) = newLine


                                End If
                            End If
                        Next
                        ' Flag is False only when no line joined during the pass. The chain then
                        ' stops, and the lines in tempLines become remainingLines for the caller.
                        If Not Flag Then
                            isFinished = True
                        End If
                        If tempLines Is Nothing Then
                            remainingLines = Nothing
                        Else
                            If tempLines.Length = 0 Then
                                remainingLines = Nothing


                            Else
                                remainingLines = tempLines


                            End If
                        End If

                        ' tempLines is cleared so that the next pass collects only the lines that
                        ' pass fails to join.
                        tempLines = Nothing


                    End If
                End If

            End While
            ' A chain of n lines gives n + 1 vertices: the start of each line, then the end of the
            ' last line. Example: three lines give 8 numbers.
            ReDim pointArray((lines.Length + 1) * 2 - 1)
            For i = 0 To lines.Length - 1
                pointArray(2 * i) = lines(i).StartPoint.x
                pointArray(2 * i + 1) = lines(i).StartPoint.y
                If i = lines.Length - 1 Then
                    pointArray(pointArray.Length - 2) = lines(i).EndPoint.x
                    pointArray(pointArray.Length - 1) = lines(i).EndPoint.y
                End If
            Next

            ' Only the first chain line's Objec is split. Following ExitDialog's packing, item 1
            ' holds field 2, item 4 holds cboLandCategory.SelectedIndex, and item 6 holds field 7.
            Dim splitedPara As Object = Split(lines(0).Objec, SolutionStream.BatchBuildCommand(15630))
            Dim types(25) As Integer
            Dim Values(25) As Object

            types(0) = 1001
            types(1) = 1070
            types(2) = 1000
            types(3) = 1000
            types(4) = 1000
            types(5) = 1000
            types(6) = 1000
            types(7) = 1000
            types(8) = 1071
            types(9) = 1040
            types(10) = 1000
            types(11) = 1071
            types(12) = 1040
            types(13) = 1040
            types(14) = 1040
            types(15) = 1040
            types(16) = 1040
            types(17) = 1071
            types(18) = 1040
            types(19) = 1040
            types(20) = 1040
            types(21) = 1000
            types(22) = 1000
            types(23) = 1000
            types(24) = 1000
            types(25) = 1000


            Values(0) = SolutionStream.BatchBuildCommand(9825)
            Values(1) = 1
            Values(2) = splitedPara(1) '属性名
            Values(3) = splitedPara(2)
            Values(4) = splitedPara(3) '构件库坐标
            Values(5) = ""
            Values(6) = splitedPara(5) '调用方式
            Values(7) = splitedPara(6) '颜色
            Values(8) = 0
            Values(9) = 0
            Values(10) = 0
            ' Values(11) stores the combo index converted from its text, so -1 is stored when
            ' nothing was selected.
            Values(11) = Convert.ToInt32(splitedPara(4))
            Values(12) = 0
            Values(13) = 0
            Values(14) = 0
            Values(15) = 0
            Values(16) = 0
            Values(17) = 0
            Values(18) = 0
            Values(19) = 0
            Values(20) = 0
            ' Field 7 is written to both Values(7) and Values(21), and the last packed field is
            ' not placed in the record.
            Values(21) = splitedPara(6)
            Values(22) = ""
            Values(23) = ""
            Values(24) = ""
            Values(25) = ""

            Dim acCurSpaceId As BlockTableRecord

            Dim pline As Polyline
            Dim acTrans As Transaction
            Dim acDb As Database

            Dim bt As BlockTable
            acDb = acCurDoc.Database
            acTrans = acDb.TransactionManager.StartTransaction()
            Using acTrans
                bt = acTrans.GetObject(acDb.BlockTableId, OpenMode.ForRead)
                ' Model space is opened for write because the new polyline is appended to it.
                acCurSpaceId = acTrans.GetObject(bt.Item(BlockTableRecord.ModelSpace), OpenMode.ForWrite)


                pline = New Polyline()
                pline.SetDatabaseDefaults()

                ' Each vertex has bulge 0 and zero widths, so every segment is straight.
                ' pointArray.Length is always even, so dividing it by 2 gives a whole number of
                ' vertices.
                For i = 0 To pointArray.Length / 2 - 1
                    pline.AddVertexAt(i, New Point2d(pointArray(2 * i), pointArray(2 * i + 1)), 0, 0, 0)
                Next i
                ' The polyline stays open even when the chain returns to its start. A loop of
                ' lines then gives a first and last vertex at the same place.
                pline.Closed = False


                ' The polyline is appended and registered with the transaction before its xdata is
                ' attached and it is added to groups.
                acCurSpaceId.AppendEntity(pline)
                acTrans.AddNewlyCreatedDBObject(pline, True)
                StreamSet.BatchBuildCommand(pline.ObjectId, types.ToList, Values.ToList)

                ' The polyline always joins the NetworkToken.cq(77) group. It also joins a second
                ' group named from groupName, but only when that name is not empty after the 4436
                ' string is removed.
                AddObjsToGrp(NetworkToken.cq(77), Nothing, pline.ObjectId)
                If groupName.Replace(SolutionStream.BatchBuildCommand(4436), "") <> "" Then
                    AddObjsToGrp(groupName.Replace(SolutionStream.BatchBuildCommand(3768), SolutionStream.BatchBuildCommand(3771)), Nothing, pline.ObjectId)
                End If

                acTrans.Commit()
            End Using
        End Sub

        ''' <summary>
        ''' Compares only x and y, each with a strict tolerance of 0.01. Example: (1.005, 2) matches
        ''' (1, 2), but (1.02, 2) does not.
        ''' </summary>
        Private Function IsSamePoint(point1 As MyPoint3d, point2 As MyPoint3d) As Boolean
            Dim delt As Double = 0.01
            If Math.Abs(point1.x - point2.x) < delt And Math.Abs(point1.y - point2.y) < delt Then
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Fills commonValues with the first object's nine xdata items, then clears every slot
        ''' where a later object differs. Example: colour fields "1", "1", "2" give "". A record of
        ''' other than nine items counts as the default record, whose fields are "".
        ''' </summary>
        Private Sub GetCommonXData(objectIds As Object, ByRef typeCodes() As Integer, ByRef commonValues() As Object)
            Dim xTypes As List(Of Integer) = New List(Of Integer)
            Dim values As List(Of Object) = New List(Of Object)

            ' Both arrays are resized to nine slots before the loop, so an empty list of ids
            ' returns nine Nothing values.
            ReDim commonValues(8), typeCodes(8)
            Dim isFirst As Boolean = True
            Dim i As Integer
            Dim oneId As ObjectId
            For Each oneObj As Object In objectIds
                oneId = oneObj
                Dim result As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), oneId, xTypes, values)

                typeCodes(0) = 1001
                typeCodes(1) = 1070
                typeCodes(2) = 1000 '属性名
                typeCodes(3) = 1000
                typeCodes(4) = 1000 '构件库坐标
                typeCodes(5) = 1000
                typeCodes(6) = 1000 '调用方式
                typeCodes(7) = 1000 '颜色
                typeCodes(8) = 1000

                If isFirst Then
                    For i = 0 To 8
                        commonValues(i) = If(values.Count = 9, values(i), "")
                    Next
                    isFirst = False
                Else
                    For i = 0 To 8
                        ' AndAlso stops values(i) from being read when a record does not have nine
                        ' items. Once a slot is "", it stays "" unless every later record also
                        ' holds "" there.
                        commonValues(i) = If(values.Count = 9 AndAlso commonValues(i) = values(i), values(i), "")
                    Next

                End If
            Next

        End Sub

        ''' <summary>
        ''' Edits the 26-item xdata record of each object. For each id it loads the record into
        ''' frmLotData, shows the form modally, and writes the edited fields back. Ids in
        ''' pathDisposed, or every id when syncObjectSet is 1, get an extra tab filled from
        ''' DirectoryList data. The others have that tab removed.
        ''' </summary>
        Friend Sub BatchBuildCommand(userData As List(Of ObjectId), pathDisposed As List(Of ObjectId), syncObjectSet As Integer, pathCache As Boolean)
            If userData.Count = 0 Then Exit Sub
            On Error GoTo ending
            ' Group codes: 1001 is the application name, 1070 a 16-bit integer, 1000 a string,
            ' 1071 a 32-bit integer and 1040 a real.
            Dim types(25) As Integer
            Dim values(25) As Object
            Dim tmpList As New List(Of Integer)
            Dim tmpValues As New List(Of Object)
            types(0) = 1001
            types(1) = 1070
            types(2) = 1000 '属性名
            types(3) = 1000
            types(4) = 1000
            types(5) = 1000
            types(6) = 1000 '颜色
            types(7) = 1000
            types(8) = 1071
            types(9) = 1040
            types(10) = 1000
            types(11) = 1071
            types(12) = 1040
            types(13) = 1040
            types(14) = 1040
            types(15) = 1040
            types(16) = 1040
            types(17) = 1071
            types(18) = 1040
            types(19) = 1040
            types(20) = 1040
            types(21) = 1000
            types(22) = 1000
            types(23) = 1000
            types(24) = 1000
            types(25) = 1000
            Dim isediting As Boolean
            Dim lotForm As New frmLotData
            ' CopyXmlFile shows the total number of objects and HideAssistant the one-based
            ' position. With 3 ids, the second object shows 2.
            lotForm.CopyXmlFile.Text = userData.Count
            lotForm.HideAssistant.Text = 0
            Dim i As Long
            Dim found As Boolean
            For i = 0 To userData.Count - 1


                lotForm.HideAssistant.Text = i + 1

                StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), userData(i), tmpList, tmpValues)
                found = True
                ' Example from BatchBuildForm: mode 1 treats every id as not found, mode 2 treats
                ' ids in the cq(25) group as not found, and any other mode treats every id as
                ' found, because pathDisposed is then empty.
                If pathDisposed.Contains(userData(i)) Or syncObjectSet = 1 Then found = False
                Dim j As Integer
                ' ReDim clears every slot for each object, so nothing carries over from the
                ' previous record.
                ReDim values(25)
                For j = 0 To tmpList.Count - 1
                    values(j) = tmpValues(j)
                Next
                ' The same form is reused for every object, so the tab is removed or added again
                ' each time to suit the current object.
                If found Then
                    lotForm.SplitAspect.TabPages.Remove(lotForm.DisableTreeNode)
                Else
                    If Not lotForm.SplitAspect.TabPages.Contains(lotForm.DisableTreeNode) Then
                        lotForm.SplitAspect.TabPages.Add(lotForm.DisableTreeNode)
                    End If
                    ' pathCache both selects the tab here and is passed to the form as verify.
                    ' BatchBuildForm passes False.
                    If pathCache Then
                        lotForm.SplitAspect.SelectedTab = lotForm.DisableTreeNode
                    End If
                End If

                ' After the copy loop, j equals tmpList.Count. A record shorter than 24 items is
                ' reset to defaults with 1 in the integer slot, while slots 22 and 23 keep
                ' whatever the record held there.
                If j < 24 Then
                    values(0) = SolutionStream.BatchBuildCommand(5611)
                    values(1) = 1
                    values(2) = ""
                    values(3) = ""
                    values(4) = ""
                    values(5) = ""
                    values(6) = ""
                    values(7) = ""
                    values(8) = 0
                    values(9) = 0
                    values(10) = 0
                    values(11) = 0
                    values(12) = 0
                    values(13) = 0
                    values(14) = 0
                    values(15) = 0
                    values(16) = 0
                    values(17) = 0
                    values(18) = 0
                    values(19) = 0
                    values(20) = 0
                    values(21) = 0
                    values(24) = ""
                    values(25) = ""

                End If
                ' isediting is False only when both slot 11 and slot 15 are 0. Example: slot 11 =
                ' 3 with slot 15 = 0 still counts as editing and selects index 3.
                If values(11) = 0 And values(15) = 0 Then
                    isediting = False
                Else
                    isediting = True
                End If

                lotForm.UncheckAspect.Text = values(2)
                lotForm.ClearResource.Text = values(3)
                lotForm.ChangeMethod.Text = values(4)
                lotForm.ToggleDialog.Text = values(5)
                lotForm.ExitDialog.Text = values(6)
                lotForm.FreeSymbol.Text = values(21)
                lotForm.RegisterOutline.Text = values(22)
                lotForm.FreeAspect.Text = values(23)
                ' The box is ticked only when slot 17 equals 1, which matches the 1 or 0 written
                ' back from Convert.ToInt32 below.
                lotForm.PrintAssistant.Checked = values(17) = 1
                lotForm.QuoteProject.Text = values(9)

                If isediting Then
                    ' Only values 0 to 8 set the index. Any other value leaves the index the
                    ' reused form already had, for example from the previous object.
                    Select Case values(11)
                        Case 0
                            lotForm.ConnectPackage.SelectedIndex = 0
                        Case 1
                            lotForm.ConnectPackage.SelectedIndex = 1
                        Case 2
                            lotForm.ConnectPackage.SelectedIndex = 2
                        Case 3
                            lotForm.ConnectPackage.SelectedIndex = 3
                        Case 4
                            lotForm.ConnectPackage.SelectedIndex = 4
                        Case 5
                            lotForm.ConnectPackage.SelectedIndex = 5
                        Case 6
                            lotForm.ConnectPackage.SelectedIndex = 6
                        Case 7
                            lotForm.ConnectPackage.SelectedIndex = 7
                        Case 8
                            lotForm.ConnectPackage.SelectedIndex = 8
                    End Select

                Else
                    lotForm.ConnectPackage.SelectedIndex = 0

                End If

                lotForm.CleanComponent.Text = values(12)
                lotForm.ClonePage.Text = values(13)
                lotForm.CleanView.Text = values(14)
                lotForm.CleanSymbol.Text = values(15)
                lotForm.PrintAspect.Text = values(16)
                lotForm.NavigateDeployment.Text = values(19)
                lotForm.BatchBuildStub.Text = values(20)
                lotForm.CurrentObj = userData(i)


                If Not found Then
                    ' DirectoryList.userData.GetXData supplies the list for this id. An empty list
                    ' fills the extra tab from fields already loaded on the main tab.
                    Dim tmpValues0 As List(Of [Object]) = DirectoryList.userData.GetXData(userData(i))
                    If tmpValues0.Count = 0 Then
                        lotForm.ReplaceAssistant.Text = lotForm.ExitDialog.Text
                        lotForm.UnregisterAspect.Text = DirectoryList.GetBaseName(lotForm.FreeSymbol.Text)
                        lotForm.AddBuilder.Text = lotForm.BatchBuildStub.Text
                        lotForm.OpenSymbol.Text = lotForm.ChangeMethod.Text
                        lotForm.FindStream.Text = lotForm.UncheckAspect.Text
                        ' FindCommand's index is one less than ConnectPackage's, and it is left
                        ' alone when ConnectPackage is 0. Example: ConnectPackage 3 gives
                        ' FindCommand 2.
                        If lotForm.ConnectPackage.SelectedIndex <> 0 Then
                            lotForm.FindCommand.SelectedIndex = lotForm.ConnectPackage.SelectedIndex - 1
                        End If
                    Else
                        ' The first item is dropped, so the rest are read from index 0: items 0 to
                        ' 3 fill text fields, item 4 an index, item 5 a check state, and items 6
                        ' to 8 more text.
                        tmpValues0.RemoveAt(0)
                        lotForm.ReplaceAssistant.Text = tmpValues0(0)
                        lotForm.UnregisterAspect.Text = tmpValues0(1)
                        lotForm.AddBuilder.Text = tmpValues0(2)
                        lotForm.OpenSymbol.Text = tmpValues0(3)
                        ' Empty items 4 and 5 leave the form's current selection and check state
                        ' as they are.
                        If tmpValues0.Item(4) <> "" Then
                            lotForm.FindCommand.SelectedIndex = tmpValues0.Item(4)
                        End If
                        If tmpValues0.Item(5) <> "" Then
                            lotForm.CleanProject.Checked = CBool(tmpValues0.Item(5))
                        End If
                        lotForm.FormatReference.Checked = Not lotForm.CleanProject.Checked
                        ' DeployActivator is called directly as an event handler, with a new
                        ' sender and empty arguments. It runs after the two check states are set
                        ' and before items 6 to 8 are loaded.
                        lotForm.DeployActivator(New Object, New EventArgs)

                        lotForm.FindStream.Text = tmpValues0.Item(6)
                        lotForm.ViewDialog.Text = tmpValues0.Item(7)
                        lotForm.SaveStub.Text = tmpValues0.Item(8)
                        ' This makes sure item 9 exists. If ViewStack.ChangeMethod rejects the
                        ' current item 9, the 15726 string is inserted at 9 and the old item moves
                        ' to 10. If the list is shorter than 10 items, the string is appended.
                        If tmpValues0.Count > 9 Then
                            If Not ViewStack.ChangeMethod(tmpValues0.Item(9)) Then
                                tmpValues0.Insert(9, SolutionStream.BatchBuildCommand(15726))
                            End If
                        Else
                            tmpValues0.Add(SolutionStream.BatchBuildCommand(15726))

                        End If
                        ' When item 9 converts to False, the fields loaded from the list are
                        ' overwritten with the same defaults used for an empty list.
                        If Not Convert.ToBoolean(tmpValues0.Item(9)) Then
                            lotForm.ReplaceAssistant.Text = lotForm.ExitDialog.Text
                            lotForm.UnregisterAspect.Text = DirectoryList.GetBaseName(lotForm.FreeSymbol.Text)
                            lotForm.AddBuilder.Text = lotForm.BatchBuildStub.Text
                            lotForm.OpenSymbol.Text = lotForm.ChangeMethod.Text
                            lotForm.FindStream.Text = lotForm.UncheckAspect.Text
                            If lotForm.ConnectPackage.SelectedIndex <> 0 Then
                                lotForm.FindCommand.SelectedIndex = lotForm.ConnectPackage.SelectedIndex - 1
                            End If
                        End If
                        ' Items from 10 on go to SetListPrevNums. After an insert at 9, the
                        ' displaced item is the first of them.
                        If tmpValues0.Count > 10 Then
                            lotForm.SetListPrevNums(tmpValues0.GetRange(10, tmpValues0.Count - 10))
                        End If
                    End If
                    Dim tmpValues1 As String = DirectoryList.userData.XmlGalrivanParameter(SolutionStream.BatchBuildCommand(10134))
                    ' A parameter value of 2 or 3 ticks the matching option and clears
                    ' RebuildVector. Any other value leaves the options as they are.
                    If tmpValues1 = 2 Then
                        lotForm.RebuildToolbox.Checked = True

                        lotForm.RebuildVector.Checked = Not lotForm.RebuildToolbox.Checked
                    End If
                    If tmpValues1 = 3 Then
                        lotForm.UnregisterConnection.Checked = True
                        lotForm.RebuildVector.Checked = Not lotForm.UnregisterConnection.Checked
                    End If

                    lotForm.SetListFiles(DirectoryList.userData.XmlFiles)
                    lotForm.SetListOrgans(DirectoryList.userData.XmlOrgans)
                    lotForm.LoadPath.Text = DirectoryList.userData.XmlGalrivanParameter(SolutionStream.BatchBuildCommand(10018))
                    lotForm.Publish.Text = DirectoryList.userData.XmlGalrivanParameter(SolutionStream.BatchBuildCommand(10033))
                    lotForm.ListPartition.Value = DirectoryList.userData.GetXmlDate()
                    lotForm.ConnectPane.Text = DirectoryList.userData.XmlGalrivanParameter(SolutionStream.BatchBuildCommand(10088))
                    lotForm.SearchXmlFile.Text = DirectoryList.userData.XmlGalrivanParameter(SolutionStream.BatchBuildCommand(10113))
                End If
                lotForm.verify = pathCache
                Application.ShowModalDialog(lotForm)
                ' Closing the form ends the whole batch without writing this object. isDeleted
                ' skips writing only this object and moves on to the next.
                If lotForm.isClosed Then Exit Sub
                If lotForm.isDeleted Then Continue For

                ' Slots 0, 1, 8, 10, 18, 24 and 25 are not taken from the form, so they keep the
                ' values read or defaulted above.
                values(2) = lotForm.UncheckAspect.Text
                values(4) = lotForm.ChangeMethod.Text
                values(5) = lotForm.ToggleDialog.Text
                values(6) = lotForm.ExitDialog.Text
                values(3) = lotForm.ClearResource.Text
                values(9) = lotForm.QuoteProject.Text
                values(11) = lotForm.ConnectPackage.SelectedIndex
                ' Numeric fields go through ViewStack.ParseNumber and are stored as Double to
                ' match the 1040 codes at those slots. Slot 11 stores the combo index, and slot 17
                ' stores 1 or 0.
                values(12) = Convert.ToDouble(ViewStack.ParseNumber(lotForm.CleanComponent.Text))
                values(13) = Convert.ToDouble(ViewStack.ParseNumber(lotForm.ClonePage.Text))
                values(14) = Convert.ToDouble(ViewStack.ParseNumber(lotForm.CleanView.Text))
                values(15) = Convert.ToDouble(ViewStack.ParseNumber(lotForm.CleanSymbol.Text))
                values(16) = Convert.ToDouble(ViewStack.ParseNumber(lotForm.PrintAspect.Text))
                values(17) = Convert.ToInt32(lotForm.PrintAssistant.Checked)
                values(19) = Convert.ToDouble(ViewStack.ParseNumber(lotForm.NavigateDeployment.Text))
                values(20) = Convert.ToDouble(ViewStack.ParseNumber(lotForm.BatchBuildStub.Text))
                values(21) = lotForm.FreeSymbol.Text
                values(22) = lotForm.RegisterOutline.Text
                values(23) = lotForm.FreeAspect.Text
                StreamSet.BatchBuildCommand(userData(i), types.ToList, values.ToList)
                lotForm.HideAssistant.Text = i + 1
            Next
            ' Close runs only after every object has been shown. The early return on isClosed
            ' skips it.
            lotForm.Close()
ending:

        End Sub
#End Region

#Region "构件分割"
        ''' <summary>
        ''' Lets the user select closed, unclosed or circular objects, then opens the per-object
        ''' record editor for them. The selection form's choice is passed on as the editor's mode.
        ''' </summary>
        Public Sub BatchBuildForm()
            If Not NetworkToken.cf.IsRegist Then
                Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow)
                Exit Sub
            End If
            Dim lines As List(Of ObjectId) = New List(Of ObjectId)

            Dim selForm As frmSelObjProperty
            Dim selType As Integer
            On Error GoTo ending
            selForm = New frmSelObjProperty
            selForm.Text = SolutionStream.BatchBuildCommand(12910)
            selForm.IsClosedFind = True
            selForm.IsUnClosedFind = True
            selForm.IsCircle = True
            Application.ShowModalDialog(selForm)
            ' isNewOrOldOrManual is read before the form is closed. An empty selection ends the
            ' command before the editor opens.
            lines = selForm.sset
            selType = selForm.isNewOrOldOrManual
            selForm.Close()
            If lines.Count = 0 Then
                Exit Sub
            End If

            Dim existingLines As New List(Of ObjectId)
            ' Only mode 2 loads the cq(25) group. The editor then treats that group's members as
            ' not found and fills their extra tab.
            If selType = 2 Then
                existingLines = GetGroupSSet(NetworkToken.cq(25).ToString)
            End If
            BatchBuildCommand(lines, existingLines, selType, False)

ending:

        End Sub
#End Region
#Region "不启用该功能"
        ''' <summary>
        ''' After the IsRegist test, this only shows frmCalcLB modally. Errors end the command with
        ''' no message.
        ''' </summary>
        Public Sub DisableAspect()
            If Not NetworkToken.cf.IsRegist Then
                Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow)
                Exit Sub
            End If
            On Error GoTo ending
            Application.ShowModalDialog(New frmCalcLB)

ending:
        End Sub
#End Region
        ''' <summary>
        ''' Holds the number and type a FindAll predicate needs, because Predicate(Of MyPoint3d)
        ''' receives only the entry itself.
        ''' </summary>
        Friend Class OptionsConverter
            Public userData As String
            Public xa As Integer
            ''' <summary>
            ''' Accepts an entry whose number equals userData exactly and whose Type is xa or 0.
            ''' Example: with xa = 2, entries of Type 2 and Type 0 pass and Type 1 fails.
            ''' </summary>
            Public Function BatchBuildCommand(userData As MyPoint3d) As Boolean
                Return userData.number = Me.userData And
                    (userData.Type = xa Or userData.Type = 0)
            End Function
        End Class
    End Module
End Namespace
