Imports Autodesk.AutoCAD.Runtime
Imports System.Windows.Forms

Public Module AspectTable

    ''' <summary>
    ''' Rumb_reg and Rumb_param set SymbolInvoker.fz and MenuInfo.ga before showing their dialog,
    ''' and skip the ActivityDesigner.ReduceProject check.
    ''' </summary>
    <CommandMethod("Rumb_reg")>
    Public Sub ReduceProject()

        SymbolInvoker.fz = SolutionSite.ReduceProject(4320) <> 0
        MenuInfo.ga = SolutionSite.ReduceProject(4324) <> 0
        Dim dr As DialogResult = DeploymentEventArgs.ReduceProject(Builder.fe.aan())

    End Sub

    <CommandMethod("Rumb_param")>
    Public Sub OrderBookmark()

        SymbolInvoker.fz = SolutionSite.ReduceProject(4328) <> 0
        MenuInfo.ga = SolutionSite.ReduceProject(4332) <> 0
        Dim dr As DialogResult = DeploymentEventArgs.ReduceProject(New ProjectService)

    End Sub

    <CommandMethod("Rumb_clean_param")>
    Public Sub UnregisterProject()

        ' Every command that calls ActivityDesigner.ReduceProject stops before doing any work when
        ' it returns False.
        If Not ActivityDesigner.ReduceProject() Then Exit Sub
        Dim dr As DialogResult = DeploymentEventArgs.ReduceProject(New DeviceConverter)


    End Sub

    <CommandMethod("Rumb_digit")>
    Public Sub DisposeAspect()
        ' Most commands call MenuInfo.OrderBookmark before the check. isEnabled is never read.
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub
        TextFileDesigner.OrderBookmark()

    End Sub

    <CommandMethod("Rumb_Xml_open")>
    Public Sub CloneMemory()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        StoreSettings.ReduceProject()

        Builder.CloneMemory()


    End Sub
    <CommandMethod("Rumb_Csv_open")>
    Public Sub FreeReference()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        DockingPaneService.ReduceProject()

    End Sub

    <CommandMethod("Rumb_Insert_Point")>
    Public Sub UncheckView()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        Dim dr As DialogResult = DeploymentEventArgs.ReduceProject(New frmInsertPoint)

    End Sub

    <CommandMethod("Rumb_Predobr")>
    Public Sub FindPackage()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        TextFileDesigner.UnregisterProject()

    End Sub

    <CommandMethod("Rumb_Reverse")>
    Public Sub FormatGroup()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        TextFileDesigner.DisposeAspect()

    End Sub


    <CommandMethod("Rumb_TextToBlockRefAtrr")>
    Public Sub EnableBookmark()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        ConfigEditor.ReduceProject()

    End Sub

    <CommandMethod("Rumb_DeclarRefAtrr")>
    Public Sub LoadMethod()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        ConfigEditor.OrderBookmark()

    End Sub

    <CommandMethod("Rumb_DesistRefAtrr")> Public Sub CopyPath()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()
        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        ConfigEditor.UnregisterProject()
    End Sub

    <CommandMethod("Rumb_RumbAbutOwn")>
    Public Sub ChangeReference()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        ConfigEditor.DisposeAspect()

    End Sub

    <CommandMethod("Rumb_RumbLotData")>
    Public Sub DeleteAspect()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        ConfigEditor.CloneMemory()

    End Sub

    <CommandMethod("Rumb_RumbDrwNumb")>
    Public Sub PrintTextFile()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        PathConverter.ReduceProject()

    End Sub

    <CommandMethod("Rumb_RumbDrwLotData")>
    Public Sub HideWindow()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        PathConverter.OrderBookmark()

    End Sub

    <CommandMethod("Rumb_RumbOrderMap")>
    Public Sub EditCommand()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        PathConverter.UnregisterProject()

    End Sub

    <CommandMethod("Rumb_RumbGridRect")>
    Public Sub QuoteDialog()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        PathConverter.DisposeAspect()
    End Sub

    ''' <summary>
    ''' Rumb_EncryptData, Rumb_Create_Dwg_Table, Rumb_Create_XML and the parcel commands run the
    ''' check without MenuInfo.OrderBookmark.
    ''' </summary>
    <CommandMethod("Rumb_EncryptData")>
    Public Sub ViewXmlFile()
        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        Dim dr As DialogResult = DeploymentEventArgs.ReduceProject(New frmEncryptedData)

    End Sub


    <CommandMethod("Rumb_Declar_digit")>
    Public Sub RemoveReference()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        TextFileDesigner.ReduceProject()

    End Sub
    ''' <summary>
    ''' Without a CommandMethod attribute, AutoCAD does not register this as a command.
    ''' </summary>
    Public Sub DetachFunction()
        Dim isEnabled As Boolean = MenuInfo.OrderBookmark()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        TextFileDesigner.CloneMemory()

    End Sub


    <CommandMethod("Rumb_Create_Dwg_Table")>
    Public Sub SelectRegistry()
        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        PaneService.ReduceProject(SolutionSite.ReduceProject(4632), SolutionSite.ReduceProject(4636) <> 0)

    End Sub

    <CommandMethod("Rumb_Create_XML")>
    Public Sub AttachComponent()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        Dim dr As DialogResult = DeploymentEventArgs.ReduceProject(New frmSaveXml)

    End Sub
    <CommandMethod("Rumb_Modify_Parcel")>
    Public Sub EnableOutline()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        AssemblyType.ReduceProject()

    End Sub
    <CommandMethod("Rumb_Split_Parcel")>
    Public Sub InsertOutline()

        ' Rumb_Split_Parcel and РУМБРАЗДЕЛЗУ run the same routine, so changing one changes both.
        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        NodeDictionary.ReduceProject()

    End Sub


    <CommandMethod("РУМБРАЗДЕЛЗУ")>
    Public Sub BatchBuildGroup()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        NodeDictionary.ReduceProject()
    End Sub
    <CommandMethod("Rumb_tmp")>
    Public Sub RebuildGroup()

        ' Rumb_tmp runs without the ActivityDesigner check.
        PackageToken.OrderBookmark()

    End Sub

    <CommandMethod("Rumb_tmp_2")>
    Public Sub BuildSelection()


        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        PackageToken.ReduceProject()

    End Sub

    <CommandMethod("Rumb_Reshape_Parcel")>
    Public Sub PublishActivity()

        ' Rumb_Reshape_Parcel and РУМБПЕРЕРАСПРЕДЕЛЕНИЕ both run PageDesigner.ReduceProject.
        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        PageDesigner.ReduceProject()

    End Sub

    <CommandMethod("РУМБПЕРЕРАСПРЕДЕЛЕНИЕ")>
    Public Sub ShowStream()

        If Not ActivityDesigner.ReduceProject() Then Exit Sub

        PageDesigner.ReduceProject()

    End Sub

    ''' <summary>
    ''' Has no command attribute and no ActivityDesigner check.
    ''' </summary>
    Public Sub CloneCondition()

        PageDesigner.OrderBookmark()
    End Sub

End Module
