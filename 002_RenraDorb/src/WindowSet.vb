' A Windows Forms dialog that turns two list selections into a set of Teigha database ObjectIds,
' which it leaves in the public field dueSet along with a code in einvalue. On Load, Order checks
' the license, loads add-in data, fills LoadEditor and fills nine private lists through
' RegistryContext.QueryDataTable. It then preselects a LoadEditor entry based on which lists hold
' items. CommandButton1 maps the LoadEditor and DeployMemory indices to WindowFactory.SelectAll or
' RegistryContext.SelectPolyline and closes the form, while PublishBuilder fills dueSet through
' MethodLoader.PickEntities. The results stay on the form after Close, for the code that showed it
' to read.
Imports Teigha.DatabaseServices

Partial Public Class WindowSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as an empty list, so CopyResource can pass it and read Count even when no ExitCommand
    ''' branch has assigned it.
    ''' </summary>
    Public dueSet As List(Of ObjectId) = New List(Of ObjectId)

    Public licver As Boolean

    Public SelectCommand As Boolean

    Public removeitem As Boolean

    Public endleft As String

    ''' <summary>
    ''' Set by each ExitCommand block and by CopyResource; stays at the Integer default of 0 when
    ''' the form is closed through ResolveDirectory.
    ''' </summary>
    Public einvalue As Integer

    ''' <summary>
    ''' These lists are filled in Order and indexed in ExitCommand; relative and Variablecustom
    ''' serve one LoadEditor entry together, as do containerValue and variableToken.
    ''' </summary>
    Private relative As List(Of Object) = New List(Of Object)

    Private Variablecustom As List(Of Object) = New List(Of Object)

    Private containerValue As List(Of Object) = New List(Of Object)

    Private variableToken As List(Of Object) = New List(Of Object)

    Private syncObjectHeader As List(Of Object) = New List(Of Object)

    Private cancelToken As List(Of Object) = New List(Of Object)

    Private timerMap As List(Of Object) = New List(Of Object)

    Private addressPosition As List(Of Object) = New List(Of Object)

    Private container As List(Of Object) = New List(Of Object)

    ''' <summary>
    ''' When DeployMemory shows this string as its selected item, ExitCommand does nothing and the
    ''' dialog stays open.
    ''' </summary>
    Private docinxml As String = DeviceSite.GetString(36431)

    Public Sub New()
        InitializeComponent()
        ' Attached after InitializeComponent because LoadEditor must exist first; the handler then
        ' runs whenever Order assigns LoadEditor.SelectedIndex.
        AddHandler LoadEditor.SelectedIndexChanged, AddressOf DisposeEmulator
    End Sub

    Private Sub ExitCommand(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton1.Click

        If DeployMemory.SelectedItem = Me.docinxml Then
            Return
        End If

        ' The category blocks are separate Ifs rather than ElseIf, so if two looked-up values were
        ' equal, the later block would overwrite dueSet and einvalue.
        If LoadEditor.SelectedIndex = DirectorySet.GetInt32(150364) Then

            ' One DeployMemory index selects everything in the category color through SelectAll;
            ' the other indices map into relative first and then Variablecustom.
            If DeployMemory.SelectedIndex = DirectorySet.GetInt32(150368) Then

                Me.dueSet = WindowFactory.SelectAll(SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150380))))

            ElseIf relative.Count >= DeployMemory.SelectedIndex Then

                ' relative is read at SelectedIndex minus a looked-up offset; an index above
                ' relative.Count falls through to the Else branch.
                Me.dueSet = RegistryContext.SelectPolyline(DeviceSite.GetString(8761), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150392))), ViewAttribute.GetListBox(CommandAttribute.rstn(relative, DeployMemory.SelectedIndex - DirectorySet.GetInt32(150396))))

            Else

                ' The index is shifted past relative as well, so DeployMemory lists relative
                ' entries followed by Variablecustom entries. For example, with 3 entries in
                ' relative, index 4 fails the >= test and reads Variablecustom at 4 minus the
                ' offset minus 3.
                Me.dueSet = RegistryContext.SelectPolyline(DeviceSite.GetString(8761), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150408))), DirectorySet.GetInt32(150412) <> 0, CStr(CommandAttribute.rstn(Variablecustom, (DeployMemory.SelectedIndex - DirectorySet.GetInt32(150416)) - relative.Count)))
            End If
            ' Assigned whatever the selection call returned, so it records which category block
            ' ran.
            Me.einvalue = DirectorySet.GetInt32(150420)

        End If

        If LoadEditor.SelectedIndex = DirectorySet.GetInt32(150424) Then

            If DeployMemory.SelectedIndex = DirectorySet.GetInt32(150428) Then

                Me.dueSet = WindowFactory.SelectAll(SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150440))))

            ElseIf containerValue.Count >= DeployMemory.SelectedIndex Then

                ' This mirrors the first block: containerValue is indexed first, and variableToken
                ' covers indices past containerValue.Count.
                Me.dueSet = RegistryContext.SelectPolyline(DeviceSite.GetString(8768), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150452))), ViewAttribute.GetListBox(CommandAttribute.rstn(containerValue, DeployMemory.SelectedIndex - DirectorySet.GetInt32(150456))))

            Else

                Me.dueSet = RegistryContext.SelectPolyline(DeviceSite.GetString(8768), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150468))), DirectorySet.GetInt32(150472) <> 0, CStr(CommandAttribute.rstn(variableToken, (DeployMemory.SelectedIndex - DirectorySet.GetInt32(150476)) - containerValue.Count)))
            End If
            Me.einvalue = DirectorySet.GetInt32(150480)

        End If

        If LoadEditor.SelectedIndex = DirectorySet.GetInt32(150484) Then

            ' This category handles only the SelectAll index; any other DeployMemory index leaves
            ' dueSet unchanged, but einvalue is still set.
            If DeployMemory.SelectedIndex = DirectorySet.GetInt32(150488) Then

                Me.dueSet = WindowFactory.SelectAll(SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150500))))

            End If
            Me.einvalue = DirectorySet.GetInt32(150504)

        End If

        If LoadEditor.SelectedIndex = DirectorySet.GetInt32(150508) Then

            If DeployMemory.SelectedIndex = DirectorySet.GetInt32(150512) Then

                Me.dueSet = WindowFactory.SelectAll(SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150524))))
            Else
                ' This category has a single list, addressPosition, so there is no Count test and
                ' no second list.
                Me.dueSet = RegistryContext.SelectPolyline(DeviceSite.GetString(8777), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150536))), ViewAttribute.GetListBox(CommandAttribute.rstn(addressPosition, DeployMemory.SelectedIndex - DirectorySet.GetInt32(150540))))
            End If
            Me.einvalue = DirectorySet.GetInt32(150544)

        End If

        If LoadEditor.SelectedIndex = DirectorySet.GetInt32(150548) Then

            If DeployMemory.SelectedIndex = DirectorySet.GetInt32(150552) Then

                Me.dueSet = WindowFactory.SelectAll(SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150564))))
            Else
                ' This call uses the SelectPolyline overload with the Boolean argument, the same
                ' form as the QueryDataTable call that filled container.
                Me.dueSet = RegistryContext.SelectPolyline(DeviceSite.GetString(58684), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150576))), DirectorySet.GetInt32(150580) <> 0, CStr(CommandAttribute.rstn(container, DeployMemory.SelectedIndex - DirectorySet.GetInt32(150584))))
            End If
            Me.einvalue = DirectorySet.GetInt32(150588)

        End If

        If LoadEditor.SelectedIndex = DirectorySet.GetInt32(150592) Then

            If DeployMemory.SelectedIndex = DirectorySet.GetInt32(150596) Then

                Me.dueSet = WindowFactory.SelectAll(SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150608))))
            Else
                ' Uses the same DeviceSite string as the first category, but with its own color
                ' and the syncObjectHeader list; cancelToken below follows the same pattern.
                Me.dueSet = RegistryContext.SelectPolyline(DeviceSite.GetString(8761), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150620))), DirectorySet.GetInt32(150624) <> 0, CStr(CommandAttribute.rstn(syncObjectHeader, DeployMemory.SelectedIndex - DirectorySet.GetInt32(150628))))
            End If
            Me.einvalue = DirectorySet.GetInt32(150632)
        End If

        If LoadEditor.SelectedIndex = DirectorySet.GetInt32(150636) Then

            If DeployMemory.SelectedIndex = DirectorySet.GetInt32(150640) Then

                Me.dueSet = WindowFactory.SelectAll(SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150652))))
            Else
                Me.dueSet = RegistryContext.SelectPolyline(DeviceSite.GetString(8761), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150664))), DirectorySet.GetInt32(150668) <> 0, CStr(CommandAttribute.rstn(cancelToken, DeployMemory.SelectedIndex - DirectorySet.GetInt32(150672))))
            End If
            Me.einvalue = DirectorySet.GetInt32(150676)
        End If

        ' Runs in every case after the blocks, so a LoadEditor index that matches no block closes
        ' the form with dueSet as it was.
        Me.Close()
    End Sub

    Private Sub ResolveDirectory(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReduceSelection.Click
        ' Closes without touching dueSet or einvalue.
        Me.Close()
    End Sub

    Private Sub CopyResource(ByVal sender As Object, ByVal e As System.EventArgs) Handles PublishBuilder.Click
        ' The form and dueSet are passed in, and the picked entities are read back from dueSet's
        ' Count. If the count equals the looked-up value, the form stays open for another try.
        MethodLoader.PickEntities(Me, Me.dueSet)
        If Me.dueSet.Count = DirectorySet.GetInt32(150680) Then
            Return
        End If
        Me.einvalue = DirectorySet.GetInt32(150684)
        Me.Close()
    End Sub

    Private Sub Order(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim result As Object
        ' When the license check fails, a message box is built from looked-up button and icon
        ' values; only one result opens the registration dialog, and any other result leaves the
        ' form with empty controls.
        If DatabaseStack.CheckLicense() = False Then
            result = MessageBox.Show(CStr(DeviceSite.GetString(10626) & DatabaseStack.pathPosition & DeviceSite.GetString(10339)), DeviceSite.GetString(9280), CType(DirectorySet.GetInt32(150688), System.Windows.Forms.MessageBoxButtons), CType(DirectorySet.GetInt32(150692), System.Windows.Forms.MessageBoxIcon))
            If result = CType(DirectorySet.GetInt32(150696), System.Windows.Forms.DialogResult) Then
                ' The Using block disposes the modal registration dialog once it returns.
                Using registerDialog As New XmlFileDictionary()
                    Dim registerResult As System.Windows.Forms.DialogResult = registerDialog.ShowDialog()
                End Using
            Else
                Return
            End If
        End If

        ' Loaded before the second license check and before any AddinManager.ColorKeys lookups
        ' below.
        AddinManager.LoadData()

        ' Checked again because the registration dialog may have changed the license state; if it
        ' still fails, the controls stay unfilled.
        If DatabaseStack.CheckLicense() = False Then
            Return
        End If

        ' ExitCommand compares LoadEditor.SelectedIndex with looked-up values, so the position of
        ' each entry added here decides which block handles it.
        LoadEditor.Items.Add(DeviceSite.GetString(36171))
        LoadEditor.Items.Add(DeviceSite.GetString(36214))
        LoadEditor.Items.Add(DeviceSite.GetString(36231))
        LoadEditor.Items.Add(DeviceSite.GetString(36308))
        LoadEditor.Items.Add(DeviceSite.GetString(48585))
        LoadEditor.Items.Add(DeviceSite.GetString(47790))
        LoadEditor.Items.Add(DeviceSite.GetString(36361))

        ' Each list is queried with a DeviceSite string and a color from ColorKeys. The calls that
        ' add a Boolean pair with the ExitCommand SelectPolyline calls that pass one.
        Me.relative = RegistryContext.QueryDataTable(DeviceSite.GetString(8761), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150712))))
        Me.Variablecustom = RegistryContext.QueryDataTable(DeviceSite.GetString(8761), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150724))), DirectorySet.GetInt32(150728) <> 0)
        Me.timerMap = RegistryContext.QueryDataTable(DeviceSite.GetString(8752), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150740))))
        Me.addressPosition = RegistryContext.QueryDataTable(DeviceSite.GetString(8777), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150752))))
        Me.containerValue = RegistryContext.QueryDataTable(DeviceSite.GetString(8768), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150764))))
        Me.variableToken = RegistryContext.QueryDataTable(DeviceSite.GetString(8768), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150776))), DirectorySet.GetInt32(150780) <> 0)
        Me.container = RegistryContext.QueryDataTable(DeviceSite.GetString(58684), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150792))), DirectorySet.GetInt32(150796) <> 0)
        Me.syncObjectHeader = RegistryContext.QueryDataTable(DeviceSite.GetString(8761), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150808))), DirectorySet.GetInt32(150812) <> 0)
        Me.cancelToken = RegistryContext.QueryDataTable(DeviceSite.GetString(8761), SolutionScope.GetColor(AddinManager.ColorKeys(DirectorySet.GetInt32(150824))), DirectorySet.GetInt32(150828) <> 0)

        ' Or evaluates both counts before the priority chain picks the first category whose list
        ' count exceeds its looked-up threshold. Setting SelectedIndex raises
        ' SelectedIndexChanged, which runs DisposeEmulator.
        If Me.relative.Count > DirectorySet.GetInt32(150832) Or Me.Variablecustom.Count > DirectorySet.GetInt32(150836) Then
            LoadEditor.SelectedIndex = DirectorySet.GetInt32(150840)
        ElseIf Me.containerValue.Count > DirectorySet.GetInt32(150844) Then
            LoadEditor.SelectedIndex = DirectorySet.GetInt32(150848)
        ElseIf Me.variableToken.Count > DirectorySet.GetInt32(150852) Then
            LoadEditor.SelectedIndex = DirectorySet.GetInt32(150856)
        ElseIf Me.timerMap.Count > DirectorySet.GetInt32(150860) Then
            LoadEditor.SelectedIndex = DirectorySet.GetInt32(150864)
        ElseIf Me.addressPosition.Count > DirectorySet.GetInt32(150868) Then
            LoadEditor.SelectedIndex = DirectorySet.GetInt32(150872)
        ElseIf Me.container.Count > DirectorySet.GetInt32(150876) Then
            LoadEditor.SelectedIndex = DirectorySet.GetInt32(150880)
        ElseIf Me.syncObjectHeader.Count > DirectorySet.GetInt32(150884) Then
            LoadEditor.SelectedIndex = DirectorySet.GetInt32(150888)
        ElseIf Me.cancelToken.Count > DirectorySet.GetInt32(150892) Then
            LoadEditor.SelectedIndex = DirectorySet.GetInt32(150896)
        Else
            ' This fallback index is used when no list count passes its threshold.
            LoadEditor.SelectedIndex = DirectorySet.GetInt32(150900)
        End If

        ' Set last, after the license checks have passed and the lists have been loaded.
        RemoveActivity.Text = DeviceSite.GetString(58699)

    End Sub
End Class
