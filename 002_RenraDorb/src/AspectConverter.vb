Imports Teigha.Runtime
''' <summary>
''' Registers the drawing commands. Most commands call RegistryQueue.IsValid() first and return
''' silently when it is False, so nothing after it runs.
''' </summary>
Public Module AspectConverter

    <CommandMethod("Rumb_reg")> _
    Public Sub RumbReg()

        ' Both flags come from integers at byte offsets 0 and 4 of the embedded constants table.
        ' They are set before the form is constructed, so the form sees them.
        DiskFactory.is3d = If(DirectorySet.getIntItem(0) = 0, False, True)
        DatabaseStack.oldDrawing = DirectorySet.getIntItem(4) = 0

        Dim re As Windows.Forms.DialogResult = DomainResolver.ShowForm(New ConditionContext)

    End Sub

    <CommandMethod("Rumb_param")> _
    Public Sub RumbParam()

        ' Same flags as in Rumb_reg, but read from offsets 8 and 12 of the constants table.
        DiskFactory.is3d = If(DirectorySet.getIntItem(8) = 0, False, True)
        DatabaseStack.oldDrawing = DirectorySet.getIntItem(12) = 0

        Dim re As Windows.Forms.DialogResult = DomainResolver.ShowForm(New XmlFileDictionary)

    End Sub

    <CommandMethod("Rumb_clean_param")> _
    Public Sub RumbCleanParam()

        ' This command opens its form without calling RegisterDocument.
        If Not RegistryQueue.IsValid() Then
            Return
        End If

        Dim re As Windows.Forms.DialogResult = DomainResolver.ShowForm(New ClientHelper())
    End Sub

    <CommandMethod("Rumb_digit")> _
    Public Sub RumbDigit()

        ' RegisterDocument runs before the validity check, so it still happens when the command
        ' then returns early.
        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return
        PluginQueue.CloseToolbox()

    End Sub

    <CommandMethod("Rumb_Xml_open")> _
    Public Sub RumbXmlOpen()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        ConfigList.ControlEngine()
        AddinManager.ClosePendingAlerts()

    End Sub

    <CommandMethod("Rumb_Csv_open")> _
    Public Sub RumbCsvOpen()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        ClientOptions.ControlEngine()

    End Sub

    <CommandMethod("Rumb_Insert_Point")> _
    Public Sub RumbInsertPoint()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        Dim re As Windows.Forms.DialogResult = DomainResolver.ShowForm(New TemplateResolver())
    End Sub

    <CommandMethod("Rumb_Predobr")> _
    Public Sub RumbPredobr()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        PluginQueue.ChangeEditor()

    End Sub

    <CommandMethod("Rumb_Reverse")> _
    Public Sub Reverse()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        PluginQueue.BuildStream()

    End Sub

    <CommandMethod("Rumb_TextToBlockRefAtrr")> _
    Public Sub RumbTextToBlockRefAtrr()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        ControlSettings.ControlEngine()

    End Sub

    <CommandMethod("Rumb_DeclarRefAtrr")> _
    Public Sub RumbDeclarRefAtrr()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        ControlSettings.ClosePendingAlerts()

    End Sub

    <CommandMethod("Rumb_DesistRefAtrr")> _
    Public Sub RumbDesistRefAtrr()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        ControlSettings.ChangeEditor()

    End Sub

    <CommandMethod("Rumb_RumbAbutOwn")> _
    Public Sub RumbAbutOwn()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        ControlSettings.BuildStream()

    End Sub

    <CommandMethod("Rumb_RumbLotData")> _
    Public Sub RumbLotData()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        ControlSettings.ActivateDocument()

    End Sub

    <CommandMethod("Rumb_RumbDrwNumb")> _
    Public Sub RumbDrwNumb()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        OptionsResolver.OpenForm()

    End Sub

    <CommandMethod("Rumb_RumbDrwLotData")> _
    Public Sub RumbDrwLotData()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        OptionsResolver.CloseToolbox()

    End Sub

    <CommandMethod("Rumb_RumbOrderMap")> _
    Public Sub RumbOrderMap()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        OptionsResolver.ChangeEditor()

    End Sub

    <CommandMethod("Rumb_RumbGridRect")> _
    Public Sub RumbGridRect()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        OptionsResolver.BuildStream()

    End Sub

    <CommandMethod("Rumb_EncryptData")> _
    Public Sub RumbEncryptData()

        ' Only the validity check runs before the form opens; the active document is not
        ' registered here.
        If Not RegistryQueue.IsValid() Then Return

        Dim re As Windows.Forms.DialogResult = DomainResolver.ShowForm(New frmEncryptedData)

    End Sub

    <CommandMethod("Rumb_Declar_digit")> _
    Public Sub RumbDeclarDigit()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        PluginQueue.NavigateReference()

    End Sub

    ''' <summary>
    ''' This method has no CommandMethod attribute, so it is not registered as a command and runs
    ''' only when called from code.
    ''' </summary>
    Public Sub RumbPointToBitmap()

        Dim bv = DatabaseStack.RegisterDocument()
        If Not RegistryQueue.IsValid() Then Return

        PluginQueue.ReduceSelection()

    End Sub

    <CommandMethod("Rumb_Create_Dwg_Table")> _
    Public Sub RumbCreateDwgTable()

        If Not RegistryQueue.IsValid() Then Return

        ' Both arguments come from the constants table. The int at offset 316 becomes True for any
        ' nonzero value.
        ActionSite.ControlBox(DirectorySet.getIntItem(312), CBool(DirectorySet.getIntItem(316)))

    End Sub

    <CommandMethod("Rumb_Create_XML")> _
    Public Sub RumbCreateXML()

        If Not RegistryQueue.IsValid() Then Return

        Dim re As Windows.Forms.DialogResult = DomainResolver.ShowForm(New ToolbarStream)

    End Sub


