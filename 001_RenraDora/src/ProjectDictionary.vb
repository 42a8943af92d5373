' Provides a dialog that lists projects and, when its calculate button is pressed, rewrites
' attribute text on the block references stored for the selected project. The constructor fills
' cboGroupAtr. The click handler reads that selection and the txtZone42 text, then opens one
' transaction over the active drawing's database. For each block reference whose name passes a
' fixed comparison, it reads two values, derives two lengths and a text from them, and writes
' these into attributes chosen by tag. A progress helper is started before the loop, updated per
' block and checked for cancellation, and a closing message reports the run counter. The
' conditional imports select the AutoCAD or ZWCAD API namespaces at build time.
Imports IntegratedUI
Imports Rumbfunc
#If Not _TMW Then
#If ZWCAD = 0 Then
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
#Else
#If ZW2016 = 0 Then
Imports ZwSoft.ZwCAD.ApplicationServices
Imports ZwSoft.ZwCAD.EditorInput
Imports ZwSoft.ZwCAD.DatabaseServices
#Else
Imports ZwSoft.ZwCAD.ApplicationServices
Imports ZwSoft.ZwCAD.EditorInput
Imports ZwSoft.ZwCAD.DatabaseServices
#End If
#End If
#End If
Partial Public Class ProjectDictionary
    ''' <summary>
    ''' Cleared again in the constructor; no other shown code reads it.
    ''' </summary>
    Private selectedVal As String = ""
    Public Sub New()
        InitializeComponent()
        Dim s As String
        ' Each entry returned by SolutionSettings is added to the combo's items; the returned
        ' index is not used.
        For Each s In SolutionSettings.FreeView()
            Dim ret As Integer = VectorLayout.FreeView(OptionsScope.FreeView(cboGroupAtr), s)
        Next
        ' When the value taken from the combo's items equals a fixed number, a single fixed entry
        ' is appended after the loop.
        If EditorFactory.FreeView(OptionsScope.FreeView(cboGroupAtr)) = PackageScope.FreeView(119320) Then
            Dim ret As Integer = VectorLayout.FreeView(OptionsScope.FreeView(cboGroupAtr), NodeEventArgs.FreeView(33415))
        End If
        DeviceFactory.FreeView(cboGroupAtr, PackageScope.FreeView(119324))

        selectedVal = ""
        ' txtZone42 is later read as ltype in btnCalcLB_Click, so FreeTemplate sees every edit
        ' before a run uses that text.
        AddHandler txtZone42.TextChanged, AddressOf FreeTemplate
    End Sub

    Private Sub BtnCalcLBClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCalcLBClose.Click
        ' Hands the form to ImageScope without any processing.
        ImageScope.FreeView(Me)
    End Sub
    ''' <summary>
    ''' The ObjectIds come from SolutionSettings.acv keyed by the cboGroupAtr selection, so a
    ''' project with no stored ids skips the loop and reports the starting counter.
    ''' </summary>
    Private Sub btnCalcLB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcLB.Click
        Dim rec As Boolean
        Dim projlengs As Double
        Dim blockname As String
        Dim ltype As String = ""
        Dim project As String = ActionList.FreeView(cboGroupAtr)
        Dim projlenf As Double
        ' Shown in the final message; it advances once per block whose name matched, so three
        ' matching blocks move it forward by three steps.
        Dim newRunNo As Long = PackageScope.FreeView(119120)
        Dim bloblist As New List(Of ObjectId)
        bloblist = SolutionSettings.acv(project)
        Dim maindoc As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(maindoc)
        Dim thousandlayer As String
        Dim bl As Double
        Dim br As Double

        ' All editor work runs inside this EditorUserInteraction for the form, which is disposed
        ' before the summary message appears.
        Using edupdate As EditorUserInteraction = OutlineStream.FreeView(CType(Me, System.Windows.Forms.Form))
            ' A true result here leaves before any entity is opened, so nothing is read or
            ' written.
            If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(119124) <> 0, PackageScope.FreeView(119128) <> 0) Then Exit Sub
            ' Starts progress reporting with a value computed from bloblist; the per-block call
            ' below repeats it with the running counter.
            CommandResolver.FreeView(NodeEventArgs.FreeView(33140), PackageScope.FreeView(119132), ResourceInfo.FreeView(bloblist))
            ' One transaction covers every block; exits from inside the loop leave the Using
            ' without reaching DiskInfo.FreeView(trans), so the transaction is disposed without
            ' that step.
            Using trans As Transaction = ImageType.FreeView(NetworkResolver.FreeView(db))
                For Each nc As ObjectId In bloblist
                    Dim obj As Entity = ControlQueue.FreeView(trans, nc, CType(PackageScope.FreeView(119136), OpenMode))
                    ' Entities that are not block references are opened but otherwise skipped.
                    If TypeOf obj Is BlockReference Then
                        Dim bref As Object = obj
                        Dim brec As BlockTableRecord
                        Dim ObjBrefId As ObjectId
                        Dim ObjBref As BlockTableRecord
                        Dim attcoll As AttributeCollection
                        Dim atr As AttributeReference
                        Dim atrt As ObjectId
                        Dim lateArgs As Object()
                        ' The two OutlineStream flags select how the block name is found; in this
                        ' branch it comes from a second block table record opened by an ObjectId
                        ' read from the reference.
                        If OutlineStream.ai = PackageScope.aaa(119140) And OutlineStream.aj = PackageScope.aaa(119148) Then
                            blockname = ""
                            ' Any failure while resolving the record is swallowed, leaving
                            ' blockname as set just before, and the comparison below then decides
                            ' whether the block is skipped.
                            Try
                                Dim o As Object = ClientStream.FreeView(bref, Nothing, NodeEventArgs.FreeView(33225), New Object(PackageScope.FreeView(119156) - 1) {}, Nothing, Nothing, Nothing)
                                Dim memberName As String = NodeEventArgs.FreeView(33272)
                                lateArgs = New Object(PackageScope.FreeView(119160) - 1) {}
                                lateArgs(PackageScope.FreeView(119164)) = CType(PackageScope.FreeView(119168), OpenMode)
                                brec = CType(ClientStream.FreeView(o, Nothing, memberName, lateArgs, Nothing, Nothing, Nothing), BlockTableRecord)
                                Dim brecIdObj As Object = ClientStream.FreeView(bref, Nothing, NodeEventArgs.FreeView(33225), New Object(PackageScope.FreeView(119172) - 1) {}, Nothing, Nothing, Nothing)
                                ObjBrefId = CType(brecIdObj, ObjectId)
                                ObjBref = CType(OutlineSite.FreeView(trans, ObjBrefId, CType(PackageScope.FreeView(119176), OpenMode), PackageScope.FreeView(119180) <> 0), BlockTableRecord)
                                blockname = LineLayout.FreeView(ObjBref)
                            Catch ex As Exception
                            End Try
                        Else
                            ' Otherwise the name is read directly from the reference through a
                            ' late-bound call and converted to a string.
                            blockname = DomainSettings.FreeView(ClientStream.FreeView(bref, Nothing, NodeEventArgs.FreeView(4738), New Object(PackageScope.FreeView(119184) - 1) {}, Nothing, Nothing, Nothing))
                        End If
                        ' Only blocks whose name passes this fixed comparison are processed
                        ' further; others are left untouched and do not advance the counter.
                        If BitmapResolver.FreeView(blockname, NodeEventArgs.FreeView(13937), PackageScope.FreeView(119188) <> 0) = PackageScope.FreeView(119192) Then
                            Dim blTarget As Object = bref
                            Dim blMember As String = NodeEventArgs.FreeView(33291)
                            lateArgs = New Object(PackageScope.FreeView(119196) - 1) {}
                            lateArgs(PackageScope.FreeView(119200)) = PackageScope.FreeView(119204)
                            ' bl and br come from the same late-bound member on the reference,
                            ' called with different fixed arguments, and feed both length
                            ' calculations below.
                            bl = TreeNodeLayout.FreeView(ClientStream.FreeView(blTarget, Nothing, blMember, lateArgs, Nothing, Nothing, Nothing))
                            Dim brTarget As Object = bref
                            Dim brMember As String = NodeEventArgs.FreeView(33291)
                            lateArgs = New Object(PackageScope.FreeView(119208) - 1) {}
                            lateArgs(PackageScope.FreeView(119212)) = PackageScope.FreeView(119216)
                            br = TreeNodeLayout.FreeView(ClientStream.FreeView(brTarget, Nothing, brMember, lateArgs, Nothing, Nothing, Nothing))
                            ' rec is checked right after; when True, the run stops before this
                            ' block's attributes are written, a message is shown, the form and
                            ' progress helper are handled and the loop is abandoned.
                            UncheckStream(rec)
                            If rec Then
                                Dim ansfound As Boolean = FormProvider.FreeView(txtZone42)
                                Dim msgresult As DialogResult = ConfigService.FreeView(NodeEventArgs.FreeView(33059), NodeEventArgs.FreeView(33308), CType(PackageScope.FreeView(119220), MessageBoxButtons), CType(PackageScope.FreeView(119224), MessageBoxIcon))
                                AssistantOptions.FreeView(Me)
                                CommandResolver.FreeView()
                                Exit Sub
                            End If
                            ' The txtZone42 text is read again for each block, so one run uses the
                            ' same value unless the box changes mid-run.
                            ltype = EditorType.FreeView(txtZone42)
                            ' Both lengths take the same inputs in the same order (br, bl,
                            ' converted ltype) and differ only in which ContextDictionary.fg
                            ' method computes them.
                            projlengs = ContextDictionary.fg.HideDatabase(br, bl, SelectionCollection.FreeView(ltype))
                            projlenf = ContextDictionary.fg.ConnectAssembly(br, bl, SelectionCollection.FreeView(ltype))
                            ' The third written value is built from fixed text and ltype, not from
                            ' the block's own values.
                            thousandlayer = OutlineProvider.FreeView(NodeEventArgs.FreeView(33355), ltype)
                            attcoll = CType(ClientStream.FreeView(bref, Nothing, NodeEventArgs.FreeView(33376), New Object(PackageScope.FreeView(119228) - 1) {}, Nothing, Nothing, Nothing), AttributeCollection)
                            'looping attribute
                            For Each atrt In attcoll
                                atr = CType(ControlQueue.FreeView(trans, atrt, CType(PackageScope.FreeView(119232), OpenMode)), AttributeReference)
                                ' Each attribute is tested against three tags in turn and receives
                                ' at most one value; attributes matching none keep their text, and
                                ' the lengths are converted to text only at the write.
                                If BitmapResolver.FreeView(ComponentEventArgs.FreeView(atr), NodeEventArgs.FreeView(20906), PackageScope.FreeView(119236) <> 0) = PackageScope.FreeView(119240) Then
                                    DialogType.FreeView(atr, EditorConverter.FreeView(projlenf))
                                ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(atr), NodeEventArgs.FreeView(20903), PackageScope.FreeView(119244) <> 0) = PackageScope.FreeView(119248) Then
                                    DialogType.FreeView(atr, EditorConverter.FreeView(projlengs))
                                ElseIf BitmapResolver.FreeView(ComponentEventArgs.FreeView(atr), NodeEventArgs.FreeView(19397), PackageScope.FreeView(119252) <> 0) = PackageScope.FreeView(119256) Then
                                    DialogType.FreeView(atr, thousandlayer)
                                End If
                            Next
                            ' Incremented after the writes, so the progress call and final message
                            ' count blocks already updated.
                            newRunNo += PackageScope.FreeView(119260)
                            CommandResolver.FreeView(NodeEventArgs.FreeView(33140), PackageScope.FreeView(119264), ResourceInfo.FreeView(bloblist), newRunNo)
                            ' Cancellation is checked after each block, so every block after the
                            ' current one is skipped once it triggers.
                            If FormHelper.FreeView(CommandResolver.fz, PackageScope.FreeView(119268) <> 0, PackageScope.FreeView(119272) <> 0) Then
                                CommandResolver.FreeView()
                                Exit Sub
                            End If
                        End If
                    End If
                Next
                ' Reached only when the loop finishes without an early exit.
                DiskInfo.FreeView(trans)
            End Using
        End Using
        ' The summary joins fixed texts, ComponentInvoker.uriDisposed and the final counter, and
        ' is shown after the transaction and editor scope are disposed.
        Dim mesresult As DialogResult = ConfigService.FreeView(DomainSettings.FreeView(DatabaseSite.FreeView(DatabaseSite.FreeView(DatabaseSite.FreeView(DatabaseSite.FreeView(NodeEventArgs.FreeView(19444), ComponentInvoker.uriDisposed), NodeEventArgs.FreeView(19507)), newRunNo), NodeEventArgs.FreeView(19520))), NodeEventArgs.FreeView(18769), CType(PackageScope.FreeView(119276), MessageBoxButtons), CType(PackageScope.FreeView(119280), MessageBoxIcon))
        ' Closes progress reporting and hands the form to ImageScope, as the close button does.
        CommandResolver.FreeView()
        ImageScope.FreeView(Me)
    End Sub

End Class
