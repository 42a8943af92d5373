Imports System.Xml

Partial Friend Module ClientFactory

  Private lockInitialized As Boolean = DriveQueue.ReduceProject(4304) <> 0
  Private logSet As Boolean = DriveQueue.ReduceProject(4308) <> 0

  Friend Function ReduceProject() As Boolean
    If (If(lockInitialized, 1, 0) = DriveQueue.ReduceProject(3832) Or If(ContextDictionary.fk, 1, 0) = DriveQueue.ReduceProject(3836)) And _
      (If(logSet, 1, 0) = DriveQueue.ReduceProject(3840) Or ContextDictionary.fk) Then
      ContextDictionary.fm = ""

      lockInitialized = OrderBookmark()
      If lockInitialized Then
        Return lockInitialized
      End If

      'c параметрами не получилось - отдаём на откуп пользователю
      If Not lockInitialized Then
        ContextDictionary.fm = ""
      End If
      'по-возможности, с помощью диалога вытаскиваем у пользователя точку вставки
      logSet = UnregisterProject()
      If logSet Then
        Return logSet
      End If
    Else
      'если есть данные о нестандартной вставке, то действуем
      If lockInitialized Then
        lockInitialized = OrderBookmark()
        Return lockInitialized
      ElseIf logSet Then
        logSet = UnregisterProject()
        Return logSet
      End If

    End If

    'не удалось подобрать точку вставки даже в ручном режиме
    Return DriveQueue.ReduceProject(3844) <> 0
  End Function

  Friend Function OrderBookmark() As Boolean
    ContextDictionary.fk = DriveQueue.ReduceProject(3848) <> 0
    Dim tfc As System.Int32 = DeviceLoader.ReduceProject(ContextDictionary.fm, "", DriveQueue.ReduceProject(3852) <> 0)
    If tfc = DriveQueue.ReduceProject(3856) Then
      ContextDictionary.fo = DiskCollection.zx(DriveQueue.ReduceProject(3860), ContextDictionary.fo)
      ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(3864) <> 0, DriveQueue.ReduceProject(3868) <> 0)
    End If

    DiskCollection.CloneMemory(DiskCollection.EnableBookmark(DriveQueue.ReduceProject(3872), ContextDictionary.fo))

    Dim tfrs As String = aad()
    tfc = DeviceLoader.ReduceProject(tfrs, TextFileSet.ReduceProject(ContextDictionary.fm), DriveQueue.ReduceProject(3876) <> 0)
    If tfc <> DriveQueue.ReduceProject(3880) Then
      ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(3884) <> 0, DriveQueue.ReduceProject(3888) <> 0)
      tfrs = aad()
    End If

    tfc = DeviceLoader.ReduceProject(tfrs, TextFileSet.ReduceProject(ContextDictionary.fm), DriveQueue.ReduceProject(3892) <> 0)
    If tfc <> DriveQueue.ReduceProject(3896) Then
      'не найдена точка вставки
      ContextDictionary.fo = DiskCollection.zx(DriveQueue.ReduceProject(3900), ContextDictionary.fo)
      Return DiskCollection.zx(DriveQueue.ReduceProject(3904), ContextDictionary.fo)
    Else
      ContextDictionary.fo = DiskCollection.EnableBookmark(DriveQueue.ReduceProject(3908), ContextDictionary.fo)
      Return ContextDictionary.fo
    End If


  End Function

  Friend Function UnregisterProject() As Boolean
    ContextDictionary.fk = DriveQueue.ReduceProject(3912) <> 0
    Dim tfc As System.Int32 = DeviceLoader.ReduceProject(ContextDictionary.fm, "", DriveQueue.ReduceProject(3916) <> 0)
    If tfc = DriveQueue.ReduceProject(3920) Then
      ContextDictionary.fo = DiskCollection.zx(DriveQueue.ReduceProject(3924), ContextDictionary.fo)
      ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(3928) <> 0, DriveQueue.ReduceProject(3932) <> 0)
    End If

    DiskCollection.CloneMemory(DiskCollection.EnableBookmark(DriveQueue.ReduceProject(3936), ContextDictionary.fo))

    Dim tfrs As String = aad()
    tfc = DeviceLoader.ReduceProject(tfrs, TextFileSet.ReduceProject(ContextDictionary.fm), DriveQueue.ReduceProject(3940) <> 0)
    If tfc <> DriveQueue.ReduceProject(3944) Then
      ContextDictionary.fm = TextFileSet.ReduceProject(DriveQueue.ReduceProject(3948) <> 0, DriveQueue.ReduceProject(3952) <> 0)
      tfrs = aad()
    End If

    tfc = DeviceLoader.ReduceProject(tfrs, TextFileSet.ReduceProject(ContextDictionary.fm), DriveQueue.ReduceProject(3956) <> 0)
    If tfc <> DriveQueue.ReduceProject(3960) Then
      'в строке ручного поиска не найдена точка вставки
      ContextDictionary.fo = DiskCollection.zx(DriveQueue.ReduceProject(3964), ContextDictionary.fo)
      Return DiskCollection.zx(DriveQueue.ReduceProject(3968), ContextDictionary.fo)
    Else
      ContextDictionary.fo = DiskCollection.EnableBookmark(DriveQueue.ReduceProject(3972), ContextDictionary.fo)
      Return ContextDictionary.fo
    End If
  End Function

  Private Function ReduceProject(ByRef doc As XmlDocument) As Boolean
    Dim res As Boolean

    'параметры, которые про проект
    Dim rnt As System.Xml.XmlNode = MemorySet.ReduceProject(doc, DiskCollection.zr(DriveQueue.ReduceProject(4172), DriveQueue.ReduceProject(4176) <> 0))
    Dim tdpPrProj As DateTime = VectorStack.ReduceProject(MenuLayout.ReduceProject(rnt))

    'параметры, которые про пользователя
    rnt = MemorySet.ReduceProject(doc, DiskCollection.zr(DriveQueue.ReduceProject(4180), DriveQueue.ReduceProject(4184) <> 0))
    Dim tdpPrName As DateTime = VectorStack.ReduceProject(MenuLayout.ReduceProject(rnt))

    rnt = MemorySet.ReduceProject(doc, DiskCollection.zr(DriveQueue.ReduceProject(4188), DriveQueue.ReduceProject(4192) <> 0))
    Dim dataProjNoUpdate2 As Long = TemplateSerializer.ReduceProject(MenuLayout.ReduceProject(rnt))

    'получаем пользовательский поддиректорий
    Dim tt00 As String = TreeNodeList.ReduceProject(PcitureSerializer.ReduceProject(DiskCollection.zr(DriveQueue.ReduceProject(4196), DriveQueue.ReduceProject(4200) <> 0)), OutlineProvider.ReduceProject(3912))
    Dim dtt0_New As DateTime = StoreStack.ReduceProject()

    Dim svm As Long = dataProjNoUpdate2 - VectorScope.ReduceProject(Command.ReduceProject(dtt0_New, tdpPrProj))
    ContextDictionary.windowHeader = CInt(svm)

    'чтобы при дальнейших проверках сохранять ту же точку вставки
    ContextDictionary.fn = tdpPrProj

    DiskCollection.CloneMemory(DiskCollection.zx(DriveQueue.ReduceProject(4204), ContextDictionary.fo))
    If DomainHelper.ReduceProject(tdpPrName, dtt0_New) > DriveQueue.ReduceProject(4208) Then
      Dim drAsk As System.Windows.Forms.DialogResult = PartitionSettings.ReduceProject(DiskCollection.zr(DriveQueue.ReduceProject(4212), DriveQueue.ReduceProject(4216) <> 0), DiskCollection.zr(DriveQueue.ReduceProject(4220), DriveQueue.ReduceProject(4224) <> 0), CType(DriveQueue.ReduceProject(4228), System.Windows.Forms.MessageBoxButtons), CType(DriveQueue.ReduceProject(4232), System.Windows.Forms.MessageBoxIcon))
      res = DiskCollection.zx(DriveQueue.ReduceProject(4236), ContextDictionary.fo)
    ElseIf ContextDictionary.windowHeader <= DriveQueue.ReduceProject(4240) Then
      Dim dr As System.Windows.Forms.DialogResult = PartitionSettings.ReduceProject(DiskCollection.zr(DriveQueue.ReduceProject(4244), DriveQueue.ReduceProject(4248) <> 0), DiskCollection.zr(DriveQueue.ReduceProject(4252), DriveQueue.ReduceProject(4256) <> 0), CType(DriveQueue.ReduceProject(4260), System.Windows.Forms.MessageBoxButtons), CType(DriveQueue.ReduceProject(4264), System.Windows.Forms.MessageBoxIcon))
      res = DiskCollection.zx(DriveQueue.ReduceProject(4268), ContextDictionary.fo)
    Else
      rnt = MemorySet.ReduceProject(doc, DiskCollection.zr(DriveQueue.ReduceProject(4272), DriveQueue.ReduceProject(4276) <> 0))
      QueueDesigner.ReduceProject(rnt, DialogResolver.ReduceProject(dtt0_New))

      DiskCollection.CloneMemory(DiskCollection.EnableBookmark(DriveQueue.ReduceProject(4280), ContextDictionary.fo))
      res = DiskCollection.EnableBookmark(DriveQueue.ReduceProject(4284), ContextDictionary.fo)

      'нужно сохранить проект
      Dim axs As New AspectDictionary(TextFileSet.UnregisterProject(TextFileSet.ReduceProject(ContextDictionary.fm)), DriveQueue.ReduceProject(4288) <> 0)
      Dim tt01 As String = axs.ReduceProject(DiskDictionary.ReduceProject(doc))

      Try
        Dim dtt0_New_File0Pr1 As DateTime = TextFile.ReduceProject(tt00)
        Dim dtt0_New_File0up As DateTime = IconLayout.ReduceProject(tt00)
        Dim dtt0_New_File0DWG As DateTime = CommandStream.ReduceProject(tt00)

        DockingPaneTable.ReduceProject(tt00, TextFileSet.ReduceProject(tt01), ToolbarFactory.ReduceProject())

        NodeManager.ReduceProject(tt00, dtt0_New_File0Pr1)
        ViewStack.ReduceProject(tt00, dtt0_New_File0DWG)
        BuilderSite.ReduceProject(tt00, dtt0_New_File0up)
      Catch ex As System.Exception
        ConditionService.ReduceProject(ex)
        Dim drAsk As System.Windows.Forms.DialogResult = PathAttribute.ReduceProject(PluginHelper.ReduceProject(ex))
        PartitionOptions.ReduceProject()

      End Try
    End If

    Return res
  End Function

  Private Function ReduceProject(ByVal tt00 As String) As String
    Dim ts00 As Integer
    Dim tt01, res As String
    res = ""
    Dim dtt0_New_File0Lgn As Long = XmlFileLoader.ReduceProject(tt00)
    For ts00 = DriveQueue.ReduceProject(4292) To CInt(dtt0_New_File0Lgn) Step DriveQueue.ReduceProject(4300)
      tt01 = TextFileContext.ReduceProject(tt00, DriveQueue.ReduceProject(4296))
      tt00 = XmlFileSite.ReduceProject(tt00, CInt(dtt0_New_File0Lgn - ts00))
      res = TreeNodeList.ReduceProject(res, tt01)
    Next
    Return res
  End Function

End Module
