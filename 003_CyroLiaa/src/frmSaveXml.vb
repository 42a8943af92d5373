' Lets the user pick drawing entries and export them as a zip package. The package holds one XML
' document, the attached files and, optionally, detached CMS signatures made with a certificate
' from the current user's store. On load, entries from two sources are read into two lists and
' shown in one grid, file entries first. A row index below the file-list count therefore addresses
' AtributeFromFFile, and higher rows address AtributeFromDB. The export button walks the checked
' rows, fills an XML template by cloning and removing template elements, writes contours through
' WriteObject and WriteContour, and zips the result. A shared stop flag lets WriteContour end the
' whole export early.
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports Ionic.Zip

''' <summary>
''' Form whose handlers all rely on grid rows matching AtributeFromFFile followed by AtributeFromDB,
''' in that order, and on ListSertificates matching certificates position by position.
''' </summary>
Public Class frmSaveXml
    ''' <summary>
    ''' Toggle state for btnSelect. False means the next click checks every row; True means the next
    ''' click unchecks them.
    ''' </summary>
    Dim isForeign As Boolean
    ''' <summary>
    ''' Holds the certificates in the same order as the ListSertificates items, so the list's
    ''' SelectedIndex picks the certificate used for signing.
    ''' </summary>
    Dim certificates As New X509Certificate2Collection()
    ''' <summary>
    ''' Entries shown in the first rows of the grid. Their count is the offset at which rows for
    ''' AtributeFromDB begin.
    ''' </summary>
    Dim AtributeFromFFile As New List(Of ActivatorOptions)
    ''' <summary>
    ''' Entries shown after the file entries. A row index minus AtributeFromFFile.Count gives the
    ''' position in this list.
    ''' </summary>
    Dim AtributeFromDB As New List(Of ActivatorOptions)
    ''' <summary>
    ''' Set by WriteContour to abort. WriteObject and Button1_Click test it after each write and
    ''' return, and Button1_Click clears it at the start of every export.
    ''' </summary>
    Dim flagButtonStop As Boolean

    Private Sub btnClose_Click(o As Object, x As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks or unchecks every row, including invalid ones, which the export then refuses.
    ''' Starting with isForeign False, the first click checks all rows and flips isForeign to True;
    ''' the second click unchecks all rows and restores the button text. With no rows, nothing is
    ''' flipped.
    ''' </summary>
    Private Sub btnSelect_Click(o As Object, x As EventArgs) Handles btnSelect.Click
        For Each row As DataGridViewRow In dataGridView1.Rows
            Dim check As DataGridViewCheckBoxCell = DirectCast(row.Cells(0), DataGridViewCheckBoxCell)
            check.Value = (isForeign = False)
        Next
        If dataGridView1.Rows.Count > 0 Then
            isForeign = Not isForeign
            If Not isForeign Then
                btnSelect.Text = "Прочитать файл"
            Else
                btnSelect.Text = VectorDesigner.ReduceProject(56222)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the gate checks, loads the certificate list, then fills the grid from both attribute
    ''' sources while showing progress.
    ''' </summary>
    Private Sub FormAttribute_Load(o As Object, x As EventArgs) Handles MyBase.Load
        ' When this check fails, a dialog from the same object is shown and Close is requested.
        ' Close does not end the method, so execution continues to the checks below.
        If Not Builder.fe.ReduceProject() Then
            Dim loginResult As DialogResult = Builder.fe.aan().ShowDialog()
            Me.Close()
        End If
        lblProgress.Text = ""
        Dim result As Int32
        ' On a failed check, answering Yes opens ProjectService and any other answer requests
        ' Close. Exceptions thrown by these dialogs are swallowed.
        If Not MenuInfo.ReduceProject() Then
            Try
                result = MessageBox.Show(CStr(My.Resources.Resource_Error_StartModuleShell & MenuInfo.lockInitialized & My.Resources.Resource_Error_KeyEnter), My.Resources.Resource_Error_MessageText, MessageBoxButtons.YesNo,
MessageBoxIcon.Error)
                If result = DialogResult.Yes Then
                    Dim registerResult As DialogResult = New ProjectService().ShowDialog()
                Else
                    Me.Close()
                End If
            Catch ex As Exception
            End Try

        End If

        Builder.acm()

        ' Re-checked after the Yes path so the dialog's outcome counts. A later repeat of the same
        ' check returns before any attribute list is read.
        If Not MenuInfo.ReduceProject() Then
            Me.Close()
        End If

        Try
            ' Opens the current user's personal store read-only. If opening fails, the message is
            ' shown and loading moves on to the next check.
            Dim store As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
            store.Open(OpenFlags.ReadOnly)
            Try
                certificates = store.Certificates
                ' The check box follows whether the store holds any certificate, and
                ' CheckBox1_CheckedChanged enables Panel1 to match.
                If certificates.Count > 0 Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
                For Each certificate As X509Certificate2 In certificates
                    ' The display text is built from four parts of the certificate. The list and
                    ' certificates keep one order, which the signing step relies on.
                    Dim subjectName As String = DiskSettingsDatabaseLayout.ReduceProject(certificate) & PaneCollectionDatabaseLayout.ReduceProject(certificate) & ConnectionTokenDatabaseLayout.ReduceProject(BuilderEditorDatabaseLayout.ReduceProject(certificate)) & ConnectionTokenDatabaseLayout.ReduceProject(ToolboxConverterDatabaseLayout.ReduceProject(certificate))

                    ListSertificates.Items.Add(subjectName)
                Next
                ' With an empty store this assignment throws, and the catch leaves CheckBox1
                ' cleared.
                ListSertificates.SelectedIndex = 0
            Catch ex As Exception
                CheckBox1.Checked = False
            End Try
            store.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        If Not MenuInfo.ReduceProject() Then
            Return
        End If
        lblProgress.Text = My.Resources.Resource_Error_SelectCert
        Builder.acm()

        ' File entries go first so that row indices line up with AtributeFromFFile. The progress
        ' maximum equals the entry count, so each row adds one step.
        AtributeFromFFile = GetAttributesFromFile(My.Resources.Resource_Error_Start, CStr(Builder.fp(0)))
        progressBar1.Visible = True
        progressBar1.Minimum = 0
        progressBar1.Maximum = AtributeFromFFile.Count
        progressBar1.Value = 0

        For Each config As ActivatorOptions In AtributeFromFFile
            progressBar1.Value = progressBar1.Value + 1
            Builder.acm()
            dataGridView1.Rows.Add()
            ' ObjectIds is replaced by the result of PaneService.ReduceProject before its count is
            ' shown, so column 2 and the export both use the processed list.
            config.ObjectIds = PaneService.ReduceProject(config.ObjectIds)
            Dim Row As DataGridViewRow = dataGridView1.Rows(dataGridView1.Rows.Count - 1)
            Dim check As DataGridViewCheckBoxCell = DirectCast(Row.Cells(0), DataGridViewCheckBoxCell)
            ' File rows get the resource prefix before the number. Rows from the second source
            ' show the bare number, and ShowSelectedObject rebuilds both kinds the same way.
            Row.Cells(1).Value = My.Resources.Resource_Error_Start & CStr(config.Number)
            ' Invalid entries get a marker appended and stay unchecked; valid entries start
            ' checked.
            If Not config.IsValid Then
                Dim cellNumber As DataGridViewCell = Row.Cells(1)
                cellNumber.Value = cellNumber.Value & VectorDesigner.ReduceProject(56306)
            Else
                check.Value = True
            End If
            Row.Cells(2).Value = config.ObjectIds.Count.ToString()
            Row.Cells(3).Value = config.Description
            ' Column 4 holds the button cell that dataGridView1_CellContentClick reacts to.
            Row.Cells(4).Value = VectorDesigner.ReduceProject(39847)
        Next
        lblProgress.Text = My.Resources.Resource_LoadingData2
        Builder.acm()

        ' These rows are appended after the file rows, so their index minus
        ' AtributeFromFFile.Count is their position in this list.
        AtributeFromDB = GetAttributesFromDb(My.Resources.Resource_Error_Start, CStr(Builder.fp(0)))
        progressBar1.Minimum = 0
        progressBar1.Maximum = AtributeFromDB.Count
        progressBar1.Value = 0
        For Each config As ActivatorOptions In AtributeFromDB
            dataGridView1.Rows.Add()
            progressBar1.Value = progressBar1.Value + 1
            Builder.acm()
            config.ObjectIds = PaneService.ReduceProject(config.ObjectIds)
            Dim Row As DataGridViewRow = dataGridView1.Rows(dataGridView1.Rows.Count - 1)

            Dim check As DataGridViewCheckBoxCell = DirectCast(Row.Cells(0), DataGridViewCheckBoxCell)

            Row.Cells(1).Value = CStr(config.Number)
            If Not config.IsValid Then
                Dim cellNumber As DataGridViewCell = Row.Cells(1)
                cellNumber.Value = cellNumber.Value & VectorDesigner.ReduceProject(56306)
            Else
                check.Value = True
            End If
            Row.Cells(2).Value = config.ObjectIds.Count.ToString()
            Row.Cells(3).Value = config.Description
            Row.Cells(4).Value = VectorDesigner.ReduceProject(39847)
        Next
        lblProgress.Text = ""
        progressBar1.Visible = False
        progressBar1.Value = 0

    End Sub

    ''' <summary>
    ''' Returns True only when the logSet and fu collections are non-empty and six settings read
    ''' through ConnectionSettings are not blank after trimming. Every check runs; none returns
    ''' early. The six keys are the same ones Button1_Click writes into the sender, info and package
    ''' elements and into the key attribute.
    ''' </summary>
    Private Function IsSettingsFilled() As Boolean
        Dim result As Boolean = True
        If TextFileQueue.lockInitialized.logSet.Count = 0 Then
            result = False
        End If
        If TextFileQueue.lockInitialized.fu.Count = 0 Then
            result = False
        End If
        If Trim(PluginConverter.ReduceProject(ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14755)))) = "" Then
            result = False
        End If
        If Trim(PluginConverter.ReduceProject(ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14639)))) = "" Then
            result = False
        End If
        If Trim(PluginConverter.ReduceProject(ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14654)))) = "" Then
            result = False
        End If
        If Trim(PluginConverter.ReduceProject(ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14673)))) = "" Then
            result = False
        End If
        If Trim(PluginConverter.ReduceProject(ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14709)))) = "" Then
            result = False
        End If
        If Trim(PluginConverter.ReduceProject(ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14734)))) = "" Then
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Validates an attribute list by position. It needs at least nine entries, and entries 0 to 4
    ''' must be non-blank. Entry 5 is a flag: True requires entry 6, False requires both entries 7
    ''' and 8. Entry 3 must also be numeric. Example: nine values with flag False, entry 7 "a" and
    ''' entry 8 "" fail; flag True with entry 6 "b" and entry 3 "12" pass. Button1_Click fills the
    ''' XML from these same positions.
    ''' </summary>
    Private Function CheckValues(values As List(Of Object)) As Boolean
        If values.Count < 9 Then
            Return False
        End If
        Dim hasFlag As Boolean
        For index As Integer = 0 To 4
            Dim value As String = CStr(values(index))
            If Trim(value) = "" Then
                Return False
            End If
        Next
        ' CBool throws on text it cannot convert, such as a word other than True or False.
        hasFlag = CBool(values(5))
        If hasFlag Then
            If CStr(values(6)) = "" Then
                Return False
            End If
        ElseIf CStr(values(7)) = "" Or CStr(values(8)) = "" Then
            Return False
        End If
        ' Checked last. Since entries 0 to 4 were already non-blank, an empty entry 3 never
        ' reaches this test.
        If Not IsNumeric(values(3)) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Linear search by Number using late-bound equality, since Number is Object. Returns the index
    ''' of the first match, or -1 when nothing matches or the list is empty.
    ''' </summary>
    Private Function IndexOfNumber(items As List(Of ActivatorOptions), number As Object) As Integer
        For index As Integer = 0 To items.Count - 1
            If items(index).Number = number Then
                Return index
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Validates the selection, the attached files and the certificate, asks for a target file,
    ''' fills the XML template, then writes the zip. Every Return inside the Try, including the
    ''' stop-flag exits, passes through Finally, which resets the progress display. Nothing is saved
    ''' until zip.Save at the end.
    ''' </summary>
    Private Sub Button1_Click(o As Object, x As EventArgs) Handles Button1.Click
        Dim certificate As X509Certificate2 = Nothing
        Dim values As List(Of Object) = Nothing
        Try
            flagButtonStop = False
            Dim selected As List(Of ActivatorOptions) = New List(Of ActivatorOptions)
            For Each row As DataGridViewRow In dataGridView1.Rows
                Dim check As DataGridViewCheckBoxCell = DirectCast(row.Cells(0), DataGridViewCheckBoxCell)
                If CBool(check.Value) Then
                    Dim config As ActivatorOptions
                    ' Maps the row index to the file list first, then to the second list offset by
                    ' the file count. With 3 file entries, row 4 reads AtributeFromDB(1).
                    If AtributeFromFFile.Count > row.Index Then
                        config = AtributeFromFFile(row.Index)
                    Else
                        config = AtributeFromDB(row.Index - AtributeFromFFile.Count)
                    End If
                    ' One checked invalid row aborts the whole export before the save dialog, even
                    ' when every other checked row is valid.
                    If Not config.IsValid Then
                        MessageBox.Show(VectorDesigner.ReduceProject(56410))
                        Return
                    End If
                    selected.Add(config)
                End If
            Next
            ' An empty selection ends silently, with no dialog.
            If selected.Count = 0 Then
                Return
            End If
            ' Every attached path must exist before anything is written. The same paths are read
            ' again when the zip is built.
            For Each attachedFile As String In TextFileQueue.lockInitialized.logSet
                If Not File.Exists(attachedFile) Then
                    MessageBox.Show(VectorDesigner.ReduceProject(56517))
                    Return
                End If
            Next
            Dim sign As Boolean = False
            ' Each failed check (chain verification, not yet valid, expired) turns signing off and
            ' asks whether to go on. No aborts; Yes continues, and the package is written
            ' unsigned. Several failures ask several times.
            If CheckBox1.Checked Then
                sign = True
                ' The list box index is valid for certificates because both were filled in the
                ' same order.
                certificate = certificates(ListSertificates.SelectedIndex)
                If Not certificate.Verify() Then
                    sign = False
                    Dim answer As DialogResult = MessageBox.Show(CStr(VectorDesigner.ReduceProject(56586) & MenuInfo.lockInitialized & VectorDesigner.ReduceProject(56663)), VectorDesigner.ReduceProject(56730), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If answer = DialogResult.No Then
                        Return
                    End If
                End If
                If Date.Compare(certificate.NotBefore, Date.Now) > 0 Then
                    sign = False
                    Dim answer As DialogResult = MessageBox.Show(CStr(VectorDesigner.ReduceProject(56759) & MenuInfo.lockInitialized & VectorDesigner.ReduceProject(56663)), VectorDesigner.ReduceProject(56730), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If answer = DialogResult.No Then
                        Return
                    End If
                End If
                If Date.Compare(certificate.NotAfter, Date.Now) < 0 Then
                    sign = False
                    Dim answer As DialogResult = MessageBox.Show(CStr(VectorDesigner.ReduceProject(56846) & MenuInfo.lockInitialized & VectorDesigner.ReduceProject(56663)), VectorDesigner.ReduceProject(56730), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If answer = DialogResult.No Then
                        Return
                    End If
                End If
            End If
            ' One GUID ties the package together. It names the default file, the XML entry and its
            ' signature, and prefixes every attached file name in both the XML and the zip.
            Dim fileId As String = Guid.NewGuid().ToString()
            SaveFileDialog1.Filter = VectorDesigner.ReduceProject(45891)
            SaveFileDialog1.FileName = VectorDesigner.ReduceProject(56915) & fileId
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                lblProgress.Text = VectorDesigner.ReduceProject(56944)
                Builder.acm()
                ' This setting is written both to the package key attribute and to every geometry
                ' element by WriteObject.
                Dim key As String = ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14734))
                Dim document As XDocument = DockingPaneDatabaseLayout.ReduceProject(MenuItemProviderDatabaseLayout.ReduceProject())
                Dim titleElement As XElement = document.Root.Element(VectorDesigner.ReduceProject(56997))
                titleElement.Attribute(VectorDesigner.ReduceProject(57020)).Value = fileId
                Dim senderElement As XElement = document.Root.Element(VectorDesigner.ReduceProject(57029))
                senderElement.Attribute(VectorDesigner.ReduceProject(57060)).Value = ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14755))
                Dim infoElement As XElement = document.Root.Element(VectorDesigner.ReduceProject(57087))
                infoElement.Element(VectorDesigner.ReduceProject(4667)).Value = ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14639))
                infoElement.Element(VectorDesigner.ReduceProject(26352)).Value = ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14654))
                infoElement.Element(VectorDesigner.ReduceProject(57108)).Value = ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14673))
                Dim listElement As XElement = infoElement.Element(VectorDesigner.ReduceProject(57117))
                ' Each item is a copy of the template appended to the same parent, and the
                ' template is removed afterwards. The list thus ends with one element per item, or
                ' none when the collection is empty.
                Dim itemTemplate As XElement = listElement.Element(VectorDesigner.ReduceProject(57144))
                For Each itemText As String In TextFileQueue.lockInitialized.fu
                    Dim item As XElement = New XElement(itemTemplate)
                    item.Value = itemText
                    listElement.Add(item)
                Next
                itemTemplate.Remove()
                Dim packageElement As XElement = document.Root.Element(VectorDesigner.ReduceProject(57169))
                Dim packageItem As XElement = packageElement.Element(VectorDesigner.ReduceProject(57200))
                packageItem.Attribute(VectorDesigner.ReduceProject(4667)).Value = ConnectionSettings.ReduceProject(TextFileQueue.lockInitialized.lockInitialized, VectorDesigner.ReduceProject(14709))
                packageItem.Attribute(VectorDesigner.ReduceProject(57229)).Value = key
                Dim filesElement As XElement = document.Root.Element(VectorDesigner.ReduceProject(57240))
                Dim fileTemplate As XElement = filesElement.Element(VectorDesigner.ReduceProject(57287))
                For fileIndex As Integer = 0 To TextFileQueue.lockInitialized.logSet.Count - 1
                    Dim fileElement As XElement = New XElement(fileTemplate)
                    ' The name built here must equal the entry name used when the files are added
                    ' to the zip below, because the XML refers to files by it.
                    fileElement.Attribute(VectorDesigner.ReduceProject(4667)).Value = fileId & StoreStackDatabaseLayout.ReduceProject(TextFileQueue.lockInitialized.logSet(fileIndex))
                    filesElement.Add(fileElement)
                Next
                fileTemplate.Remove()
                Dim objectsElement As XElement = document.Root.Element(VectorDesigner.ReduceProject(57314))
                Dim objectTemplate As XElement = objectsElement.Element(VectorDesigner.ReduceProject(57339))
                Dim stylesPath As String = CStr(Builder.fp(0))
                Dim pathChecked As Boolean = ConditionFactory.ReduceProject(stylesPath)
                lblProgress.Text = "0%"
                Builder.acm()
                ' Read once here and passed to every PaneFactory call in the loop below.
                Dim styles As List(Of FormSerializer) = PageToken.ReduceProject(stylesPath, False)
                lblProgress.Text = VectorDesigner.ReduceProject(57362)
                progressBar1.Visible = True
                progressBar1.Minimum = 0
                progressBar1.Maximum = selected.Count
                progressBar1.Value = 0
                For Each config As ActivatorOptions In selected
                    progressBar1.Value = progressBar1.Value + 1
                    Builder.acm()
                    ' The first object whose attributes pass CheckValues supplies the values. If
                    ' none passes, the list read last is used. An entry with no objects stops the
                    ' export with the invalid-entry message.
                    values = Nothing
                    For Each objectId As Autodesk.AutoCAD.DatabaseServices.ObjectId In config.ObjectIds
                        values = TextFileQueue.lockInitialized.acp(objectId)
                        If CheckValues(values) Then
                            Exit For
                        End If
                    Next
                    If values Is Nothing Then
                        MessageBox.Show(VectorDesigner.ReduceProject(56410))
                        Return
                    End If
                    Dim objectElement As XElement = New XElement(objectTemplate)
                    ' The converted code is reused as the prefix of part identifiers when the
                    ' object has several parts.
                    Dim code As String = TextFileQueue.ReduceProject(CStr(values(0)))
                    objectElement.Attribute(VectorDesigner.ReduceProject(26365)).Value = code
                    objectElement.Element(VectorDesigner.ReduceProject(26386)).Value = CStr(values(1))
                    Dim numberElement As XElement = objectElement.Element(VectorDesigner.ReduceProject(57453))
                    numberElement.Element(VectorDesigner.ReduceProject(14459)).Value = CStr(values(2))
                    objectElement.Element(VectorDesigner.ReduceProject(57466)).Value = CStr(values(3))
                    Dim addressElement As XElement = objectElement.Element(VectorDesigner.ReduceProject(57475))
                    ' Entry 4 goes through ConvertCode, which yields "0" for Nothing and an empty
                    ' string when its dialog branch runs.
                    addressElement.Attribute(VectorDesigner.ReduceProject(57496)).Value = ConvertCode(CStr(values(4)))
                    Dim flag As Object = values(5)
                    Dim firstOption As XElement = objectElement.Element(VectorDesigner.ReduceProject(57513))
                    Dim secondOption As XElement = objectElement.Element(VectorDesigner.ReduceProject(57548))
                    ' Only one of the two option elements survives. Entry 5 chooses which,
                    ' matching the way CheckValues checks entries 6 to 8.
                    If CBool(flag) Then
                        firstOption.Remove()
                        secondOption.Attribute(VectorDesigner.ReduceProject(57575)).Value = CStr(values(6))
                    Else
                        secondOption.Remove()
                        firstOption.Element(VectorDesigner.ReduceProject(57586)).Value = CStr(values(7))
                        firstOption.Element(VectorDesigner.ReduceProject(57613)).Value = CStr(values(8))
                    End If
                    Dim extraElement As XElement = objectElement.Element(VectorDesigner.ReduceProject(11813))
                    Dim extraTemplate As XElement = extraElement.Element(VectorDesigner.ReduceProject(11860))
                    ' Entries from index 9 onward become extra items. With exactly nine values the
                    ' loop does nothing, and the extra element is then removed entirely.
                    For extraIndex As Integer = 9 To values.Count - 1
                        Dim extraItem As XElement = New XElement(extraTemplate)
                        extraItem.Value = CStr(values(extraIndex))
                        extraElement.Add(extraItem)
                    Next
                    extraTemplate.Remove()
                    If values.Count = 9 Then
                        extraElement.Remove()
                    End If
                    Dim geometryElement As XElement = objectElement.Element(VectorDesigner.ReduceProject(57630))
                    Dim partsElement As XElement = objectElement.Element(VectorDesigner.ReduceProject(57663))
                    Dim parts As List(Of WindowSite) = PaneFactory.ReduceProject(config.ObjectIds, styles)
                    parts = Builder.fe.ReduceProject(parts, 0)
                    ' With several parts, the single geometry element is dropped. Each part gets
                    ' its own element whose id is the code, a separator, the one-based part number
                    ' and a suffix; the third part gets number 3. With one part, the parts wrapper
                    ' is dropped and the geometry is written in place.
                    If parts.Count > 1 Then
                        geometryElement.Remove()
                        Dim partTemplate As XElement = partsElement.Element(VectorDesigner.ReduceProject(57684))
                        For partIndex As Integer = 0 To parts.Count - 1
                            Builder.acm()
                            Dim part As WindowSite = parts(partIndex)
                            Dim partAttributes As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(10248), CType(part.lockInitialized, Autodesk.AutoCAD.DatabaseServices.ObjectId))
                            Dim partElement As XElement = New XElement(partTemplate)
                            partElement.Attribute(VectorDesigner.ReduceProject(26365)).Value = code & VectorDesigner.ReduceProject(10531) & (partIndex + 1).ToString() & VectorDesigner.ReduceProject(13890)
                            geometryElement = partElement.Element(VectorDesigner.ReduceProject(57630))
                            WriteObject(geometryElement, part, key)
                            ' Set by WriteContour. Returning here skips zip.Save, so no package is
                            ' written.
                            If flagButtonStop Then
                                Return
                            End If
                            partsElement.Add(partElement)
                        Next
                        partTemplate.Remove()
                    Else
                        partsElement.Remove()
                        WriteObject(geometryElement, parts(0), key)
                        If flagButtonStop Then
                            Return
                        End If
                    End If
                    parts = Nothing
                    objectsElement.Add(objectElement)
                Next
                styles = Nothing
                selected = Nothing
                objectTemplate.Remove()
                Dim folder As String = DeviceEventArgs.ReduceProject(SaveFileDialog1.FileName)
                lblProgress.Text = VectorDesigner.ReduceProject(57703)
                Builder.acm()
                ' Entry names are encoded with code page 866. End Using disposes the ZipFile
                ' whether or not Save ran.
                Using zip As New ZipFile(Encoding.GetEncoding(866))
                    ' The signature is computed over exactly these bytes, so the XML entry is
                    ' added from the same array.
                    Dim xmlBytes As Byte() = NetworkLayout.ReduceProject().GetBytes(document.ToString())
                    document = Nothing
                    Dim xmlEntry As ZipEntry = zip.AddEntry(VectorDesigner.ReduceProject(56915) & fileId & VectorDesigner.ReduceProject(22134), xmlBytes)
                    If sign Then
                        ' The signature is detached: the entry holds only the CMS structure, and
                        ' verifying it needs the XML entry beside it.
                        Dim signatureEntry As ZipEntry = zip.AddEntry(VectorDesigner.ReduceProject(56915) & fileId & VectorDesigner.ReduceProject(57742), SignData(xmlBytes, certificate))
                    End If
                    progressBar1.Minimum = 0
                    progressBar1.Maximum = TextFileQueue.lockInitialized.logSet.Count
                    progressBar1.Value = 0
                    For fileIndex As Integer = 0 To TextFileQueue.lockInitialized.logSet.Count - 1
                        Dim entryName As String = fileId & StoreStackDatabaseLayout.ReduceProject(TextFileQueue.lockInitialized.logSet(fileIndex))
                        progressBar1.Value = progressBar1.Value + 1
                        ' Signing needs the file bytes in memory, so each signed file is read
                        ' whole and added from bytes, followed by its signature entry. Unsigned
                        ' files are added from disk and renamed to the GUID-prefixed name.
                        If sign Then
                            lblProgress.Text = VectorDesigner.ReduceProject(57759)
                            Builder.acm()
                            Dim fileBytes As Byte() = File.ReadAllBytes(TextFileQueue.lockInitialized.logSet(fileIndex))
                            Dim fileEntry As ZipEntry = zip.AddEntry(entryName, fileBytes)
                            Dim fileSignatureEntry As ZipEntry = zip.AddEntry(entryName & VectorDesigner.ReduceProject(37401), SignData(fileBytes, certificate))
                        Else
                            lblProgress.Text = VectorDesigner.ReduceProject(57854)
                            Builder.acm()
                            Dim fileEntry As ZipEntry = zip.AddFile(TextFileQueue.lockInitialized.logSet(fileIndex))
                            fileEntry.FileName = entryName
                        End If
                    Next
                    document = Nothing
                    lblProgress.Text = VectorDesigner.ReduceProject(57947)
                    Builder.acm()
                    zip.Save(SaveFileDialog1.FileName)
                End Using
                lblProgress.Text = ""
                progressBar1.Visible = False
                progressBar1.Value = 0
                MessageBox.Show(VectorDesigner.ReduceProject(57980))
            End If
            Return
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        Finally
            lblProgress.Text = ""
            progressBar1.Visible = False
            progressBar1.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Builds a detached CMS/PKCS#7 signature over data. The content is marked detached so it is
    ''' not embedded, and a signing-time attribute is added to the signed attributes. Passing False
    ''' for silent lets the crypto provider show prompts, such as a PIN dialog, while signing.
    ''' </summary>
    Private Function SignData(data As Byte(), certificate As X509Certificate2) As Byte()
        Dim signer As CmsSigner
        Dim content As ContentInfo = New ContentInfo(data)
        Dim signature As Byte()
        Dim cms As SignedCms = New SignedCms(content, True)
        signer = New CmsSigner(certificate)
        Dim attributeIndex As Integer = signer.SignedAttributes.Add(New Pkcs9SigningTime())
        cms.ComputeSignature(signer, False)
        signature = cms.Encode()
        content = Nothing
        cms = Nothing
        signer = Nothing
        Return signature
    End Function

    ''' <summary>
    ''' Writes the key attribute, then one contour for the site and one for each child, each a copy
    ''' of the contour template appended after it. The template is removed at the end so only filled
    ''' contours remain. The stop flag is tested before each child.
    ''' </summary>
    Private Sub WriteObject(element As XElement, site As WindowSite, key As String)
        element.Attribute(VectorDesigner.ReduceProject(58041)).Value = key
        Dim contourTemplate As XElement = element.Element(VectorDesigner.ReduceProject(58056))
        WriteContour(contourTemplate, site)
        For Each child As WindowSite In site.ChildList
            If flagButtonStop Then
                Return
            End If
            WriteContour(contourTemplate, child)
        Next
        contourTemplate.Remove()
    End Sub

    ''' <summary>
    ''' Copies the template, fills one point per vertex and appends the contour to the template's
    ''' parent, so contours appear in call order. Coordinates are rounded to two decimals for output
    ''' only; the closing test compares the unrounded values.
    ''' </summary>
    Private Sub WriteContour(template As XElement, site As WindowSite)
        Dim firstPoint As XElement = Nothing
        Dim firstVertex As FormSerializer = Nothing
        Dim contour As XElement = New XElement(template)
        Dim pointTemplate As XElement = contour.Element(VectorDesigner.ReduceProject(58091))
        For index As Integer = 0 To site.ReduceProject().Count - 1
            Dim vertex As FormSerializer = site.ReduceProject()(index)
            Dim pointElement As XElement = New XElement(pointTemplate)
            Dim coordinates As XElement = pointElement.Element(VectorDesigner.ReduceProject(26209))
            ' Math.Round defaults to banker's rounding, so 0.125 becomes 0.12. ToString uses the
            ' current culture's decimal separator.
            coordinates.Attribute(VectorDesigner.ReduceProject(171)).Value = Math.Round(vertex.lockInitialized, 2).ToString()
            coordinates.Attribute(VectorDesigner.ReduceProject(168)).Value = Math.Round(vertex.windowCollection, 2).ToString()
            coordinates.Attribute(VectorDesigner.ReduceProject(58124)).Value = vertex.au
            ' When this check matches, the user is told and the shared stop flag is set. The
            ' return below then leaves this contour unattached.
            If DriveDesigner.ReduceProject(Strings.LCase(vertex.au), VectorDesigner.ReduceProject(7756)) Then
                MessageBox.Show(CStr(VectorDesigner.ReduceProject(58149) & MenuInfo.lockInitialized & VectorDesigner.ReduceProject(58238)))
                flagButtonStop = True
            End If
            If flagButtonStop Then
                Return
            End If
            contour.Add(pointElement)
            If index = 0 Then
                firstVertex = vertex
                ' A separate copy of the first point is kept so it can be appended once more to
                ' close the ring.
                firstPoint = New XElement(pointElement)
            End If
            ' Closes open rings. For vertices (0,0),(1,0),(1,1),(0,1), the first point is
            ' appended, giving five points. If the last vertex already equals the first, nothing
            ' is added, and a single vertex is never duplicated.
            If index = site.ReduceProject().Count - 1 Then
                If vertex.lockInitialized = firstVertex.lockInitialized And vertex.windowCollection = firstVertex.windowCollection Then
                    Continue For
                End If
                contour.Add(firstPoint)
            End If
        Next
        pointTemplate.Remove()
        ' Appending to the template's parent places the contour after the template and after
        ' earlier contours; WriteObject removes the template afterwards.
        template.Parent.Add(contour)
    End Sub

    ''' <summary>
    ''' Maps the value from entry 4 to an output code, and Nothing gives "0". When Builder.fo is
    ''' False, DialogList.ReduceProject runs first; if Builder.fo is still False, the ToolboxSite
    ''' dialog is shown and an empty string is returned. Otherwise eight known inputs map to their
    ''' codes, and any other input gets the same code as the last case.
    ''' </summary>
    Private Function ConvertCode(value As String) As String
        If value Is Nothing Then
            Return CStr(0)
        End If
        If Not Builder.fo Then
            Dim isChecked As Boolean = DialogList.ReduceProject()
        End If
        Dim result As String
        Dim code As String
        If Builder.fo Then
            code = VectorDesigner.ReduceProject(226)
            Select Case value
                Case VectorDesigner.ReduceProject(226)
                    code = VectorDesigner.ReduceProject(12506)
                Case VectorDesigner.ReduceProject(223)
                    code = VectorDesigner.ReduceProject(12481)
                Case VectorDesigner.ReduceProject(10519)
                    code = VectorDesigner.ReduceProject(12531)
                Case VectorDesigner.ReduceProject(10522)
                    code = VectorDesigner.ReduceProject(12556)
                Case VectorDesigner.ReduceProject(10525)
                    code = VectorDesigner.ReduceProject(12581)
                Case VectorDesigner.ReduceProject(10528)
                    code = VectorDesigner.ReduceProject(12606)
                Case VectorDesigner.ReduceProject(12631)
                    code = VectorDesigner.ReduceProject(12634)
                Case VectorDesigner.ReduceProject(12659)
                    code = VectorDesigner.ReduceProject(12662)
                Case Else
                    code = VectorDesigner.ReduceProject(12662)
            End Select
            result = code
        Else
            Dim toolboxResult As DialogResult = New ToolboxSite().ShowDialog()
            result = ""
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns Nothing for any input; the argument is never read.
    ''' </summary>
    Private Function GetEmptyValue(value As String) As Object
        Dim result As Object = Nothing
        Return result
    End Function

    ''' <summary>
    ''' Toggles between an empty certificate set and the current user's store, keyed on the button's
    ''' own text. It then rebuilds the list from the collection so list positions keep matching
    ''' certificates. If the text matches neither value, the collection is unchanged but the list is
    ''' still rebuilt.
    ''' </summary>
    Private Sub Button2_Click(o As Object, x As EventArgs) Handles Button2.Click

        Dim str_username As String = My.Resources.Resource_Error_picturePath
        Dim str_enter As String = "Сохранить в XML"
        Try
            If Button2.Text = str_enter Then
                certificates = New X509Certificate2Collection()
                Button2.Text = str_username
            ElseIf Button2.Text = str_username Then
                Dim store As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                store.Open(OpenFlags.ReadOnly)
                certificates = store.Certificates
                store.Close()

                Button2.Text = str_enter
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Cleared even when loading failed, then refilled from whatever certificates now holds.
        ' With an empty set, SelectedIndex is left untouched.
        ListSertificates.Items.Clear()

        Try
            For Each certificate As X509Certificate In certificates
                Dim subjectName As String = DiskSettingsDatabaseLayout.ReduceProject(certificate) & PaneCollectionDatabaseLayout.ReduceProject(certificate) & ConnectionTokenDatabaseLayout.ReduceProject(BuilderEditorDatabaseLayout.ReduceProject(certificate)) & ConnectionTokenDatabaseLayout.ReduceProject(ToolboxConverterDatabaseLayout.ReduceProject(certificate))
                ListSertificates.Items.Add(subjectName)
            Next
            If ListSertificates.Items.Count > 0 Then
                ListSertificates.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.Resource_Error_finger, My.Resources.Resource_Error_crypt, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Panel1 is usable only while signing is requested.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(o As Object, x As EventArgs) Handles CheckBox1.CheckedChanged
        Panel1.Enabled = CheckBox1.Checked
    End Sub

    Private Sub dataGridView1_CellContentClick(o As Object, x As DataGridViewCellEventArgs) Handles dataGridView1.CellContentClick
        'Если кликнули не по кнопке-открыть в acad, а по другой ячейке, то выходим
        Dim current As DataGridView = DirectCast(o, DataGridView)
        Dim cell As DataGridViewCell = current.CurrentCell
        ' The cell type decides, not the column index, so any button cell in the grid opens the
        ' object.
        If TypeOf cell Is DataGridViewButtonCell Then
            ShowSelectedObject()
            Exit Sub
        End If
    End Sub

    Private Sub dataGridView1_CellMouseClick(o As Object, x As DataGridViewCellMouseEventArgs) Handles dataGridView1.CellMouseClick
        ' Right clicks on the header row or row headers are ignored because their indices are -1.
        If x.Button = MouseButtons.Right And x.RowIndex >= 0 AndAlso x.ColumnIndex >= 0 Then

            ' Making the clicked cell current lets the context menu item act on the row under the
            ' cursor. RowIndex >= 0 leaves out the header row, ColumnIndex >= 0 the row headers.
            dataGridView1.CurrentCell = dataGridView1.Rows(x.RowIndex).Cells(x.ColumnIndex)
            contextMenuStripFiles.Show(Cursor.Position, ToolStripDropDownDirection.BelowRight)
        End If
    End Sub

    ''' <summary>
    ''' Passes the current row's main object to ConfigEditor.ReduceProject, then re-reads attributes
    ''' for every entry and refreshes all rows. An entry can only change from invalid to valid here.
    ''' Valid entries get checked, and rows that are already checked are never unchecked.
    ''' </summary>
    Private Sub ShowSelectedObject()
        ' Works for both the button click and the context menu, because
        ' dataGridView1_CellMouseClick makes the right-clicked cell current first.
        Dim VIEW As Integer = dataGridView1.CurrentCell.RowIndex
        Dim objectItems As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
        Dim config As ActivatorOptions
        If AtributeFromFFile.Count > VIEW Then
            config = AtributeFromFFile(VIEW)
        Else
            config = AtributeFromDB(VIEW - AtributeFromFFile.Count)
        End If
        objectItems = New List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)

        objectItems.Add(config.MainObjectId)
        ConfigEditor.ReduceProject(objectItems, New List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId), 0, True)
        For ad As Integer = 0 To AtributeFromFFile.Count + AtributeFromDB.Count - 1
            Dim check As DataGridViewCheckBoxCell
            Dim options As ActivatorOptions
            If AtributeFromFFile.Count > ad Then
                options = AtributeFromFFile(ad)
            Else
                options = AtributeFromDB(ad - AtributeFromFFile.Count)
            End If
            Dim values As List(Of Object) = TextFileQueue.lockInitialized.acp(options.MainObjectId)
            ' VB's And evaluates both sides, so IsSettingsFilled and CheckValues both run for each
            ' invalid entry that has attributes. An empty attribute list leaves the entry
            ' untouched.
            If options.IsValid = False And values.Count > 0 Then options.IsValid = IsSettingsFilled() And CheckValues(values)
            ' Description and Code are filled only while empty, from entries 3 and 0, and are kept
            ' afterwards.
            If options.Description = "" And values.Count > 0 Then options.Description = Trim(CStr(values(3)))
            If options.Code = "" And values.Count > 0 Then options.Code = Trim(CStr(values(0)))

            Dim row As DataGridViewRow = dataGridView1.Rows(ad)
            check = DirectCast(row.Cells(0), DataGridViewCheckBoxCell)
            If AtributeFromFFile.Count > ad Then
                row.Cells(1).Value = My.Resources.Resource_Error_Start & CStr(options.Number)
            Else
                row.Cells(1).Value = CStr(options.Number)
            End If

            Dim cellNumber As DataGridViewCell
            If Not options.IsValid Then
                cellNumber = row.Cells(1)
                ' The number cell was rewritten just above, so the invalid marker appears only
                ' once per refresh.
                cellNumber.Value = cellNumber.Value & VectorDesigner.ReduceProject(56306)
            Else
                check.Value = True
            End If
            row.Cells(2).Value = options.ObjectIds.Count.ToString()

            row.Cells(3).Value = options.Description
        Next
    End Sub

    Private Sub получитьToolStripMenuItem_Click(o As Object, x As EventArgs) Handles получитьToolStripMenuItem.Click
        ShowSelectedObject()
    End Sub

    ''' <summary>
    ''' One grid entry: its number, description and validity, the main object opened for editing,
    ''' and the object list the export reads attributes and geometry from.
    ''' </summary>
    Private Class ActivatorOptions
        Public Code As String = ""
        ''' <summary>
        ''' Typed as Object, so comparisons in IndexOfNumber are late-bound and CStr formats it for
        ''' the grid.
        ''' </summary>
        Public Number As Object
        Public Description As String = ""
        ''' <summary>
        ''' Starts False and is raised by ShowSelectedObject. Button1_Click refuses a checked entry
        ''' while it stays False.
        ''' </summary>
        Public IsValid As Boolean = False
        Public MainObjectId As Autodesk.AutoCAD.DatabaseServices.ObjectId = Nothing
        ''' <summary>
        ''' Replaced during load by the processed list. Its count is shown in column 2, and the
        ''' export takes attributes from the first object whose values pass CheckValues.
        ''' </summary>
        Public ObjectIds As New List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
    End Class

End Class
