' Wraps the drawing's group dictionary in the active document: it finds, creates, fills, empties
' and lists named and anonymous groups. Each method opens its own transaction on the active
' document's database and reads `GroupDictionaryId`. The methods that change groups first call
' `StreamInvoker.OrderGroup`, and when it returns False they leave before committing, so nothing
' is changed. The name-and-list-and-id overload of `NavigateCondition` relies on the name-only
' overload to make sure the group exists before it adds members. `SearchServer` is the reverse
' path: it takes entities out of groups and erases any group left empty.
#Region " Imports "

Imports System.Windows.Forms

Imports HostMgd.ApplicationServices
Imports Teigha.Runtime
Imports Teigha.DatabaseServices
Imports Teigha.Geometry

Imports HostMgd.EditorInput

Imports System.Text.RegularExpressions

Imports System.Reflection


Imports RenraDor.b.XML

#End Region

''' <summary>
''' Операции над групповыми объектами 
''' </summary>

Public Module BitmapTable

#Region "Поиск групп"

    'Поиск наличия группы по имени, при отсутствии группа создается
    '******************************************************************************************************
    Public Function NavigateCondition(ByVal a As String) As Boolean

        ' Returns True when the named group already exists or was just created. Returns False when
        ' the `OrderGroup` gate fails or the dictionary insert throws.
        Dim res As Boolean = False
        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database
        Dim emptyId As ObjectId = ObjectId.Null

        'Запуск транзакции
        Using tr1 As Transaction = db.TransactionManager.StartTransaction()

            ' Returning inside the `Using` disposes the transaction without `Commit`, so nothing
            ' in this call is written.
            If Not StreamInvoker.OrderGroup(QueueManager.pathHeader) Then Return False

            ' The dictionary is opened for read and upgraded only when a new group really has to
            ' be added, so the common case of an existing name takes no write lock.
            Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            'Попробуем получить группу если она уже существует
            If gd.Contains(a) Then

                'Есть такой!
                res = True
            Else

                'Надо создать такую
                Dim g As New Teigha.DatabaseServices.Group(a, True)

                'Это требует модификации БД надо повысить уровень доступа
                gd.UpgradeOpen()

                ' A Teigha exception from SetAt or AddNewlyCreatedDBObject is caught here, and the
                ' function returns False.
                Try

                    'Собираемся добавить  новый объект в словарь
                    Dim gid As ObjectId = gd.SetAt(a, g)

                    'У объекта появился Id только теперь их связываем
                    tr1.AddNewlyCreatedDBObject(g, True)

                Catch ex As Teigha.Runtime.Exception
                    ' The `Return` skips `Commit`, so a half-added group is rolled back along with
                    ' the transaction.
                    Return False
                End Try

                'Есть такой! (была создана по этому условию)
                res = True
            End If

            gd.Dispose()
            gd = Nothing

            tr1.Commit()

        End Using

        Return res
    End Function
    'Добавление группы 
    '******************************************************************************************************
    Public Sub NavigateCondition(ByVal a As System.Collections.Generic.List(Of ObjectId))

        Dim ent As Entity

        ' A null or empty list does nothing: no transaction is started and no group is created.
        If a IsNot Nothing AndAlso a.Count > 0 Then

            Dim res As Boolean = False

            Dim lines As New List(Of ObjectId)
            If a IsNot Nothing Then lines.AddRange(a)

            Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Teigha.DatabaseServices.Database = doc.Database
            Dim emptyId As ObjectId = ObjectId.Null

            'Запуск транзакции
            Using tr1 As Transaction = db.TransactionManager.StartTransaction()

                ' When the gate fails, no group is created for this selection.
                If Not StreamInvoker.OrderGroup(QueueManager.pathHeader) Then Return

                Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                Dim g As New Teigha.DatabaseServices.Group()

                gd.UpgradeOpen()

                Try

                    ' The group is stored under an empty key, and any Teigha exception from the
                    ' insert is swallowed. `SetAnonymous` and the appends below still run on the
                    ' same in-memory group.
                    Dim gid As ObjectId = gd.SetAt("", g)

                    tr1.AddNewlyCreatedDBObject(g, True)
                Catch ex As Teigha.Runtime.Exception
                End Try

                g.SetAnonymous()

                'Добавление элементов в группу
                For Each i As ObjectId In a

                    ' Each id is opened as an `Entity` only so that `Has` can be asked. The `Has`
                    ' test means a repeated id in the list is appended once.
                    ent = CType(tr1.GetObject(i, OpenMode.ForRead), Entity)

                    If Not g.Has(ent) Then g.Append(i)

                Next

                res = True

                gd.Dispose()
                gd = Nothing

                tr1.Commit()

            End Using


        End If

    End Sub

    'Удаление объектов из групп и удаление опустевших групп
    '******************************************************************************************************
    Public Sub SearchServer(ByVal a As System.Collections.Generic.List(Of ObjectId))

        ' Works across every group in the drawing rather than a named one, so one call detaches
        ' the given entities from all their groups.
        Dim ent As Entity
        Dim res As Boolean = False

        Dim lines As New List(Of ObjectId)
        If a IsNot Nothing Then lines.AddRange(a)

        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database
        Dim emptyId As ObjectId = ObjectId.Null

        'Запуск транзакции
        Using tr1 As Transaction = db.TransactionManager.StartTransaction()

            If Not StreamInvoker.OrderGroup(QueueManager.pathHeader) Then Return

            'Получение словаря групп на чтение 
            Dim nod As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            'Работаем с таблицей групп
            For Each de As DBDictionaryEntry In nod

                ' Each group is opened for write up front, because both `Remove` and `Erase` below
                ' need it. The `IsWriteEnabled` test guards the loop body.
                Dim gs As Teigha.DatabaseServices.Group = CType(tr1.GetObject(de.Value, OpenMode.ForWrite), Teigha.DatabaseServices.Group)

                If gs.IsWriteEnabled Then

                    For Each i As ObjectId In lines

                        ' The third argument opens erased entities as well, so an id whose entity
                        ' is already erased still opens here without throwing. The `IsErased` test
                        ' then leaves such ids alone.
                        ent = CType(tr1.GetObject(i, OpenMode.ForRead, True), Entity)

                        'проверка на принадлежность элемента в группу 
                        If gs.Has(ent) And ent.IsErased = False Then

                            gs.Remove(i)

                        End If

                        ent.Dispose()
                        ent = Nothing
                    Next

                    ' A group whose last member was removed, or that was already empty, is erased.
                    ' `IsErased` keeps an already-erased group from being erased twice.
                    If gs.GetAllEntityIds().Length = 0 And gs.IsErased = False Then

                        'Все значения пропали
                        gs.Erase()

                    End If

                End If

            Next

            'Обязательно делать!!!
            nod.Dispose()
            nod = Nothing

            tr1.Commit()

        End Using


    End Sub


    'Создание группы или изменение ее выбираемости  true false 
    '******************************************************************************************************
    Public Sub NavigateCondition(ByVal a As String, ByVal o As Boolean)

        ' Either flips `Selectable` on an existing group or creates the group with that
        ' selectability. For example, passing True for a missing name creates a selectable group.
        Dim res As Boolean = False
        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database
        Dim emptyId As ObjectId = ObjectId.Null

        'Запуск транзакции
        Using tr1 As Transaction = db.TransactionManager.StartTransaction()

            If Not StreamInvoker.OrderGroup(QueueManager.pathHeader) Then Return

            ' The dictionary is opened for write at once, since the missing-name branch inserts
            ' into it without an upgrade.
            Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary)

            'Попробуем получить группу если она уже существует
            If gd.Contains(a) Then

                Dim gs As Teigha.DatabaseServices.Group = CType(tr1.GetObject(gd.GetAt(a), OpenMode.ForWrite), Teigha.DatabaseServices.Group)

                gs.Selectable = o

                'Обязательно делать!!!
                gs.Dispose()
                gs = Nothing

            Else

                Dim g As New Teigha.DatabaseServices.Group(a, o)

                ' An exception from the insert is swallowed, and the transaction is still
                ' committed with whatever state it holds.
                Try

                    'Собираемся добавить  новый объект в словарь
                    Dim gid As ObjectId = gd.SetAt(a, g)

                    'У объекта появился Id только теперь их связываем
                    tr1.AddNewlyCreatedDBObject(g, True)

                Catch ex As Teigha.Runtime.Exception
                End Try

                g.Dispose()
                g = Nothing

            End If

            gd.Dispose()
            gd = Nothing

            tr1.Commit()

        End Using


    End Sub

    'Добавление: объекты убираются из прочих групп
    '******************************************************************************************************
    Public Sub NavigateCondition(ByVal a As String, ByVal o As System.Collections.Generic.List(Of ObjectId))

        ' Removes the given entities from the groups whose keys match one of the six
        ' `AssemblySet.ep` entries, skipping group `a` itself. This overload does not consult the
        ' `OrderGroup` gate.
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim ent As Entity

        Try

            Dim gs As New ObjectIdCollection()

            doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database

            'Запуск транзакции
            Using tr1 As Transaction = db.TransactionManager.StartTransaction()

                'Получение словаря групп на чтение 
                Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                For Each de As DBDictionaryEntry In gd

                    Try

                        ' Only dictionary keys equal to `ep(0)` through `ep(5)` are touched; every
                        ' other group is left as it is.
                        If de.Key = AssemblySet.ep(0) Or de.Key = AssemblySet.ep(1) Or de.Key = AssemblySet.ep(2) Or de.Key = AssemblySet.ep(3) Or de.Key = AssemblySet.ep(4) Or de.Key = AssemblySet.ep(5) Then

                            If de.Key <> a Then

                                ' The inner `Try` means a failure on one group, such as an id that
                                ' will not open as an entity, skips the rest of that group but not
                                ' the other groups.
                                Dim g As Teigha.DatabaseServices.Group = CType(tr1.GetObject(gd.GetAt(de.Key), OpenMode.ForWrite), Teigha.DatabaseServices.Group)

                                For Each i As ObjectId In o

                                    ent = CType(tr1.GetObject(i, OpenMode.ForRead), Entity)

                                    If g.Has(ent) Then

                                        ' The collection holds one id at a time: it is filled,
                                        ' passed to `Remove`, then cleared, so each removal is
                                        ' exactly the matched entity.
                                        gs.Add(i)

                                        'Обновляем поля Group 
                                        g.Remove(gs)
                                        gs.Clear()

                                    End If

                                Next

                            End If

                        End If

                    Catch ex As System.Exception
                    End Try
                Next

                tr1.Commit()
            End Using

        Catch ex As System.Exception
        End Try




    End Sub
    'тоже самое что и предыдущая но фнкц объект добавл
    '******************************************************************************************************
    Public Sub NavigateCondition(ByVal a As String, Optional ByVal o As System.Collections.Generic.List(Of ObjectId) = Nothing, Optional ByVal s As ObjectId = Nothing)

        ' Adds `o` and the single id `s` to the group named `a`, creating the group first if
        ' needed. A call with only a name and a list binds to the previous overload instead,
        ' because VB prefers the candidate that leaves no optional argument omitted.
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim ent As Entity
        Dim lines As List(Of ObjectId)

        Try

            lines = New List(Of ObjectId)

            If Not o Is Nothing Then

                lines.AddRange(o)

            End If

            ' The single id is appended after the list, so it is treated like any other candidate.
            ' A null `s` adds nothing.
            If s <> ObjectId.Null And s <> Nothing Then lines.Add(s)

            doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database

            ' This runs in its own committed transaction before the one below opens, so
            ' `gd.Contains(a)` normally finds the group. If creation failed, the `If` below skips
            ' all appends.
            Dim p As Boolean = NavigateCondition(a)

            'Запуск транзакции

            Using tr1 As Transaction = db.TransactionManager.StartTransaction()

                'Получение словаря групп на чтение 
                Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                'Попробуем получить группу если она уже существует
                If gd.Contains(a) Then

                    Dim gs As Teigha.DatabaseServices.Group = CType(tr1.GetObject(gd.GetAt(a), OpenMode.ForWrite), Teigha.DatabaseServices.Group)

                    For Each i As ObjectId In lines

                        ' Invalid or erased ids are skipped before opening, since opening them
                        ' without the erased flag would throw and drop the whole call into the
                        ' outer `Catch`.
                        If Not i.IsValid OrElse i.IsErased Then Continue For
                        ent = CType(tr1.GetObject(i, OpenMode.ForRead), Entity)

                        If Not gs.Has(ent) Then gs.Append(i)

                        'обязательно закрываем объект 
                        ent.Dispose()
                        ent = Nothing
                    Next

                    'Обязательно делать!!!
                    gs.Dispose()
                    gs = Nothing

                End If

                gd.Dispose()
                gd = Nothing

                tr1.Commit()
                tr1.Dispose()

            End Using

        Catch ex As System.Exception
        End Try

    End Sub
    'Количество объектов в группе
    '******************************************************************************************************
    Public Function acm(ByVal a As String) As Long
        ' Counts the entity ids in the named group, giving 0 when no group has that name. The
        ' transaction only reads, so `Commit` changes nothing.
        Dim res As Long = 0

        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database

        'Запуск транзакции
        Using tr1 As Transaction = db.TransactionManager.StartTransaction()
            Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            'Попробуем получить группу если она уже существует
            If gd.Contains(a) Then

                Dim gs As Teigha.DatabaseServices.Group = CType(tr1.GetObject(gd.GetAt(a), OpenMode.ForRead), Teigha.DatabaseServices.Group)
                Dim gids As ObjectId() = gs.GetAllEntityIds()

                res = gids.Count()

            End If

            tr1.Commit()

        End Using

        Return res
    End Function
    'Поиск валидных групп
    '******************************************************************************************************
    Public Function NavigateCondition() As List(Of String)

        ' Collects the `Name` of every group in the dictionary, in dictionary order, including
        ' groups created as anonymous.
        Dim g_name As New List(Of String)

        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database

        'Запуск транзакции
        Using tr1 As Transaction = db.TransactionManager.StartTransaction()

            'Получение словаря групп на чтение 
            Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            'Работаем с таблицей групп
            For Each de As DBDictionaryEntry In gd

                Dim gs As Teigha.DatabaseServices.Group = CType(tr1.GetObject(de.Value, OpenMode.ForRead), Teigha.DatabaseServices.Group)

                g_name.Add(gs.Name)

            Next

            tr1.Commit()

        End Using

        Return g_name

    End Function
    'Поиск имен групп, содержащих объект, по всем группам или по фильтру имен
    Public Function NavigateCondition(ByVal a As ObjectId, Optional ByVal o As List(Of String) = Nothing) As List(Of String)

        'Поиск по всем группам или только по фильтру
        Dim Compatibility_lensor As Boolean = False

        ' A null filter and an empty filter mean the same thing here: every group in the drawing
        ' is searched.
        If o Is Nothing Then
            Compatibility_lensor = True

        ElseIf o.Count = 0 Then 'Раз фильтр пустой  значит все 
            Compatibility_lensor = True
        End If

        'Возвращаеемый результат
        Dim g_name As New List(Of String)

        Dim lineCommand As New List(Of String)

        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database

        ' With no filter, each group's member ids are scanned for `a` and the group's own `Name`
        ' is returned. With a filter, only the listed keys are looked up, and the filter string
        ' itself is returned.
        If Compatibility_lensor Then
            'Запуск транзакции
            Using tr1 As Transaction = db.TransactionManager.StartTransaction()

                'Получение словаря групп на чтение 
                Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                'Работаем с таблицей групп
                For Each de As DBDictionaryEntry In gd
                    Dim gs As Teigha.DatabaseServices.Group = CType(tr1.GetObject(de.Value, OpenMode.ForRead), Teigha.DatabaseServices.Group)

                    'получаем Ids объектов группы
                    Dim t() As ObjectId = gs.GetAllEntityIds()

                    If t.Contains(a) Then

                        'найдена группа по условию 
                        g_name.Add(gs.Name)

                    End If
                Next

            End Using

        Else

            'Запуск транзакции
            Using tr1 As Transaction = db.TransactionManager.StartTransaction()

                ' The result follows the filter's order and repeats. Filter {"A","B","A"}, with
                ' `a` in both groups, gives {"A","B","A"}. Names with no group are skipped
                ' silently.
                For Each i As String In o

                    Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

                    If gd.Contains(i) Then

                        Dim gs As Teigha.DatabaseServices.Group = CType(tr1.GetObject(gd.GetAt(i), OpenMode.ForRead), Teigha.DatabaseServices.Group)
                        Dim t() As ObjectId = gs.GetAllEntityIds()

                        If t.Contains(a) Then

                            'найдена группа по условию 
                            g_name.Add(i)

                        End If

                    End If

                Next

            End Using

        End If

        ' Neither branch commits. Both transactions only read, so disposing them leaves the
        ' drawing unchanged.
        Return g_name
    End Function

    'Список объектов группы
    '******************************************************************************************************
    Public Function acn(ByVal a As String) As List(Of ObjectId)
        ' Returns the member ids of the named group as a new list, or an empty list when the name
        ' is absent.
        Dim res As New List(Of ObjectId)
        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database

        'Запуск транзакции
        Using tr1 As Transaction = db.TransactionManager.StartTransaction()
            Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            'Попробуем получить группу если она уже существует
            If gd.Contains(a) Then

                Dim gs As Teigha.DatabaseServices.Group = CType(tr1.GetObject(gd.GetAt(a), OpenMode.ForRead), Teigha.DatabaseServices.Group)
                Dim gids As ObjectId() = gs.GetAllEntityIds()
                ' Returning here leaves the `Using` before `Commit`. Nothing was modified, so the
                ' disposed transaction loses nothing.
                Return gids.ToList()

            End If

            tr1.Commit()
        End Using

        Return res

    End Function

    'Идентификатор группы по имени
    '******************************************************************************************************
    Public Function aco(ByVal a As String) As ObjectId
        ' A new `ObjectId` equals `ObjectId.Null`, and that value is returned when no group has
        ' this name. Callers can compare against `Null` to detect a missing group.
        Dim res As New ObjectId

        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = doc.Database

        'Запуск транзакции
        Using tr1 As Transaction = db.TransactionManager.StartTransaction()
            Dim gd As DBDictionary = CType(tr1.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)

            'Попробуем получить группу если она уже существует
            If gd.Contains(a) Then

                res = gd.GetAt(a)

            End If

            tr1.Commit()
        End Using
        Return res
    End Function

#End Region


End Module