#Region "EntityModification"

    <CommandMethod("Rumb_Modify_Parcel")> _
    Public Sub RumbModifyParcel()
        If Not RegistryQueue.IsValid() Then Return

        PathSerializer.NavigateReference()

    End Sub

    <CommandMethod("Rumb_Split_Parcel")> _
    Public Sub RumbSplitParcel()

        If Not RegistryQueue.IsValid() Then Return

        AssistantManager.NavigateReference()

    End Sub

    ''' <summary>
    ''' Second command name for the same handler as Rumb_Split_Parcel; changes to one affect both.
    ''' </summary>
    <CommandMethod("РУМБРАЗДЕЛЗУ")> _
    Public Sub RUMBRAZD_ZU()

        If Not RegistryQueue.IsValid() Then Return

        AssistantManager.NavigateReference()

    End Sub

    <CommandMethod("Rumb_tmp")> _
    Public Sub RumbTMP()

        ' Unlike the other commands, this one runs without the validity check.
        WindowStream.NavigateEditor()

    End Sub

    <CommandMethod("Rumb_tmp_2")> _
    Public Sub RumbTMP2()

        If Not RegistryQueue.IsValid() Then Return

        WindowStream.ControlEngine()

    End Sub

#End Region

    <CommandMethod("Rumb_Reshape_Parcel")> _
    Public Sub RumbReshapeParcel()

        If Not RegistryQueue.IsValid() Then Return

        OptionsTable.NavigateReference()

    End Sub

    ''' <summary>
    ''' Second command name for the same handler as Rumb_Reshape_Parcel.
    ''' </summary>
    <CommandMethod("РУМБПЕРЕРАСПРЕДЕЛЕНИЕ")> _
    Public Sub RumbRaspredelenie()

        If Not RegistryQueue.IsValid() Then Return

        OptionsTable.NavigateReference()

    End Sub

    ''' <summary>
    ''' This method has no command attribute and no validity check.
    ''' </summary>
    Public Sub RumbSocTableWork()

        OptionsTable.CloseToolbox()

    End Sub

End Module
