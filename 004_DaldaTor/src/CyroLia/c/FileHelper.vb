' Builds a three-column table from a two-dimensional string array and adds it to the current
' drawing on the current layer. Several overloaded routines prompt the user for a selection
' through a type filter, keep objects that carry extended data for a fixed application name, and
' return their ids in a ByRef list. The overloads that take a form wrap the prompt in an
' interaction object from DeviceEditor, switch off a layer located through AssemblyQueue, and
' switch it back on before committing. Another overload sends each tagged object through StreamSet
' and raises a flag on one result code. Two single-pick routines repeat a Yes/No prompt until
' something is picked or the user declines, and a last function derives the visible rectangle of
' the active view from the camera.
Imports Teigha.Geometry
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices
Imports Teigha.Runtime
Imports HostMgd.EditorInput
Imports System.Windows.Forms


Namespace CyroLia.c
Module FileHelper


    ' Построение таблицы
    Friend Sub BatchBuildCommand(ByVal userData(,) As String,
                                ByVal pathDisposed As Point3d,
                                ByVal syncObjectSet As Double,
                                ByVal pathCache As String,
                                ByVal idPosition As String,
                                ByVal categoryCount As Double)
        Dim tr As Transaction
        Dim doc As Document

        ' Строки таблицы
        Dim rowsU As Integer = UBound(userData, 2)

        ' Документ
        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        ' База
        Dim db As Database = doc.Database

        ' Вид таблицы
        Dim table As New Multicad.Symbols.Tables.McTable

        ' Точка вставки таблицы
        table.Pages.SetOriginPage(0, New Multicad.Geometry.Point3d(pathDisposed.X, pathDisposed.Y, pathDisposed.Z))
        ' Параметры ячейки таблицы
        table.DefaultCell.TextHeight = syncObjectSet
        table.DefaultCell.HorzFits = Multicad.Symbols.Tables.HorizontalFitsEnum.text_direction
        table.DefaultCell.HorizontalTextAlign = Multicad.Geometry.HorizTextAlign.left  'выравнивание по горизонтали
        table.DefaultCell.VerticalTextAlign = Multicad.Geometry.VertTextAlign.middle 'выравнивание по вертикали
        table.DefaultCell.TextIndent = 0.01

        '---- Создание шапки ----
        ' Строки таблицы
        table.Rows.AddRange(0, 4 + rowsU)

        ' Создать колонку
        table.Columns.AddRange(0, 3)
        ' The first column is twenty text heights wide, and the other two are half that each. With
        ' a text height of 2.5 the widths are 50, 25 and 25.
        table.Columns(0).Width = syncObjectSet * 20
        table.Columns(1).Width = table.Columns(0).Width / 2
        table.Columns(2).Width = table.Columns(1).Width

        ' Задать высоту строк
        For Each row As Multicad.Symbols.Tables.McTable.Row In table.Rows
            ' Every row, header rows included, gets the same height from the last parameter.
            row.Height = categoryCount
        Next

        ' Объединить ячейки в строку
        Dim mergeTitle As Boolean = table.Merge(New System.Drawing.Rectangle(0, 0, 2, 0))
        Dim mergePosition As Boolean = table.Merge(New System.Drawing.Rectangle(0, 1, 2, 0))
        Dim mergeName As Boolean = table.Merge(New System.Drawing.Rectangle(0, 2, 0, 1))
        Dim mergeMass As Boolean = table.Merge(New System.Drawing.Rectangle(1, 2, 1, 0))

        ' Заполнение таблицы
        table.Rows(0).Cells(0).Value = pathCache
        ' The idPosition argument is placed between two fixed strings in the merged second row.
        table.Rows(1).Cells(0).Value = SolutionStream.BatchBuildCommand(26537) & idPosition & SolutionStream.BatchBuildCommand(26594)
        table.Rows(2).Cells(0).Value = SolutionStream.BatchBuildCommand(26601)
        table.Rows(2).Cells(1).Value = SolutionStream.BatchBuildCommand(26674)
        table.Rows(3).Cells(1).Value = SolutionStream.BatchBuildCommand(2139)
        table.Rows(3).Cells(2).Value = SolutionStream.BatchBuildCommand(2142)

        table.DbEntity.Color = System.Drawing.Color.Black


        ' Запись таблицы
        Dim mIndex As String
        For i As Integer = 1 To rowsU Step 1
            ' The first table column joins fields 0 and 1 of the data row with no separator. Data
            ' row i lands in table row i + 3, so i = 1 goes to row 4.
            mIndex = userData(0, i) & userData(1, i)
            table.Rows(i + 3).Cells(0).Value = mIndex

            mIndex = userData(2, i)
            ' Before its value is written, each cell in columns 1 and 2 is set to the text format.
            table.Rows(i + 3).Cells(1).Type = Multicad.Symbols.Tables.CellFormatEnum.text
            table.Rows(i + 3).Cells(1).Value = mIndex

            mIndex = userData(3, i)
            table.Rows(i + 3).Cells(2).Type = Multicad.Symbols.Tables.CellFormatEnum.text
            table.Rows(i + 3).Cells(2).Value = mIndex

        Next

        ' --- Занесение таблицы ---
        tr = db.TransactionManager.StartTransaction()
        ' This transaction is used only to read the current layer record and is never committed.
        ' Nothing is written through it.
        Using tr

            Dim layerRecord As LayerTableRecord = _
                tr.GetObject(HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database.Clayer, _
                             OpenMode.ForRead)
            ' The table takes the name of the database's current layer (Clayer) before it is
            ' added.
            table.DbEntity.Layer = layerRecord.Name

        End Using
        ' The entity is added to the current document and then updated. Neither Boolean result is
        ' checked.
        Dim add As Boolean = table.DbEntity.AddToCurrentDocument()
        Dim upd As Boolean = table.DbEntity.Update()

    End Sub


    ' Выбор несогласованных объектов
    Friend Sub BatchBuildCommand(ByVal userData As System.Windows.Forms.Form, _
                                 ByRef pathDisposed As List(Of ObjectId))

        ' The paired arrays hold a DXF group code and its filter value at the same index. Group
        ' code 0 selects by entity type and 1001 names an application in extended data. Only the
        ' pair at index 0 goes into the filter below; the extended data test is made per object
        ' afterwards.
        Dim ConnectionTranslator(1) As Integer
        Dim value(1) As Object
        Dim ConnectionAnimation As EditorUserInteraction

        ConnectionTranslator(0) = 0

        value(0) = SolutionStream.BatchBuildCommand(26701)

        ConnectionTranslator(1) = 1001
        value(1) = SolutionStream.BatchBuildCommand(9825)
        ' A second fixed string is appended to the type value before the filter is built.
        value(0) += SolutionStream.BatchBuildCommand(26722)


        ' Имя слоя
        Dim param As String = NetworkToken.cq(28).ToString()

        ' From here on, a runtime error moves on to the next statement instead of leaving the
        ' routine. Later steps, such as switching the layer back on and committing, are still
        ' reached.
        On Error Resume Next

        ' Взаимодействие с пользователем
        ConnectionAnimation = DeviceEditor.BatchBuildCommand(userData)

        Using ConnectionAnimation


            ' The caller's list is emptied first, so it holds only the ids found by this call.
            pathDisposed.Clear()

            Dim doc As Document
            doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Database
            db = doc.Database
            Dim tr As Transaction
            tr = db.TransactionManager.StartTransaction()
            Using tr

                ' Получение слоя
                AssemblyQueue.BatchBuildCommand(param)
                ' AssemblyQueue.BatchBuildCommand is called with the same name before the lookup.
                ' GetLayerId returns ObjectId.Null when there is no such layer, and then no layer
                ' is touched.
                Dim objId As ObjectId = AssemblyQueue.GetLayerId(param)


                ' Если слой найден, то открыть его для записи и выключить
                Dim rec As New LayerTableRecord
                ' The layer is switched off only for the duration of the prompt and switched on
                ' again before the commit. Its objects are therefore not displayed while the user
                ' selects.
                If objId <> ObjectId.Null Then
                    rec = tr.GetObject(objId, OpenMode.ForWrite)
                    rec.IsOff = True
                End If

                ' Задать фильтр выбора объектов
                Dim Transform(0) As TypedValue
                Transform.SetValue(New TypedValue(ConnectionTranslator(0), value(0)), 0)
                Dim rb As New SelectionFilter(Transform)

                ' выбор объектов с заданным фильтром
                Dim rs As PromptSelectionResult = doc.Editor.GetSelection(rb)
                ' Положительный ответ?
                If rs.Status = PromptStatus.OK Then

                    'выбрать объекты
                    Dim sset As SelectionSet = rs.Value
                    For Each sobj As SelectedObject In sset
                        ' Each picked object is opened read-only. Its id is kept only if it has
                        ' extended data registered under the fixed application name.
                        Dim ent1 As Entity = tr.GetObject(sobj.ObjectId, OpenMode.ForRead)
                        ' объект с данными приложения
                        If ent1.GetXDataForApplication(SolutionStream.BatchBuildCommand(5611)) IsNot Nothing Then
                            pathDisposed.Add(sobj.ObjectId)
                        End If
                    Next
                End If

                ' Если слой был выключен, то включить его
                If objId <> ObjectId.Null Then rec.IsOff = False

                ' Закончить транзакцию
                tr.Commit()
            End Using
        End Using
    End Sub

    Friend Sub BatchBuildCommand(ByVal userData As DaldaTor.frmSelObjProperty, _
                                 ByRef pathDisposed As List(Of ObjectId))

        Dim ConnectionTranslator(1) As Integer
        Dim value(1) As Object
        Dim ConnectionAnimation As EditorUserInteraction

        ' IsPrimary marks the case where no closure option is chosen. The filter then matches on
        ' type alone, and objects are screened by extended data after selection.
        Dim IsPrimary As Boolean = False

        ConnectionTranslator(0) = 0

        value(0) = SolutionStream.BatchBuildCommand(26701)

        ' The form's options decide the filter. Closed alone adds a code-70 pair with one value,
        ' and unclosed alone adds a code-70 pair with the other value. Both together leave only
        ' the type pair. Neither leaves the type pair and sets IsPrimary.
        If userData.IsClosedFind Then
            ConnectionTranslator(1) = 70
            value(1) = SolutionStream.BatchBuildCommand(5882)
        End If

        If userData.IsUnClosedFind Then
            ConnectionTranslator(1) = 70
            value(1) = SolutionStream.BatchBuildCommand(1158)
        End If

        If userData.IsUnClosedFind And userData.IsClosedFind Then
            ' When both options are set, the unclosed value has already overwritten the closed
            ' one. Shrinking both arrays to one element then drops the code-70 pair entirely.
            ReDim Preserve ConnectionTranslator(0)
            ReDim Preserve value(0)
        End If

        If Not userData.IsUnClosedFind And Not userData.IsClosedFind Then
            ' The arrays already have two elements here, so this keeps their size. The 1001 pair
            ' it stores is not copied into the filter, because IsPrimary sizes that filter to one
            ' entry.
            ReDim Preserve ConnectionTranslator(1)
            ReDim Preserve value(1)
            ConnectionTranslator(1) = 1001
            value(1) = SolutionStream.BatchBuildCommand(9825)
            IsPrimary = True
        End If

        ' The circle option extends the type value the same way as the fixed suffix in the
        ' overload above.
        If userData.IsCircle Then
            value(0) += SolutionStream.BatchBuildCommand(26722)
        End If

        ' Имя слоя
        Dim param As String = NetworkToken.cq(28).ToString()

        On Error Resume Next

        ' Взаимодействие с пользователем
        ConnectionAnimation = DeviceEditor.BatchBuildCommand(userData)

        Using ConnectionAnimation


            pathDisposed.Clear()

            Dim doc As Document
            doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Database
            db = doc.Database
            Dim tr As Transaction
            tr = db.TransactionManager.StartTransaction()
            Using tr

                ' Получение слоя
                AssemblyQueue.BatchBuildCommand(param)
                Dim objId As ObjectId = AssemblyQueue.GetLayerId(param)


                ' Если слой найден, то открыть его для записи и выключить
                Dim rec As New LayerTableRecord
                If objId <> ObjectId.Null Then
                    rec = tr.GetObject(objId, OpenMode.ForWrite)
                    rec.IsOff = True
                End If

                ' Задать фильтр выбора объектов
                Dim Transform() As TypedValue

                ' With IsPrimary the filter holds only the type pair. Otherwise its length follows
                ' value, so it holds one pair or two, and the code-70 pair is copied only when two
                ' exist.
                If IsPrimary Then
                    ReDim Transform(0)
                Else
                    ReDim Transform(value.Count - 1)
                    If value.Count = 2 Then Transform.SetValue(New TypedValue(ConnectionTranslator(1), _
                                                                              value(1)), 1)
                End If


                Transform.SetValue(New TypedValue(ConnectionTranslator(0), value(0)), 0)

                Dim rb As New SelectionFilter(Transform)

                ' выбор объектов с заданным фильтром
                Dim rs As PromptSelectionResult = doc.Editor.GetSelection(rb)
                ' Положительный ответ?
                If rs.Status = PromptStatus.OK Then

                    'выбрать объекты
                    Dim sset As SelectionSet = rs.Value
                    ' With IsPrimary, only objects with extended data for the fixed application
                    ' are kept. Otherwise every selected id is kept, because the filter has
                    ' already narrowed the set.
                    If IsPrimary Then
                        For Each sobj As SelectedObject In sset
                            Dim ent1 As Entity = tr.GetObject(sobj.ObjectId, OpenMode.ForRead)
                            ' объект с данными приложения
                            If ent1.GetXDataForApplication(SolutionStream.BatchBuildCommand(5611)) IsNot Nothing Then
                                pathDisposed.Add(sobj.ObjectId)
                            End If
                        Next
                    Else
                        For Each sobj As SelectedObject In sset
                            pathDisposed.Add(sobj.ObjectId)
                        Next

                    End If
                End If

                ' Если слой был выключен, то включить его
                If objId <> ObjectId.Null Then rec.IsOff = False

                ' Закончить транзакцию
                tr.Commit()
            End Using
        End Using
    End Sub

    ' Обновить таблицу на чертеже
    Friend Sub BatchBuildCommand(ByRef userData As List(Of ObjectId), _
                                 ByRef pathDisposed As Boolean)


        ' Both lists are created once and passed to every StreamSet call in the loop below, so
        ' whatever one call leaves in them is visible to the next.
        Dim AnimationTokenizer As List(Of Integer) = New List(Of Integer)
        Dim ConnectionAnimation As List(Of Object) = New List(Of Object)
        Dim KeywordEvaluator(0) As TypedValue

        ' Фильтр по типу объекта
        KeywordEvaluator(0) = New TypedValue(0, SolutionStream.BatchBuildCommand(26737))
        Dim filter As New SelectionFilter(KeywordEvaluator)
        Dim ps As PromptSelectionResult = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.GetSelection(filter)

        ' A cancelled or empty selection skips collection, but the loop below still runs over the
        ' ids that were already in the list.
        If ps.Status = PromptStatus.OK Then

            ' Получение набора объектов
            Dim ss As SelectionSet = ps.Value
            Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database

            Using tr As Transaction = db.TransactionManager.StartTransaction()

                For Each objId As SelectedObject In ss
                    Dim dbo As Entity = tr.GetObject(objId.ObjectId, OpenMode.ForRead)

                    If dbo.GetXDataForApplication(SolutionStream.BatchBuildCommand(5611)) IsNot Nothing Then
                        ' The list is not cleared, so new ids are appended after any the caller
                        ' passed in, and all of them are processed.
                        userData.Add(objId.ObjectId)
                    End If
                Next
            End Using
        End If

        ' Проверка каждого объекта
        For i As Integer = 0 To userData.Count - 1 Step 1

            ' Блок преобразования и обработки
            Dim result As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(9825), _
                                                                       userData(i), AnimationTokenizer, _
                                                                       ConnectionAnimation)

            ' After each call the second element of ConnectionAnimation is tested. Codes 2 and 4
            ' enter the block, but only 4 sets the flag. The flag is never reset to False here, so
            ' the caller's starting value stands when no object returns 4.
            If ConnectionAnimation(1) = 2 Or ConnectionAnimation(1) = 4 Then

                ' Обновить таблицу на чертеже
                If ConnectionAnimation(1) = 4 Then

                    pathDisposed = True
                End If
            End If


        Next

    End Sub

    ' Выбрать объекты таблицы на чертеже
    Friend Sub BatchBuildCommand(ByRef userData As List(Of ObjectId))


        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database

        ' Создать фильтр выбора
        Using Transaction As Transaction = db.TransactionManager.StartTransaction()

            ' Задать массив полей фильтра выбора
            Dim fbType(1) As TypedValue
            ' The filter pairs the type with the code-70 value used for the unclosed option above.
            ' Matches with the fixed application's extended data are appended to the caller's list
            ' without clearing it.
            fbType.SetValue(New TypedValue(0, SolutionStream.BatchBuildCommand(26701)), 0)
            fbType.SetValue(New TypedValue(70, SolutionStream.BatchBuildCommand(1158)), 1)

            ' Создать фильтр выбора
            Dim fb As New SelectionFilter(fbType)

            ' Выбрать объекты
            Dim psr As PromptSelectionResult = doc.Editor.GetSelection(fb)

            ' Проверка выбора и обработка набора
            If (psr.Status = PromptStatus.OK) Then

                Dim ss As SelectionSet = psr.Value


                For Each elem As SelectedObject In ss

                    Dim dbo As Entity = Transaction.GetObject(elem.ObjectId, OpenMode.ForRead)

                    If dbo.GetXDataForApplication(SolutionStream.BatchBuildCommand(5611)) IsNot Nothing Then
                        userData.Add(elem.ObjectId)
                    End If
                Next
            End If

            ' Закончить транзакцию
            Transaction.Commit()
        End Using

    End Sub

    ' Снять согласованный объект
    Friend Sub UncheckAspect(ByRef userData As List(Of ObjectId))

        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database

        ' Создать фильтр выбора
        Using tr As Transaction = db.TransactionManager.StartTransaction()

            ' Задать массив полей фильтра выбора
            Dim fbType(1) As TypedValue
            ' The code-70 value is the one used for the closed option above, so only objects
            ' matching both type and that value can be picked.
            fbType.SetValue(New TypedValue(0, SolutionStream.BatchBuildCommand(26701)), 0)
            fbType.SetValue(New TypedValue(70, SolutionStream.BatchBuildCommand(5882)), 1)

            ' Создать фильтр выбора
            Dim fb As New SelectionFilter(fbType)

            ' Выбрать объекты
            Dim instanceAnimation As New PromptSelectionOptions
            With instanceAnimation
                .AllowDuplicates = False
                .AllowSubSelections = False
                ' SingleOnly ends the prompt after one pick, and the custom prompt text comes from
                ' a fixed string.
                .SingleOnly = True
                .MessageForAdding = SolutionStream.BatchBuildCommand(26746)
                .SelectEverythingInAperture = True
            End With

            ' Выбрать объекты
            Dim nes As DialogResult
            ' The first selected id is appended and the routine returns at once. Because any
            ' addition makes the count positive, at most one object is added per call.
            Do
                Dim psr As PromptSelectionResult = doc.Editor.GetSelection(instanceAnimation, fb)

                ' Проверка выбора и обработка набора
                If (psr.Status = PromptStatus.OK) Then
                    Dim ss As SelectionSet = psr.Value

                    ' Цикл по общему количеству объектов в наборе
                    For Each objId As SelectedObject In ss
                        Dim dbo As Entity = tr.GetObject(objId.ObjectId, OpenMode.ForRead)
                        userData.Add(objId.ObjectId)
                        ' достаточно одного объекта
                        If userData.Count > 0 Then Return
                    Next
                End If

                ' When a selection fails or is cancelled, a Yes/No box is built from two fixed
                ' strings around MenuSettings.userData. Yes prompts again, and No ends the loop
                ' without adding anything.
                nes = MessageBox.Show(SolutionStream.BatchBuildCommand(26829) & MenuSettings.userData & _
                                      SolutionStream.BatchBuildCommand(14252), _
                                      SolutionStream.BatchBuildCommand(26882), _
                                      MessageBoxButtons.YesNo, _
                                      MessageBoxIcon.Information)

            Loop While nes = DialogResult.Yes
        End Using

    End Sub

    Friend Sub ChangeMethod(ByRef userData As List(Of ObjectId))
        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database

        ' Создать фильтр выбора
        Using db.TransactionManager.StartTransaction()

            ' Задать массив полей фильтра выбора
            Dim fbType(0) As TypedValue
            ' Only the entity type is filtered here; there is no code-70 or extended data test.
            fbType.SetValue(New TypedValue(0, SolutionStream.BatchBuildCommand(26701)), 0)

            ' Создать фильтр выбора
            Dim fb As New SelectionFilter(fbType)

            ' Выбрать объекты
            Dim instanceAnimation As New PromptSelectionOptions
            With instanceAnimation
                .AllowDuplicates = False
                .AllowSubSelections = False
                .SingleOnly = True
                .MessageForAdding = SolutionStream.BatchBuildCommand(26913)
                .SelectEverythingInAperture = True
            End With

            ' Выбрать объекты
            Dim nes As DialogResult
            Do
                Dim psr As PromptSelectionResult = doc.Editor.GetSelection(instanceAnimation, fb)

                ' Проверка выбора и обработка набора
                If (psr.Status = PromptStatus.OK) Then
                    Dim ss As SelectionSet = psr.Value

                    ' Цикл по общему количеству объектов в наборе
                    For Each objId As SelectedObject In ss
                        ' All selected ids are appended, and the routine ends after the first
                        ' successful selection.
                        userData.Add(objId.ObjectId)
                    Next
                    ' окончание команды
                    Return
                End If


                ' This uses the same retry box as UncheckAspect: Yes repeats the pick and No
                ' leaves the list as it was.
                nes = MessageBox.Show(SolutionStream.BatchBuildCommand(26829) & MenuSettings.userData & _
                                      SolutionStream.BatchBuildCommand(14252), _
                                      SolutionStream.BatchBuildCommand(26882), _
                                      MessageBoxButtons.YesNo, _
                                      MessageBoxIcon.Information)

            Loop While nes = DialogResult.Yes
        End Using

    End Sub


    ' Видимая область текущего вида
    Friend Function BatchBuildCommand() As System.Windows.Rect

        Dim activeDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        Dim currentView As ViewTableRecord
        ' The width and height of the current view come from the view table record returned by the
        ' editor.
        currentView = activeDoc.Editor.GetCurrentView()

        Dim isPerspective As Boolean
        Dim Target As Multicad.Geometry.Point3d
        Dim Position As Multicad.Geometry.Point3d
        Dim UpDirection As Multicad.Geometry.Vector3d
        Dim viewCurve As Double
        Dim mcDoc As Multicad.DatabaseServices.McDocument = Multicad.DatabaseServices.McDocumentsManager.GetActiveDoc()
        Dim view As Multicad.AplicationServices.NativeView = mcDoc.ActiveView
        ' The camera is read from the Multicad view of the active document. Of its outputs, only
        ' Position is used below.
        view.GetCamera(Target, Position, UpDirection, isPerspective, viewCurve)

        Dim Hei As Double = currentView.Height
        Dim wid As Double = currentView.Width
        ' The camera position's X and Y are treated as the centre of the view, and half the width
        ' and height are taken off each side. For a position of (100, 50), width 40 and height 20,
        ' the rectangle runs from (80, 40) to (120, 60).
        Dim userCriteria As Double = Position.X - wid / 2
        Dim userUnique As Double = Position.X + wid / 2
        Dim DataSyncRoot As Double = Position.Y - Hei / 2
        Dim codebook As Double = Position.Y + Hei / 2


        Dim codesystem As New System.Windows.Point(userCriteria, DataSyncRoot)
        Dim messageReader As New System.Windows.Point(userUnique, codebook)

        ' The Rect is built from two opposite corners, the lower-left and the upper-right.
        Dim shadowsCloudbrowser As New System.Windows.Rect(codesystem, messageReader)
        Return shadowsCloudbrowser
    End Function

End Module
End Namespace
