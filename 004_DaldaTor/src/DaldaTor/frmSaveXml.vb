' Collects groups of drawing entities from the active document, shows them in a grid with a
' checkbox per group, and exports the checked groups into one zip archive. The archive holds a
' generated XML description, copies of the configured files and, when a usable certificate is
' chosen, a detached CMS signature next to each of them. On load the form fills the certificate
' list from curentFiles and builds two SymbolItem lists: listSymbols, whose number text contains
' the prefix, and listSymbolProcessed, whose number text does not. Grid rows are added in that
' order, so row r maps to listSymbols(r) when r < listSymbols.Count and otherwise to
' listSymbolProcessed(r - listSymbols.Count); Button1_Click and RefreshSymbol both depend on that
' mapping. The export fills an XML template by cloning template elements, and the shared
' breakExport flag lets AddPoints cancel the whole export from deep inside the contour loop.
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports Teigha.DatabaseServices

Imports Ionic.Zip
Imports System.Xml.XPath

Namespace DaldaTor
Partial Public Class frmSaveXml
    Public Sub New()
        ' Этот вызов требуется конструктором Windows Forms.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' State of the select-all toggle: False means the next click checks every row, True means it
    ''' clears them. It changes only when the grid has rows, so it stays in step with the button
    ''' text.
    ''' </summary>
    Private chekBoxFlag As Boolean = False
    ''' <summary>
    ''' Certificates in the same order as the items of ListSertificates. Button1_Click reads the
    ''' chosen certificate as curentFiles.Item(ListSertificates.SelectedIndex), so the list must
    ''' always be rebuilt from this collection in collection order.
    ''' </summary>
    Private curentFiles As New X509Certificate2Collection
    ''' <summary>
    ''' Groups whose number text contains the prefix. They occupy grid rows 0 to Count - 1, so this
    ''' list must not be reordered after the rows are added.
    ''' </summary>
    Private listSymbols As New List(Of SymbolItem)
    ''' <summary>
    ''' Groups whose number text does not contain the prefix. They occupy the grid rows that follow
    ''' the listSymbols rows.
    ''' </summary>
    Private listSymbolProcessed As New List(Of SymbolItem)
    ''' <summary>
    ''' Export cancel flag. Button1_Click clears it at the start, AddPoints sets it, and FillContour
    ''' and Button1_Click check it and stop the export. A cancelled export returns before the zip is
    ''' saved.
    ''' </summary>
    Private breakExport As Boolean = False

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    '***************************************************************************
    '* Выделение или снятие выделения всех строк
    '***************************************************************************
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelect.Click
        ' Every checkbox gets the opposite of the current flag. For example, with chekBoxFlag
        ' False all rows become checked, then the flag turns True and the next click clears them
        ' all.
        Dim cell As DataGridViewCheckBoxCell
        Dim row As DataGridViewRow
        For Each row In dataGridView1.Rows
            cell = CType(row.Cells(0), DataGridViewCheckBoxCell)
            cell.Value = Not chekBoxFlag
        Next
        ' The flag and the caption change only when rows exist, so a click on an empty grid leaves
        ' the toggle state as it was.
        If dataGridView1.Rows.Count > 0 Then
            chekBoxFlag = Not chekBoxFlag
            If Not chekBoxFlag Then
                Me.btnSelect.Text = CyroLia.c.SolutionStream.BatchBuildCommand(55689)
            Else
                Me.btnSelect.Text = CyroLia.c.SolutionStream.BatchBuildCommand(56326)
            End If
        End If
    End Sub

    Private Sub frmSaveXml_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' When IsRegist reports False, the registration form is shown modally and the dialog is
        ' asked to close.
        If Not CyroLia.c.NetworkToken.cf.IsRegist() Then
            Dim regResult As DialogResult = HostMgd.ApplicationServices.Application.ShowModalDialog(CyroLia.c.NetworkToken.cf.frmRegistrationShow())
            Me.Close()
        End If
        Me.lblProgress.Text = ""
        ' When the settings check fails, the user is asked Yes/No. Yes opens the parameter form,
        ' No closes this form. Any exception raised by the prompt is swallowed by the empty Catch.
        If Not CyroLia.c.MenuSettings.BatchBuildCommand() Then
            Try
                Dim Result As Integer = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(10626) & CyroLia.c.MenuSettings.userData & CyroLia.c.SolutionStream.BatchBuildCommand(10339), CyroLia.c.SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Result = DialogResult.Yes Then
                    Dim paramResult As DialogResult = HostMgd.ApplicationServices.Application.ShowModalDialog(New frmParameter())
                Else
                    Me.Close()
                End If

            Catch

            End Try
        End If
        CyroLia.c.NetworkToken.ProcessPending()
        ' The settings check runs again here, so changes made in the parameter form count before
        ' the rest of the load.
        If Not CyroLia.c.MenuSettings.BatchBuildCommand() Then
            Me.Close()
        End If

        'Для сертификации
        Try
            ' The current user's personal store is opened read-only. The checkbox starts checked
            ' only when the store holds at least one certificate.
            Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
            store.Open(OpenFlags.ReadOnly)
            Try
                curentFiles = store.Certificates
                If curentFiles.Count > 0 Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If

                ' One display line is added per certificate, in collection order, so list index i
                ' always names curentFiles.Item(i).
                For Each newFile As X509Certificate2 In curentFiles
                    Dim strIssued As String =
                        CyroLia.c.StoreScope.BatchBuildCommand(newFile.Issuer, newFile.Subject,
                                                                   CDate(newFile.GetEffectiveDateString()),
                                                                   CDate(newFile.GetExpirationDateString()))
                    Dim newIndex As Integer = Me.ListSertificates.Items.Add(strIssued)
                Next
                ' With an empty list, setting index 0 throws. The empty Catch then leaves signing
                ' switched off, and the Finally closes the store in every case.
                Me.ListSertificates.SelectedIndex = 0
            Catch

                Me.CheckBox1.Checked = False
            Finally
                store.Close()
            End Try

        Catch ex As Teigha.Runtime.Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The symbol lists are built only when the settings check passes. Otherwise the grid stays
        ' empty.
        If Not CyroLia.c.MenuSettings.BatchBuildCommand() Then
            Exit Sub
        End If

        Me.lblProgress.Text = CyroLia.c.SolutionStream.BatchBuildCommand(56345)
        CyroLia.c.NetworkToken.ProcessPending()
        Me.listSymbols = Me.GetOwnSymbols(CyroLia.c.SolutionStream.BatchBuildCommand(8761), CyroLia.c.NetworkToken.cq(25).ToString)
        Me.progressBar1.Visible = True
        Me.progressBar1.Minimum = 0
        ' The maximum equals the item count and the value rises by one per item, so the bar ends
        ' exactly full.
        Me.progressBar1.Maximum = Me.listSymbols.Count
        Me.progressBar1.Value = 0

        Dim row As DataGridViewRow
        Dim cell As DataGridViewCheckBoxCell

        For Each item As SymbolItem In Me.listSymbols
            Me.progressBar1.Value += 1
            CyroLia.c.NetworkToken.ProcessPending()
            Dim rowInd As Integer = dataGridView1.Rows.Add()
            ' SetNameTable is replaced by the ResourceDictionary result before the row is filled,
            ' and the count column shows the size of that replaced list.
            item.SetNameTable = CyroLia.c.ResourceDictionary.BatchBuildCommand(item.SetNameTable)

            ' The last row is always the one just added by Rows.Add, so the cells written below
            ' belong to this item.
            row = dataGridView1.Rows(dataGridView1.Rows.Count - 1)
            cell = CType(row.Cells(0), DataGridViewCheckBoxCell)
            ' Own rows show the prefix text before the number. Foreign rows show the bare number,
            ' and RefreshSymbol rewrites both kinds in the same way.
            row.Cells(1).Value = CyroLia.c.SolutionStream.BatchBuildCommand(8761) + item.SetNumbKDC.ToString
            ' A row that is not ready gets extra text after its number and an unchecked box. A
            ' ready row is checked by default.
            If Not item.IsOK Then
                row.Cells(1).Value += CyroLia.c.SolutionStream.BatchBuildCommand(56410)
            Else
                cell.Value = True
            End If
            row.Cells(2).Value = item.SetNameTable.Count.ToString
            row.Cells(3).Value = item.NameKO
            row.Cells(4).Value = CyroLia.c.SolutionStream.BatchBuildCommand(39951)
        Next

        Me.lblProgress.Text = CyroLia.c.SolutionStream.BatchBuildCommand(56449)
        CyroLia.c.NetworkToken.ProcessPending()
        Me.listSymbolProcessed = Me.GetForeignSymbols(CyroLia.c.SolutionStream.BatchBuildCommand(8761), CyroLia.c.NetworkToken.cq(25).ToString)
        Me.progressBar1.Minimum = 0
        Me.progressBar1.Maximum = Me.listSymbolProcessed.Count
        Me.progressBar1.Value = 0

        ' Foreign rows are appended after every own row, which gives the row-to-list mapping used
        ' by the export and by RefreshSymbol.
        For Each item As SymbolItem In Me.listSymbolProcessed
            dataGridView1.Rows.Add()
            Me.progressBar1.Value += 1
            CyroLia.c.NetworkToken.ProcessPending()
            item.SetNameTable = CyroLia.c.ResourceDictionary.BatchBuildCommand(item.SetNameTable)
            row = dataGridView1.Rows(dataGridView1.Rows.Count - 1)
            cell = CType(row.Cells(0), DataGridViewCheckBoxCell)
            row.Cells(1).Value = item.SetNumbKDC.ToString
            If Not item.IsOK Then
                row.Cells(1).Value += CyroLia.c.SolutionStream.BatchBuildCommand(56410)
            Else
                cell.Value = True
            End If
            row.Cells(2).Value = item.SetNameTable.Count.ToString
            row.Cells(3).Value = item.NameKO
            row.Cells(4).Value = CyroLia.c.SolutionStream.BatchBuildCommand(39951)
        Next
        Me.lblProgress.Text = ""
        Me.progressBar1.Visible = False
        Me.progressBar1.Value = 0

    End Sub
    '***************************************************************************
    '* Строим дерево пересечений по своему блоку
    '***************************************************************************
    Private Function GetOwnSymbols(ByVal prefix As String, ByVal groupName As String) As List(Of SymbolItem)
        ' Builds one SymbolItem per distinct numeric key among the group's entities whose number
        ' text contains the prefix. The result is sorted by that key.
        Dim Listres As New List(Of SymbolItem)
        Dim symbolColl As New List(Of ObjectId)
        Dim Ids As New List(Of Object)
        Dim xdataIDs As New List(Of Object)

        ' GetGroupSSet supplies the ObjectIds of the named group. The value returned by IsGroup is
        ' not used here.
        FuncForGroup.IsGroup(groupName)
        symbolColl = FuncForGroup.GetGroupSSet(groupName)

        ' The configuration check runs once for the whole loop. An item can become ready only when
        ' the configuration is also complete.
        Dim readyToAddFsun As Boolean = Me.CheckParameters()

        Dim ind As Integer
        ' From here on, a failing statement is skipped and execution goes on with the next one.
        ' For example, if a list holds fewer than four XData values, reading index 3 fails and
        ' NameKO keeps its old value.
        On Error Resume Next
        Dim doc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        Dim transaction As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
        Using transaction
            For ind = 0 To symbolColl.Count - 1
                ' Ids holds the values read for the entity, and index 7 carries the number text.
                ' Entities with fewer than eight values are ignored.
                Ids = CyroLia.c.StreamSet.BatchBuildCommand(CyroLia.c.SolutionStream.BatchBuildCommand(5611),
                                                                   symbolColl.Item(ind), Nothing, Nothing)

                xdataIDs = CyroLia.c.DirectoryList.userData.GetXData(symbolColl.Item(ind))
                If Ids.Count >= 8 Then
                    Dim pravoStr As String = CStr(Ids(7)) ' Номер КДЦ
                    If InStr(pravoStr, prefix) > 0 Then
                        ' The number text is cut before the last occurrence of the separator. For
                        ' example, a 12-character string whose last separator is at index 9 keeps
                        ' its first 9 characters. Without a separator, the whole string is kept.
                        Dim closeBracket As Integer = pravoStr.LastIndexOf(CyroLia.c.SolutionStream.BatchBuildCommand(3101))
                        If closeBracket = -1 Then closeBracket = pravoStr.Length
                        Dim bufNumb As String = pravoStr.Substring(0, closeBracket)
                        pravoStr = bufNumb
                        'Здесь ищем совпадение с номерами участков
                        Dim NumbKDC As Long = CyroLia.c.NetworkToken.cf.GetNumbTable(pravoStr, prefix) - 1
                        Dim IndexElement As Integer = FindSymbol(Listres, NumbKDC)
                        Dim tresult As SymbolItem
                        ' A new item's first entity becomes its representative, SetStreamPoint.
                        ' RefreshSymbol later reads XData only from that entity.
                        If IndexElement = -1 Then
                            tresult = New SymbolItem
                            tresult.SetNumbKDC = NumbKDC
                            tresult.SetNameTable.Add(symbolColl.Item(ind))
                            tresult.SetStreamPoint = symbolColl.Item(ind)
                            Listres.Add(tresult)
                        Else
                            tresult = Listres(IndexElement)
                            tresult.SetNameTable.Add(symbolColl.Item(ind))
                        End If
                        ' Once IsOK is True it is never re-evaluated. When an entity turns the
                        ' item ready, that entity replaces the representative, so the
                        ' representative is the first entity with valid XData.
                        If Not tresult.IsOK And xdataIDs.Count > 0 Then
                            tresult.IsOK = (CheckXData(xdataIDs) And readyToAddFsun)
                            If tresult.IsOK Then
                                tresult.SetStreamPoint = symbolColl.Item(ind)
                            End If
                        End If
                        'Здесь между делом проверяем расширенные данные
                        If tresult.NameKO = "" And xdataIDs.Count > 0 Then
                            tresult.NameKO = xdataIDs.Item(3).ToString.Trim
                        End If
                        If tresult.NameVysdel = "" And xdataIDs.Count > 0 Then
                            tresult.NameVysdel = xdataIDs.Item(2).ToString.Trim
                        End If
                    End If
                End If
            Next
            If Listres.Count <> 0 Then
                ' Own items end up in ascending order of their numeric key.
                Listres = (From t1 As SymbolItem In Listres Order By t1.SetNumbKDC).ToList
            End If
            ' The function returns inside the Using, so the transaction is disposed without
            ' Commit.
            GetOwnSymbols = Listres
        End Using

    End Function
    ''' <summary>
    ''' Returns True only when at least one file and at least one organ are configured and all six
    ''' named parameters are non-blank. Button1_Click writes these same six parameters into the XML.
    ''' </summary>
    Private Function CheckParameters() As Boolean
        Dim result As Boolean = True
        If CyroLia.c.DirectoryList.userData.XmlFiles.Count = 0 Then
            result = False
        End If
        If CyroLia.c.DirectoryList.userData.XmlOrgans.Count = 0 Then
            result = False
        End If
        If CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10134)).ToString.Trim = "" Then
            result = False
        End If
        If CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10018)).ToString.Trim = "" Then
            result = False
        End If
        If CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10033)).ToString.Trim = "" Then
            result = False
        End If
        If CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10052)).ToString.Trim = "" Then
            result = False
        End If
        If CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10088)).ToString.Trim = "" Then
            result = False
        End If
        If CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10113)).ToString.Trim = "" Then
            result = False
        End If
        Return result
    End Function
    '***************************************************************************
    '* Проверяет наличие XData в переданном аргументе 
    '***************************************************************************
    Private Function CheckXData(ByVal xdata As List(Of Object)) As Boolean

        ' The XData layout read here is the one the export relies on. It needs at least 11 values,
        ' and indexes 0 to 6 must be non-blank.
        If xdata.Count < 11 Then Return False
        For indForEach As Integer = 0 To 6
            Dim newFlag As String = xdata.Item(indForEach).ToString
            If newFlag.Trim = "" Then
                Return False
            End If
        Next
        ' Index 6 chooses the branch. True requires index 7, which the export writes into the
        ' reference node. False requires indexes 8 and 9, which the export writes into the details
        ' node.
        Dim newBoolFlag As Boolean = CBool(xdata.Item(6))
        If newBoolFlag = True Then
            If xdata.Item(7).ToString = "" Then Return False
        Else
            If xdata.Item(8).ToString = "" Or _
                xdata.Item(9).ToString = "" Then
                Return False
            End If
        End If
        ' Index 10 must also pass ViewStack.ChangeMethod. Values from index 11 onward are
        ' optional, and the export writes each of them as an extra element.
        If Not CyroLia.c.ViewStack.ChangeMethod(xdata.Item(10)) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Builds one SymbolItem per distinct text key among entities whose number text is non-empty
    ''' and does not contain the prefix. The items are then sorted by the sort key of NameVysdel.
    ''' </summary>
    Private Function GetForeignSymbols(ByVal prefix As String, ByVal groupName As String) As List(Of SymbolItem)

        Dim Listres As New List(Of SymbolItem)
        Dim symbolColl As New List(Of ObjectId)
        Dim Ids As New List(Of Object)
        Dim xdataIDs As New List(Of Object)
        FuncForGroup.IsGroup(groupName)
        symbolColl = FuncForGroup.GetGroupSSet(groupName)

        Dim ind As Integer

        Dim entityCurrent As Teigha.DatabaseServices.Entity
        On Error Resume Next
        Dim doc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        Dim readyToAddFsun As Boolean = Me.CheckParameters()
        Dim transaction As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
        Using transaction
            For ind = 0 To symbolColl.Count - 1
                ' The entity is opened for reading inside the transaction before its values and
                ' XData are read.
                entityCurrent = CType(transaction.GetObject(symbolColl(ind),
                                                            Teigha.DatabaseServices.OpenMode.ForRead), Teigha.DatabaseServices.Entity)
                Ids = CyroLia.c.StreamSet.BatchBuildCommand(CyroLia.c.SolutionStream.BatchBuildCommand(5611),
                                                                   symbolColl(ind), Nothing, Nothing)
                xdataIDs = CyroLia.c.DirectoryList.userData.GetXData(symbolColl(ind))
                If Ids.Count >= 8 Then
                    Dim pravoStr As String = CStr(Ids(7)) ' Номер КДЦ
                    If pravoStr <> "" Then
                        If InStr(pravoStr, prefix) <= 0 Then
                            ' The key is the text before the first match among three separators,
                            ' tried in a fixed order. For example, when the first separator is
                            ' missing and the second sits at index 5, the key is the first 5
                            ' characters. When none is found, the whole string is used.
                            Dim indKDC As Integer = pravoStr.IndexOf(CyroLia.c.SolutionStream.BatchBuildCommand(5897))
                            If indKDC = -1 Then
                                indKDC = pravoStr.IndexOf(CyroLia.c.SolutionStream.BatchBuildCommand(3101))
                            End If
                            If indKDC = -1 Then
                                indKDC = pravoStr.IndexOf(CyroLia.c.SolutionStream.BatchBuildCommand(3774))
                            End If
                            If indKDC = -1 Then
                                indKDC = pravoStr.Length
                            End If

                            pravoStr = pravoStr.Substring(0, indKDC)

                            'Здесь ищем совпадение с номерами участков
                            Dim NumbKDC As String = pravoStr

                            ' Here the key is a String, while own items use a Long. FindSymbol
                            ' compares with =, so equal texts group their entities into one item.
                            Dim IndexElement As Integer = FindSymbol(Listres, NumbKDC)
                            Dim tresult As SymbolItem
                            If IndexElement = -1 Then
                                tresult = New SymbolItem
                                tresult.SetNumbKDC = NumbKDC
                                tresult.SetNameTable.Add(symbolColl.Item(ind))
                                tresult.SetStreamPoint = symbolColl.Item(ind)
                                Listres.Add(tresult)
                            Else
                                tresult = Listres(IndexElement)
                                tresult.SetNameTable.Add(symbolColl.Item(ind))
                            End If
                            'Если флаг не выставлен, то пробуем его присвоить 
                            If Not tresult.IsOK And xdataIDs.Count > 0 Then
                                tresult.IsOK = CheckXData(xdataIDs) And readyToAddFsun
                                If tresult.IsOK Then
                                    tresult.SetStreamPoint = symbolColl.Item(ind)
                                End If
                            End If
                            'Здесь между делом проверяем расширенные данные
                            If tresult.NameKO = "" And xdataIDs.Count > 0 Then
                                tresult.NameKO = xdataIDs.Item(3).ToString.Trim
                            End If
                            If tresult.NameVysdel = "" And xdataIDs.Count > 0 Then
                                tresult.NameVysdel = xdataIDs.Item(2).ToString.Trim
                            End If
                        End If
                    End If
                End If
            Next
            If Listres.Count <> 0 Then
                Listres = (From t1 As SymbolItem In Listres Order By t1.SetNumbKDC).ToList
            End If
            'Сортировка по возрастанию
            Listres.Sort(Function(first As SymbolItem, second As SymbolItem) CyroLia.c.DiskScope.GetSortKey(first.NameVysdel).CompareTo(CyroLia.c.DiskScope.GetSortKey(second.NameVysdel)))
            GetForeignSymbols = Listres

            ' This transaction is committed. The one in GetOwnSymbols is only disposed.
            transaction.Commit()
        End Using
    End Function
    ''' <summary>
    ''' Linear search that returns the index of the first item whose key equals key, or -1 when none
    ''' matches. Its callers use -1 to decide whether to create a new item.
    ''' </summary>
    Private Function FindSymbol(ByVal symbols As List(Of SymbolItem), ByVal key As Object) As Integer
        For listInd As Integer = 0 To symbols.Count - 1
            If symbols(listInd).SetNumbKDC = key Then
                Return listInd
            End If
        Next
        Return -1
    End Function
    '***************************************************************************
    '* Основной обработчик 
    '***************************************************************************
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        Try
            ' Clears any cancel left by an earlier export, so each export starts fresh.
            breakExport = False
            Dim listToConvert As New List(Of SymbolItem)
            Dim row As DataGridViewRow
            Dim cell As DataGridViewCheckBoxCell
            ' Checked rows are mapped to items through the shared row-order rule. A single checked
            ' item that is not ready shows a message and stops before anything is written.
            For Each row In dataGridView1.Rows
                cell = CType(row.Cells(0), DataGridViewCheckBoxCell)
                If CType(cell.Value, Boolean) = True Then
                    Dim symbol As SymbolItem
                    If listSymbols.Count > row.Index Then
                        symbol = listSymbols.Item(row.Index)
                    Else
                        symbol = listSymbolProcessed.Item(row.Index - listSymbols.Count)
                    End If
                    If Not symbol.IsOK Then
                        Dim d As DialogResult = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(56514))
                        Exit Sub
                    Else
                        listToConvert.Add(symbol)
                    End If
                End If


            Next
            ' With nothing checked, the export ends silently.
            If listToConvert.Count = 0 Then
                Exit Sub
            End If
            ' Every configured file must exist on disk before any work starts, because each one is
            ' later added to the archive.
            For Each xmlFileName As String In CyroLia.c.DirectoryList.userData.XmlFiles
                If (Not System.IO.File.Exists(xmlFileName)) Then
                    Dim d As DialogResult = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(56621))
                    Exit Sub
                End If
            Next
            Dim publishFlag As Boolean = False
            Dim curentCerty As X509Certificate2 = Nothing
            ' Signing is requested by the checkbox but can still be switched off. A missing
            ' private key, a validity start in the future or an expiry in the past each asks the
            ' user: Yes continues without signatures, No cancels.
            If Me.CheckBox1.Checked Then
                publishFlag = True
                If Me.ListSertificates.SelectedIndex < 0 Then
                    MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(37373),
                                    CyroLia.c.SolutionStream.BatchBuildCommand(37450),
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' The selected list index is used directly as the collection index, so the list
                ' must match curentFiles.
                curentCerty = curentFiles.Item(Me.ListSertificates.SelectedIndex)
                If Not curentCerty.HasPrivateKey Then
                    publishFlag = False
                    Dim result As DialogResult = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(56690) + CyroLia.c.MenuSettings.userData +
                                                   CyroLia.c.SolutionStream.BatchBuildCommand(56767),
                                                   CyroLia.c.SolutionStream.BatchBuildCommand(56834), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If result = DialogResult.No Then Exit Sub
                End If
                If curentCerty.NotBefore > DateTime.Now() Then
                    publishFlag = False
                    Dim result As DialogResult = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(56863) + CyroLia.c.MenuSettings.userData +
                                                   CyroLia.c.SolutionStream.BatchBuildCommand(56767),
                                                   CyroLia.c.SolutionStream.BatchBuildCommand(56834), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If result = DialogResult.No Then Exit Sub
                End If
                If curentCerty.NotAfter < DateTime.Now() Then
                    publishFlag = False
                    Dim result As DialogResult = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(56950) + CyroLia.c.MenuSettings.userData +
                                                    CyroLia.c.SolutionStream.BatchBuildCommand(56767),
                                                   CyroLia.c.SolutionStream.BatchBuildCommand(56834), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If result = DialogResult.No Then Exit Sub
                End If
            End If

            ' A new GUID string names the export. It appears in the default file name, in an XML
            ' attribute, as the folder part of every file entry, and in the XML and signature
            ' entry names, so all of these stay consistent.
            Dim newFolder As String = Guid.NewGuid().ToString
            Me.SaveFileDialog1.Title = CyroLia.c.SolutionStream.BatchBuildCommand(45995)
            Me.SaveFileDialog1.FileName = CyroLia.c.SolutionStream.BatchBuildCommand(57019) + newFolder
            If Me.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Me.lblProgress.Text = CyroLia.c.SolutionStream.BatchBuildCommand(57048)
                CyroLia.c.NetworkToken.ProcessPending()
                Dim galrivanNewFolder As String = CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10113))
                ' The XML template is parsed from DriveLoader.XmlCreate. Each XPath below must
                ' find its element, because a missing one gives Nothing, the next member access
                ' throws, and the outer Catch shows the message.
                Dim newXmlConfig As XDocument = XDocument.Parse(CyroLia.c.DriveLoader.XmlCreate)
                Dim dvm As XElement = newXmlConfig.Root.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57101))
                dvm.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(57124)).Value = newFolder
                Dim org As XElement = newXmlConfig.Root.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57133))
                org.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(57164)).Value = CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10134))
                Dim fir As XElement = newXmlConfig.Root.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57191))
                fir.Element(CyroLia.c.SolutionStream.BatchBuildCommand(3286)).Value = CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10018))
                fir.Element(CyroLia.c.SolutionStream.BatchBuildCommand(21762)).Value = CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10033))
                fir.Element(CyroLia.c.SolutionStream.BatchBuildCommand(57212)).Value = CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10052))

                Dim orgRoot As XElement = fir.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57221))
                Dim orgTemplate As XElement = orgRoot.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57248))

                ' Clone-then-remove pattern, repeated for files, parcels, contours, points and
                ' extras: the template element is copied once per value, each copy is appended,
                ' then the template is removed. An empty source list leaves the container with no
                ' such children.
                For Each organName As String In CyroLia.c.DirectoryList.userData.XmlOrgans
                    Dim newOrgNode As XElement = New XElement(orgTemplate)
                    newOrgNode.Value = organName
                    orgRoot.Add(newOrgNode)
                Next
                orgTemplate.Remove()

                Dim filesXml As XElement = newXmlConfig.Root.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57273))
                Dim fileTemplate As XElement = filesXml.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57304))
                fileTemplate.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(3286)).Value = CyroLia.c.DirectoryList.userData.XmlGalrivanParameter(CyroLia.c.SolutionStream.BatchBuildCommand(10088))
                fileTemplate.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(57333)).Value = galrivanNewFolder
                Dim filesRoot As XElement = newXmlConfig.Root.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57344))
                Dim fileItemTemplate As XElement = filesRoot.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57391))
                For fileInd As Integer = 0 To CyroLia.c.DirectoryList.userData.XmlFiles.Count - 1
                    Dim fileNode As XElement = New XElement(fileItemTemplate)
                    ' Each file is referenced as the GUID folder plus the file name, built the
                    ' same way as the archive entry names later. This is why the XML references
                    ' match the zip contents.
                    fileNode.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(3286)).Value = System.IO.Path.Combine(newFolder, System.IO.Path.GetFileName(CyroLia.c.DirectoryList.userData.XmlFiles(fileInd)))
                    filesRoot.Add(fileNode)
                Next
                fileItemTemplate.Remove()
                Dim parcelsRoot As XElement = newXmlConfig.Root.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57418))
                Dim parcelTemplate As XElement = parcelsRoot.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57443))
                Dim parcelNode As XElement
                Dim rawSets As String = CStr(CyroLia.c.NetworkToken.cq(0))
                Dim groupActive As Boolean = FuncForGroup.IsGroup(rawSets)
                Me.lblProgress.Text = CyroLia.c.SolutionStream.BatchBuildCommand(55968)
                CyroLia.c.NetworkToken.ProcessPending()
                ' The point list is computed once from the group named by rawSets and shared by
                ' every item's PartitionProvider call.
                Dim definitionDock As List(Of MyPoint3d) = CyroLia.c.DatabaseQueue.BatchBuildCommand(rawSets, False)
                Me.lblProgress.Text = CyroLia.c.SolutionStream.BatchBuildCommand(57466)

                Me.progressBar1.Visible = True
                Me.progressBar1.Minimum = 0
                Me.progressBar1.Maximum = listToConvert.Count
                Me.progressBar1.Value = 0
                For Each symbol As SymbolItem In listToConvert
                    Me.progressBar1.Value += 1
                    CyroLia.c.NetworkToken.ProcessPending()
                    Dim symbolData As List(Of Object)
                    ' Data is taken from the first entity of the item whose XData passes
                    ' CheckXData. An item with no such entity stops the export after a message.
                    symbolData = Nothing
                    For Each objId As ObjectId In symbol.SetNameTable
                        symbolData = CyroLia.c.DirectoryList.userData.GetXData(objId)
                        If Me.CheckXData(symbolData) Then Exit For
                        symbolData = Nothing
                    Next
                    If symbolData Is Nothing Then
                        MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(56514))
                        Exit Sub
                    End If

                    parcelNode = New XElement(parcelTemplate)
                    ' The base name of XData index 2 names the parcel. It also prefixes each
                    ' contour name when the item has several parts.
                    Dim kidFile As String = CyroLia.c.DirectoryList.GetBaseName(symbolData.Item(2).ToString)
                    parcelNode.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(21775)).Value = kidFile
                    parcelNode.Element(CyroLia.c.SolutionStream.BatchBuildCommand(21796)).Value = CStr(symbolData.Item(1))
                    Dim consensus As XElement = parcelNode.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57557))
                    consensus.Element(CyroLia.c.SolutionStream.BatchBuildCommand(9838)).Value = CStr(symbolData.Item(3))
                    parcelNode.Element(CyroLia.c.SolutionStream.BatchBuildCommand(57570)).Value = CStr(symbolData.Item(4))
                    Dim typeNode As XElement = parcelNode.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57579))
                    typeNode.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(57600)).Value = Me.TranslateType(CStr(symbolData.Item(5)))
                    Dim documentFlag As Object = symbolData.Item(6)
                    Dim detailsNode As XElement = parcelNode.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57617))
                    Dim referenceNode As XElement = parcelNode.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57652))
                    ' The boolean at index 6 keeps exactly one of two nodes. True keeps the
                    ' reference node filled from index 7, and False keeps the details node filled
                    ' from indexes 8 and 9, matching what CheckXData required.
                    If documentFlag Then
                        detailsNode.Remove()
                        referenceNode.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(57679)).Value = CStr(symbolData.Item(7))
                    Else
                        referenceNode.Remove()
                        detailsNode.Element(CyroLia.c.SolutionStream.BatchBuildCommand(57690)).Value = CStr(symbolData.Item(8))
                        detailsNode.Element(CyroLia.c.SolutionStream.BatchBuildCommand(57717)).Value = CStr(symbolData.Item(9))

                    End If
                    Dim extraRoot As XElement = parcelNode.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(7179))
                    Dim extraTemplate As XElement = extraRoot.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(7226))
                    ' Each value from index 11 onward becomes one extra element. For example, 14
                    ' values give 3 extras. With exactly 11 values the loop does not run and the
                    ' whole extras container is removed.
                    For extraInd As Integer = 11 To symbolData.Count - 1
                        Dim extraNode As XElement = New XElement(extraTemplate)
                        extraNode.Value = CStr(symbolData.Item(extraInd))
                        extraRoot.Add(extraNode)
                    Next
                    extraTemplate.Remove()
                    If symbolData.Count = 11 Then
                        extraRoot.Remove()
                    End If
                    Dim contour As XElement = parcelNode.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57734))
                    Dim contoursRoot As XElement = parcelNode.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57767))

                    ' The item's entities are split into parcels and then restructured. Several
                    ' parcels give a multi-contour layout, none stops the export with a message,
                    ' and exactly one fills the single contour.
                    Dim parcels As List(Of Parcel) = CyroLia.c.PartitionProvider.BatchBuildCommand(symbol.SetNameTable, definitionDock)
                    parcels = CyroLia.c.NetworkToken.cf.StructedObjectForArea(parcels, 0)
                    If parcels.Count > 1 Then
                        contour.Remove()
                        Dim contourTemplate As XElement = contoursRoot.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57788))
                        Dim contourNode As XElement
                        For rotate As Integer = 0 To parcels.Count - 1
                            CyroLia.c.NetworkToken.ProcessPending()
                            Dim part As Parcel = parcels.Item(rotate)
                            Dim partData As List(Of Object) = CyroLia.c.StreamSet.BatchBuildCommand(CyroLia.c.SolutionStream.BatchBuildCommand(5611), CType(part.Objec, ObjectId), Nothing, Nothing)
                            contourNode = New XElement(contourTemplate)
                            ' Each part is numbered from 1. For example, the third part gets
                            ' kidFile, the separator, 3 and the suffix.
                            contourNode.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(21775)).Value = kidFile + CyroLia.c.SolutionStream.BatchBuildCommand(5897) + (rotate + 1).ToString + CyroLia.c.SolutionStream.BatchBuildCommand(9256)
                            ' The contour variable is re-pointed to the contour element inside
                            ' this part's clone, so FillContour writes into the clone and not into
                            ' the removed original.
                            contour = contourNode.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(57734))
                            Me.FillContour(contour, part, galrivanNewFolder)
                            ' A cancel raised while filling this part stops the export before the
                            ' part is added and before anything is saved.
                            If Me.breakExport Then Exit Sub
                            contoursRoot.Add(contourNode)
                        Next
                        contourTemplate.Remove()
                    Else
                        If parcels.Count = 0 Then
                            MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(56514))
                            Exit Sub
                        End If
                        contoursRoot.Remove()
                        Me.FillContour(contour, parcels.Item(0), galrivanNewFolder)
                        If Me.breakExport Then Exit Sub
                    End If
                    parcels = Nothing
                    parcelsRoot.Add(parcelNode)
                Next
                definitionDock = Nothing
                listToConvert = Nothing

                parcelTemplate.Remove()

                Dim zipPath As String = System.IO.Path.GetDirectoryName(Me.SaveFileDialog1.FileName)

                Me.lblProgress.Text = CyroLia.c.SolutionStream.BatchBuildCommand(57807)
                CyroLia.c.NetworkToken.ProcessPending()
                ' The ZipFile is created with code page 866 for entry names.
                Using zic As ZipFile = New ZipFile(System.Text.Encoding.GetEncoding(866))
                    ' The XML is serialised once to UTF-8 bytes. The same array is stored and
                    ' signed, so the signature covers exactly the stored entry.
                    Dim dataFile As Byte() = System.Text.Encoding.UTF8.GetBytes(newXmlConfig.ToString)
                    newXmlConfig = Nothing

                    zic.AddEntry(CyroLia.c.SolutionStream.BatchBuildCommand(57019) + newFolder + CyroLia.c.SolutionStream.BatchBuildCommand(17541), dataFile)

                    If publishFlag Then
                        ' The XML signature entry uses the same GUID-based name as the XML entry,
                        ' with a different suffix.
                        Dim xmlSign As ZipEntry = zic.AddEntry(CyroLia.c.SolutionStream.BatchBuildCommand(57019) + newFolder + CyroLia.c.SolutionStream.BatchBuildCommand(57846), SignData(dataFile, curentCerty))
                    End If

                    Me.progressBar1.Minimum = 0
                    Me.progressBar1.Maximum = CyroLia.c.DirectoryList.userData.XmlFiles.Count
                    Me.progressBar1.Value = 0
                    For fileInd As Integer = 0 To CyroLia.c.DirectoryList.userData.XmlFiles.Count - 1
                        Dim entryName As String = System.IO.Path.Combine(newFolder, System.IO.Path.GetFileName(CyroLia.c.DirectoryList.userData.XmlFiles.Item(fileInd)))
                        Me.progressBar1.Value += 1
                        ' When signing, the file is read into memory, stored under entryName, and
                        ' its detached signature is stored under entryName plus a suffix. Without
                        ' signing, the file is added by path and the entry is renamed to the same
                        ' entryName.
                        If publishFlag Then
                            Me.lblProgress.Text = CyroLia.c.SolutionStream.BatchBuildCommand(57863)
                            CyroLia.c.NetworkToken.ProcessPending()

                            Dim fileData As Byte() = System.IO.File.ReadAllBytes(CyroLia.c.DirectoryList.userData.XmlFiles.Item(fileInd))
                            Dim fileEntry As ZipEntry = zic.AddEntry(entryName, fileData)
                            Dim fileSign As ZipEntry = zic.AddEntry(entryName + CyroLia.c.SolutionStream.BatchBuildCommand(37505), SignData(fileData, curentCerty))
                        Else
                            Me.lblProgress.Text = CyroLia.c.SolutionStream.BatchBuildCommand(57958)
                            CyroLia.c.NetworkToken.ProcessPending()

                            Dim fileItem As ZipEntry = zic.AddItem(CyroLia.c.DirectoryList.userData.XmlFiles.Item(fileInd))
                            fileItem.FileName = entryName

                        End If

                    Next
                    newXmlConfig = Nothing
                    Me.lblProgress.Text = CyroLia.c.SolutionStream.BatchBuildCommand(58051)
                    CyroLia.c.NetworkToken.ProcessPending()

                    ' The archive is written to the path chosen in the save dialog, replacing the
                    ' GUID-based default name if the user edited it.
                    zic.Save(Me.SaveFileDialog1.FileName)
                End Using
                Me.lblProgress.Text = ""
                Me.progressBar1.Visible = False
                Me.progressBar1.Value = 0

                Dim doneResult As DialogResult = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(58084))
            End If


        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.lblProgress.Text = ""
            Me.progressBar1.Visible = False
            Me.progressBar1.Value = 0
        End Try

    End Sub

    ''' <summary>
    ''' Produces a detached CMS signature: the content is not embedded, so the result must be stored
    ''' next to the signed bytes. The signer adds a signing-time attribute, and silent set to False
    ''' lets the platform show a prompt if the key needs one.
    ''' </summary>
    Private Function SignData(ByVal data As Byte(), ByVal certificate As X509Certificate2) As Byte()
        Dim pack As New ContentInfo(data)
        Dim signedData As New SignedCms(pack, True)
        Dim signerCms As New CmsSigner(certificate)
        Dim ind As Integer = signerCms.SignedAttributes.Add(New Pkcs9SigningTime)
        signedData.ComputeSignature(signerCms, False)

        SignData = signedData.Encode
        pack = Nothing
        signedData = Nothing
        signerCms = Nothing
    End Function
    '***************************************************************************
    '* Заполнение контура точками участка и его внутренних участков
    '***************************************************************************

    Private Sub FillContour(ByVal contourNode As XElement, ByVal parcel As Parcel, ByVal folderName As String)

        ' The contour attribute gets the value of the configured parameter that the export also
        ' writes into the file template.
        contourNode.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(58145)).Value = folderName
        Dim coords As XElement = contourNode.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(58160))
        ' The outer boundary is added first, then each inner parcel. Each AddPoints call appends
        ' its own copy of the coordinates template as a sibling, and the template itself is then
        ' removed.
        Me.AddPoints(coords, parcel)
        For Each innerParcel As Parcel In parcel.IntroParcels
            ' The cancel flag is checked between inner parcels, so a cancel raised by one boundary
            ' skips the rest.
            If Me.breakExport Then Exit Sub
            Me.AddPoints(coords, innerParcel)
        Next
        coords.Remove()

    End Sub

    Private Sub AddPoints(ByVal template As XElement, ByVal parcel As Parcel)
        Dim firstNode As XElement = Nothing
        Dim firstPoint As MyPoint3d = Nothing
        ' The whole template is copied and one point element is cloned into the copy per point, so
        ' the original template stays untouched for later calls.
        Dim newRoot As New XElement(template)
        Dim galrivanTemplate As XElement = newRoot.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(58195))

        For pointInd As Integer = 0 To parcel.AllPoints.Count - 1
            Dim point As MyPoint3d = parcel.AllPoints.Item(pointInd)
            Dim galrivanNew As New XElement(galrivanTemplate)
            Dim galrivanNewNumber As XElement = galrivanNew.XPathSelectElement(CyroLia.c.SolutionStream.BatchBuildCommand(21619))
            ' Coordinates are rounded to two decimals and formatted with the current culture. For
            ' example, 1234.567 becomes 1234.57.
            galrivanNewNumber.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(2142)).Value = Math.Round(point.x, 2).ToString
            galrivanNewNumber.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(2139)).Value = Math.Round(point.y, 2).ToString
            galrivanNewNumber.Attribute(CyroLia.c.SolutionStream.BatchBuildCommand(58228)).Value = point.number
            ' A point number whose lower-case text contains the marker shows a warning, sets the
            ' cancel flag and returns before this point is added.
            If point.number.ToLower.Contains(CyroLia.c.SolutionStream.BatchBuildCommand(3104)) Then
                Dim warnResult As DialogResult = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(58253) + CyroLia.c.MenuSettings.userData + CyroLia.c.SolutionStream.BatchBuildCommand(58342))
                Me.breakExport = True
            End If
            If Me.breakExport Then Exit Sub
            newRoot.Add(galrivanNew)
            ' A clone of the first point is kept so the ring can be closed. A clone is needed
            ' because an element that already has a parent cannot be added a second time.
            If pointInd = 0 Then
                firstPoint = point
                firstNode = New XElement(galrivanNew)
            End If
            If pointInd = parcel.AllPoints.Count - 1 Then
                ' After the last point, the first point is appended again when the last point
                ' differs from it in x or y. For example, points A, B, C with C not equal to A
                ' give A, B, C, A. The comparison uses the unrounded values.
                If Not (point.x = firstPoint.x And point.y = firstPoint.y) Then
                    newRoot.Add(firstNode)
                End If

            End If

        Next
        galrivanTemplate.Remove()

        ' The filled copy is appended as a sibling of the template. The caller then removes the
        ' template itself, leaving one coordinates block per boundary.
        template.Parent.Add(newRoot)
    End Sub

    Private Function TranslateType(ByVal typeCode As String) As String
        ' A Nothing code returns 0, which Visual Basic converts to the string "0".
        If typeCode Is Nothing Then Return 0
        ' When cp is False, the Connection call is made and cp is read again. If it is still
        ' False, the registration form is shown and an empty string is returned.
        If Not CyroLia.c.NetworkToken.cp Then
            Dim okFlag As Boolean = CyroLia.c.Connection.BatchBuildCommand()
        End If

        If CyroLia.c.NetworkToken.cp Then
            Dim translate As String = CyroLia.c.SolutionStream.BatchBuildCommand(1158)
            ' Eight known codes map to their own output texts. Any other code gets the same text
            ' as the last known code.
            Select Case typeCode
                Case CyroLia.c.SolutionStream.BatchBuildCommand(1158)
                    translate = CyroLia.c.SolutionStream.BatchBuildCommand(7872)
                Case CyroLia.c.SolutionStream.BatchBuildCommand(5882)
                    translate = CyroLia.c.SolutionStream.BatchBuildCommand(7847)
                Case CyroLia.c.SolutionStream.BatchBuildCommand(5885)
                    translate = CyroLia.c.SolutionStream.BatchBuildCommand(7897)
                Case CyroLia.c.SolutionStream.BatchBuildCommand(5888)
                    translate = CyroLia.c.SolutionStream.BatchBuildCommand(7922)
                Case CyroLia.c.SolutionStream.BatchBuildCommand(5891)
                    translate = CyroLia.c.SolutionStream.BatchBuildCommand(7947)

                Case CyroLia.c.SolutionStream.BatchBuildCommand(5894)
                    translate = CyroLia.c.SolutionStream.BatchBuildCommand(7972)
                Case CyroLia.c.SolutionStream.BatchBuildCommand(7997)
                    translate = CyroLia.c.SolutionStream.BatchBuildCommand(8000)
                Case CyroLia.c.SolutionStream.BatchBuildCommand(8025)
                    translate = CyroLia.c.SolutionStream.BatchBuildCommand(8028)
                Case Else
                    translate = CyroLia.c.SolutionStream.BatchBuildCommand(8028)
            End Select
            Return translate
        Else
            Dim openData As New frmRegistration
            Dim re As DialogResult = openData.ShowDialog
            Return ("")
        End If
    End Function
    '***************************************************************************
    '* Проверяет наличие открытого ключа
    '***************************************************************************
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' The button caption records which certificate source is in use. Each click switches
        ' between the StoreScope collection and the current user's personal store.
        Dim strHave As String = CyroLia.c.SolutionStream.BatchBuildCommand(37324)
        Dim strCheck As String = CyroLia.c.SolutionStream.BatchBuildCommand(37042)
        Try
            If Me.Button2.Text = strCheck Then
                Me.curentFiles = CyroLia.c.StoreScope.BatchBuildCommand()
                Me.Button2.Text = strHave
            ElseIf Me.Button2.Text = strHave Then
                Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
                store.Open(OpenFlags.ReadOnly)
                Me.curentFiles = store.Certificates
                store.Close()
                Me.Button2.Text = strCheck
            End If
        Catch ex As Teigha.Runtime.Exception
            MessageBox.Show(ex.Message)
        End Try

        Me.ListSertificates.Items.Clear()
        Try
            ' The list is rebuilt in collection order to keep list index equal to collection
            ' index. An empty collection makes the index-0 assignment throw, and the Catch shows
            ' the error message.
            For Each newFile As X509Certificate In curentFiles
                Dim strIssued As String =
                    CyroLia.c.StoreScope.BatchBuildCommand(newFile.Issuer, newFile.Subject,
                                                               CDate(newFile.GetEffectiveDateString()),
                                                               CDate(newFile.GetExpirationDateString()))
                Me.ListSertificates.Items.Add(strIssued)
            Next
            Me.ListSertificates.SelectedIndex = 0
        Catch

            Dim answer As DialogResult = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(37373),
                                              CyroLia.c.SolutionStream.BatchBuildCommand(37450),
                                              MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    '***************************************************************************
    '* Обработчик подключения сертификации
    '***************************************************************************
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged
        ' The certificate controls are usable only while signing is requested.
        Me.Panel1.Enabled = Me.CheckBox1.Checked
    End Sub
    '***************************************************************************
    '* Обработчик поэтапного построения
    '***************************************************************************
    Private Sub dataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dataGridView1.CellClick
        Dim gridView As DataGridView = CType(sender, DataGridView)
        Dim cell As DataGridViewCell = gridView.CurrentCell
        ' Only a click on a button cell triggers a refresh.
        If TypeOf cell Is DataGridViewButtonCell Then
            RefreshSymbol()
        End If
    End Sub
    Private Sub dataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dataGridView1.CellMouseClick
        ' A right-click on a data cell (not a header, both indexes 0 or more) first makes that
        ' cell current, because RefreshSymbol reads the current cell's row, and then shows the
        ' context menu.
        If e.Button = MouseButtons.Right And e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            Me.dataGridView1.CurrentCell = Me.dataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            contextMenuStripFiles.Show(MousePosition, ToolStripDropDownDirection.Right)

        End If
    End Sub
    Private Sub RefreshSymbol()
        ' The current row is mapped to its item with the same row-order rule used on load and
        ' export.
        Dim currentRowInd As Integer = Me.dataGridView1.CurrentCell.RowIndex
        Dim selection As List(Of ObjectId)
        Dim currentSymbol As SymbolItem
        If Me.listSymbols.Count > currentRowInd Then
            currentSymbol = Me.listSymbols.Item(currentRowInd)
        Else
            currentSymbol = Me.listSymbolProcessed.Item(currentRowInd - Me.listSymbols.Count)
        End If

        'Восстанавливаем информацию по блоку 
        selection = New List(Of ObjectId)
        selection.Add(currentSymbol.SetStreamPoint)
        ' GroupOptions receives the current item's representative entity before the rows are
        ' re-read.
        CyroLia.c.GroupOptions.BatchBuildCommand(selection, New List(Of ObjectId), 1, True)
        Dim cell As DataGridViewCheckBoxCell
        ' Every row is re-read from its item's representative entity only. Readiness is re-checked
        ' only for items not yet ready, and names are filled only while empty.
        For bind As Integer = 0 To Me.listSymbols.Count + Me.listSymbolProcessed.Count - 1
            Dim code As SymbolItem
            If Me.listSymbols.Count > bind Then
                code = Me.listSymbols.Item(bind)
            Else
                code = Me.listSymbolProcessed.Item(bind - Me.listSymbols.Count)
            End If
            Dim newSource As List(Of Object) = CyroLia.c.DirectoryList.userData.GetXData(code.SetStreamPoint)
            If Not code.IsOK And newSource.Count > 0 Then
                code.IsOK = Me.CheckParameters() And Me.CheckXData(newSource)
            End If
            If code.NameKO = "" And newSource.Count > 0 Then
                code.NameKO = newSource(3).ToString.Trim
            End If
            If code.NameVysdel = "" And newSource.Count > 0 Then
                code.NameVysdel = newSource(2).ToString.Trim
            End If
            Dim row As DataGridViewRow = dataGridView1.Rows(bind)
            cell = CType(row.Cells(0), DataGridViewCheckBoxCell)
            ' Own rows again get the prefix text before the number, matching the load.
            If Me.listSymbols.Count > bind Then
                row.Cells(1).Value = CyroLia.c.SolutionStream.BatchBuildCommand(8761) + code.SetNumbKDC.ToString
            Else
                row.Cells(1).Value = code.SetNumbKDC.ToString
            End If

            ' Rows that became ready are checked. Rows still not ready keep their current checkbox
            ' state and get the extra text again.
            If Not code.IsOK Then
                row.Cells(1).Value += CyroLia.c.SolutionStream.BatchBuildCommand(56410)
            Else
                cell.Value = True
            End If
            row.Cells(2).Value = code.SetNameTable.Count.ToString
            row.Cells(3).Value = code.NameKO
        Next
    End Sub

    Private Sub получитьToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles получитьToolStripMenuItem.Click
        RefreshSymbol()
    End Sub

    'Класс Символ
    Private Class SymbolItem
        ''' <summary>
        ''' XData index 2 text. It orders the foreign list.
        ''' </summary>
        Public NameVysdel As String = ""
        ''' <summary>
        ''' Grouping key, compared with = by FindSymbol. It holds a Long for own items and a String
        ''' for foreign items.
        ''' </summary>
        Public SetNumbKDC As Object
        ''' <summary>
        ''' XData index 3 text, shown in the grid's fourth column.
        ''' </summary>
        Public NameKO As String = ""
        ''' <summary>
        ''' True once the configuration is complete and some entity's XData passes CheckXData. It
        ''' never goes back to False.
        ''' </summary>
        Public IsOK As Boolean = False
        ''' <summary>
        ''' Entity whose XData RefreshSymbol reads. It is the first valid entity, or the first
        ''' entity seen when none is valid.
        ''' </summary>
        Public SetStreamPoint As New ObjectId
        ''' <summary>
        ''' Every entity that shares the key. The export searches this list in order for the first
        ''' entity whose XData passes.
        ''' </summary>
        Public SetNameTable As New List(Of ObjectId)
    End Class
End Class
End Namespace
