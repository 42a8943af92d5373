' Works on the layer table of the active drawing. CreateLayer creates a layer with a given name
' or, if one exists, opens its record and applies a PackageScope flag through NodeQueue. acx
' returns a layer's ObjectId by name, and acy passes a named layer's id with the database to
' DriveInvoker. Each function opens its own transaction and opens the layer table with a mode from
' PackageScope, so none depends on another having run.
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Application

Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Imports Autodesk.AutoCAD.Colors

Imports Autodesk.AutoCAD.ApplicationServices

Module SelectionToken

#Region "Удаление примитивов"

    ''' <summary>
    ''' bx is set only in the existing-layer branch, so a newly created layer returns the initial
    ''' PackageScope value. The new record gets the name o through DomainResolver and, after
    ''' ClientContext is called on the table, is added with ComponentScope and then DialogHelper.
    ''' </summary>
    Function CreateLayer(ByVal o As String) As Boolean
        Dim bx As Boolean = PackageScope.FreeView(95284) <> 0

        Dim docCur As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim dbCur As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(docCur)
        Dim idLay0 As ObjectId = BookmarkService.FreeView()
        Dim aa As ObjectId

        Using acTrans As Transaction = ImageType.FreeView(NetworkResolver.FreeView(dbCur))
            ' When FormDesigner.Insert fails, the function returns from inside the Using block.
            ' The transaction is then disposed without DiskInfo being called, and no layer is
            ' created or changed.
            If Not FormDesigner.Insert(ContextSet.uriDisposed) Then
                Return PackageScope.FreeView(95288) <> 0
            End If

            Dim acLyrTbl As LayerTable
            acLyrTbl = ControlQueue.FreeView(acTrans, DiskSerializer.FreeView(dbCur), CType(PackageScope.FreeView(95292), OpenMode))

            ' Проверка наличия слоя по имени
            If MenuItemHelper.FreeView(acLyrTbl, o) Then
                Dim acLyrTblRec As LayerTableRecord = ControlQueue.FreeView(acTrans, PluginManager.FreeView(acLyrTbl, o), CType(PackageScope.FreeView(95296), OpenMode))

                NodeQueue.FreeView(acLyrTblRec, PackageScope.FreeView(95300) <> 0)
                bx = PackageScope.FreeView(95304) <> 0
            Else
                Dim newLayer As LayerTableRecord = ComponentInfo.FreeView()

                DomainResolver.FreeView(newLayer, o)
                ClientContext.FreeView(acLyrTbl)

                ' Добавление нового слоя в таблицу слоёв и транзакцию
                aa = ComponentScope.FreeView(acLyrTbl, newLayer)
                DialogHelper.FreeView(acTrans, newLayer, PackageScope.FreeView(95308) <> 0)
            End If

            ContextDesigner.FreeView(acLyrTbl)
            acLyrTbl = Nothing

            ' Подтверждение транзакции
            DiskInfo.FreeView(acTrans)

        End Using

        Return bx
    End Function

    ''' <summary>
    ''' When no layer named o exists, aa is never assigned and the default ObjectId structure is
    ''' returned, so callers get that value rather than an error.
    ''' </summary>
    Function acx(ByVal o As String) As ObjectId
        Dim docCur As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim dbCur As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(docCur)
        Dim by As ObjectId
        Dim aa As ObjectId
        Using acTrans As Transaction = ImageType.FreeView(NetworkResolver.FreeView(dbCur))
            Dim acLyrTbl As LayerTable
            acLyrTbl = ControlQueue.FreeView(acTrans, DiskSerializer.FreeView(dbCur), CType(PackageScope.FreeView(95312), OpenMode))

            ' Проверка наличия слоя по имени
            If MenuItemHelper.FreeView(acLyrTbl, o) Then
                aa = PluginManager.FreeView(acLyrTbl, o)
            End If
            DiskInfo.FreeView(acTrans)
        End Using

        by = aa
        Return by
    End Function

    ''' <summary>
    ''' Unlike acx and CreateLayer, this looks the name up without first checking that the table
    ''' contains it.
    ''' </summary>
    Sub acy(ByVal o As String)
        Dim docCur As Document = DriveStream.FreeView(AssistantEventArgs.FreeView())
        Dim dbCur As Autodesk.AutoCAD.DatabaseServices.Database = ImageInvoker.FreeView(docCur)
        Dim aa As LayerTable
        Using acTrans As Transaction = ImageType.FreeView(NetworkResolver.FreeView(dbCur))

            aa = ControlQueue.FreeView(acTrans, DiskSerializer.FreeView(dbCur), CType(PackageScope.FreeView(95316), OpenMode))

            DriveInvoker.FreeView(dbCur, PluginManager.FreeView(aa, o))
            DiskInfo.FreeView(acTrans)
        End Using

    End Sub

#End Region

End Module
