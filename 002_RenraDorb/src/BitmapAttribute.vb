' Shows the sheets of a drawing set in a grid, lets the user pick a personal certificate, and
' packs the chosen sheets into a zip archive. The archive holds an XML description built from an
' embedded template, the drawing files and, when signing is on, detached CMS signatures. Load
' fills two lists of EditorTable, recountFileDWG and then recountNumberSheet, and adds one grid
' row per entry in that order, so grid row i maps to the first list while i is below its count and
' to the second list at offset i minus that count. Button1 walks the checked rows and clones
' template elements per sheet, layout and viewport through WriteSheet and WriteViewports.
' _stopProcess is shared by those three methods and abandons the run.
Imports Teigha.DatabaseServices
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.IO
Imports System.Text
Imports Ionic.Zip


''' <summary>
''' Форма выбора листов набора и упаковки чертежей в архив.
''' </summary>
Partial Public Class BitmapAttribute
    Sub New()

        ' Этот код требуется конструктору форм Windows Forms
        InitializeComponent()

    End Sub
#Region "Переменные"

    ''' <summary>
    ''' State of the select-all toggle. While True the next click of btnSelect unchecks every row;
    ''' Load checks the rows whose sheet is Fine, so the first click clears them.
    ''' </summary>
    Private _settingsSheet As Boolean = True
    ''' <summary>
    ''' Certificates of the current user's personal store. ListSertificates gets one item per
    ''' certificate in enumeration order, and Button1 reads the certificate at
    ''' ListSertificates.SelectedIndex, so both must be filled from the same collection.
    ''' </summary>
    Private _chainFiles As New X509Certificate2Collection
    ''' <summary>
    ''' Sheets from the set's files. They take grid rows 0 to Count-1, and Button1 and SelectSheet
    ''' rely on that order.
    ''' </summary>
    Private recountFileDWG As New List(Of EditorTable)
    ''' <summary>
    ''' Numbering sheets. Their rows follow the file rows: with 3 file sheets and 2 numbering
    ''' sheets, grid rows 3 and 4 map to entries 0 and 1 here.
    ''' </summary>
    Private recountNumberSheet As New List(Of EditorTable)
    ''' <summary>
    ''' Set by WriteViewports when a viewport name is rejected. WriteSheet and Button1 test it and
    ''' return early; Button1 resets it at the start of each run.
    ''' </summary>
    Private _stopProcess As Boolean = False

    ''' <summary>
    ''' One grid row's sheet. A row whose Fine is False gets a status suffix on its label, is left
    ''' unchecked by Load, and stops Button1 if the user checks it.
    ''' </summary>
    Private Class EditorTable
        ''' <summary>
        ''' Имя файла для листа.
        ''' </summary>
        Public FileName As String = ""
        ''' <summary>
        ''' Номер файла для листа.
        ''' </summary>
        Public Number As Object
        ''' <summary>
        ''' Имя листа
        ''' </summary>
        Public SheetName As String = ""
        ''' <summary>
        ''' True - ок, False - пропустить
        ''' </summary>
        Public Fine As Boolean = True
        ''' <summary>
        ''' ID листа
        ''' </summary>
        Public IdNewSheet As ObjectId
        ''' <summary>
        ''' Список ID сущностей листа
        ''' </summary>
        Public IdList As New List(Of ObjectId)
    End Class
#End Region

