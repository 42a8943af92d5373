' Builds and inspects entities in the active document's database. OrderBookmark with points draws
' a polyline into model space and returns its ObjectId. The parameterless OrderBookmark compares a
' value read by name with a constant and acts only when they differ. One ReduceProject overload
' collects start and end coordinates of Line entities from a selection, optionally with a value
' from their XData read through FormQueue; the other tests a single Polyline. lockInitialized is
' created once when the module loads and is then shared by later calls.
Imports System
Imports System.Collections.Generic
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry

Partial Module MenuInfo
    Public lockInitialized As Object = MethodEventArgs.ReduceProject()
    Public ga As Boolean = SolutionSite.ReduceProject(96184) <> 0

    ''' <summary>
    ''' The fields lockInitialized and windowCollection of each point supply the vertex coordinates,
    ''' and each vertex is inserted at the loop index together with three values from
    ''' SolutionSite.aaa. Color, the optional layer and the closed flag are set before the polyline
    ''' is added to the model-space record and handed to the transaction, and its id is read only
    ''' after that add.
    ''' </summary>
    Public Function OrderBookmark(ByVal points As List(Of FormSerializer), Optional ByVal layerName As String = "", Optional ByVal colorIndex As Integer = 1, Optional ByVal closed As Boolean = True) As ObjectId
        Dim capa As Database
        Dim doc As Document
        Dim index As Integer
        Dim polyId As ObjectId
        polyId = New ObjectId()
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)
        Dim vertex As Point2d

        Using acTrans As Autodesk.AutoCAD.DatabaseServices.Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))
            Dim Bt As BlockTable = DirectCast(MethodHelper.ReduceProject(acTrans, DirectorySerializer.ReduceProject(capa), CType(SolutionSite.ReduceProject(96004), OpenMode)), BlockTable)
            Dim Btr As BlockTableRecord = DirectCast(MethodHelper.ReduceProject(acTrans, ImageSite.ReduceProject(Bt, BlockTableRecord.ModelSpace), CType(SolutionSite.ReduceProject(96008), OpenMode)), BlockTableRecord)
            Dim acPoly As Polyline = WindowService.ReduceProject()

            PluginProvider.ReduceProject(acPoly)

            For index = SolutionSite.ReduceProject(96012) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(96016) Step SolutionSite.ReduceProject(96044)
                ' vertex is reused across passes and rebuilt from the point at index before each
                ' insert.
                ActivatorTable.ReduceProject(vertex, AssistantEventArgs.ReduceProject(points, index).lockInitialized, AssistantEventArgs.ReduceProject(points, index).windowCollection)
                StoreSet.ReduceProject(acPoly, index, vertex, SolutionSite.aaa(96020), SolutionSite.aaa(96028), SolutionSite.aaa(96036))
            Next

            ' For one particular point count, an extra vertex is inserted at a fixed position,
            ' taken from points at fixed indices.
            If MenuItemTable.ReduceProject(points) = SolutionSite.ReduceProject(96048) Then
                ActivatorTable.ReduceProject(vertex, AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(96056)).lockInitialized, AssistantEventArgs.ReduceProject(points, SolutionSite.ReduceProject(96060)).windowCollection)
                StoreSet.ReduceProject(acPoly, SolutionSite.ReduceProject(96052), vertex, SolutionSite.aaa(96064), SolutionSite.aaa(96072), SolutionSite.aaa(96080))
            End If


            AssistantConverter.ReduceProject(acPoly, colorIndex)

            ' PackageEditor receives layerName only when the comparison of layerName with the
            ' empty string differs from a constant; otherwise the polyline keeps the layer it had
            ' when created.
            If DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(96088) <> 0) <> SolutionSite.ReduceProject(96092) Then
                PackageEditor.ReduceProject(acPoly, layerName)
            End If

            TextFileEditor.ReduceProject(acPoly, closed)
            Dim acObjectId As ObjectId = PackageService.ReduceProject(Btr, acPoly)
            SolutionType.ReduceProject(acTrans, acPoly, SolutionSite.ReduceProject(96096) <> 0)
            ' polyId starts as a new ObjectId and is overwritten here, after the polyline has been
            ' added to the model-space record.
            polyId = DatabaseProvider.ReduceProject(acPoly)
            DirectoryOptions.ReduceProject(acPoly)
            acPoly = Nothing

            ComponentHelper.ReduceProject(acTrans)
        End Using

        Return polyId
    End Function


    ''' <summary>
    ''' result keeps its starting constant unless the value read under the name from VectorDesigner
    ''' differs from a constant. In that case result changes, text built from lockInitialized is
    ''' passed to SymbolLayout with an object derived from the active document, and a constant is
    ''' written back under the same name.
    ''' </summary>
    Public Function OrderBookmark() As Boolean
        Dim result As Boolean = SolutionSite.ReduceProject(96100) <> 0
        OptionsInfo.CloneMemory(OptionsInfo.zx(SolutionSite.ReduceProject(96104), Builder.fo))
        Dim currentValue As Integer = FormType.ReduceProject(CommandTable.ReduceProject(BuilderLayout.ReduceProject(VectorDesigner.ReduceProject(21415))))
        If currentValue <> SolutionSite.ReduceProject(96108) Then
            result = SolutionSite.ReduceProject(96112) <> 0
            SymbolLayout.ReduceProject(ReferenceResolver.ReduceProject(EmulatorAttribute.ReduceProject(AspectType.ReduceProject())), SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(21432)), lockInitialized), VectorDesigner.ReduceProject(21531)), lockInitialized)))
            Symbol.ReduceProject(VectorDesigner.ReduceProject(21415), CType(SolutionSite.ReduceProject(96116), Object))
        End If
        Return result
    End Function


    ''' <summary>
    ''' lineSettings is filled in place and returned, so the caller's own list grows by one
    ''' ServerSettings for each Line found. The ids come from ConditionFactory.acv applied to a
    ''' filter string produced from Builder.fp, and entities of any other type are skipped. With
    ''' useXDataValue, .bb takes one element of the line's stored values under the fixed app name;
    ''' otherwise it takes the line's ObjectId. Either way the value passes through
    ''' CommandTable.ReduceProject.
    ''' </summary>
    Public Function ReduceProject(ByVal lineSettings As List(Of ServerSettings), ByVal useXDataValue As Boolean) As List(Of ServerSettings)
        Dim lineIds As List(Of ObjectId)
        Dim filter As String
        Dim values As List(Of Object)
        Dim typeCodes As List(Of Integer) = ProjectAttribute.ReduceProject()
        values = SelectionType.ReduceProject()
        lineIds = AssemblyDesigner.ReduceProject()
        Dim source As Object = Builder.fp
        Dim capa As Database
        Dim doc As Document
        Dim index As Integer
        Dim args As Object() = New Object(SolutionSite.ReduceProject(96120) - 1) {}
        args(SolutionSite.ReduceProject(96124)) = SolutionSite.ReduceProject(96128)
        filter = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(source, args, Nothing))
        Dim hasSelection As Boolean = ConditionFactory.ReduceProject(filter)
        lineIds = ConditionFactory.acv(filter)
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)
        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))
            For index = SolutionSite.ReduceProject(96132) To ConnectionEditor.ReduceProject(lineIds) - SolutionSite.ReduceProject(96136) Step SolutionSite.ReduceProject(96172)
                Dim acEnt As Entity = DirectCast(MethodHelper.ReduceProject(acTrans, XmlFile.ReduceProject(lineIds, index), CType(SolutionSite.ReduceProject(96140), OpenMode)), Entity)
                If TypeOf acEnt Is Autodesk.AutoCAD.DatabaseServices.Line Then
                    Dim lineSetting As New ServerSettings()
                    With lineSetting

                        Dim acLine As Autodesk.AutoCAD.DatabaseServices.Line

                        acLine = DirectCast(acEnt, Autodesk.AutoCAD.DatabaseServices.Line)
                        ' FormQueue.ReduceProject replaces typeCodes and values with new lists on every call, so
                        ' values holds only the current line's data.
                        Dim xdataValues As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), DatabaseProvider.ReduceProject(acLine), typeCodes, values)
                        .bb = CommandTable.ReduceProject(If(useXDataValue, NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(96144)), CObj(DatabaseProvider.ReduceProject(acLine))))
                        ' lockInitialized receives three coordinates of
                        ' PluginFactory.ReduceProject(acLine), picked by constant indices, and
                        ' logSet gets the same three from DeviceTable.ReduceProject(acLine).
                        .lockInitialized.lockInitialized = ActivityTable.ReduceProject(PluginFactory.ReduceProject(acLine), SolutionSite.ReduceProject(96148))
                        .lockInitialized.windowCollection = ActivityTable.ReduceProject(PluginFactory.ReduceProject(acLine), SolutionSite.ReduceProject(96152))
                        .lockInitialized.urlInstance = ActivityTable.ReduceProject(PluginFactory.ReduceProject(acLine), SolutionSite.ReduceProject(96156))
                        .logSet.lockInitialized = ActivityTable.ReduceProject(DeviceTable.ReduceProject(acLine), SolutionSite.ReduceProject(96160))
                        .logSet.windowCollection = ActivityTable.ReduceProject(DeviceTable.ReduceProject(acLine), SolutionSite.ReduceProject(96164))
                        .logSet.urlInstance = ActivityTable.ReduceProject(DeviceTable.ReduceProject(acLine), SolutionSite.ReduceProject(96168))
                    End With
                    FileSettings.ReduceProject(lineSettings, lineSetting)
                End If
            Next
            ComponentHelper.ReduceProject(acTrans)
        End Using
        Return lineSettings
    End Function

    ''' <summary>
    ''' Only Polyline entities are tested with LineDictionary.ReduceProject; any other entity type
    ''' leaves result at its starting constant.
    ''' </summary>
    Public Function ReduceProject(ByVal entityId As ObjectId) As Boolean
        Dim capa As Database
        Dim doc As Document
        Dim result As Boolean = SolutionSite.ReduceProject(96176) <> 0
        doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        capa = DeviceCollection.ReduceProject(doc)
        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(capa))
            Dim acEnt As Entity = DirectCast(MethodHelper.ReduceProject(acTrans, entityId, CType(SolutionSite.ReduceProject(96180), OpenMode)), Entity)

            If TypeOf acEnt Is Polyline Then
                Dim acPoly As Polyline = DirectCast(acEnt, Polyline)
                result = LineDictionary.ReduceProject(acPoly)
            End If

            ComponentHelper.ReduceProject(acTrans)
        End Using

        Return result
    End Function
End Module
