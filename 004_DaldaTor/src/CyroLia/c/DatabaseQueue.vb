' Builds block definitions in the active drawing, inserts references to them with filled attribute
' values, and later reads or rewrites those values. Three definitions are made here: a circle with
' a column of fourteen attributes, stored under the name that
' SolutionStream.BatchBuildCommand(9232) returns, and two cross-shaped markers with three or four
' attributes, stored under a name the caller gives. Each insert routine looks its definition up by
' name, so the definition must exist before the matching insert runs. Attributes are found by
' comparing tags with strings from SolutionStream.BatchBuildCommand, so the builders, inserters,
' readers and updaters must keep using the same tag numbers. The module holds no state of its own:
' each routine that touches the drawing starts its own transaction on the database of the MDI
' active document, and builders that switch the current layer put the saved one back after that
' transaction ends.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports Teigha.Colors
Imports Teigha.Runtime
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports DaldaTor

Namespace CyroLia.c
''' <summary>
''' Every member is Public and shared, as in any Module. BatchBuildCommand and UncheckAspect are
''' overloaded, and the argument types pick the overload that runs. For example, a MyPoint3d first
''' argument reaches the fourteen-attribute inserter, while a String first argument followed by a
''' MyPoint3d reaches a cross inserter.
''' </summary>
Module DatabaseQueue

    ''' <summary>
    ''' Creates the definition named by SolutionStream.BatchBuildCommand(9232) only when the drawing
    ''' lacks it. The definition holds a circle at the origin and fourteen attribute definitions
    ''' stacked downwards to its right. The method returns True on every path that ends normally,
    ''' whether the block was built, was already there, or the gate below declined.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As Boolean) As Boolean

        Dim layerOldObject As ObjectId
        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Dim activeEditor As Editor = activeDocument.Editor

        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()
            ' When ConfigStream.OrderFunction returns False, the method returns True at once. The
            ' Using block disposes the transaction without a commit, so nothing changes and the
            ' current layer has not been touched yet.
            If Not ConfigStream.OrderFunction(ConditionSite.userData) Then Return True
            Dim batchObject As BlockTable = trans.GetObject(activeDatabase.BlockTableId, 0)
            ' Building happens only when the block table lacks this name, so repeated calls leave
            ' an existing definition, and any references to it, as they are. The table was opened
            ' with mode 0, which is OpenMode.ForRead.
            If Not batchObject.Has(SolutionStream.BatchBuildCommand(9232)) Then
                ' MenuSettings.BatchBuildCommand() is called here and its Boolean result is
                ' discarded.
                MenuSettings.BatchBuildCommand()
                Dim newPe As Double = Convert.ToDouble(NetworkToken.ChangeMethod(CStr(NetworkToken.cq(3))))
                ' The text height for every attribute is read the same way from
                ' NetworkToken.cq(2). The same value is also the vertical step between attributes.
                Dim fontMap As Double = Convert.ToDouble(NetworkToken.ChangeMethod(CStr(NetworkToken.cq(2))))
                Dim nameObjectProperty As String = NetworkToken.cq(1).ToString()
                ' AssemblyQueue.BatchBuildCommand receives the circle's layer name before that
                ' name is used to index the LayerTable below. Its Boolean result goes into ns.
                Dim ns As Boolean = AssemblyQueue.BatchBuildCommand(nameObjectProperty)
                ' The current layer is saved before it is changed, so it can be restored after the
                ' transaction. When the definition already exists, layerOldObject stays
                ' ObjectId.Null and nothing is restored.
                layerOldObject = activeDatabase.Clayer
                Dim ranges As LayerTable = trans.GetObject(activeDatabase.LayerTableId, OpenMode.ForRead)
                ' Making this layer current means objects that call SetDatabaseDefaults afterwards
                ' take it as their layer, until Clayer is switched again.
                activeDatabase.Clayer = ranges(nameObjectProperty)
                Dim newLayerEntityName As LayerTableRecord = trans.GetObject(ranges.Item(nameObjectProperty), OpenMode.ForWrite)
                ' The layer record is opened for write and recoloured to ACI 1. Entities on it
                ' with ByLayer colour, such as the circle below, show that colour.
                newLayerEntityName.Color = Color.FromColorIndex(ColorMethod.ByAci, 1)
                Dim batchRecord As New BlockTableRecord
                batchRecord.Name = SolutionStream.BatchBuildCommand(9232)
                ' UpgradeOpen switches the block table from read to write, which Add requires.
                ' AddNewlyCreatedDBObject then hands the new record to the transaction, so it is
                ' committed or discarded with everything else.
                batchObject.UpgradeOpen()
                batchObject.Add(batchRecord)
                trans.AddNewlyCreatedDBObject(batchRecord, True)
                'Insert Circle at Origin
                Dim currentSpaceObject As BlockTableRecord = activeDatabase.CurrentSpaceId.GetObject(OpenMode.ForWrite)
                Try
                    ' The new record is fetched again through the table and opened for write. If
                    ' that lookup throws, the empty Catch keeps the record object created above,
                    ' so later appends go to the same record either way.
                    batchRecord = batchObject.Item(SolutionStream.BatchBuildCommand(9232)).GetObject(OpenMode.ForWrite)
                Catch
                End Try
                Dim locationFilter As New Point3d(0, 0, 0)
                AssemblyQueue.BatchBuildCommand(CStr(NetworkToken.cq(1)))
                Dim circleObject As New Circle
                circleObject.SetDatabaseDefaults()
                ' The circle is centred on the definition origin, so the insertion point of every
                ' reference is the circle's centre.
                circleObject.Center = locationFilter
                circleObject.Radius = newPe
                circleObject.Layer = CStr(NetworkToken.cq(1))
                ' Colour index 256 is ByLayer, so the circle shows the ACI 1 colour set on its
                ' layer. Its layer is assigned explicitly because Clayer is switched to the text
                ' layer afterwards.
                circleObject.ColorIndex = 256
                Dim objectObject As ObjectId = batchRecord.AppendEntity(circleObject)
                trans.AddNewlyCreatedDBObject(circleObject, True)
                'Get Property for Text
                Dim textColor As Short = CShort(Convert.ToInt32(NetworkToken.cq(49)))
                Dim originObject As String = CStr(NetworkToken.cq(12))
                Dim objectExtra As Boolean = AssemblyQueue.BatchBuildCommand(originObject)
                newLayerEntityName = trans.GetObject(ranges.Item(originObject), OpenMode.ForWrite)
                newLayerEntityName.Color = Color.FromColorIndex(ColorMethod.ByAci, 1)
                ' Switching Clayer to the text layer named by NetworkToken.cq(12) before the
                ' attributes are created makes each SetDatabaseDefaults call put its attribute on
                ' this layer. That layer's record was recoloured to ACI 1 just above.
                activeDatabase.Clayer = ranges(originObject)

                Dim valueStart As Double() = New Double(3) {}
                ' The attribute column starts three radii to the right of the centre, at the
                ' centre's height. With radius 2, the first attribute sits at (6, 0, 0).
                valueStart(0) = locationFilter.X + 3 * newPe
                valueStart(1) = locationFilter.Y
                valueStart(2) = locationFilter.Z

                Dim scaleApp11 As AttributeDefinition
                Dim scaleApp11ID As ObjectId
                Dim scaleApp12 As AttributeDefinition
                Dim scaleApp12ID As ObjectId
                Dim scaleApp13 As AttributeDefinition
                Dim scaleApp13ID As ObjectId
                Dim scaleApp14 As AttributeDefinition
                Dim scaleApp14ID As ObjectId
                Dim scaleApp15 As AttributeDefinition
                Dim scaleApp15ID As ObjectId
                Dim scaleApp16 As AttributeDefinition
                Dim scaleApp16ID As ObjectId
                Dim scaleApp17 As AttributeDefinition
                Dim scaleApp17ID As ObjectId
                Dim scaleApp18 As AttributeDefinition
                Dim scaleApp18ID As ObjectId
                Dim scaleApp19 As AttributeDefinition
                Dim scaleApp20 As AttributeDefinition
                Dim scaleApp20ID As ObjectId
                Dim scaleApp21 As AttributeDefinition
                Dim scaleApp21ID As ObjectId
                Dim scaleApp22 As AttributeDefinition
                Dim scaleApp22ID As ObjectId
                Dim scaleApp23 As AttributeDefinition
                Dim scaleApp24 As AttributeDefinition
                Dim scaleApp24ID As ObjectId
                With trans
                    Dim origin As New Teigha.Geometry.Point3d(0, 0, 0)
                    Dim pointOfBlockref As New BlockReference(origin, batchRecord.ObjectId)

                    ' The first attribute is the only one left visible and the only one given
                    ' textColor. The thirteen after it are Invisible and keep their default
                    ' colour.
                    scaleApp11 = New AttributeDefinition
                    scaleApp11.SetDatabaseDefaults()
                    scaleApp11.ColorIndex = textColor
                    scaleApp11.Height = fontMap
                    scaleApp11.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))
                    ' Tags are the keys that the insert, read and update routines match on. All
                    ' fourteen tag numbers used in this column are ones that
                    ' BatchBuildCommand(MyPoint3d, String, …) fills when it inserts this block.
                    scaleApp11.Tag = SolutionStream.BatchBuildCommand(13891)
                    scaleApp11ID = batchRecord.AppendEntity(scaleApp11)
                    trans.AddNewlyCreatedDBObject(scaleApp11, True)
                    ' After each attribute, the next position moves down by one text height. With
                    ' height 2.5, the second attribute sits at y = -2.5, the third at -5, and the
                    ' fourteenth at -13 × 2.5 = -32.5.
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp12 = New AttributeDefinition
                    scaleApp12.SetDatabaseDefaults()
                    scaleApp12.Height = fontMap
                    ' Invisible attributes still carry their text in every reference, so the
                    ' readers and updaters further down can use them as stored data.
                    scaleApp12.Invisible = True
                    scaleApp12.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp12.Tag = SolutionStream.BatchBuildCommand(9485)
                    scaleApp12ID = batchRecord.AppendEntity(scaleApp12)
                    trans.AddNewlyCreatedDBObject(scaleApp12, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp13 = New AttributeDefinition
                    scaleApp13.SetDatabaseDefaults()
                    scaleApp13.Height = fontMap
                    scaleApp13.Invisible = True
                    scaleApp13.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp13.Tag = SolutionStream.BatchBuildCommand(9488)
                    scaleApp13ID = batchRecord.AppendEntity(scaleApp13)
                    trans.AddNewlyCreatedDBObject(scaleApp13, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp14 = New AttributeDefinition
                    scaleApp14.SetDatabaseDefaults()
                    scaleApp14.Height = fontMap
                    scaleApp14.Invisible = True
                    scaleApp14.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp14.Tag = SolutionStream.BatchBuildCommand(13919)
                    scaleApp14ID = batchRecord.AppendEntity(scaleApp14)
                    trans.AddNewlyCreatedDBObject(scaleApp14, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp15 = New AttributeDefinition
                    scaleApp15.SetDatabaseDefaults()
                    scaleApp15.Height = fontMap
                    scaleApp15.Invisible = True
                    scaleApp15.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp15.Tag = SolutionStream.BatchBuildCommand(13924)
                    scaleApp15ID = batchRecord.AppendEntity(scaleApp15)
                    trans.AddNewlyCreatedDBObject(scaleApp15, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp16 = New AttributeDefinition
                    scaleApp16.SetDatabaseDefaults()
                    scaleApp16.Height = fontMap
                    scaleApp16.Invisible = True
                    scaleApp16.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp16.Tag = SolutionStream.BatchBuildCommand(14726)
                    scaleApp16ID = batchRecord.AppendEntity(scaleApp16)
                    trans.AddNewlyCreatedDBObject(scaleApp16, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp17 = New AttributeDefinition
                    scaleApp17.SetDatabaseDefaults()
                    scaleApp17.Height = fontMap
                    scaleApp17.Invisible = True
                    scaleApp17.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp17.Tag = SolutionStream.BatchBuildCommand(16239)
                    scaleApp17ID = batchRecord.AppendEntity(scaleApp17)
                    trans.AddNewlyCreatedDBObject(scaleApp17, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp18 = New AttributeDefinition
                    scaleApp18.SetDatabaseDefaults()
                    scaleApp18.Height = fontMap
                    scaleApp18.Invisible = True
                    scaleApp18.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp18.Tag = SolutionStream.BatchBuildCommand(16242)
                    scaleApp18ID = batchRecord.AppendEntity(scaleApp18)
                    trans.AddNewlyCreatedDBObject(scaleApp18, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp19 = New AttributeDefinition
                    scaleApp19.SetDatabaseDefaults()
                    scaleApp19.Height = fontMap
                    scaleApp19.Invisible = True
                    scaleApp19.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))
                    scaleApp19.Tag = SolutionStream.BatchBuildCommand(14359)
                    ' This is the only attribute in the column with a non-empty default value,
                    ' taken from SolutionStream.BatchBuildCommand(5885). A reference keeps it
                    ' unless the inserter writes this tag.
                    scaleApp19.TextString = SolutionStream.BatchBuildCommand(5885)
                    batchRecord.AppendEntity(scaleApp19)
                    trans.AddNewlyCreatedDBObject(scaleApp19, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp20 = New AttributeDefinition
                    scaleApp20.SetDatabaseDefaults()
                    scaleApp20.Height = fontMap
                    scaleApp20.Invisible = True
                    scaleApp20.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))
                    scaleApp20.Tag = SolutionStream.BatchBuildCommand(14717)
                    ' Empty default text means a reference shows nothing for this tag until an
                    ' insert or update routine writes a value.
                    scaleApp20.TextString = ""
                    scaleApp20ID = batchRecord.AppendEntity(scaleApp20)
                    trans.AddNewlyCreatedDBObject(scaleApp20, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp21 = New AttributeDefinition
                    scaleApp21.SetDatabaseDefaults()
                    scaleApp21.Height = fontMap
                    scaleApp21.Invisible = True
                    scaleApp21.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp21.Tag = SolutionStream.BatchBuildCommand(13894)
                    scaleApp21.TextString = ""
                    scaleApp21ID = batchRecord.AppendEntity(scaleApp21)
                    trans.AddNewlyCreatedDBObject(scaleApp21, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp22 = New AttributeDefinition
                    scaleApp22.SetDatabaseDefaults()
                    scaleApp22.Height = fontMap
                    scaleApp22.Invisible = True
                    scaleApp22.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp22.Tag = SolutionStream.BatchBuildCommand(14729)
                    scaleApp22.TextString = ""
                    scaleApp22ID = batchRecord.AppendEntity(scaleApp22)
                    trans.AddNewlyCreatedDBObject(scaleApp22, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp23 = New AttributeDefinition
                    scaleApp23.SetDatabaseDefaults()
                    scaleApp23.Height = fontMap
                    scaleApp23.Invisible = True
                    scaleApp23.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    scaleApp23.Tag = SolutionStream.BatchBuildCommand(14758)
                    scaleApp23.TextString = ""
                    batchRecord.AppendEntity(scaleApp23)
                    trans.AddNewlyCreatedDBObject(scaleApp23, True)
                    valueStart(1) = valueStart(1) - fontMap

                    scaleApp24 = New AttributeDefinition
                    scaleApp24.SetDatabaseDefaults()
                    scaleApp24.Height = fontMap
                    scaleApp24.Invisible = True
                    scaleApp24.Position = New Teigha.Geometry.Point3d(valueStart(0), valueStart(1), valueStart(2))

                    ' The last attribute's tag, 10601, is the one the inserter writes only when
                    ' its colour argument is 2. The group readers turn its text into ParentObject.
                    scaleApp24.Tag = SolutionStream.BatchBuildCommand(10601)
                    scaleApp24.TextString = ""
                    scaleApp24ID = batchRecord.AppendEntity(scaleApp24)
                    trans.AddNewlyCreatedDBObject(scaleApp24, True)
                End With
            End If
            ' Committing keeps the new definition, its entities and the layer recolouring
            ' together. If any step above throws, the Using block disposes the transaction
            ' uncommitted and none of them are kept.
            trans.Commit()
        End Using

        ' Clayer is restored after the transaction has closed, and only when the building branch
        ' saved it.
        If layerOldObject <> ObjectId.Null Then activeDatabase.Clayer = layerOldObject
        Return True

    End Function

    ''' <summary>
    ''' Erases every block definition whose name equals SolutionStream.BatchBuildCommand(9232). On
    ''' Error Resume Next is in force for the whole method, so a statement that fails is skipped and
    ''' execution carries on with the next one. The method returns True whatever happens.
    ''' </summary>
    Public Function BatchBuildCommand() As Boolean

        'Get active document, database, editor 
        On Error Resume Next
        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Dim activeEditor As Editor = activeDocument.Editor
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()
            Dim origin0 As Teigha.DatabaseServices.BlockTable
            Dim valueStart0 As Teigha.DatabaseServices.ObjectId
            Dim scaleInMap0 As Teigha.DatabaseServices.BlockTableRecord
            origin0 = trans.GetObject(activeDatabase.BlockTableId, 0)
            'ListBLOCK
            For Each valueStart0 In origin0
                ' The third argument True opens a record even if it is already erased, so the name
                ' comparison sees every entry the table yields.
                scaleInMap0 = trans.GetObject(valueStart0, 0, True)
                If scaleInMap0.Name = SolutionStream.BatchBuildCommand(9232) Then
                    ' Records come back read-only, so each match is upgraded to write before
                    ' Erase.
                    scaleInMap0.UpgradeOpen()
                    scaleInMap0.Erase()
                End If
            Next
            ' The loop does not stop at the first match, so every record with that name is erased.
            ' The commit then makes all the erasures permanent together.
            trans.Commit()
        End Using

        Return True

    End Function

    ''' <summary>
    ''' Builds a cross-shaped block definition named userData when pathDisposed is True, with three
    ''' attribute definitions whose layout depends on NetworkToken.cq(44). It returns True only when
    ''' the name already exists in the block table. After a fresh build, a declined prompt,
    ''' pathDisposed False, or any runtime error, it returns False.
    ''' </summary>
    Public Function BuildCrossBlock(ByVal userData As String, ByVal pathDisposed As Boolean) As Boolean

        Dim layerOldObject As ObjectId
        ' When NetworkToken.cf.IsRegist() returns False, the dialog from frmRegistrationShow is
        ' shown modally and the method stops with False before the drawing is touched.
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Return False
        End If

        Dim userInput As Integer
        Dim originHeight As Double
        Dim rotationAngle As Double
        Dim Dr As Boolean
        BuildCrossBlock = False
        Dim arrayPreview(2) As Double
        Dim originPosition(2) As Double
        ' From here on, any runtime error jumps to L0. L0 still restores a saved current layer,
        ' and the function value then stays False.
        On Error GoTo L0
        Dim scaleInMap As String

        ' Not binds tighter than And, so this reads (Not MenuSettings.BatchBuildCommand()) And
        ' pathDisposed. And does not short-circuit, so the call runs even when pathDisposed is
        ' False. The prompt offers the parameter dialog, and answering No ends the method with
        ' False.
        If Not MenuSettings.BatchBuildCommand() And pathDisposed Then
            userInput = System.Windows.Forms.MessageBox.Show(CStr(SolutionStream.BatchBuildCommand(10294) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339)), SolutionStream.BatchBuildCommand(16599), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)
            If userInput = vbYes Then
                Dim frm As New DaldaTor.frmParameter
                Application.ShowModalDialog(frm)
            Else
                Return False
            End If
        End If
        ' MenuSettings.BatchBuildCommand() is asked again after the dialog. If it still returns
        ' False, or it returned False with pathDisposed False so no prompt appeared, Exit Function
        ' returns the False set above.
        If Not MenuSettings.BatchBuildCommand() Then Exit Function
        BuildCrossBlock = False
        'Get active document, database, editor

        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Dim activeEditor As Editor = activeDocument.Editor
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()
            Dim batchObject As BlockTable = trans.GetObject(activeDatabase.BlockTableId, OpenMode.ForRead)
            ' An existing name counts as success. The method returns True at once, and the Using
            ' block disposes the transaction uncommitted, which loses nothing because no change
            ' was made yet.
            If batchObject.Has(userData) Then
                BuildCrossBlock = True
                Exit Function
            End If
            ' With pathDisposed False nothing is built and the empty transaction is committed, so
            ' a missing name gives False.
            If pathDisposed Then
                layerOldObject = activeDatabase.Clayer
                ' The cross goes on the layer named by NetworkToken.cq(31).
                ' AssemblyQueue.BatchBuildCommand gets the name before the LayerTable is indexed
                ' with it. Clayer is switched to it so the attribute definitions, which call
                ' SetDatabaseDefaults, land on that layer.
                scaleInMap = NetworkToken.cq(31).ToString()
                AssemblyQueue.BatchBuildCommand(scaleInMap)
                Dim ranges As LayerTable = trans.GetObject(activeDatabase.LayerTableId, OpenMode.ForRead)
                activeDatabase.Clayer = ranges(scaleInMap)

                ' Dr is True for any non-zero value of NetworkToken.cq(44). It selects between the
                ' two attribute layouts below.
                Dr = Convert.ToInt32(NetworkToken.cq(44)) <> 0

                Dim batchRecord As New BlockTableRecord
                batchRecord.Name = userData
                batchObject.UpgradeOpen()
                batchObject.Add(batchRecord)
                trans.AddNewlyCreatedDBObject(batchRecord, True)

                Dim currentSpaceObject As BlockTableRecord = activeDatabase.CurrentSpaceId.GetObject(OpenMode.ForWrite)
                batchRecord = batchObject.Item(userData).GetObject(OpenMode.ForWrite)
                Dim keyName As New Teigha.Geometry.Point3d(0, 0, 0)
                ' Two lines of length 6 cross at the definition origin. The horizontal one runs
                ' from (-3, 0, 0) to (3, 0, 0), and the vertical one below runs from (0, -3, 0) to
                ' (0, 3, 0).
                Dim lineExtra As New Point3d(keyName.X - 3, keyName.Y, keyName.Z)
                Dim positionCodeFix As New Point3d(keyName.X + 3, keyName.Y, keyName.Z)
                Dim keyNames As New Line(lineExtra, positionCodeFix)

                batchRecord.AppendEntity(keyNames)
                trans.AddNewlyCreatedDBObject(keyNames, True)

                lineExtra = New Point3d(keyName.X, keyName.Y - 3, keyName.Z)
                positionCodeFix = New Point3d(keyName.X, keyName.Y + 3, keyName.Z)
                Dim scaleApp2 As New Line(lineExtra, positionCodeFix)
                batchRecord.AppendEntity(scaleApp2)
                trans.AddNewlyCreatedDBObject(scaleApp2, True)

                ' All three attributes, in either layout, use a fixed text height of 2.25 drawing
                ' units.
                originHeight = 2.25
                If Dr Then
                    'Batch build
                    Dim pointFilter As New Teigha.Geometry.Point3d(0, 0, 0)
                    Dim blkRef As New BlockReference(pointFilter, batchRecord.ObjectId)
                    ' In this layout, tag 2139 is aligned top-left at (0.3, 0.3), just above and
                    ' right of the crossing point, and is turned by rotationAngle.
                    Dim positionTagFix As New Point3d(keyName.X + 0.3, keyName.Y + 0.3, keyName.Z)

                    Dim scaleApp5 As New AttributeDefinition
                    scaleApp5.SetDatabaseDefaults()
                    scaleApp5.Height = originHeight
                    scaleApp5.Tag = SolutionStream.BatchBuildCommand(2139)
                    scaleApp5.VerticalMode = TextVerticalMode.TextTop
                    scaleApp5.HorizontalMode = TextHorizontalMode.TextLeft
                    scaleApp5.AlignmentPoint = positionTagFix

                    ' 2 × Atan(1) = 2 × π/4 = π/2, so the text is rotated 90 degrees and runs
                    ' upwards along the vertical arm.
                    rotationAngle = 2 * Math.Atan(1.0)
                    scaleApp5.Rotation = rotationAngle
                    scaleApp5.LinetypeScale = 0.75
                    batchRecord.AppendEntity(scaleApp5)
                    trans.AddNewlyCreatedDBObject(scaleApp5, True)

                    ' Tag 2142 is aligned bottom-right at (-0.3, -0.3), in the opposite quarter,
                    ' and stays unrotated.
                    Dim positionFixCode As New Point3d(keyName.X - 0.3, keyName.Y - 0.3, keyName.Z)
                    scaleApp5 = New AttributeDefinition
                    scaleApp5.SetDatabaseDefaults()
                    scaleApp5.Height = originHeight

                    scaleApp5.Tag = SolutionStream.BatchBuildCommand(2142)
                    scaleApp5.VerticalMode = TextVerticalMode.TextBottom
                    scaleApp5.HorizontalMode = TextHorizontalMode.TextRight
                    scaleApp5.AlignmentPoint = positionFixCode
                    scaleApp5.LinetypeScale = 0.75
                    batchRecord.AppendEntity(scaleApp5)
                    trans.AddNewlyCreatedDBObject(scaleApp5, True)

                    ' Tag 14726 sits at (0, -0.3, -0.3), the only point here with a Z offset. It
                    ' is Invisible, so it carries a value the inserter fills without showing it.
                    Dim fontCode As New Point3d(keyName.X, keyName.Y - 0.3, keyName.Z - 0.3)
                    scaleApp5 = New AttributeDefinition
                    scaleApp5.SetDatabaseDefaults()
                    scaleApp5.Height = originHeight

                    scaleApp5.Tag = SolutionStream.BatchBuildCommand(14726)
                    scaleApp5.VerticalMode = TextVerticalMode.TextTop
                    scaleApp5.HorizontalMode = TextHorizontalMode.TextRight
                    scaleApp5.Invisible = True
                    scaleApp5.AlignmentPoint = fontCode
                    batchRecord.AppendEntity(scaleApp5)
                    trans.AddNewlyCreatedDBObject(scaleApp5, True)

                Else
                    ' Without Dr, both visible tags share the alignment point (-0.3, 0.3) with
                    ' bottom-left justification. Tag 2142 stays horizontal while 2139 is rotated
                    ' 90 degrees, so both start at the same corner and run in different
                    ' directions.
                    Dim pointFilter As New Teigha.Geometry.Point3d(0, 0, 0)
                    Dim blkRef As New BlockReference(pointFilter, batchRecord.ObjectId)

                    Dim positionFixCode As New Point3d(keyName.X - 0.3, keyName.Y + 0.3, keyName.Z)
                    Dim scaleApp3 As New AttributeDefinition
                    scaleApp3.SetDatabaseDefaults()
                    scaleApp3.Height = originHeight

                    scaleApp3.Tag = SolutionStream.BatchBuildCommand(2142)
                    scaleApp3.VerticalMode = TextVerticalMode.TextBottom
                    scaleApp3.HorizontalMode = TextHorizontalMode.TextLeft
                    scaleApp3.AlignmentPoint = positionFixCode
                    scaleApp3.LinetypeScale = 0.75
                    batchRecord.AppendEntity(scaleApp3)
                    trans.AddNewlyCreatedDBObject(scaleApp3, True)

                    Dim positionTagFix As New Point3d(keyName.X - 0.3, keyName.Y + 0.3, keyName.Z)
                    scaleApp3 = New AttributeDefinition
                    scaleApp3.SetDatabaseDefaults()
                    scaleApp3.Height = originHeight
                    scaleApp3.Tag = SolutionStream.BatchBuildCommand(2139)
                    scaleApp3.VerticalMode = TextVerticalMode.TextBottom
                    scaleApp3.HorizontalMode = TextHorizontalMode.TextLeft
                    scaleApp3.AlignmentPoint = positionTagFix

                    rotationAngle = 2 * Math.Atan(1.0)
                    scaleApp3.Rotation = rotationAngle
                    scaleApp3.LinetypeScale = 0.75

                    batchRecord.AppendEntity(scaleApp3)
                    trans.AddNewlyCreatedDBObject(scaleApp3, True)

                    ' The hidden 14726 attribute is placed as in the other layout, but without
                    ' justification modes.
                    Dim fontCode As New Point3d(keyName.X, keyName.Y - 0.3, keyName.Z - 0.3)
                    scaleApp3 = New AttributeDefinition
                    scaleApp3.SetDatabaseDefaults()
                    scaleApp3.Height = originHeight

                    scaleApp3.Tag = SolutionStream.BatchBuildCommand(14726)
                    scaleApp3.Invisible = True
                    scaleApp3.AlignmentPoint = fontCode
                    batchRecord.AppendEntity(scaleApp3)
                    trans.AddNewlyCreatedDBObject(scaleApp3, True)

                End If
            End If
            ' Commit keeps the new definition and its entities. Control then falls through to L0,
            ' just as on the error path.
            trans.Commit()
        End Using