#Region "Основные методы"

    ''' <summary>
    ''' Закрытие формы
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Выбор всех строк в грид
    ''' </summary>
    ''' <param name="sender"> </param>
    ''' <param name="e"> </param>
    ''' <remarks></remarks>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        For Each row As DataGridViewRow In dataGridView1.Rows
            Dim chk As DataGridViewCheckBoxCell = CType(row.Cells(0), DataGridViewCheckBoxCell)
            ' Every row is set to the opposite of the current flag. The flag flips whenever the
            ' grid has rows, so each click reverses the previous one.
            chk.Value = (_settingsSheet = False)
        Next row
        If dataGridView1.Rows.Count > 0 Then
            _settingsSheet = (_settingsSheet = False)
            ' The caption comes from the new flag value, one resource string for each state.
            If Not _settingsSheet Then
                btnSelect.Text = EditorSerializer.GetString(55754)
            Else
                btnSelect.Text = EditorSerializer.GetString(56391)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Загрузка формы: список сертификатов и листов
    ''' </summary>
    ''' <param name="sender"> </param>
    ''' <param name="e"> </param>
    ''' <remarks></remarks>
    Private Sub BitmapAttribute_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the engine is not valid the registration dialog is shown and Close is requested.
        ' Close does not leave this handler, so the later IsActivated checks are what stop the
        ' grid from loading.
        If Not SolutionDictionary.Engine.IsValid() Then
            Dim result As DialogResult = SolutionDictionary.Engine.GetRegistrationForm().ShowDialog()
            Me.Close()
        End If
        lblProgress.Text = ""
        Dim varResult As Integer
        ' When the product is not activated the user is asked. Yes opens the activation dialog and
        ' No requests closing. Any exception from the prompt or the dialog is swallowed.
        If Not CommandEventArgs.IsActivated() Then
            Try
                varResult = CInt(MessageBox.Show(CStr(EditorSerializer.GetString(10626) & CommandEventArgs.ProductName & EditorSerializer.GetString(10339)), EditorSerializer.GetString(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                If varResult = DialogResult.Yes Then
                    Dim activationResult As DialogResult = New QueueEventArgs().ShowDialog()
                Else
                    Me.Close()
                End If
            Catch ex As Exception
            End Try
        End If
        SolutionDictionary.UpdateUI()
        ' Activation is read again after the dialog, because the answer above may have changed it.
        If Not CommandEventArgs.IsActivated() Then
            Me.Close()
        End If
        Try
            ' OpenExistingOnly opens the store without creating it. The checkbox is ticked only
            ' when the store has at least one certificate, and its CheckedChanged handler enables
            ' Panel1 to match. With an empty store, SelectedIndex = 0 throws and the inner Catch
            ' leaves the box unchecked.
            Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
            store.Open(OpenFlags.OpenExistingOnly)
            Try
                _chainFiles = store.Certificates
                If _chainFiles.Count > 0 Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
                For Each certificat As X509Certificate2 In _chainFiles
                    ' The list text is Subject, Issuer and the trimmed validity dates joined with
                    ' no separator.
                    Dim prov As String = certificat.Subject & certificat.Issuer & Trim(certificat.GetEffectiveDateString()) & Trim(certificat.GetExpirationDateString())
                    Dim itemIndex As Integer = ListSertificates.Items.Add(prov)
                Next certificat
                ListSertificates.SelectedIndex = 0
            Catch exList As Exception
                CheckBox1.Checked = False
            Finally
                store.Close()
            End Try
        Catch ex As Teigha.Runtime.Exception
            Dim errorResult As DialogResult = MessageBox.Show(ex.Message)
        End Try

        ' Without activation the method ends here, leaving the grid empty.
        If Not CommandEventArgs.IsActivated() Then
            Return
        End If
        lblProgress.Text = EditorSerializer.GetString(56410)
        SolutionDictionary.UpdateUI()

        'Листы из файлов набора
        recountFileDWG = Me.LoadFileSheets(EditorSerializer.GetString(8761), CStr(SolutionDictionary.Numbering(0)))
        ' The bar's Maximum equals the list count and the loop adds one per entry, so the bar ends
        ' exactly full.
        progressBar1.Visible = True
        progressBar1.Minimum = 0
        progressBar1.Maximum = recountFileDWG.Count
        progressBar1.Value = 0

        Dim statusCell As DataGridViewCell
        Dim idCount As Integer
        ' Each entry becomes one row: column 0 is the check box, column 1 the label, column 2 the
        ' number of entity ids, column 3 the sheet name and column 4 the button text. IdList is
        ' sorted and stored back into the entry, so Button1 later tries the ids in that sorted
        ' order.
        For Each counter As EditorTable In recountFileDWG
            progressBar1.Value = progressBar1.Value + 1
            SolutionDictionary.UpdateUI()
            Dim rowIndex As Integer = dataGridView1.Rows.Add()
            counter.IdList = ActionOptions.SortIds(counter.IdList)
            ' Rows.Add appends, so the row just added is the last one in the grid.
            Dim cBaseRow As DataGridViewRow = dataGridView1.Rows(dataGridView1.Rows.Count - 1)
            Dim chk As DataGridViewCheckBoxCell = CType(cBaseRow.Cells(0), DataGridViewCheckBoxCell)
            ' File rows carry a resource prefix before the number, and numbering rows show the
            ' bare number. SelectSheet rebuilds labels by the same rule.
            cBaseRow.Cells(1).Value = EditorSerializer.GetString(8761) & CStr(counter.Number)
            If Not counter.Fine Then
                statusCell = cBaseRow.Cells(1)
                statusCell.Value = statusCell.Value & EditorSerializer.GetString(56475)
            Else
                chk.Value = True
            End If
            Dim countCell As DataGridViewCell = cBaseRow.Cells(2)
            idCount = counter.IdList.Count
            countCell.Value = idCount.ToString()
            cBaseRow.Cells(3).Value = counter.SheetName
            cBaseRow.Cells(4).Value = EditorSerializer.GetString(40016)
        Next counter

        'Листы нумерации
        lblProgress.Text = EditorSerializer.GetString(56514)
        SolutionDictionary.UpdateUI()
        recountNumberSheet = Me.LoadNumberSheets(EditorSerializer.GetString(8761), CStr(SolutionDictionary.Numbering(1)))
        progressBar1.Minimum = 0
        progressBar1.Maximum = recountNumberSheet.Count
        progressBar1.Value = 0

        ' Same row layout as the file sheets. These rows are added after the file rows, which
        ' gives the offset mapping that Button1 and SelectSheet use.
        For Each counter As EditorTable In recountNumberSheet
            Dim rowIndex As Integer = dataGridView1.Rows.Add()
            progressBar1.Value = progressBar1.Value + 1
            SolutionDictionary.UpdateUI()
            counter.IdList = ActionOptions.SortIds(counter.IdList)
            Dim cBaseRow As DataGridViewRow = dataGridView1.Rows(dataGridView1.Rows.Count - 1)
            Dim chk As DataGridViewCheckBoxCell = CType(cBaseRow.Cells(0), DataGridViewCheckBoxCell)
            cBaseRow.Cells(1).Value = CStr(counter.Number)
            If Not counter.Fine Then
                statusCell = cBaseRow.Cells(1)
                statusCell.Value = statusCell.Value & EditorSerializer.GetString(56475)
            Else
                chk.Value = True
            End If
            Dim countCell As DataGridViewCell = cBaseRow.Cells(2)
            idCount = counter.IdList.Count
            countCell.Value = idCount.ToString()
            cBaseRow.Cells(3).Value = counter.SheetName
            cBaseRow.Cells(4).Value = EditorSerializer.GetString(40016)
        Next counter
        lblProgress.Text = ""
        progressBar1.Visible = False
        progressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Проверяет заполнение настроек.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckSettings() As Boolean
        ' Each test runs, and any failing one makes the result False. The context must have at
        ' least one file and one sheet name, and six settings must be non-blank after trimming.
        ' SelectSheet combines this result with CheckSheetData.
        Dim check As Boolean = True
        If ContextProvider.Current.Files.Count = 0 Then check = False
        If ContextProvider.Current.SheetNames.Count = 0 Then check = False
        If Trim(ContextProvider.Current.GetSetting(EditorSerializer.GetString(10134))) = "" Then check = False
        If Trim(ContextProvider.Current.GetSetting(EditorSerializer.GetString(10018))) = "" Then check = False
        If Trim(ContextProvider.Current.GetSetting(EditorSerializer.GetString(10033))) = "" Then check = False
        If Trim(ContextProvider.Current.GetSetting(EditorSerializer.GetString(10052))) = "" Then check = False
        If Trim(ContextProvider.Current.GetSetting(EditorSerializer.GetString(10088))) = "" Then check = False
        If Trim(ContextProvider.Current.GetSetting(EditorSerializer.GetString(10113))) = "" Then check = False
        Return check
    End Function

    ''' <summary>
    ''' Проверка данных листа
    ''' </summary>
    Private Function CheckSheetData(ByVal List1 As List(Of Object)) As Boolean
        ' Sheet data needs at least 10 items. Items 1 to 3 must be non-blank. Item 5 chooses the
        ' branch: when it is True, item 6 must be non-blank, otherwise items 7 and 8 must both be.
        ' Item 9 must convert to True. Items 0 and 4 are not checked here. Example: 12 items with
        ' item 5 False and item 8 blank gives False.
        If List1.Count < 10 Then
            Return False
        End If
        For idx As Integer = 1 To 3
            Dim value As String = CStr(List1(idx))
            If Trim(value) = "" Then
                Return False
            End If
        Next idx
        Dim hasFrame As Boolean = CBool(List1(5))
        If hasFrame Then
            If Trim(CStr(List1(6))) = "" Then
                Return False
            End If
        ElseIf Trim(CStr(List1(7))) = "" Or Trim(CStr(List1(8))) = "" Then
            Return False
        End If

        If Not CBool(List1(9)) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Поиск листа по номеру
    ''' </summary>
    ''' <param name="List1"></param>
    ''' <param name="check"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FindIndex(ByVal List1 As List(Of EditorTable), ByVal check As Object) As Integer
        ' Linear search that returns the index of the first entry whose Number equals check, or -1
        ' when none matches. Number is an Object, so the comparison is late-bound.
        For idx As Integer = 0 To List1.Count - 1
            If List1(idx).Number = check Then Return idx
        Next
        Return -1
    End Function
#End Region


#Region "Главный процесс"
    ''' <summary>
    ''' ГЛАВНЫЙ ПРОЦЕСС
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Checks the selection, files and certificate, then builds the XML from the template, then
        ' writes the zip. Every Return inside the Try passes through the Finally, which resets the
        ' progress UI.
        Dim cert As X509Certificate2 = Nothing
        Dim sheetData As List(Of Object) = Nothing
        Try
            _stopProcess = False
            Dim filesList As List(Of EditorTable) = New List(Of EditorTable)()
            ' Checked rows are mapped to their EditorTable with the row offset rule. One checked
            ' row that is not Fine cancels the whole run with a message. No checked rows ends the
            ' run silently.
            For Each row As DataGridViewRow In dataGridView1.Rows
                Dim chk As DataGridViewCheckBoxCell = CType(row.Cells(0), DataGridViewCheckBoxCell)
                If CBool(chk.Value) Then
                    Dim file As EditorTable
                    If recountFileDWG.Count > row.Index Then
                        file = recountFileDWG(row.Index)
                    Else
                        file = recountNumberSheet(row.Index - recountFileDWG.Count)
                    End If
                    If Not file.Fine Then
                        Dim resultDr As DialogResult = MessageBox.Show(EditorSerializer.GetString(56579))
                        Return
                    End If
                    filesList.Add(file)
                End If
            Next row
            If filesList.Count = 0 Then
                Return
            End If

            'проверка наличия файлов
            For Each drawingFile As String In ContextProvider.Current.Files
                If Not System.IO.File.Exists(drawingFile) Then
                    Dim mresult As DialogResult = MessageBox.Show(EditorSerializer.GetString(56686))
                    Return
                End If
            Next

            ' With signing on, a certificate must be selected. Each of three conditions gets its
            ' own Yes/No warning: chain verification fails, NotBefore is later than now, or
            ' NotAfter is earlier than now. Answering Yes to all of them continues with signing
            ' still on.
            Dim signFiles As Boolean = False
            If CheckBox1.Checked Then
                signFiles = True
                If ListSertificates.SelectedIndex < 0 Then
                    Dim certResult As DialogResult = MessageBox.Show(EditorSerializer.GetString(37453), EditorSerializer.GetString(37530), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                cert = _chainFiles(ListSertificates.SelectedIndex)
                If Not cert.Verify() Then
                    signFiles = True
                    Dim mresult As DialogResult = MessageBox.Show(CStr(EditorSerializer.GetString(56755) & CommandEventArgs.ProductName & EditorSerializer.GetString(56832)), EditorSerializer.GetString(56899), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If mresult = DialogResult.No Then
                        Return
                    End If
                End If
                ' Compare returns a positive value when NotBefore lies after now. For a
                ' certificate valid from tomorrow it returns 1 and the warning is shown.
                If DateTime.Compare(cert.NotBefore, DateTime.Now) > 0 Then
                    signFiles = True
                    Dim mresult As DialogResult = MessageBox.Show(CStr(EditorSerializer.GetString(56928) & CommandEventArgs.ProductName & EditorSerializer.GetString(56832)), EditorSerializer.GetString(56899), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If mresult = DialogResult.No Then
                        Return
                    End If
                End If
                If DateTime.Compare(cert.NotAfter, DateTime.Now) < 0 Then
                    signFiles = True
                    Dim mresult As DialogResult = MessageBox.Show(CStr(EditorSerializer.GetString(57015) & CommandEventArgs.ProductName & EditorSerializer.GetString(56832)), EditorSerializer.GetString(56899), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If mresult = DialogResult.No Then
                        Return
                    End If
                End If
            End If

            ' A new GUID on each run serves as the project attribute, as part of the default
            ' archive name and as the folder of the drawings inside the archive.
            Dim packageName As String = Guid.NewGuid().ToString()
            SaveFileDialog1.Filter = EditorSerializer.GetString(46060)
            SaveFileDialog1.FileName = EditorSerializer.GetString(57084) & packageName
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                lblProgress.Text = EditorSerializer.GetString(57113)
                SolutionDictionary.UpdateUI()
                Dim selectKeyLayersGroupPath As String = ContextProvider.Current.GetSetting(EditorSerializer.GetString(10113))
                Dim doc As XDocument
                ' The template is filled by one pattern throughout: a template child is
                ' deep-copied with New XElement(existing) for each item, the copy is filled and
                ' added, and then the template itself is removed. Example: sheet names "A" and "B"
                ' give two copies under xdocumnt and no original. With no items, the element
                ' disappears.
                doc = XDocument.Parse(My.Resources.SheetSetTemplate)
                Dim projParts As XElement = doc.Root.Element(EditorSerializer.GetString(57166))
                projParts.Attribute(EditorSerializer.GetString(57189)).Value = packageName
                Dim projNames As XElement = doc.Root.Element(EditorSerializer.GetString(57198))
                projNames.Attribute(EditorSerializer.GetString(57229)).Value = ContextProvider.Current.GetSetting(EditorSerializer.GetString(10134))
                Dim groupDwg As XElement = doc.Root.Element(EditorSerializer.GetString(57256))
                groupDwg.Element(EditorSerializer.GetString(3286)).Value = ContextProvider.Current.GetSetting(EditorSerializer.GetString(10018))
                groupDwg.Element(EditorSerializer.GetString(21762)).Value = ContextProvider.Current.GetSetting(EditorSerializer.GetString(10033))
                groupDwg.Element(EditorSerializer.GetString(57277)).Value = ContextProvider.Current.GetSetting(EditorSerializer.GetString(10052))
                Dim xdocumnt As XElement = groupDwg.Element(EditorSerializer.GetString(57286))
                Dim sheetNames As XElement = xdocumnt.Element(EditorSerializer.GetString(57313))
                For Each sheetName As String In ContextProvider.Current.SheetNames
                    Dim shetnm As New XElement(sheetNames)
                    shetnm.Value = sheetName
                    xdocumnt.Add(shetnm)
                Next
                sheetNames.Remove()
                Dim projLayers As XElement = doc.Root.Element(EditorSerializer.GetString(57338))
                Dim projLayer As XElement = projLayers.Element(EditorSerializer.GetString(57369))
                projLayer.Attribute(EditorSerializer.GetString(3286)).Value = ContextProvider.Current.GetSetting(EditorSerializer.GetString(10088))
                projLayer.Attribute(EditorSerializer.GetString(57398)).Value = selectKeyLayersGroupPath
                Dim projSheet As XElement = doc.Root.Element(EditorSerializer.GetString(57409))
                Dim projSheetLayout As XElement = projSheet.Element(EditorSerializer.GetString(57456))
                ' One layout element per context file, holding the path packageName\file name. The
                ' zip step uses the same path for each drawing entry, so the XML references match
                ' the archive.
                For idx As Integer = 0 To ContextProvider.Current.Files.Count - 1
                    Dim sheet As New XElement(projSheetLayout)
                    sheet.Attribute(EditorSerializer.GetString(3286)).Value = Path.Combine(packageName, Path.GetFileName(ContextProvider.Current.Files(idx)))
                    projSheet.Add(sheet)
                Next idx
                projSheetLayout.Remove()
                Dim projModelSheet As XElement = doc.Root.Element(EditorSerializer.GetString(57483))
                Dim modelSheetTemplate As XElement = projModelSheet.Element(EditorSerializer.GetString(57508))
                Dim sNumeration As String = CStr(SolutionDictionary.Numbering(0))
                Dim bSet As Boolean = RegistryHelper.IsEnabled(sNumeration)

                lblProgress.Text = EditorSerializer.GetString(56033)
                SolutionDictionary.UpdateUI()
                ' The viewport list is loaded once for the first numbering entry and passed to
                ' GetLayouts for every sheet.
                Dim ltList As List(Of BookmarkProvider) = NodeProvider.LoadViewports(sNumeration, True)

                lblProgress.Text = EditorSerializer.GetString(57531)

                progressBar1.Visible = True
                progressBar1.Minimum = 0
                progressBar1.Maximum = filesList.Count
                progressBar1.Value = 0

                For Each NewSheet As EditorTable In filesList
                    progressBar1.Value = progressBar1.Value + 1

                    SolutionDictionary.UpdateUI()
                    'поиск данных листа
                    For Each layerId As ObjectId In NewSheet.IdList
                        sheetData = ContextProvider.Current.GetSheetData(layerId)
                        If Me.CheckSheetData(sheetData) Then
                            Exit For
                        End If
                    Next layerId

                    ' Sheet data items go to the XML by position: 0 becomes the key through
                    ' FormatKey, 1 to 3 fill text elements, 4 becomes the format through
                    ' ConvertFormat, 5 chooses frame or stamp, 6 to 8 fill them, and 10 onward are
                    ' notes.
                    Dim sheet As New XElement(modelSheetTemplate)
                    Dim key1 As String = ContextProvider.FormatKey(CStr(sheetData(0)))
                    sheet.Attribute(EditorSerializer.GetString(21775)).Value = key1
                    sheet.Element(EditorSerializer.GetString(21796)).Value = CStr(sheetData(1))
                    Dim sheetProperties As XElement = sheet.Element(EditorSerializer.GetString(57622))
                    sheetProperties.Element(EditorSerializer.GetString(9838)).Value = CStr(sheetData(2))
                    sheet.Element(EditorSerializer.GetString(57635)).Value = CStr(sheetData(3))

                    Dim sheetFormat As XElement = sheet.Element(EditorSerializer.GetString(57644))
                    sheetFormat.Attribute(EditorSerializer.GetString(57665)).Value = Me.ConvertFormat(CStr(sheetData(4)))

                    Dim hasFrame As Object = sheetData(5)
                    Dim stampElement As XElement = sheet.Element(EditorSerializer.GetString(57682))
                    Dim frameElement As XElement = sheet.Element(EditorSerializer.GetString(57717))
                    ' Exactly one of stamp and frame stays in the sheet, following the same item 5
                    ' rule as CheckSheetData.
                    If CBool(hasFrame) Then
                        stampElement.Remove()
                        frameElement.Attribute(EditorSerializer.GetString(57744)).Value = CStr(sheetData(6))
                    Else
                        frameElement.Remove()
                        stampElement.Element(EditorSerializer.GetString(57755)).Value = CStr(sheetData(7))
                        stampElement.Element(EditorSerializer.GetString(57782)).Value = CStr(sheetData(8))
                    End If

                    Dim notes As XElement = sheet.Element(EditorSerializer.GetString(7179))
                    Dim noteTemplate As XElement = notes.Element(EditorSerializer.GetString(7226))
                    ' Notes start at item 10. With 12 items two notes are added. With exactly 10
                    ' the loop does not run and the whole notes element is removed.
                    For idd As Integer = 10 To sheetData.Count - 1
                        Dim note As New XElement(noteTemplate)
                        note.Value = CStr(sheetData(idd))
                        notes.Add(note)
                    Next idd
                    noteTemplate.Remove()
                    If sheetData.Count = 10 Then notes.Remove()

                    Dim views As XElement = sheet.Element(EditorSerializer.GetString(57799))
                    Dim viewGroups As XElement = sheet.Element(EditorSerializer.GetString(57832))
                    ' With several layouts the flat views element is dropped and each layout gets
                    ' its own view-group copy, keyed as key1, separator, 1-based number and
                    ' suffix. Example: key "K" and 3 layouts give numbers 1, 2 and 3. Otherwise
                    ' the view groups are dropped and layouts(0) fills the flat views element.
                    Dim layouts As List(Of ConnectionSerializer) = MemorySettings.GetLayouts(NewSheet.IdList, ltList)
                    layouts = SolutionDictionary.Engine.FilterLayouts(layouts, 0)
                    If layouts.Count > 1 Then
                        views.Remove()
                        Dim viewTemplate As XElement = viewGroups.Element(EditorSerializer.GetString(57853))
                        For i As Integer = 0 To layouts.Count - 1
                            SolutionDictionary.UpdateUI()
                            Dim layout As ConnectionSerializer = layouts(i)
                            Dim layoutData As List(Of Object) = OutlineToken.ReadSheetData(EditorSerializer.GetString(5611), CType(layout.Id, ObjectId))
                            Dim layoutElement As New XElement(viewTemplate)
                            Dim layoutNumber As Integer = i + 1
                            layoutElement.Attribute(EditorSerializer.GetString(21775)).Value = key1 & EditorSerializer.GetString(5897) & layoutNumber.ToString() & EditorSerializer.GetString(9256)
                            ' views now points into the copy, and WriteSheet fills that copy in
                            ' place before it is added.
                            views = layoutElement.Element(EditorSerializer.GetString(57799))
                            Me.WriteSheet(views, layout, selectKeyLayersGroupPath)
                            ' A stop leaves before the archive is created, so nothing is written
                            ' to disk.
                            If _stopProcess Then
                                Return
                            End If
                            viewGroups.Add(layoutElement)
                        Next i
                        viewTemplate.Remove()
                    Else
                        viewGroups.Remove()
                        Me.WriteSheet(views, layouts(0), selectKeyLayersGroupPath)
                        If _stopProcess Then
                            Return
                        End If
                    End If
                    layouts = Nothing
                    projModelSheet.Add(sheet)
                Next NewSheet
                ltList = Nothing
                filesList = Nothing
                modelSheetTemplate.Remove()

                Dim directoryPath As String = Path.GetDirectoryName(SaveFileDialog1.FileName)
                lblProgress.Text = EditorSerializer.GetString(57872)
                SolutionDictionary.UpdateUI()
                ' Entries are only collected until Save. Files added with AddFile are read from
                ' disk when Save runs.
                Using zt As New ZipFile(Encoding.GetEncoding(866))

                    ' The same UTF-8 bytes are stored and signed, so the signature covers exactly
                    ' the stored XML.
                    Dim buffer As Byte() = Encoding.UTF8.GetBytes(doc.ToString())
                    doc = Nothing
                    Dim e1 As ZipEntry = zt.AddEntry(EditorSerializer.GetString(57084) & packageName & EditorSerializer.GetString(17541), buffer)

                    If signFiles Then
                        Dim [eNum] As ZipEntry = zt.AddEntry(EditorSerializer.GetString(57084) & packageName & EditorSerializer.GetString(57911), Me.SignData(buffer, cert))
                    End If

                    progressBar1.Minimum = 0
                    progressBar1.Maximum = ContextProvider.Current.Files.Count
                    progressBar1.Value = 0
                    For Idx As Integer = 0 To ContextProvider.Current.Files.Count - 1
                        Dim PathToDrawing As String = Path.Combine(packageName, Path.GetFileName(ContextProvider.Current.Files(Idx)))
                        progressBar1.Value = progressBar1.Value + 1

                        ' With signing, the drawing is read into memory once, and that buffer is
                        ' both stored and signed. The signature goes in a sibling entry named with
                        ' a suffix. Without signing, the file is added by path and its entry
                        ' renamed, so the archive layout is the same either way.
                        If signFiles Then
                            lblProgress.Text = EditorSerializer.GetString(57928)
                            SolutionDictionary.UpdateUI()
                            Dim DrawingBuffer As Byte() = System.IO.File.ReadAllBytes(ContextProvider.Current.Files(Idx))
                            Dim e3 As ZipEntry = zt.AddEntry(PathToDrawing, DrawingBuffer)
                            Dim [eNum] As ZipEntry = zt.AddEntry(PathToDrawing & EditorSerializer.GetString(37585), Me.SignData(DrawingBuffer, cert))
                        Else
                            lblProgress.Text = EditorSerializer.GetString(58023)
                            SolutionDictionary.UpdateUI()
                            Dim fileEntry As ZipEntry = zt.AddFile(ContextProvider.Current.Files(Idx))
                            fileEntry.FileName = PathToDrawing
                        End If
                    Next Idx

                    doc = Nothing
                    lblProgress.Text = EditorSerializer.GetString(58116)
                    SolutionDictionary.UpdateUI()
                    ' The archive is written to the chosen path, and Using disposes the ZipFile
                    ' afterwards.
                    zt.Save(SaveFileDialog1.FileName)
                End Using

                lblProgress.Text = ""
                progressBar1.Visible = False
                progressBar1.Value = 0
                Dim result As DialogResult = MessageBox.Show(EditorSerializer.GetString(58149))
            End If
            Return
        Catch ex As System.Exception
            ' Any exception, including a failure from Save or from signing, ends the run with its
            ' message, and the Finally resets the progress UI.
            Dim varResult As DialogResult = MessageBox.Show(ex.Message)
            Return
        Finally
            lblProgress.Text = ""
            progressBar1.Visible = False
            progressBar1.Value = 0
        End Try
    End Sub
    ''' <summary>
    ''' Подписываем документ 
    ''' </summary>
    ''' <param name="byteDoc"></param>
    Private Function SignData(ByVal byteDoc As Byte(), ByVal cert As X509Certificate2) As Byte()
        ' Builds a detached PKCS#7/CMS signature: SignedCms is created with detached = True, so
        ' Encode returns only the signature, without the content. A signing-time attribute is
        ' added, and ComputeSignature runs in silent mode, so it does not prompt the user. The
        ' result is stored as a separate entry next to the signed bytes.
        Dim cmsSign As CmsSigner
        Dim signT As New ContentInfo(byteDoc)
        Dim output As Byte()
        Dim signed As New SignedCms(signT, True)
        cmsSign = New CmsSigner(cert)
        Dim digestOID As Integer = cmsSign.SignedAttributes.Add(New Pkcs9SigningTime())
        signed.ComputeSignature(cmsSign, True)
        output = signed.Encode()

        signT = Nothing
        signed = Nothing
        cmsSign = Nothing
        Return output

    End Function

    ''' <summary>
    ''' Stamps the group path on the views element, then writes the viewports of the layout and of
    ''' each of its children in turn. Each WriteViewports call adds a filled copy of the child
    ''' template beside it, and the template is removed at the end. The stop flag is checked before
    ''' each child.
    ''' </summary>
    Private Sub WriteSheet(ByVal sheet As XElement, ByVal newSheet As ConnectionSerializer, ByVal groupPath As String)
        sheet.Attribute(EditorSerializer.GetString(58210)).Value = groupPath
        Dim sheets As XElement = sheet.Element(EditorSerializer.GetString(58225))
        Me.WriteViewports(sheets, newSheet)
        For Each layer As ConnectionSerializer In newSheet.Children
            If _stopProcess Then
                Return
            End If
            Me.WriteViewports(sheets, layer)
        Next layer
        sheets.Remove()
    End Sub
    ''' <summary>
    ''' Copies the parent element and fills one copy of its inner template per viewport, with X and
    ''' Y rounded to 2 decimals and the viewport name. The filled copy is added to the parent's
    ''' parent, next to the template that WriteSheet later removes. With zero viewports the copy is
    ''' added with no viewport children.
    ''' </summary>
    Private Sub WriteViewports(ByVal parent As XElement, ByVal newSheet As ConnectionSerializer)
        Dim LtSysSingle As XElement = Nothing
        Dim SheetSingle As BookmarkProvider = Nothing
        Dim sheet1 As New XElement(parent)
        Dim sheets As XElement = sheet1.Element(EditorSerializer.GetString(58260))
        For i As Integer = 0 To newSheet.Viewports.Count - 1
            Dim sheet As BookmarkProvider = newSheet.Viewports(i)

            Dim viewSheet As New XElement(sheets)

            Dim viewportSheet As XElement = viewSheet.Element(EditorSerializer.GetString(21619))
            ' Double.ToString uses the current culture, so the decimal separator in the XML
            ' follows the system settings.
            Dim coordinate As Double = Math.Round(sheet.X, 2)
            viewportSheet.Attribute(EditorSerializer.GetString(2142)).Value = coordinate.ToString()
            coordinate = Math.Round(sheet.Y, 2)
            viewportSheet.Attribute(EditorSerializer.GetString(2139)).Value = coordinate.ToString()
            viewportSheet.Attribute(EditorSerializer.GetString(58293)).Value = sheet.Name

            ' A name containing the marker string shows a message and sets the stop flag. The copy
            ' is then never added, and the callers stop.
            If Trim(sheet.Name).Contains(EditorSerializer.GetString(3104)) Then
                Dim result As DialogResult = MessageBox.Show(CStr(EditorSerializer.GetString(58318) & CommandEventArgs.ProductName & EditorSerializer.GetString(58407)))
                _stopProcess = True
            End If
            If _stopProcess Then
                Return
            End If

            sheet1.Add(viewSheet)
            ' A copy of the first viewport's element is appended after the last one unless the
            ' last has the same unrounded X and Y as the first. Example: (0,0), (10,0), (10,5)
            ' give 4 elements ending with (0,0). A single viewport is both first and last, so
            ' nothing is repeated.
            If i = 0 Then
                SheetSingle = sheet
                LtSysSingle = New XElement(viewSheet)
            End If
            If i = newSheet.Viewports.Count - 1 Then
                If sheet.X = SheetSingle.X And sheet.Y = SheetSingle.Y Then
                    Continue For
                End If
                sheet1.Add(LtSysSingle)
            End If
        Next i

        sheets.Remove()
        parent.Parent.Add(sheet1)
    End Sub
    ''' <summary>
    ''' Преобразование формата листа
    ''' </summary>
    Private Function ConvertFormat(ByVal value As String) As String
        ' Nothing maps to an empty string. Eight known values each map to their own resource
        ' string, and any other value maps to the same string as the last case. If the engine
        ' still is not ready after Initialize, a dialog is shown and an empty string is returned.
        If value Is Nothing Then
            Return Space(0)
        End If
        If Not SolutionDictionary.IsReady Then
            Dim initialized As Boolean = ActionSerializer.Initialize()
        End If
        Dim formatName As String
        Dim mappedName As String
        Dim dialogResult1 As DialogResult
        If SolutionDictionary.IsReady Then
            mappedName = EditorSerializer.GetString(1158)
            Select Case value
                Case EditorSerializer.GetString(1158)
                    mappedName = EditorSerializer.GetString(7872)
                Case EditorSerializer.GetString(5882)
                    mappedName = EditorSerializer.GetString(7847)
                Case EditorSerializer.GetString(5885)
                    mappedName = EditorSerializer.GetString(7897)
                Case EditorSerializer.GetString(5888)
                    mappedName = EditorSerializer.GetString(7922)
                Case EditorSerializer.GetString(5891)
                    mappedName = EditorSerializer.GetString(7947)
                Case EditorSerializer.GetString(5894)
                    mappedName = EditorSerializer.GetString(7972)
                Case EditorSerializer.GetString(7997)
                    mappedName = EditorSerializer.GetString(8000)
                Case EditorSerializer.GetString(8025)
                    mappedName = EditorSerializer.GetString(8028)
                Case Else
                    mappedName = EditorSerializer.GetString(8028)
            End Select
            formatName = mappedName
        Else
            dialogResult1 = New ProcessStream().ShowDialog()
            formatName = ""
        End If
        Return formatName
    End Function

    Private Function ReadValue(ByVal name As String) As Object
        Dim value As Object
        Return value
    End Function
#End Region

#Region "Сертификаты"
    ''' <summary>
    ''' Открытие/закрытие списка сертификатов
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The caption decides the action. The close caption empties the collection, and the open
        ' caption reloads the personal store. The list is rebuilt in both cases. An empty
        ' collection makes SelectedIndex = 0 throw, which shows the same no-certificate error that
        ' Button1 shows.
        Dim openText As String = EditorSerializer.GetString(37404)
        Dim closeText As String = EditorSerializer.GetString(37122)
        Try
            If Button2.Text = closeText Then
                _chainFiles = New X509Certificate2Collection()
                Button2.Text = openText
            ElseIf Button2.Text = openText Then
                Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
                store.Open(OpenFlags.OpenExistingOnly)
                _chainFiles = store.Certificates
                store.Close()
                Button2.Text = closeText
            End If
        Catch ex As Teigha.Runtime.Exception
            Dim errorResult As DialogResult = MessageBox.Show(ex.Message)
        End Try
        ListSertificates.Items.Clear()
        Try
            For Each certificat As X509Certificate In _chainFiles
                Dim prov As String = certificat.Subject & certificat.Issuer & Trim(certificat.GetEffectiveDateString()) & Trim(certificat.GetExpirationDateString())
                Dim itemIndex As Integer = ListSertificates.Items.Add(prov)
            Next certificat
            ListSertificates.SelectedIndex = 0
        Catch ex As Exception
            Dim errorResult As DialogResult = MessageBox.Show(EditorSerializer.GetString(37453), EditorSerializer.GetString(37530), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Panel1 follows the checkbox. Load sets the checkbox from the store count, so an empty
        ' store starts with the panel disabled.
        Panel1.Enabled = CheckBox1.Checked
    End Sub
#End Region

#Region "Выбор листа"
    ''' <summary>
    ''' Only a click on a button cell selects the sheet. The row is taken from CurrentCell, not from
    ''' the event arguments.
    ''' </summary>
    Private Sub dataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dataGridView1.CellContentClick

        Dim grid As DataGridView
        grid = CType(sender, DataGridView)
        Dim grid1 As DataGridViewCell = grid.CurrentCell

        If TypeOf grid1 Is DataGridViewButtonCell Then
            SelectSheet()
        End If
    End Sub

    Private Sub dataGridView1_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dataGridView1.CellMouseDown
        ' Header cells have index -1 and are skipped. Moving CurrentCell first makes the context
        ' menu's SelectSheet act on the right-clicked row.
        If e.Button = MouseButtons.Right And (e.RowIndex < 0) = False And (e.ColumnIndex < 0) = False Then
            dataGridView1.CurrentCell = dataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            contextMenuStripFiles.Show(Cursor.Position, ToolStripDropDownDirection.BelowRight)
        End If
    End Sub
    ''' <summary>
    ''' Выбор листа и обновление строк
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectSheet()
        ' Zooms to the current row's sheet, then re-checks every row. Fine only goes from True to
        ' False here: a Fine row with more than one data item becomes CheckSettings And
        ' CheckSheetData. SheetName and FileName are filled from items 6 and 7 only while empty.
        ' Labels are rebuilt, Fine rows are checked, and rows that are no longer Fine keep their
        ' check value. Column 4 is not touched.
        Dim idRow As Integer = dataGridView1.CurrentCell.RowIndex
        Dim numSheet As List(Of ObjectId)
        Dim newSheet As EditorTable
        If recountFileDWG.Count > idRow Then
            newSheet = recountFileDWG(idRow)
        Else
            newSheet = recountNumberSheet(idRow - recountFileDWG.Count)
        End If

        numSheet = New List(Of ObjectId)()
        numSheet.Add(newSheet.IdNewSheet)
        EditorCollection.ZoomToEntities(numSheet, New List(Of ObjectId)(), 0, False)

        ' The loop covers both lists with the same row offset rule as Load, so grid row f and list
        ' entry f must stay in step.
        For f As Integer = 0 To recountFileDWG.Count + recountNumberSheet.Count - 1
            Dim newSheet1 As EditorTable
            If recountFileDWG.Count > f Then
                newSheet1 = recountFileDWG(f)
            Else
                newSheet1 = recountNumberSheet(f - recountFileDWG.Count)
            End If
            Dim result1 As List(Of Object) = ContextProvider.Current.GetSheetData(newSheet1.IdNewSheet)
            If newSheet1.Fine = True And result1.Count > 1 Then
                newSheet1.Fine = CheckSettings() And Me.CheckSheetData(result1)
            End If
            If newSheet1.SheetName = "" And result1.Count > 6 Then
                newSheet1.SheetName = Trim(CStr(result1(6)))
            End If
            If newSheet1.FileName = "" And result1.Count > 7 Then
                newSheet1.FileName = Trim(CStr(result1(7)))
            End If
            Dim cBaseRow As DataGridViewRow = dataGridView1.Rows(f)
            Dim chk As DataGridViewCheckBoxCell = CType(cBaseRow.Cells(0), DataGridViewCheckBoxCell)
            If recountFileDWG.Count > f Then
                cBaseRow.Cells(1).Value = EditorSerializer.GetString(8761) & CStr(newSheet1.Number)
            Else
                cBaseRow.Cells(1).Value = CStr(newSheet1.Number)
            End If

            Dim statusCell As DataGridViewCell
            If Not newSheet1.Fine Then
                statusCell = cBaseRow.Cells(1)
                statusCell.Value = statusCell.Value & EditorSerializer.GetString(56475)
            Else
                chk.Value = True
            End If

            Dim countCell As DataGridViewCell = cBaseRow.Cells(2)
            Dim idCount As Integer = newSheet1.IdList.Count
            countCell.Value = idCount.ToString()
            cBaseRow.Cells(3).Value = newSheet1.SheetName
        Next f
    End Sub

    ''' <summary>
    ''' Same action as the grid's button cell, applied to the row the right-click made current.
    ''' </summary>
    Private Sub получитьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles получитьToolStripMenuItem.Click
        SelectSheet()
    End Sub
#End Region

End Class
