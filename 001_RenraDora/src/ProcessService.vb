Imports Autodesk.AutoCAD.Runtime

Public Module ProcessService

  <CommandMethod("Quaberia_reg")> _
  Public Sub ReduceProject()
    LineLoader.fz = DriveQueue.ReduceProject(4312) <> 0
    TemplateScope.ga = DriveQueue.ReduceProject(4316) <> 0
    Dim dr As System.Windows.Forms.DialogResult = AspectProvider.ReduceProject(ContextDictionary.fe.aan())
  End Sub

  <CommandMethod("Quaberia_param")> _
  Public Sub OrderBookmark()
    LineLoader.fz = DriveQueue.ReduceProject(4320) <> 0
    TemplateScope.ga = DriveQueue.ReduceProject(4324) <> 0

    Dim dr As System.Windows.Forms.DialogResult = AspectProvider.ReduceProject(New StreamLayout())
  End Sub

  <CommandMethod("Quaberia_clean_param")> _
  Public Sub UnregisterProject()
    If TextFileSet.ReduceProject() Then
      Dim dr As System.Windows.Forms.DialogResult = AspectProvider.ReduceProject(New NodeCollection())
    End If
  End Sub

  <CommandMethod("Quaberia_digit")> _
  Public Sub DisposeAspect()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      OptionsSerializer.OrderBookmark()
    End If
  End Sub

  <CommandMethod("Quaberia_Xml_open")> _
  Public Sub CloneMemory()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      EditorHelper.ReduceProject()
      ContextDictionary.CloneMemory()
    End If
  End Sub

  <CommandMethod("Quaberia_Csv_open")> _
  Public Sub FreeReference()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      PluginSite.ReduceProject()
    End If
  End Sub

  <CommandMethod("Quaberia_Insert_Point")> _
  Public Sub UncheckView()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      Dim dr As System.Windows.Forms.DialogResult = AspectProvider.ReduceProject(New frmInsertPoint())
    End If
  End Sub

  <CommandMethod("Quaberia_Predobr")> _
  Public Sub FindPackage()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      OptionsSerializer.UnregisterProject()
    End If
  End Sub

  <CommandMethod("Quaberia_Reverse")> _
  Public Sub FormatGroup()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      OptionsSerializer.DisposeAspect()
    End If
  End Sub

  <CommandMethod("Quaberia_TextToBlockRefAtrr")> _
  Public Sub EnableBookmark()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      QueueScope.ReduceProject()
    End If
  End Sub

  <CommandMethod("Quaberia_DeclarRefAtrr")> _
  Public Sub LoadMethod()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      QueueScope.OrderBookmark()
    End If
  End Sub

  <CommandMethod("Quaberia_DesistRefAtrr")> _
  Public Sub CopyPath()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      QueueScope.UnregisterProject()
    End If
  End Sub

  <CommandMethod("Quaberia_QuaberiaAbutOwn")> _
  Public Sub ChangeReference()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      QueueScope.DisposeAspect()
    End If
  End Sub

  <CommandMethod("Quaberia_QuaberiaLotData")> _
  Public Sub DeleteAspect()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      QueueScope.CloneMemory()
    End If
  End Sub

  <CommandMethod("Quaberia_QuaberiaDrwNumb")> _
  Public Sub PrintTextFile()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      DeploymentSerializer.ReduceProject()
    End If
  End Sub

  <CommandMethod("Quaberia_QuaberiaDrwLotData")> _
  Public Sub HideWindow()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      DeploymentSerializer.OrderBookmark()
    End If
  End Sub

  <CommandMethod("Quaberia_QuaberiaOrderMap")> _
  Public Sub EditCommand()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      DeploymentSerializer.UnregisterProject()
    End If
  End Sub

  <CommandMethod("Quaberia_QuaberiaGridRect")> _
  Public Sub QuoteDialog()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      DeploymentSerializer.DisposeAspect()
    End If
  End Sub

  <CommandMethod("Quaberia_EncryptData")> _
  Public Sub ViewXmlFile()
    If TextFileSet.ReduceProject() Then
      Dim dr As System.Windows.Forms.DialogResult = AspectProvider.ReduceProject(New ControlTable())
    End If
  End Sub

  <CommandMethod("Quaberia_Declar_digit")> _
  Public Sub RemoveReference()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      OptionsSerializer.ReduceProject()
    End If
  End Sub

  Public Sub DetachFunction()
    Dim initialized As Boolean = TemplateScope.OrderBookmark()

    If TextFileSet.ReduceProject() Then
      OptionsSerializer.CloneMemory()
    End If
  End Sub

  <CommandMethod("Quaberia_Create_Dwg_Table")> _
  Public Sub SelectRegistry()
    If TextFileSet.ReduceProject() Then
      EmulatorProvider.ReduceProject(DriveQueue.ReduceProject(4624), DriveQueue.ReduceProject(4628) <> 0)
    End If
  End Sub

  <CommandMethod("Quaberia_Create_XML")> _
  Public Sub AttachComponent()
    If TextFileSet.ReduceProject() Then
      Dim dr As System.Windows.Forms.DialogResult = AspectProvider.ReduceProject(New NodeResolver())
    End If
  End Sub

  <CommandMethod("Quaberia_Modify_Parcel")> _
  Public Sub EnableOutline()
    If TextFileSet.ReduceProject() Then
      Line.getWayNewFromLine()
    End If
  End Sub

  <CommandMethod("Quaberia_Split_Parcel")> _
  Public Sub InsertOutline()
    If TextFileSet.ReduceProject() Then
      RegistryOptions.ReduceProject()
    End If
  End Sub

  <CommandMethod("РУМБРАЗДЕЛЗУ")> _
  Public Sub BatchBuildGroup()
    If TextFileSet.ReduceProject() Then
      RegistryOptions.ReduceProject()
    End If
  End Sub

  <CommandMethod("Quaberia_tmp")> _
  Public Sub RebuildGroup()
    SymbolType.OrderBookmark()
  End Sub

  <CommandMethod("Quaberia_tmp_2")> _
  Public Sub BuildSelection()
    If TextFileSet.ReduceProject() Then
      SymbolType.ReduceProject()
    End If
  End Sub

  <CommandMethod("Quaberia_Reshape_Parcel")> _
  Public Sub PublishActivity()
    If TextFileSet.ReduceProject() Then
      ViewQueue.ReduceProject()
    End If
  End Sub

  <CommandMethod("РУМБПЕРЕРАСПРЕДЕЛЕНИЕ")> _
  Public Sub ShowStream()
    If TextFileSet.ReduceProject() Then
      ViewQueue.ReduceProject()
    End If
  End Sub

  Public Sub CloneCondition()
    ViewQueue.OrderBookmark()
  End Sub

End Module