L0:
        ' Clayer is restored on both the normal and the error path, but only when the building
        ' branch saved it. An error before that point leaves layerOldObject at ObjectId.Null.
        If layerOldObject <> ObjectId.Null Then activeDatabase.Clayer = layerOldObject

    End Function

    'Insert(InsertBlock) a block . Central place code 120925
    Public Function BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As MyPoint3d, ByVal syncObjectSet As String, Optional ByVal pathCache As Integer = 0, Optional ByVal idPosition As String = "", Optional ByVal categoryCount As String = "", Optional ByVal variableSet As String = "", Optional ByVal managerHandle As Double = 1) As ObjectId

        ' Inserts a reference to the block definition named userData at pathDisposed in the
        ' current space and returns the new reference's ObjectId. It fills the 2139, 2142 and
        ' 14726 attributes that BuildCrossBlock defines from idPosition, categoryCount and
        ' variableSet. pathCache is the colour index for the reference and those attributes,
        ' managerHandle is its uniform scale, and a non-empty syncObjectSet is a layer name for
        ' both.
        Dim blockRef As BlockReference
        ' A default ObjectId is ObjectId.Null, which is what the caller gets when no definition
        ' has the requested name.
        Dim ObjectoId As ObjectId = New ObjectId()
        'Get active document, database, editor
        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()
            'Check the block table for the block name: userData 
            Dim batchObject As BlockTable = trans.GetObject(activeDatabase.BlockTableId, OpenMode.ForRead)
            Dim currentSpaceObject As BlockTableRecord = trans.GetObject(activeDatabase.CurrentSpaceId, OpenMode.ForWrite)
            Dim batchRecord As BlockTableRecord = Nothing
            Dim ObjID As ObjectId
            ' The table is scanned in order. After a loop with no match, batchRecord holds the
            ' last record visited, which is why the name is compared again below rather than only
            ' tested for Nothing.
            For Each ObjID In batchObject
                batchRecord = trans.GetObject(ObjID, OpenMode.ForRead)
                If batchRecord.Name = userData Then
                    Exit For
                End If
            Next
            ' Returning inside the Using block disposes the transaction without a commit, and
            ' nothing has been added to the drawing yet.
            If batchRecord Is Nothing OrElse batchRecord.Name <> userData Then Return ObjectoId

            Dim locationList As New Point3d(pathDisposed.x, pathDisposed.y, pathDisposed.z)
            blockRef = New BlockReference(locationList, batchRecord.ObjectId)
            ' With managerHandle 2, the reference is drawn at twice the definition's size in X, Y
            ' and Z. A pathCache of 0, the default, means colour ByBlock.
            blockRef.ColorIndex = pathCache
            blockRef.ScaleFactors = New Scale3d(managerHandle, managerHandle, managerHandle)
            ' The reference must be appended and registered with the transaction before attribute
            ' references can be appended to its AttributeCollection.
            Dim Do1 As ObjectId = currentSpaceObject.AppendEntity(blockRef)
            trans.AddNewlyCreatedDBObject(blockRef, True)
            Dim scaleApp2 As AttributeCollection = blockRef.AttributeCollection
            ObjectoId = blockRef.ObjectId
            Dim currentItemData As Entity
            Dim scaleApp3 As AttributeDefinition
            Dim scaleApp4 As AttributeReference
            Dim objectData As ObjectId
            ' Each attribute definition in the block record gets a matching AttributeReference.
            ' Other entities, such as the cross lines, fail the type test and are skipped.
            For Each objectData In batchRecord
                currentItemData = trans.GetObject(objectData, OpenMode.ForRead)

                If TypeOf (currentItemData) Is AttributeDefinition Then
                    scaleApp3 = currentItemData
                    scaleApp4 = New AttributeReference
                    ' SetAttributeFromBlock copies the definition's tag, text and placement into
                    ' the reference attribute and transforms it by the reference's BlockTransform,
                    ' so the insertion point and scale carry over.
                    scaleApp4.SetAttributeFromBlock(scaleApp3, blockRef.BlockTransform)

                    ' Only the three known tags are written. Any other attribute keeps the
                    ' definition's default text, layer and colour.
                    If scaleApp4.Tag = SolutionStream.BatchBuildCommand(2139) Then
                        scaleApp4.TextString = idPosition
                        If syncObjectSet <> "" Then scaleApp4.Layer = syncObjectSet
                        scaleApp4.ColorIndex = pathCache
                    ElseIf scaleApp4.Tag = SolutionStream.BatchBuildCommand(2142) Then
                        scaleApp4.TextString = categoryCount
                        If syncObjectSet <> "" Then scaleApp4.Layer = syncObjectSet
                        scaleApp4.ColorIndex = pathCache
                    ElseIf scaleApp4.Tag = SolutionStream.BatchBuildCommand(14726) Then
                        scaleApp4.TextString = variableSet
                        If syncObjectSet <> "" Then scaleApp4.Layer = syncObjectSet
                        scaleApp4.ColorIndex = pathCache
                    End If
                    ' AdjustAlignment recomputes the text position from the alignment point for
                    ' justified attributes, such as the top-left and bottom-right ones in the
                    ' cross blocks, so they appear where the definition placed them.
                    scaleApp4.AdjustAlignment(activeDatabase)
                    Dim scaleApp5 As ObjectId = scaleApp2.AppendAttribute(scaleApp4)
                    scaleApp4.DowngradeOpen()
                    scaleApp4.Dispose()
                End If
            Next

            ' The layer is applied to the reference after its attributes are appended. An empty
            ' syncObjectSet leaves the reference on the layer it got from the defaults.
            If syncObjectSet <> "" Then blockRef.Layer = syncObjectSet
            blockRef.DowngradeOpen()
            ' QueueForGraphicsFlush asks for the new reference to be drawn once the transaction
            ' closes.
            trans.TransactionManager.QueueForGraphicsFlush()
            blockRef.Dispose()

            trans.Commit()
        End Using

        Return ObjectoId

    End Function

    'Insert(InsertBlock) a block . Central place code 120925
    Public Function BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As MyPoint3d, ByVal syncObjectSet As String, Optional ByVal pathCache As Integer = 0, Optional ByVal idPosition As String = "", Optional ByVal categoryCount As String = "", Optional ByVal variableSet As String = "", Optional ByVal managerHandle As String = "", Optional ByVal idAvailable As Double = 1) As ObjectId

        ' Follows the same steps as the overload above, but for the four-attribute cross built by
        ' BuildFourAttributeCrossBlock. idPosition goes to tag 16680, managerHandle (here a
        ' string) to 14726, categoryCount to 16685 and variableSet to 16239, while idAvailable is
        ' the uniform scale. The two overloads differ only in the type of their eighth parameter.
        Dim blockRef As BlockReference
        Dim ObjectoId As ObjectId = New ObjectId()
        'Get active document, database, editor
        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()
            'Check the block table for the block name: userData 
            Dim batchObject As BlockTable = trans.GetObject(activeDatabase.BlockTableId, OpenMode.ForRead)
            Dim currentSpaceObject As BlockTableRecord = trans.GetObject(activeDatabase.CurrentSpaceId, OpenMode.ForWrite)
            Dim batchRecord As BlockTableRecord = Nothing
            Dim ObjID As ObjectId
            For Each ObjID In batchObject
                batchRecord = trans.GetObject(ObjID, OpenMode.ForRead)
                If batchRecord.Name = userData Then
                    Exit For
                End If
            Next
            If batchRecord Is Nothing OrElse batchRecord.Name <> userData Then Return ObjectoId

            Dim locationList As New Point3d(pathDisposed.x, pathDisposed.y, pathDisposed.z)
            blockRef = New BlockReference(locationList, batchRecord.ObjectId)
            blockRef.ColorIndex = pathCache
            blockRef.ScaleFactors = New Scale3d(idAvailable, idAvailable, idAvailable)
            Dim Do1 As ObjectId = currentSpaceObject.AppendEntity(blockRef)
            trans.AddNewlyCreatedDBObject(blockRef, True)
            Dim scaleApp2 As AttributeCollection = blockRef.AttributeCollection
            ObjectoId = blockRef.ObjectId
            Dim currentItemData As Entity
            Dim scaleApp3 As AttributeDefinition
            Dim scaleApp4 As AttributeReference
            Dim objectData As ObjectId
            For Each objectData In batchRecord
                currentItemData = trans.GetObject(objectData, OpenMode.ForRead)

                If TypeOf (currentItemData) Is AttributeDefinition Then
                    scaleApp3 = currentItemData
                    scaleApp4 = New AttributeReference
                    scaleApp4.SetAttributeFromBlock(scaleApp3, blockRef.BlockTransform)

                    ' As in the other inserter, the layer and colour arguments are applied only to
                    ' attributes whose tag matches one of the four cases.
                    If scaleApp4.Tag = SolutionStream.BatchBuildCommand(16680) Then
                        scaleApp4.TextString = idPosition
                        If syncObjectSet <> "" Then scaleApp4.Layer = syncObjectSet
                        scaleApp4.ColorIndex = pathCache
                    ElseIf scaleApp4.Tag = SolutionStream.BatchBuildCommand(14726) Then
                        scaleApp4.TextString = managerHandle
                        If syncObjectSet <> "" Then scaleApp4.Layer = syncObjectSet
                        scaleApp4.ColorIndex = pathCache
                    ElseIf scaleApp4.Tag = SolutionStream.BatchBuildCommand(16685) Then
                        scaleApp4.TextString = categoryCount
                        If syncObjectSet <> "" Then scaleApp4.Layer = syncObjectSet
                        scaleApp4.ColorIndex = pathCache
                    ElseIf scaleApp4.Tag = SolutionStream.BatchBuildCommand(16239) Then
                        scaleApp4.TextString = variableSet
                        If syncObjectSet <> "" Then scaleApp4.Layer = syncObjectSet
                        scaleApp4.ColorIndex = pathCache
                    End If
                    scaleApp4.AdjustAlignment(activeDatabase)
                    Dim scaleApp5 As ObjectId = scaleApp2.AppendAttribute(scaleApp4)
                    scaleApp4.DowngradeOpen()
                    scaleApp4.Dispose()
                End If
            Next

            If syncObjectSet <> "" Then blockRef.Layer = syncObjectSet
            blockRef.DowngradeOpen()
            trans.TransactionManager.QueueForGraphicsFlush()
            blockRef.Dispose()

            trans.Commit()
        End Using

        Return ObjectoId

    End Function

    ''' <summary>
    ''' Builds the four-attribute cross definition named userData when pathDisposed is True, on the
    ''' layer named by NetworkToken.cq(34). objectMap is set True only when the name is already
    ''' present, so a freshly built definition also yields False. The result therefore tells a
    ''' pre-existing name apart from every other outcome.
    ''' </summary>
    Public Function BuildFourAttributeCrossBlock(ByVal userData As String, ByVal pathDisposed As Boolean) As Boolean

        Dim objectMap As Boolean = False
        Dim intResult As Integer
        Dim layerName As String
        Dim scaleInMap As Double
        Dim layerOldObject As ObjectId
        ' Same registration gate as BuildCrossBlock: the dialog is shown modally and False
        ' returned before any drawing work.
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Return False
        End If

        objectMap = False

        ' Same prompt sequence as BuildCrossBlock, with a different caption string. Both checks
        ' call MenuSettings.BatchBuildCommand(), so its result is read twice.
        If Not MenuSettings.BatchBuildCommand() And pathDisposed Then
            intResult = System.Windows.Forms.MessageBox.Show(CStr(SolutionStream.BatchBuildCommand(10294) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339)), SolutionStream.BatchBuildCommand(16692), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)
            If intResult <> vbYes Then
                Return False
            Else
                Dim frm As New DaldaTor.frmParameter
                Application.ShowModalDialog(frm)
            End If
        End If
        If Not MenuSettings.BatchBuildCommand() Then Return False

        objectMap = False

        'Get active document, database, editor

        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Dim activeEditor As Editor = activeDocument.Editor

        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()
            Dim batchObject As BlockTable = trans.GetObject(activeDatabase.BlockTableId, OpenMode.ForRead)
            ' An existing name returns True from inside the Using block, so the transaction is
            ' disposed without a commit and nothing is changed.
            If batchObject.Has(userData) Then
                objectMap = True
                Return objectMap
            End If
            If pathDisposed Then
                ' AssemblyQueue.BatchBuildCommand runs on the layer name before Clayer is saved
                ' and switched. Restoring Clayer at the end depends only on the save that follows.
                layerName = NetworkToken.cq(34).ToString()
                AssemblyQueue.BatchBuildCommand(layerName)
                layerOldObject = activeDatabase.Clayer
                Dim ranges As LayerTable = trans.GetObject(activeDatabase.LayerTableId, OpenMode.ForRead)
                activeDatabase.Clayer = ranges(layerName)

                Dim batchRecord As New BlockTableRecord
                batchRecord.Name = userData
                batchObject.UpgradeOpen()
                Dim number As ObjectId = batchObject.Add(batchRecord)
                trans.AddNewlyCreatedDBObject(batchRecord, True)

                Dim currentSpaceObject As BlockTableRecord = activeDatabase.CurrentSpaceId.GetObject(OpenMode.ForWrite)
                batchRecord = batchObject.Item(userData).GetObject(OpenMode.ForWrite)
                Dim locations As New Teigha.Geometry.Point3d(0, 0, 0)

                Dim valueStart1 As New Point3d(locations.X - 3, locations.Y, locations.Z)
                Dim positionCodeFix As New Point3d(locations.X + 3, locations.Y, locations.Z)
                Dim lineHorizontal As New Line(valueStart1, positionCodeFix)
                Dim fontStackList As ObjectId = batchRecord.AppendEntity(lineHorizontal)
                trans.AddNewlyCreatedDBObject(lineHorizontal, True)
                ' Each line gets the layer name set explicitly after being appended, in addition
                ' to the current layer having been switched to it.
                lineHorizontal.Layer = layerName

                valueStart1 = New Point3d(locations.X, locations.Y - 3, locations.Z)
                positionCodeFix = New Point3d(locations.X, locations.Y + 3, locations.Z)
                Dim lineVertical As New Line(valueStart1, positionCodeFix)
                Dim fontPosition As ObjectId = batchRecord.AppendEntity(lineVertical)
                trans.AddNewlyCreatedDBObject(lineVertical, True)
                lineVertical.Layer = layerName

                ' Text height 2.25 and the four offsets of ±0.3 from the crossing point put one
                ' attribute in each quarter around it.
                scaleInMap = 2.25
                Dim fontManagerArray As ObjectId
                Dim fontManagerCodeID As ObjectId
                Dim transferFillWhole As ObjectId
                Dim fontMapErrorCode As ObjectId
                Dim keyName1 As Point3d
                Dim fontMapInput As AttributeDefinition
                Dim fontMapChecker As AttributeDefinition
                Dim fontManagerAreaPoint As AttributeDefinition
                Dim fontMapName As AttributeDefinition
                Dim rotationAngle As Double
                'Batch build

                Dim pointFilter As New Teigha.Geometry.Point3d(0, 0, 0)

                Dim blkRef As New BlockReference(pointFilter, batchRecord.ObjectId)
                fontMapInput = New AttributeDefinition
                fontMapInput.SetDatabaseDefaults()
                fontMapInput.Height = scaleInMap
                fontMapInput.Position = locations
                fontMapInput.Tag = SolutionStream.BatchBuildCommand(16680)

                rotationAngle = 2 * Math.Atan(1.0)
                ' Tag 16680 is placed at (0.3, -0.3), below right of the centre, justified
                ' top-right and rotated π/2. Position and AlignmentPoint are both set to this
                ' point.
                keyName1 = New Point3d(locations.X + 0.3, locations.Y - 0.3, locations.Z)

                fontMapInput.VerticalMode = TextVerticalMode.TextTop
                fontMapInput.HorizontalMode = TextHorizontalMode.TextRight
                fontMapInput.AlignmentPoint = keyName1
                fontMapInput.Rotation = rotationAngle
                fontMapInput.Position = keyName1
                fontMapInput.LinetypeScale = 0.75
                fontManagerArray = batchRecord.AppendEntity(fontMapInput)
                trans.AddNewlyCreatedDBObject(fontMapInput, True)

                fontMapChecker = New AttributeDefinition
                fontMapChecker.SetDatabaseDefaults()

                ' Tag 16685 sits at (0.3, 0.3), above right, justified top-left and also rotated
                ' 90 degrees.
                keyName1 = New Point3d(locations.X + 0.3, locations.Y + 0.3, locations.Z)

                fontMapChecker.Height = scaleInMap
                fontMapChecker.Position = keyName1

                fontMapChecker.Tag = SolutionStream.BatchBuildCommand(16685)

                fontMapChecker.VerticalMode = TextVerticalMode.TextTop
                fontMapChecker.HorizontalMode = TextHorizontalMode.TextLeft
                fontMapChecker.AlignmentPoint = keyName1

                rotationAngle = 2 * Math.Atan(1.0)
                fontMapChecker.Rotation = rotationAngle
                fontMapChecker.Position = keyName1

                fontMapChecker.LinetypeScale = 0.75
                fontManagerCodeID = batchRecord.AppendEntity(fontMapChecker)
                trans.AddNewlyCreatedDBObject(fontMapChecker, True)

                fontManagerAreaPoint = New AttributeDefinition
                fontManagerAreaPoint.SetDatabaseDefaults()
                ' Tag 16239 sits at (-0.3, -0.3), below left, justified top-right and not rotated.
                keyName1 = New Point3d(locations.X - 0.3, locations.Y - 0.3, locations.Z)

                fontManagerAreaPoint.Height = scaleInMap
                fontManagerAreaPoint.Position = keyName1
                fontManagerAreaPoint.Tag = SolutionStream.BatchBuildCommand(16239)
                fontManagerAreaPoint.VerticalMode = TextVerticalMode.TextTop
                fontManagerAreaPoint.HorizontalMode = TextHorizontalMode.TextRight
                fontManagerAreaPoint.AlignmentPoint = keyName1
                fontManagerAreaPoint.LinetypeScale = 0.75
                fontManagerAreaPoint.Position = keyName1
                transferFillWhole = batchRecord.AppendEntity(fontManagerAreaPoint)
                trans.AddNewlyCreatedDBObject(fontManagerAreaPoint, True)

                fontMapName = New AttributeDefinition
                fontMapName.SetDatabaseDefaults()
                ' The invisible 14726 attribute sits at (-0.3, 0.3), above left, with default
                ' justification, so Position alone places it.
                keyName1 = New Point3d(locations.X - 0.3, locations.Y + 0.3, locations.Z)

                fontMapName.Height = scaleInMap
                fontMapName.Position = keyName1
                fontMapName.Tag = SolutionStream.BatchBuildCommand(14726)
                fontMapName.Invisible = True
                fontMapName.LinetypeScale = 0.75
                fontMapName.Position = keyName1

                fontMapErrorCode = batchRecord.AppendEntity(fontMapName)
                trans.AddNewlyCreatedDBObject(fontMapName, True)

            End If

            trans.Commit()
        End Using

        ' The saved layer is restored after the transaction. On the early True return, and when
        ' pathDisposed is False, it was never saved, so Clayer stays as it was.
        If layerOldObject <> ObjectId.Null Then activeDatabase.Clayer = layerOldObject
        Return objectMap

    End Function

    ''' <summary>
    ''' Inserts a reference to the block named userData at pathDisposed, with default colour, scale
    ''' and layer, and returns its ObjectId. It writes pathDisposed.ToString() into tag 13919 and
    ''' syncObjectSet into tag 14726. An ObjectId structure left unassigned is ObjectId.Null, which
    ''' is returned when no definition has that name.
    ''' </summary>
    Public Function UncheckAspect(ByVal userData As String, ByVal pathDisposed As MyPoint3d, ByVal syncObjectSet As String) As ObjectId

        Dim blockRef As BlockReference
        Dim ObjectoId As ObjectId
        'Get active document, database, editor
        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()
            'Check the block table for the block name: userData 
            Dim batchObject As BlockTable = trans.GetObject(activeDatabase.BlockTableId, OpenMode.ForRead)
            Dim currentSpaceObject As BlockTableRecord = trans.GetObject(activeDatabase.CurrentSpaceId, OpenMode.ForWrite)
            Dim batchRecord As BlockTableRecord = Nothing
            Dim objID As ObjectId
            For Each objID In batchObject
                batchRecord = trans.GetObject(objID, OpenMode.ForRead)
                If batchRecord.Name = userData Then
                    Exit For
                End If
            Next
            If batchRecord Is Nothing OrElse batchRecord.Name <> userData Then Return ObjectoId

            Dim locationList As New Point3d(pathDisposed.x, pathDisposed.y, pathDisposed.z)
            blockRef = New BlockReference(locationList, batchRecord.ObjectId)
            Dim Do1 As ObjectId = currentSpaceObject.AppendEntity(blockRef)
            trans.AddNewlyCreatedDBObject(blockRef, True)
            Dim scaleApp2 As AttributeCollection = blockRef.AttributeCollection
            ObjectoId = blockRef.ObjectId
            Dim currentItemData As Entity
            Dim scaleApp3 As AttributeDefinition
            Dim scaleApp4 As AttributeReference
            Dim objectData As ObjectId
            For Each objectData In batchRecord
                currentItemData = trans.GetObject(objectData, OpenMode.ForRead)

                ' The empty Line branch lets lines pass without work, so only attribute
                ' definitions become references.
                If TypeOf (currentItemData) Is Line Then
                ElseIf TypeOf (currentItemData) Is AttributeDefinition Then
                    scaleApp3 = currentItemData
                    scaleApp4 = New AttributeReference
                    scaleApp4.SetAttributeFromBlock(scaleApp3, blockRef.BlockTransform)

                    If scaleApp4.Tag = SolutionStream.BatchBuildCommand(13919) Then
                        scaleApp4.TextString = pathDisposed.ToString
                    ElseIf scaleApp4.Tag = SolutionStream.BatchBuildCommand(14726) Then
                        scaleApp4.TextString = syncObjectSet
                    End If
                    scaleApp4.AdjustAlignment(activeDatabase)
                    Dim scaleApp5 As ObjectId = scaleApp2.AppendAttribute(scaleApp4)
                    scaleApp4.DowngradeOpen()
                    scaleApp4.Dispose()
                End If
            Next

            blockRef.DowngradeOpen()
            trans.TransactionManager.QueueForGraphicsFlush()
            blockRef.Dispose()

            trans.Commit()
        End Using
        Return ObjectoId
    End Function

    ''' <summary>
    ''' Collects one MyPoint3d for each block reference in the group named by userData.ToString()
    ''' and returns them in the order GetAllEntityIds yields. Fields come from attribute tags and
    ''' from the reference's insertion point. pathDisposed chooses the source of Type: tag 13894
    ''' when False, tag 14359 when True. Objec receives the reference's ObjectId.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As Object, Optional ByVal pathDisposed As Boolean = False) As List(Of DaldaTor.MyPoint3d)

        Dim getAllCoor As New List(Of DaldaTor.MyPoint3d)
        Dim IsGroup As Boolean
        IsGroup = FuncForGroup.IsGroup(userData.ToString)

        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Dim v1 As List(Of MyPoint3d)
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()

            ' FuncForGroup.GetGroupId supplies the group's id. The group is only read, and its
            ' entities that are not block references are skipped.
            Dim getGroup As Teigha.DatabaseServices.Group = trans.GetObject(FuncForGroup.GetGroupId(CStr(userData)), OpenMode.ForRead)
            Dim getIdArray As ObjectId() = getGroup.GetAllEntityIds()
            Dim eachId As Teigha.DatabaseServices.ObjectId
            Dim ent As Entity
            For Each eachId In getIdArray
                ent = trans.GetObject(eachId, OpenMode.ForRead)

                If TypeOf (ent) Is BlockReference Then
                    Dim blk As BlockReference = ent
                    Dim oMyPoint3D As New MyPoint3d

                    Dim attCol As AttributeCollection = blk.AttributeCollection
                    For Each attId As ObjectId In attCol
                        Dim attDef As AttributeReference = trans.GetObject(attId, OpenMode.ForRead)
                        ' Each attribute is compared against the tags in turn. A reference lacking
                        ' a tag leaves the matching field at its MyPoint3d default.
                        If attDef.Tag = SolutionStream.BatchBuildCommand(13891) Then

                            oMyPoint3D.number = CType(attDef, DBText).TextString

                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(13894) Then
                            ' In the default mode, tag 13894 sets Type only when its text is
                            ' non-empty. CInt then needs numeric text, or it throws and the whole
                            ' read fails.
                            If pathDisposed = False AndAlso CType(attDef, DBText).TextString <> "" Then
                                oMyPoint3D.Type = CInt(CType(attDef, DBText).TextString)
                            End If

                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(10601) Then
                            oMyPoint3D.ParentObject = CType(attDef, DBText).TextString

                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(14359) Then
                            ' In the other mode, tag 14359 sets Type with no empty-text test, so
                            ' that tag must hold numeric text on every reference in the group.
                            If pathDisposed = True Then
                                oMyPoint3D.Type = CInt(CType(attDef, DBText).TextString)
                            End If

                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(13919) Then
                            If (ViewStack.BatchBuildCommand(CType(attDef, DBText).TextString)) Then
                                oMyPoint3D.x0 = Convert.ToDouble(NetworkToken.ChangeMethod(CType(attDef, DBText).TextString))
                            End If
                            'get yName
                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(13924) Then
                            If (ViewStack.BatchBuildCommand(CType(attDef, DBText).TextString)) Then
                                oMyPoint3D.y0 = Convert.ToDouble(NetworkToken.ChangeMethod(CType(attDef, DBText).TextString))
                            End If

                        End If

                    Next

                    ' x and y come from the reference's insertion point, not from attributes, and
                    ' z is not set here.
                    oMyPoint3D.x = blk.Position.X
                    oMyPoint3D.y = blk.Position.Y
                    ' oldNumber starts equal to the number read from tag 13891.
                    oMyPoint3D.oldNumber = CType(oMyPoint3D, DaldaTor.MyPoint3d).number

                    oMyPoint3D.Objec = eachId
                    ' ParentObject, read from tag 10601, is kept only when Type is 2; any other
                    ' Type clears it to ObjectId.Null. The fourteen-attribute inserter likewise
                    ' writes tag 10601 only when its colour argument is 2.
                    If oMyPoint3D.Type <> 2 Then
                        oMyPoint3D.ParentObject = ObjectId.Null
                    End If
                    ' Pref is reset to 0 for every collected point.
                    oMyPoint3D.Pref = 0

                    getAllCoor.Add(oMyPoint3D)

                End If
            Next

            trans.Commit()
        End Using
        v1 = getAllCoor
        Return v1

    End Function

    ''' <summary>
    ''' Reads the same fields as BatchBuildCommand(Object, Boolean), with the same tag rules. The
    ''' one difference is that Objec receives eachId.Handle instead of the ObjectId.
    ''' </summary>
    Public Function UncheckAspect(ByVal userData As Object, Optional ByVal pathDisposed As Boolean = False) As List(Of DaldaTor.MyPoint3d)

        Dim getAllCoor As New List(Of DaldaTor.MyPoint3d)
        Dim IsGroup As Boolean
        IsGroup = FuncForGroup.IsGroup(userData.ToString)

        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Dim v1 As List(Of MyPoint3d)
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()

            Dim getGroup As Teigha.DatabaseServices.Group = trans.GetObject(FuncForGroup.GetGroupId(CStr(userData)), OpenMode.ForRead)
            Dim getIdArray As ObjectId() = getGroup.GetAllEntityIds()
            Dim eachId As Teigha.DatabaseServices.ObjectId
            Dim ent As Entity
            For Each eachId In getIdArray
                ent = trans.GetObject(eachId, OpenMode.ForRead)

                If TypeOf (ent) Is BlockReference Then
                    Dim blk As BlockReference = ent
                    Dim oMyPoint3D As New MyPoint3d

                    Dim attCol As AttributeCollection = blk.AttributeCollection
                    For Each attId As ObjectId In attCol
                        Dim attDef As AttributeReference = trans.GetObject(attId, OpenMode.ForRead)
                        If attDef.Tag = SolutionStream.BatchBuildCommand(13891) Then

                            oMyPoint3D.number = CType(attDef, DBText).TextString

                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(13894) Then
                            If pathDisposed = False AndAlso CType(attDef, DBText).TextString <> "" Then
                                oMyPoint3D.Type = CInt(CType(attDef, DBText).TextString)
                            End If

                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(10601) Then
                            oMyPoint3D.ParentObject = CType(attDef, DBText).TextString

                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(14359) Then
                            If pathDisposed = True Then
                                oMyPoint3D.Type = CInt(CType(attDef, DBText).TextString)
                            End If

                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(13919) Then
                            If (ViewStack.BatchBuildCommand(CType(attDef, DBText).TextString)) Then
                                oMyPoint3D.x0 = Convert.ToDouble(NetworkToken.ChangeMethod(CType(attDef, DBText).TextString))
                            End If
                            'get yName
                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(13924) Then
                            If (ViewStack.BatchBuildCommand(CType(attDef, DBText).TextString)) Then
                                oMyPoint3D.y0 = Convert.ToDouble(NetworkToken.ChangeMethod(CType(attDef, DBText).TextString))
                            End If

                        End If

                    Next

                    oMyPoint3D.x = blk.Position.X
                    oMyPoint3D.y = blk.Position.Y
                    oMyPoint3D.oldNumber = CType(oMyPoint3D, DaldaTor.MyPoint3d).number

                    ' A Handle stays the same when the drawing is saved and reopened, while an
                    ' ObjectId is valid only within the session. Code that casts Objec back to
                    ' ObjectId, such as the list renumbering below, expects lists from the other
                    ' reader.
                    oMyPoint3D.Objec = eachId.Handle
                    If oMyPoint3D.Type <> 2 Then
                        oMyPoint3D.ParentObject = ObjectId.Null
                    End If
                    oMyPoint3D.Pref = 0

                    getAllCoor.Add(oMyPoint3D)

                End If
            Next

            trans.Commit()
        End Using
        v1 = getAllCoor
        Return v1

    End Function

    ''' <summary>
    ''' Inserts a reference to the definition built by BatchBuildCommand(Boolean) at userData's x, y
    ''' and z, colours it with syncObjectSet, and returns its ObjectId. Each of the fourteen tags is
    ''' written only when its argument is non-empty, except tag 14359, so an empty argument leaves
    ''' the definition's default text. A non-empty pathDisposed is the layer for the reference and
    ''' its number attribute.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As DaldaTor.MyPoint3d, ByVal pathDisposed As String, Optional ByVal syncObjectSet As Integer = 1, Optional ByVal pathCache As String = "", Optional ByVal idPosition As String = "", Optional ByVal categoryCount As String = "", Optional ByVal variableSet As String = "", Optional ByVal managerHandle As String = "", Optional ByVal idAvailable As String = "", Optional ByVal reasonSet As String = "", Optional ByVal fontCount As String = "", Optional ByVal syncObjectList As String = "", Optional ByVal fontMap As String = "", Optional ByVal generatorDisposed As String = "", Optional ByVal namesDisposed As String = "", Optional ByVal syncObjectCollection As String = "", Optional ByVal urlCollection As String = "") As ObjectId

        Dim objectoId As New ObjectId
        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()
            ' currentSpace holds the name of the circle-and-attributes block searched for below,
            ' not anything about the current space.
            Dim currentSpace As String = SolutionStream.BatchBuildCommand(9232)
            Dim batchObject As BlockTable = trans.GetObject(activeDatabase.BlockTableId, OpenMode.ForRead)
            Dim currentSpaceObject As BlockTableRecord = trans.GetObject(activeDatabase.CurrentSpaceId, OpenMode.ForWrite)
            Dim batchRecord1 As BlockTableRecord = Nothing

            Dim currentItem As ObjectId
            ' Each non-matching record is disposed and the variable cleared, so batchRecord1 is
            ' Nothing after the loop unless the name was found. The definition must therefore
            ' exist before this call.
            For Each currentItem In batchObject
                batchRecord1 = trans.GetObject(currentItem, OpenMode.ForRead)
                If batchRecord1.Name = currentSpace Then
                    Exit For
                Else
                    batchRecord1.Dispose()
                    batchRecord1 = Nothing
                End If
            Next

            ' InsertBlock
            Dim origin As New Teigha.Geometry.Point3d(userData.x, userData.y, userData.z)
            Dim blk1 As New BlockReference(origin, batchRecord1.ObjectId)

            ' syncObjectSet is the colour index of the reference and of its number attribute,
            ' defaulting to 1. A value of 2 also lets tag 10601 be written below.
            blk1.ColorIndex = syncObjectSet
            ' Scale is fixed at 1, unlike the cross inserters, where scale is a parameter.
            blk1.ScaleFactors = New Scale3d(1, 1, 1)
            Dim localIdCollection As ObjectId = currentSpaceObject.AppendEntity(blk1)
            trans.AddNewlyCreatedDBObject(blk1, True)
            Dim manager As AttributeCollection = blk1.AttributeCollection
            objectoId = blk1.ObjectId
            Dim keyValue As Entity
            Dim scaleApp As ObjectId
            For Each scaleApp In batchRecord1
                keyValue = trans.GetObject(scaleApp, OpenMode.ForRead)
                ' The circle is skipped, so only attribute definitions produce attribute
                ' references.
                If TypeOf (keyValue) Is Circle Then

                ElseIf TypeOf (keyValue) Is AttributeDefinition Then
                    Dim fmtc As AttributeDefinition = keyValue
                    Dim mtAttRef As New AttributeReference()
                    mtAttRef.SetAttributeFromBlock(fmtc, blk1.BlockTransform)

                    ' Only the number attribute, tag 13891, receives the layer and colour
                    ' arguments; the other attributes keep those of the definition. Each branch
                    ' joins its tag test and its non-empty test with And, which evaluates both
                    ' sides.
                    If mtAttRef.Tag = SolutionStream.BatchBuildCommand(13891) And pathCache <> "" Then

                        mtAttRef.TextString = pathCache.Replace(SolutionStream.BatchBuildCommand(3104), SolutionStream.BatchBuildCommand(3104))
                        If pathDisposed <> "" Then mtAttRef.Layer = pathDisposed
                        mtAttRef.ColorIndex = syncObjectSet

                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(9485) And idPosition <> "" Then

                        mtAttRef.TextString = idPosition
                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(9488) And categoryCount <> "" Then
                        mtAttRef.TextString = categoryCount

                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(13919) And variableSet <> "" Then
                        mtAttRef.TextString = variableSet

                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(13924) And managerHandle <> "" Then
                        mtAttRef.TextString = managerHandle

                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(14726) And idAvailable <> "" Then
                        mtAttRef.TextString = idAvailable

                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(16239) And reasonSet <> "" Then
                        mtAttRef.TextString = reasonSet

                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(16242) And fontCount <> "" Then
                        mtAttRef.TextString = fontCount

                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(14359) Then
                        ' This tag is always written: one of two fixed values chosen by
                        ' ViewStack.ParseNumber(pathCache). A non-empty syncObjectList then overrides that
                        ' choice.
                        If ViewStack.ParseNumber(pathCache) = 0 Then
                            mtAttRef.TextString = SolutionStream.BatchBuildCommand(5882)
                        Else
                            mtAttRef.TextString = SolutionStream.BatchBuildCommand(5885)
                        End If
                        If syncObjectList <> "" Then mtAttRef.TextString = syncObjectList

                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(14717) And fontMap <> "" Then
                        mtAttRef.TextString = fontMap
                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(13894) And generatorDisposed <> "" Then
                        mtAttRef.TextString = generatorDisposed
                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(14729) And namesDisposed <> "" Then
                        mtAttRef.TextString = namesDisposed
                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(14758) And syncObjectCollection <> "" Then
                        mtAttRef.TextString = syncObjectCollection
                    ElseIf mtAttRef.Tag = SolutionStream.BatchBuildCommand(10601) And urlCollection <> "" And syncObjectSet = 2 Then
                        mtAttRef.TextString = urlCollection
                    End If
                    ' AdjustAlignment recomputes justified text positions before each attribute is
                    ' appended, as in the cross inserters.
                    mtAttRef.AdjustAlignment(activeDatabase)
                    Dim scaleApp2 As ObjectId = manager.AppendAttribute(mtAttRef)
                    ' We are done using this AttributeReference and
                    ' can free its memory
                    mtAttRef.DowngradeOpen()
                    mtAttRef.Dispose()
                    mtAttRef = Nothing
                End If
            Next

            ' The layer from pathDisposed is applied to the reference after its attributes, and
            ' only when it is non-empty.
            If pathDisposed <> "" Then
                blk1.Layer = pathDisposed

            End If
            blk1.DowngradeOpen()
            ' Dispose of our inserted block now that
            ' we are done with it
            trans.TransactionManager.QueueForGraphicsFlush()
            blk1.Dispose()

            currentSpaceObject.Dispose()
            batchObject.Dispose()
            currentSpaceObject = Nothing
            batchObject = Nothing

            blk1 = Nothing

            manager = Nothing
            ' Dispose of our Transaction object
            trans.Commit()
            trans.Dispose()
        End Using

        Return objectoId

    End Function

    ''' <summary>
    ''' Rewrites attributes of the existing reference userData. Tags 14726, 16239, 16242, 14717,
    ''' 14729 and 14758 receive pathDisposed, syncObjectSet, pathCache, idPosition, categoryCount
    ''' and variableSet, in that order. An empty argument leaves its attribute unchanged.
    ''' </summary>
    Public Sub BatchBuildCommand(ByVal userData As ObjectId, Optional ByVal pathDisposed As String = "", Optional ByVal syncObjectSet As String = "", Optional ByVal pathCache As String = "", Optional ByVal idPosition As String = "", Optional ByVal categoryCount As String = "", Optional ByVal variableSet As String = "")

        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()

            ' Passing True opens the object even if it is erased, and the IsErased test below then
            ' skips it. In that case the commit changes nothing.
            Dim blk As BlockReference = trans.GetObject(userData, OpenMode.ForWrite, True)
            If Not blk Is Nothing Then
                If Not blk.IsErased Then
                    Dim attCol As AttributeCollection = blk.AttributeCollection
                    For Each attId As ObjectId In attCol
                        ' Every attribute is opened for write because its text may change.
                        ' Attributes with other tags are opened but left as they are.
                        Dim attDef As AttributeReference = trans.GetObject(attId, OpenMode.ForWrite)
                        If attDef.Tag = SolutionStream.BatchBuildCommand(14726) And Not pathDisposed = "" Then
                            attDef.TextString = pathDisposed
                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(16239) And Not syncObjectSet = "" Then
                            attDef.TextString = syncObjectSet
                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(16242) And Not pathCache = "" Then
                            attDef.TextString = pathCache
                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(14717) And Not idPosition = "" Then
                            attDef.TextString = idPosition
                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(14729) And Not categoryCount = "" Then
                            attDef.TextString = categoryCount
                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(14758) And Not variableSet = "" Then
                            attDef.TextString = variableSet
                        End If
                    Next
                End If
            End If
            trans.Commit()
            trans.Dispose()
        End Using

    End Sub

    ''' <summary>
    ''' Rewrites tag 13919 with pathDisposed and tag 13924 with syncObjectSet on the existing
    ''' reference userData. As in the six-tag update above, empty arguments and erased references
    ''' are skipped.
    ''' </summary>
    Public Sub UncheckAspect(ByVal userData As ObjectId, Optional ByVal pathDisposed As String = "", Optional ByVal syncObjectSet As String = "")

        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()

            Dim blk As BlockReference = trans.GetObject(userData, OpenMode.ForWrite, True)
            If Not blk Is Nothing Then
                If Not blk.IsErased Then
                    Dim attCol As AttributeCollection = blk.AttributeCollection
                    For Each attId As ObjectId In attCol
                        Dim attDef As AttributeReference = trans.GetObject(attId, OpenMode.ForWrite)
                        If attDef.Tag = SolutionStream.BatchBuildCommand(13919) And Not pathDisposed = "" Then
                            attDef.TextString = pathDisposed
                        ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(13924) And Not syncObjectSet = "" Then
                            attDef.TextString = syncObjectSet
                        End If
                    Next
                End If
            End If
            trans.Commit()
            trans.Dispose()
        End Using

    End Sub


    ''' <summary>
    ''' Renumbers points in place: each point that passes the test below gets its reference's number
    ''' attribute set to the prefix from SolutionStream.BatchBuildCommand(3104), followed by one
    ''' more than its numeric part. The list entry is updated to match. All changes share one
    ''' transaction and are committed together.
    ''' </summary>
    Public Sub BatchBuildCommand(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Long)
        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database

        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction
            Dim i As Long
            Dim cst As MyPoint3d
            ' An empty list skips the loop and commits an empty transaction.
            If userData.Count <> 0 Then
                For i = 0 To userData.Count - 1
                    cst = userData(CInt(i))
                    ' A point is shifted when NetworkToken.cf.Val(number) is 0 and
                    ' GetNumberWithoutPref(number) is at least pathDisposed; And evaluates both
                    ' calls for every point. With pathDisposed 5, a point whose numeric part is 4
                    ' is left alone, and one whose part is 5 becomes 6.
                    If NetworkToken.cf.Val(cst.number) = 0 And NetworkToken.cf.GetNumberWithoutPref(cst.number) >= pathDisposed Then

                        ' Objec is cast back to ObjectId, so the list must come from the reader
                        ' that stores ObjectIds. Erased references are opened but skipped below.
                        Dim blk As BlockReference = trans.GetObject(CType(cst.Objec, ObjectId), OpenMode.ForWrite, True)

                        If Not blk Is Nothing Then
                            If Not blk.IsErased Then
                                Dim attCol As AttributeCollection = blk.AttributeCollection
                                For Each attId As ObjectId In attCol
                                    Dim attDef As AttributeReference = trans.GetObject(attId, OpenMode.ForWrite)
                                    If attDef.Tag = SolutionStream.BatchBuildCommand(13891) Then
                                        ' For example, numeric part 7 becomes the prefix followed
                                        ' by "8", and the new text is also stored in cst.number.
                                        attDef.TextString = SolutionStream.BatchBuildCommand(3104) & (NetworkToken.cf.GetNumberWithoutPref(cst.number) + 1).ToString()
                                        cst.number = attDef.TextString
                                        ' cst was read from the list into a local, so it is
                                        ' written back to keep the list entry in step with the
                                        ' attribute. This matters when MyPoint3d is a value type
                                        ' and cst is only a copy.
                                        userData(CInt(i)) = cst

                                        ' Only the first 13891 attribute of each reference is
                                        ' changed.
                                        Exit For
                                    End If
                                Next
                            End If
                        End If

                    End If
                Next i
            End If
            trans.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Sets the number attribute, tag 13891, of one reference to pathDisposed.ToString(), without
    ''' the prefix that the list renumbering adds. Erased references are skipped, and only the first
    ''' matching attribute is written.
    ''' </summary>
    Public Sub BatchBuildCommand(ByVal userData As ObjectId, ByVal pathDisposed As Long)

        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction()

            Dim blk As BlockReference = trans.GetObject(userData, OpenMode.ForWrite, True)
            If Not blk Is Nothing Then
                If Not blk.IsErased Then
                    Dim attCol As AttributeCollection = blk.AttributeCollection
                    For Each attId As ObjectId In attCol
                        Dim attDef As AttributeReference = trans.GetObject(attId, OpenMode.ForWrite)
                        If attDef.Tag = SolutionStream.BatchBuildCommand(13891) Then
                            attDef.TextString = pathDisposed.ToString
                            Exit For
                        End If
                    Next
                End If
            End If
            trans.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Returns four attribute values of the reference userData, joined by the separator from
    ''' SolutionStream.BatchBuildCommand(1142), in the order of tags 13894, 14726, 14359 and 14717.
    ''' Values A, B, C and D give A, separator, B, separator, C, separator, D.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As ObjectId) As String

        BatchBuildCommand = ""

        Dim activeDocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim activeDatabase As Database = activeDocument.Database

        Dim lc As String = ""
        Dim andam As String = ""
        Dim giay As String = ""
        Dim vach As String = ""
        Using trans As Transaction = activeDatabase.TransactionManager.StartTransaction
            ' The object is opened read-only. When it is not a block reference, or lacks one of
            ' the tags, the matching part stays empty, and the result still holds three
            ' separators.
            Dim So As Entity = trans.GetObject(userData, OpenMode.ForRead)
            If TypeOf (So) Is BlockReference Then
                Dim blk As BlockReference = So

                Dim attCol As AttributeCollection = blk.AttributeCollection
                For Each attId As ObjectId In attCol
                    Dim attDef As AttributeReference = trans.GetObject(attId, OpenMode.ForRead)
                    If attDef.Tag = SolutionStream.BatchBuildCommand(13894) Then
                        lc = CType(attDef, DBText).TextString
                    ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(14359) Then
                        giay = CType(attDef, DBText).TextString
                    ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(14717) Then
                        vach = CType(attDef, DBText).TextString
                    ElseIf attDef.Tag = SolutionStream.BatchBuildCommand(14726) Then
                        andam = CType(attDef, DBText).TextString
                    End If
                Next
            End If
            trans.Commit()
        End Using

        ' Empty parts are kept, so each of the four values stays in its fixed position between
        ' separators.
        BatchBuildCommand = lc + SolutionStream.BatchBuildCommand(1142) + andam + SolutionStream.BatchBuildCommand(1142) + giay + SolutionStream.BatchBuildCommand(1142) + vach
        Return BatchBuildCommand
    End Function
End Module
End Namespace
