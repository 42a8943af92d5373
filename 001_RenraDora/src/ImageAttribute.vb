' Manages AutoCAD groups in the active drawing's group dictionary, treating each named group as a
' project that holds entities. Every method opens a transaction on the MdiActiveDocument database,
' finds groups by dictionary key and reads or edits their entity lists. Group creation,
' selectability changes and anonymous-group edits first call
' DiskCollection.EnableBookmark(TextFileSet.lockInitialized) and do nothing when it returns False.
' The add overload relies on ReduceProject(String) committing the group in its own transaction
' before it opens a second one to append. Lookups return an empty list, zero or a null id when the
' name is absent.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports autocad = Autodesk.AutoCAD.ApplicationServices.Application

Public Module ImageAttribute


    ''' <summary>
    ''' 新建工程组，如果工程组已存在，则不做处理
    ''' </summary>
    ''' <param name="o">工程名称</param>
    ''' <returns></returns>
    Public Function ReduceProject(ByVal o As String) As Boolean
        ' False when the check below fails or the name cannot be added. Both other paths return
        ' True, so True does not tell a new group from one that already existed.
        Dim result As Boolean = False
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Dim groupId As ObjectId = ObjectId.Null

        Using trAction As Transaction = db.TransactionManager.StartTransaction
            ' Returning from inside the Using block disposes the transaction without Commit, so a
            ' False here leaves the drawing unchanged.
            If Not DiskCollection.EnableBookmark(TextFileSet.lockInitialized) Then
                Return False
            End If

            ' Opened for read and upgraded only on the branch that writes, so an existing name
            ' never needs a write open.
            Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            '判断组名是否存在
            If groupdict.Contains(o) Then
                result = True
            Else
                '当群名不存在，新建一个
                Dim group As Group = New Group(o, True)
                groupdict.UpgradeOpen()
                Try
                    ' SetAt keys the entry by the project name, which is what Contains and the
                    ' name lookups in this module search. AddNewlyCreatedDBObject hands the group
                    ' to the transaction so the Commit below stores it. If either call throws, the
                    ' empty Catch leaves result False and the Commit still runs.
                    groupId = groupdict.SetAt(o, group)
                    trAction.AddNewlyCreatedDBObject(group, True)
                    result = True
                Catch ex As Exception
                End Try
            End If

            groupdict.Dispose()
            groupdict = Nothing
            trAction.Commit()
        End Using

        Return result
    End Function

    ''' <summary>
    ''' 对一组CAD实体进行分组管理，新建一个组，以便于管理相同的性质的实体
    ''' </summary>
    ''' <param name="o">实体集合</param>
    Public Sub ReduceProject(ByVal o As List(Of ObjectId))
        ' A Nothing or empty list does nothing at all, not even the EnableBookmark check.
        If o IsNot Nothing AndAlso o.Count > 0 Then
            Dim result As Boolean = False
            Dim ids As New List(Of ObjectId)
            If o IsNot Nothing Then
                ids.AddRange(o)
            End If
            Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
            Dim groupId As ObjectId = ObjectId.Null

            Using trAction As Transaction = db.TransactionManager.StartTransaction
                ' Same guard as in ReduceProject(String): a False return ends the call with
                ' nothing committed.
                If Not DiskCollection.EnableBookmark(TextFileSet.lockInitialized) Then
                    Return
                End If

                Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                ' The group is built without a name, stored under the fixed key 工程组 and then made
                ' anonymous; OrderBookmark later clears and erases anonymous groups.
                Dim group As Group = New Group()
                groupdict.UpgradeOpen()
                Try
                    groupId = groupdict.SetAt("工程组", group)
                    trAction.AddNewlyCreatedDBObject(group, True)
                Catch ex As Exception
                End Try
                group.SetAnonymous()

                ' Each entity is opened for write; the Has test keeps an id repeated in o from
                ' being appended twice.
                For Each id As ObjectId In o
                    Dim ent As Entity = CType(trAction.GetObject(id, OpenMode.ForWrite), Entity)

                    If Not group.Has(ent) Then
                        group.Append(id)
                    End If
                Next

                result = True

                groupdict.Dispose()
                groupdict = Nothing
                trAction.Commit()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' 把实体集合从匿名组中移除，并删除空的组
    ''' </summary>
    ''' <param name="o">实体集合</param>
    Public Sub OrderBookmark(ByVal o As List(Of ObjectId))
        Dim result As Boolean = True
        Dim ids As New List(Of ObjectId)
        ' A Nothing list leaves ids empty, so the loop below removes nothing but still erases
        ' every anonymous group that was already empty.
        If o IsNot Nothing Then
            ids.AddRange(o)
        End If
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Dim groupId As ObjectId = ObjectId.Null

        Using trAction As Transaction = db.TransactionManager.StartTransaction
            ' Same guard as above: a False return ends the call with nothing committed.
            If Not DiskCollection.EnableBookmark(TextFileSet.lockInitialized) Then
                Return
            End If

            Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            ' Every entry is opened for write, but only anonymous groups are changed; named
            ' project groups are left alone.
            For Each item As DBDictionaryEntry In groupdict

                Dim group As Group = CType(trAction.GetObject(item.Value, OpenMode.ForWrite), Group)
                If group.IsAnonymous Then
                    For Each id As ObjectId In ids

                        ' The third argument lets erased ids be opened instead of throwing; such
                        ' entities fail the IsErased test and are not removed.
                        Dim ent As Entity = CType(trAction.GetObject(id, OpenMode.ForRead, True), Entity)

                        If group.Has(ent) And ent.IsErased = False Then
                            group.Remove(id)
                        End If

                        ent.Dispose()
                        ent = Nothing
                    Next

                    ' Example: an anonymous group holding A and B, called with ids {A, B}, ends
                    ' with zero ids and is erased; called with {A}, it keeps B and stays.
                    If group.GetAllEntityIds().Length = 0 And group.IsErased = False Then
                        group.Erase()
                    End If
                End If
            Next

            groupdict.Dispose()
            groupdict = Nothing
            trAction.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' 设置工程组是否可选择，如果该组不存在，则新建一个
    ''' </summary>
    ''' <param name="o">工程名称</param>
    ''' <param name="x">组是否可选择</param>
    Public Sub ReduceProject(ByVal o As String, ByVal x As Boolean)
        Dim result As Boolean = True
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Dim groupId As ObjectId = ObjectId.Null

        Using trAction As Transaction = db.TransactionManager.StartTransaction
            ' Same guard as above: a False return ends the call with nothing committed.
            If Not DiskCollection.EnableBookmark(TextFileSet.lockInitialized) Then
                Return
            End If

            ' Opened for write at once, since either branch may change the dictionary or a group
            ' in it.
            Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary)

            '判断组名是否存在
            If groupdict.Contains(o) Then

                Dim group As Group = CType(trAction.GetObject(CType(groupdict(o), ObjectId), OpenMode.ForWrite), Group)

                ' An existing group only gets its Selectable flag changed; its entities stay as
                ' they are.
                group.Selectable = x

                group.Dispose()
                group = Nothing
            Else
                '当群名不存在，新建一个
                Dim group As Group = New Group(o, x)
                Try
                    groupId = groupdict.SetAt(o, group)
                    trAction.AddNewlyCreatedDBObject(group, True)
                Catch ex As Exception
                    ' Rethrowing leaves the Using block before Commit, so the new group is not
                    ' kept.
                    Throw
                End Try
                group.Dispose()
                group = Nothing
            End If

            groupdict.Dispose()
            groupdict = Nothing
            trAction.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' 把实体集合从除指定工程以外的其他工程中移除
    ''' </summary>
    ''' <param name="o">保留实体的工程名</param>
    ''' <param name="x">实体集合</param>
    Public Sub ReduceProject(ByVal o As String, ByVal x As List(Of ObjectId))
        Try
            ' Scratch collection holding one id at a time, because Group.Remove is given an
            ' ObjectIdCollection here.
            Dim oids As ObjectIdCollection = New ObjectIdCollection
            Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

            Using trAction As Transaction = db.TransactionManager.StartTransaction
                Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                '遍历工程集合
                For Each item As DBDictionaryEntry In groupdict
                    ' A failure inside one group abandons that group's remaining ids and moves to
                    ' the next entry; the outer Try swallows anything thrown outside it.
                    Try
                        ' Only groups whose keys match the six names in ContextDictionary.fp are
                        ' considered, and the one named o is skipped, so each entity is taken out
                        ' of every one of those projects except o.
                        If item.Key = ContextDictionary.fp(0) Or item.Key = ContextDictionary.fp(1) Or
                           item.Key = ContextDictionary.fp(2) Or item.Key = ContextDictionary.fp(3) Or
                           item.Key = ContextDictionary.fp(4) Or item.Key = ContextDictionary.fp(5) Then
                            '判断工程名是否为指定的工程
                            If item.Key <> o Then
                                Dim group As Group = CType(trAction.GetObject(CType(groupdict(item.Key), ObjectId), OpenMode.ForWrite), Group)

                                For Each id As ObjectId In x
                                    Dim ent As Entity = CType(trAction.GetObject(id, OpenMode.ForWrite), Entity)

                                    If group.Has(ent) Then
                                        ' The collection is cleared after each removal so the next
                                        ' matching id is removed on its own.
                                        Dim afloat As Integer = oids.Add(id)
                                        group.Remove(oids)
                                        oids.Clear()
                                    End If
                                Next
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
                trAction.Commit()
            End Using
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' 把实体集合添加到工程中，如果工程不存在，则新建一个组，并添加实体集合
    ''' </summary>
    ''' <param name="o">添加到的工程名</param>
    ''' <param name="x">被添加的实体集合</param>
    ''' <param name="y">被添加的单个实体</param>
    Public Sub ReduceProject(ByVal o As String, ByVal Optional x As List(Of ObjectId) = Nothing, ByVal Optional y As ObjectId = Nothing)
        Try
            Dim ids As New List(Of ObjectId)
            If x IsNot Nothing Then
                ids.AddRange(x)
            End If
            ' y defaults to Nothing, which for the ObjectId structure is its default value, so it
            ' is added only when a non-null id was passed.
            If y <> ObjectId.Null And y <> Nothing Then
                ids.Add(y)
            End If

            Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
            ' Makes sure the group exists, in its own transaction that commits before the one
            ' below opens. If the group was not there and could not be created, Contains below is
            ' False and the ids are dropped.
            Dim created As Boolean = ReduceProject(o)

            Using trAction As Transaction = db.TransactionManager.StartTransaction
                Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                If groupdict.Contains(o) Then
                    Dim group As Group = CType(trAction.GetObject(CType(groupdict(o), ObjectId), OpenMode.ForWrite), Group)

                    For Each id As ObjectId In ids
                        ' Invalid or erased ids are skipped silently instead of failing the whole
                        ' batch.
                        If Not id.IsValid OrElse id.IsErased Then Continue For
                        Dim ent As Entity = CType(trAction.GetObject(id, OpenMode.ForRead), Entity)

                        ' Entities are opened only for read; Has prevents duplicates, so calling
                        ' twice with the same ids leaves the group unchanged.
                        If Not group.Has(ent) Then
                            group.Append(id)
                        End If
                        ent.Dispose()
                        ent = Nothing
                    Next
                    group.Dispose()
                    group = Nothing
                End If

                groupdict.Dispose()
                groupdict = Nothing
                trAction.Commit()
                trAction.Dispose()
            End Using

        Catch ex As Exception
            ' Any failure goes back to the caller; an exception inside the Using block leaves it
            ' before Commit, so no appends are kept.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 统计工程实体个数
    ''' </summary>
    ''' <param name="o">工程名称</param>
    ''' <returns>个数</returns>
    Public Function acu(ByVal o As String) As Long
        Dim tot As Long = 0
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

        Using trAction As Transaction = db.TransactionManager.StartTransaction

            Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            ' An absent name gives 0, the same as an existing empty group.
            If groupdict.Contains(o) Then
                'Autocad's group管理器
                Dim group As Group = CType(trAction.GetObject(CType(groupdict(o), ObjectId), OpenMode.ForRead), Group)
                ' Count here is the LINQ extension over the id array, widened to Long.
                Dim Ids As ObjectId() = group.GetAllEntityIds
                tot = Ids.Count
            End If

            trAction.Commit()
        End Using

        Return tot
    End Function

    ''' <summary>
    ''' 取得工程名数据
    ''' </summary>
    ''' <returns></returns>
    Public Function ReduceProject() As List(Of String)
        Dim project As New List(Of String)
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

        Using trAction As Transaction = db.TransactionManager.StartTransaction

            Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            ' Every group is listed, including anonymous ones such as those made by the list
            ' overload, by its Name property and not by its dictionary key.
            For Each item As DBDictionaryEntry In groupdict
                'Autocad's group管理器
                Dim group As Group = CType(trAction.GetObject(item.Value, OpenMode.ForRead), Group)
                project.Add(group.Name)
            Next

            trAction.Commit()
        End Using

        Return project
    End Function

    ''' <summary>
    ''' 查找包含实体的工程
    ''' </summary>
    ''' <param name="o">实体</param>
    ''' <param name="x">工程名称集合，为空时查找全部工程</param>
    ''' <returns>工程集合</returns>
    Public Function ReduceProject(ByVal o As ObjectId,
                                Optional x As List(Of String) = Nothing) As List(Of String)
        ' Nothing and an empty list both mean search every group.
        Dim isEmpty As Boolean = False

        If x Is Nothing Then
            isEmpty = True
        ElseIf x.Count = 0 Then
            isEmpty = True
        End If

        Dim result As New List(Of String)
        Dim frm As New List(Of String)
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

        If isEmpty Then

            ' Both branches only read, so their transactions are disposed without Commit.
            Using trAction As Transaction = db.TransactionManager.StartTransaction

                Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                '通过字典集合的实体来匹配工程，当为符合的时候，添加到返回值中
                For Each item As DBDictionaryEntry In groupdict

                    'Autocad的组
                    Dim group As Group = CType(trAction.GetObject(item.Value, OpenMode.ForRead), Group)

                    Dim ids As ObjectId() = group.GetAllEntityIds
                    ' In this branch the reported name is group.Name.
                    If ids.Contains(o) Then
                        result.Add(group.Name)
                    End If

                Next
            End Using

        Else

            Using trAction As Transaction = db.TransactionManager.StartTransaction

                ' Names are checked and reported in the order given; names with no group are
                ' skipped, and a name listed twice is reported twice when it matches.
                For Each name As String In x
                    Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
                    If groupdict.Contains(name) Then
                        'Autocad group 管理器
                        Dim group As Group = CType(trAction.GetObject(CType(groupdict(name), ObjectId), OpenMode.ForRead), Group)
                        Dim ids As ObjectId() = group.GetAllEntityIds
                        If ids.Contains(o) Then
                            result.Add(name)
                        End If
                    End If

                Next
            End Using
        End If


        Return result
    End Function

    ''' <summary>
    ''' 通过组名查找实体集合
    ''' </summary>
    ''' <param name="o">组名</param>
    ''' <returns>实体集合</returns>
    Public Function acv(ByVal o As String) As List(Of ObjectId)
        Dim ids As New List(Of ObjectId)
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

        Using trAction As Transaction = db.TransactionManager.StartTransaction

            Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            ' An absent name gives an empty list.
            If groupdict.Contains(o) Then

                '获取AutoCAD 组集合
                Dim group As Group = CType(trAction.GetObject(CType(groupdict(o), ObjectId), OpenMode.ForRead), Group)
                Dim Ids_Group As ObjectId() = group.GetAllEntityIds

                ' Returning here leaves the Using block before Commit; nothing was written, so the
                ' drawing is unaffected.
                Return Ids_Group.ToList
            End If

            trAction.Commit()
        End Using


        Return ids
    End Function

    ''' <summary>
    ''' 通过组名取得工程组的ObjectId
    ''' </summary>
    ''' <param name="o">组名</param>
    ''' <returns></returns>
    Public Function acw(ByVal o As String) As ObjectId
        ' Nothing for an ObjectId is its default, the null id, which is what comes back when the
        ' name is absent.
        Dim ids As ObjectId = Nothing
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database

        Using trAction As Transaction = db.TransactionManager.StartTransaction

            Dim groupdict As DBDictionary = CType(trAction.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            If groupdict.Contains(o) Then

                ' The entry's value is the group's own id, which callers get; the group itself is
                ' not opened.
                ids = CType(groupdict(o), ObjectId)

            End If

            trAction.Commit()
        End Using

        Return ids
    End Function


End Module
