<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewCollection
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (lockInitialized Is Nothing) Then
                    lockInitialized.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private lockInitialized As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub FreeStream()
        Me.DaysOfEnd = BitmapSerializer.ReduceProject()
        Me.LblData = BitmapSerializer.ReduceProject()
        Me.Frame1 = QueueProvider.ReduceProject()
        Me.Button2 = PartitionTable.ReduceProject()
        Me.label5 = BitmapSerializer.ReduceProject()
        Me.label1 = BitmapSerializer.ReduceProject()
        Me.LblUser = BitmapSerializer.ReduceProject()
        Me.linkLabel2 = PackageList.ReduceProject()
        Me.label12 = BitmapSerializer.ReduceProject()
        Me.RegistetionKey = ContextScope.ReduceProject()
        Me.RegistrGr = QueueProvider.ReduceProject()
        Me.AutorizeKey = ContextScope.ReduceProject()
        Me.label15 = BitmapSerializer.ReduceProject()
        Me.label14 = BitmapSerializer.ReduceProject()
        Me.linkLabel1 = PackageList.ReduceProject()
        Me.label11 = BitmapSerializer.ReduceProject()
        Me.textBox6 = ContextScope.ReduceProject()
        Me.label2 = BitmapSerializer.ReduceProject()
        Me.label10 = BitmapSerializer.ReduceProject()
        Me.Info = QueueProvider.ReduceProject()
        Me.textBox1 = ContextScope.ReduceProject()
        Me.label7 = BitmapSerializer.ReduceProject()
        Me.label3 = BitmapSerializer.ReduceProject()
        Me.textBox2 = ContextScope.ReduceProject()
        Me.textBox5 = ContextScope.ReduceProject()
        Me.label4 = BitmapSerializer.ReduceProject()
        Me.textBox3 = ContextScope.ReduceProject()
        Me.label6 = BitmapSerializer.ReduceProject()
        Me.button3 = PartitionTable.ReduceProject()
        Me.Command3 = PartitionTable.ReduceProject()
        Me.Command1 = PartitionTable.ReduceProject()
        Me.label9 = BitmapSerializer.ReduceProject()
        Me.label8 = BitmapSerializer.ReduceProject()
        Me.Button1 = PartitionTable.ReduceProject()
        Me.Button4 = PartitionTable.ReduceProject()
        Me.pictureBox1 = EmulatorFactory.ReduceProject()
        PathProvider.ReduceProject(Me.Frame1)
        PathProvider.ReduceProject(Me.RegistrGr)
        PathProvider.ReduceProject(Me.Info)
        Vector.ReduceProject(Me.pictureBox1)
        PathProvider.ReduceProject(Me)
        Dim location As System.Drawing.Point
        Dim controlSize As System.Drawing.Size
        Dim autoScale As System.Drawing.SizeF
        '
        'DaysOfEnd
        '
        MenuItemOptions.ReduceProject(Me.DaysOfEnd, DriveQueue.ReduceProject(1224) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1228), DriveQueue.ReduceProject(1232))
        AssistantTable.ReduceProject(Me.DaysOfEnd, location)
        NodeSettings.ReduceProject(Me.DaysOfEnd, OutlineProvider.ReduceProject(598))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1236), DriveQueue.ReduceProject(1240))
        Stream.ReduceProject(Me.DaysOfEnd, controlSize)
        MenuHelper.ReduceProject(Me.DaysOfEnd, DriveQueue.ReduceProject(1244))
        MenuStack.ReduceProject(Me.DaysOfEnd, OutlineProvider.ReduceProject(617))
        '
        'LblData
        '
        MenuItemOptions.ReduceProject(Me.LblData, DriveQueue.ReduceProject(1248) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1252), DriveQueue.ReduceProject(1256))
        AssistantTable.ReduceProject(Me.LblData, location)
        NodeSettings.ReduceProject(Me.LblData, OutlineProvider.ReduceProject(638))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1260), DriveQueue.ReduceProject(1264))
        Stream.ReduceProject(Me.LblData, controlSize)
        MenuHelper.ReduceProject(Me.LblData, DriveQueue.ReduceProject(1268))
        MenuStack.ReduceProject(Me.LblData, OutlineProvider.ReduceProject(617))
        '
        'Frame1
        '
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Frame1), Me.Button2)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Frame1), Me.DaysOfEnd)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Frame1), Me.LblData)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Frame1), Me.label5)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Frame1), Me.label1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Frame1), Me.LblUser)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1272), DriveQueue.ReduceProject(1276))
        AssistantTable.ReduceProject(Me.Frame1, location)
        NodeSettings.ReduceProject(Me.Frame1, OutlineProvider.ReduceProject(653))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1280), DriveQueue.ReduceProject(1284))
        Stream.ReduceProject(Me.Frame1, controlSize)
        MenuHelper.ReduceProject(Me.Frame1, DriveQueue.ReduceProject(1288))
        AddinFactory.ReduceProject(Me.Frame1, DriveQueue.ReduceProject(1292) <> 0)
        MenuCollection.ReduceProject(Me.Frame1, OutlineProvider.ReduceProject(666))
        '
        'Button2
        '
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1296), DriveQueue.ReduceProject(1300))
        AssistantTable.ReduceProject(Me.Button2, location)
        NodeSettings.ReduceProject(Me.Button2, OutlineProvider.ReduceProject(729))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1304), DriveQueue.ReduceProject(1308))
        Stream.ReduceProject(Me.Button2, controlSize)
        MenuHelper.ReduceProject(Me.Button2, DriveQueue.ReduceProject(1312))
        SolutionService.ReduceProject(Me.Button2, OutlineProvider.ReduceProject(744))
        DomainContext.ReduceProject(Me.Button2, DriveQueue.ReduceProject(1316) <> 0)
        '
        'label5
        '
        MenuItemOptions.ReduceProject(Me.label5, DriveQueue.ReduceProject(1320) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1324), DriveQueue.ReduceProject(1328))
        AssistantTable.ReduceProject(Me.label5, location)
        NodeSettings.ReduceProject(Me.label5, OutlineProvider.ReduceProject(801))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1332), DriveQueue.ReduceProject(1336))
        Stream.ReduceProject(Me.label5, controlSize)
        MenuHelper.ReduceProject(Me.label5, DriveQueue.ReduceProject(1340))
        MenuStack.ReduceProject(Me.label5, OutlineProvider.ReduceProject(814))
        '
        'label1
        '
        MenuItemOptions.ReduceProject(Me.label1, DriveQueue.ReduceProject(1344) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1348), DriveQueue.ReduceProject(1352))
        AssistantTable.ReduceProject(Me.label1, location)
        NodeSettings.ReduceProject(Me.label1, OutlineProvider.ReduceProject(875))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1356), DriveQueue.ReduceProject(1360))
        Stream.ReduceProject(Me.label1, controlSize)
        MenuHelper.ReduceProject(Me.label1, DriveQueue.ReduceProject(1364))
        MenuStack.ReduceProject(Me.label1, OutlineProvider.ReduceProject(888))
        '
        'LblUser
        '
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1368), DriveQueue.ReduceProject(1372))
        AssistantTable.ReduceProject(Me.LblUser, location)
        NodeSettings.ReduceProject(Me.LblUser, OutlineProvider.ReduceProject(923))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1376), DriveQueue.ReduceProject(1380))
        Stream.ReduceProject(Me.LblUser, controlSize)
        MenuHelper.ReduceProject(Me.LblUser, DriveQueue.ReduceProject(1384))
        MenuStack.ReduceProject(Me.LblUser, OutlineProvider.ReduceProject(938))
        NodeEditor.ReduceProject(Me.LblUser, DriveQueue.ReduceProject(1388))
        '
        'linkLabel2
        '
        MenuItemOptions.ReduceProject(Me.linkLabel2, DriveQueue.ReduceProject(1392) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1396), DriveQueue.ReduceProject(1400))
        AssistantTable.ReduceProject(Me.linkLabel2, location)
        NodeSettings.ReduceProject(Me.linkLabel2, OutlineProvider.ReduceProject(991))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1404), DriveQueue.ReduceProject(1408))
        Stream.ReduceProject(Me.linkLabel2, controlSize)
        MenuHelper.ReduceProject(Me.linkLabel2, DriveQueue.ReduceProject(1412))
        Config.ReduceProject(Me.linkLabel2, DriveQueue.ReduceProject(1416) <> 0)
        PaneInfo.ReduceProject(Me.linkLabel2, OutlineProvider.ReduceProject(1012))
        '
        'label12
        '
        MenuItemOptions.ReduceProject(Me.label12, DriveQueue.ReduceProject(1420) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1424), DriveQueue.ReduceProject(1428))
        AssistantTable.ReduceProject(Me.label12, location)
        NodeSettings.ReduceProject(Me.label12, OutlineProvider.ReduceProject(1039))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1432), DriveQueue.ReduceProject(1436))
        Stream.ReduceProject(Me.label12, controlSize)
        MenuHelper.ReduceProject(Me.label12, DriveQueue.ReduceProject(1440))
        MenuStack.ReduceProject(Me.label12, OutlineProvider.ReduceProject(1054))
        '
        'RegistetionKey
        '
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1444), DriveQueue.ReduceProject(1448))
        AssistantTable.ReduceProject(Me.RegistetionKey, location)
        PageSet.ReduceProject(Me.RegistetionKey, DriveQueue.ReduceProject(1452) <> 0)
        NodeSettings.ReduceProject(Me.RegistetionKey, OutlineProvider.ReduceProject(1081))
        ConnectionAttribute.ReduceProject(Me.RegistetionKey, DriveQueue.ReduceProject(1456))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1460), DriveQueue.ReduceProject(1464))
        Stream.ReduceProject(Me.RegistetionKey, controlSize)
        MenuHelper.ReduceProject(Me.RegistetionKey, DriveQueue.ReduceProject(1468))
        '
        'RegistrGr
        '
        DomainSet.ReduceProject(Resource.ReduceProject(Me.RegistrGr), Me.RegistetionKey)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.RegistrGr), Me.AutorizeKey)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.RegistrGr), Me.label15)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.RegistrGr), Me.label14)
        StubSet.ReduceProject(Me.RegistrGr, DriveQueue.ReduceProject(1472) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1476), DriveQueue.ReduceProject(1480))
        AssistantTable.ReduceProject(Me.RegistrGr, location)
        NodeSettings.ReduceProject(Me.RegistrGr, OutlineProvider.ReduceProject(1110))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1484), DriveQueue.ReduceProject(1488))
        Stream.ReduceProject(Me.RegistrGr, controlSize)
        MenuHelper.ReduceProject(Me.RegistrGr, DriveQueue.ReduceProject(1492))
        AddinFactory.ReduceProject(Me.RegistrGr, DriveQueue.ReduceProject(1496) <> 0)
        MenuCollection.ReduceProject(Me.RegistrGr, OutlineProvider.ReduceProject(1129))
        '
        'AutorizeKey
        '
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1500), DriveQueue.ReduceProject(1504))
        AssistantTable.ReduceProject(Me.AutorizeKey, location)
        PageSet.ReduceProject(Me.AutorizeKey, DriveQueue.ReduceProject(1508) <> 0)
        NodeSettings.ReduceProject(Me.AutorizeKey, OutlineProvider.ReduceProject(1152))
        ConnectionAttribute.ReduceProject(Me.AutorizeKey, DriveQueue.ReduceProject(1512))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1516), DriveQueue.ReduceProject(1520))
        Stream.ReduceProject(Me.AutorizeKey, controlSize)
        MenuHelper.ReduceProject(Me.AutorizeKey, DriveQueue.ReduceProject(1524))
        '
        'label15
        '
        MenuItemOptions.ReduceProject(Me.label15, DriveQueue.ReduceProject(1528) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1532), DriveQueue.ReduceProject(1536))
        AssistantTable.ReduceProject(Me.label15, location)
        NodeSettings.ReduceProject(Me.label15, OutlineProvider.ReduceProject(1175))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1540), DriveQueue.ReduceProject(1544))
        Stream.ReduceProject(Me.label15, controlSize)
        MenuHelper.ReduceProject(Me.label15, DriveQueue.ReduceProject(1548))
        MenuStack.ReduceProject(Me.label15, OutlineProvider.ReduceProject(1190))
        '
        'label14
        '
        MenuItemOptions.ReduceProject(Me.label14, DriveQueue.ReduceProject(1552) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1556), DriveQueue.ReduceProject(1560))
        AssistantTable.ReduceProject(Me.label14, location)
        NodeSettings.ReduceProject(Me.label14, OutlineProvider.ReduceProject(1233))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1564), DriveQueue.ReduceProject(1568))
        Stream.ReduceProject(Me.label14, controlSize)
        MenuHelper.ReduceProject(Me.label14, DriveQueue.ReduceProject(1572))
        MenuStack.ReduceProject(Me.label14, OutlineProvider.ReduceProject(1248))
        '
        'linkLabel1
        '
        MenuItemOptions.ReduceProject(Me.linkLabel1, DriveQueue.ReduceProject(1576) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1580), DriveQueue.ReduceProject(1584))
        AssistantTable.ReduceProject(Me.linkLabel1, location)
        NodeSettings.ReduceProject(Me.linkLabel1, OutlineProvider.ReduceProject(1283))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1588), DriveQueue.ReduceProject(1592))
        Stream.ReduceProject(Me.linkLabel1, controlSize)
        MenuHelper.ReduceProject(Me.linkLabel1, DriveQueue.ReduceProject(1596))
        Config.ReduceProject(Me.linkLabel1, DriveQueue.ReduceProject(1600) <> 0)
        PaneInfo.ReduceProject(Me.linkLabel1, OutlineProvider.ReduceProject(1304))
        '
        'label11
        '
        MenuItemOptions.ReduceProject(Me.label11, DriveQueue.ReduceProject(1604) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1608), DriveQueue.ReduceProject(1612))
        AssistantTable.ReduceProject(Me.label11, location)
        NodeSettings.ReduceProject(Me.label11, OutlineProvider.ReduceProject(1337))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1616), DriveQueue.ReduceProject(1620))
        Stream.ReduceProject(Me.label11, controlSize)
        MenuHelper.ReduceProject(Me.label11, DriveQueue.ReduceProject(1624))
        MenuStack.ReduceProject(Me.label11, OutlineProvider.ReduceProject(1352))
        '
        'textBox6
        '
        StubSet.ReduceProject(Me.textBox6, DriveQueue.ReduceProject(1628) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1632), DriveQueue.ReduceProject(1636))
        AssistantTable.ReduceProject(Me.textBox6, location)
        NodeSettings.ReduceProject(Me.textBox6, OutlineProvider.ReduceProject(1369))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1640), DriveQueue.ReduceProject(1644))
        Stream.ReduceProject(Me.textBox6, controlSize)
        MenuHelper.ReduceProject(Me.textBox6, DriveQueue.ReduceProject(1648))
        '
        'label2
        '
        MenuItemOptions.ReduceProject(Me.label2, DriveQueue.ReduceProject(1652) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1656), DriveQueue.ReduceProject(1660))
        AssistantTable.ReduceProject(Me.label2, location)
        NodeSettings.ReduceProject(Me.label2, OutlineProvider.ReduceProject(1386))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1664), DriveQueue.ReduceProject(1668))
        Stream.ReduceProject(Me.label2, controlSize)
        MenuHelper.ReduceProject(Me.label2, DriveQueue.ReduceProject(1672))
        MenuStack.ReduceProject(Me.label2, OutlineProvider.ReduceProject(1399))
        '
        'label10
        '
        MenuItemOptions.ReduceProject(Me.label10, DriveQueue.ReduceProject(1676) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1680), DriveQueue.ReduceProject(1684))
        AssistantTable.ReduceProject(Me.label10, location)
        NodeSettings.ReduceProject(Me.label10, OutlineProvider.ReduceProject(1444))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1688), DriveQueue.ReduceProject(1692))
        Stream.ReduceProject(Me.label10, controlSize)
        MenuHelper.ReduceProject(Me.label10, DriveQueue.ReduceProject(1696))
        MenuStack.ReduceProject(Me.label10, OutlineProvider.ReduceProject(1459))
        '
        'Info
        '
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.textBox6)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.label2)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.textBox1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.label7)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.label3)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.textBox2)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.textBox5)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.label4)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.textBox3)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Info), Me.label6)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1700), DriveQueue.ReduceProject(1704))
        AssistantTable.ReduceProject(Me.Info, location)
        NodeSettings.ReduceProject(Me.Info, OutlineProvider.ReduceProject(1504))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1708), DriveQueue.ReduceProject(1712))
        Stream.ReduceProject(Me.Info, controlSize)
        MenuHelper.ReduceProject(Me.Info, DriveQueue.ReduceProject(1716))
        AddinFactory.ReduceProject(Me.Info, DriveQueue.ReduceProject(1720) <> 0)
        MenuCollection.ReduceProject(Me.Info, OutlineProvider.ReduceProject(1513))
        '
        'textBox1
        '
        StubSet.ReduceProject(Me.textBox1, DriveQueue.ReduceProject(1724) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1728), DriveQueue.ReduceProject(1732))
        AssistantTable.ReduceProject(Me.textBox1, location)
        NodeSettings.ReduceProject(Me.textBox1, OutlineProvider.ReduceProject(1564))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1736), DriveQueue.ReduceProject(1740))
        Stream.ReduceProject(Me.textBox1, controlSize)
        MenuHelper.ReduceProject(Me.textBox1, DriveQueue.ReduceProject(1744))
        '
        'label7
        '
        MenuItemOptions.ReduceProject(Me.label7, DriveQueue.ReduceProject(1748) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1752), DriveQueue.ReduceProject(1756))
        AssistantTable.ReduceProject(Me.label7, location)
        NodeSettings.ReduceProject(Me.label7, OutlineProvider.ReduceProject(1581))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1760), DriveQueue.ReduceProject(1764))
        Stream.ReduceProject(Me.label7, controlSize)
        MenuHelper.ReduceProject(Me.label7, DriveQueue.ReduceProject(1768))
        MenuStack.ReduceProject(Me.label7, OutlineProvider.ReduceProject(1594))
        '
        'label3
        '
        MenuItemOptions.ReduceProject(Me.label3, DriveQueue.ReduceProject(1772) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1776), DriveQueue.ReduceProject(1780))
        AssistantTable.ReduceProject(Me.label3, location)
        NodeSettings.ReduceProject(Me.label3, OutlineProvider.ReduceProject(1635))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1784), DriveQueue.ReduceProject(1788))
        Stream.ReduceProject(Me.label3, controlSize)
        MenuHelper.ReduceProject(Me.label3, DriveQueue.ReduceProject(1792))
        MenuStack.ReduceProject(Me.label3, OutlineProvider.ReduceProject(1648))
        '
        'textBox2
        '
        StubSet.ReduceProject(Me.textBox2, DriveQueue.ReduceProject(1796) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1800), DriveQueue.ReduceProject(1804))
        AssistantTable.ReduceProject(Me.textBox2, location)
        NodeSettings.ReduceProject(Me.textBox2, OutlineProvider.ReduceProject(1661))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1808), DriveQueue.ReduceProject(1812))
        Stream.ReduceProject(Me.textBox2, controlSize)
        MenuHelper.ReduceProject(Me.textBox2, DriveQueue.ReduceProject(1816))
        '
        'textBox5
        '
        StubSet.ReduceProject(Me.textBox5, DriveQueue.ReduceProject(1820) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1824), DriveQueue.ReduceProject(1828))
        AssistantTable.ReduceProject(Me.textBox5, location)
        NodeSettings.ReduceProject(Me.textBox5, OutlineProvider.ReduceProject(1678))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1832), DriveQueue.ReduceProject(1836))
        Stream.ReduceProject(Me.textBox5, controlSize)
        MenuHelper.ReduceProject(Me.textBox5, DriveQueue.ReduceProject(1840))
        '
        'label4
        '
        MenuItemOptions.ReduceProject(Me.label4, DriveQueue.ReduceProject(1844) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1848), DriveQueue.ReduceProject(1852))
        AssistantTable.ReduceProject(Me.label4, location)
        NodeSettings.ReduceProject(Me.label4, OutlineProvider.ReduceProject(1695))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1856), DriveQueue.ReduceProject(1860))
        Stream.ReduceProject(Me.label4, controlSize)
        MenuHelper.ReduceProject(Me.label4, DriveQueue.ReduceProject(1864))
        MenuStack.ReduceProject(Me.label4, OutlineProvider.ReduceProject(1708))
        '
        'textBox3
        '
        StubSet.ReduceProject(Me.textBox3, DriveQueue.ReduceProject(1868) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1872), DriveQueue.ReduceProject(1876))
        AssistantTable.ReduceProject(Me.textBox3, location)
        NodeSettings.ReduceProject(Me.textBox3, OutlineProvider.ReduceProject(1723))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1880), DriveQueue.ReduceProject(1884))
        Stream.ReduceProject(Me.textBox3, controlSize)
        MenuHelper.ReduceProject(Me.textBox3, DriveQueue.ReduceProject(1888))
        '
        'label6
        '
        MenuItemOptions.ReduceProject(Me.label6, DriveQueue.ReduceProject(1892) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1896), DriveQueue.ReduceProject(1900))
        AssistantTable.ReduceProject(Me.label6, location)
        NodeSettings.ReduceProject(Me.label6, OutlineProvider.ReduceProject(1740))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1904), DriveQueue.ReduceProject(1908))
        Stream.ReduceProject(Me.label6, controlSize)
        MenuHelper.ReduceProject(Me.label6, DriveQueue.ReduceProject(1912))
        MenuStack.ReduceProject(Me.label6, OutlineProvider.ReduceProject(1753))
        '
        'button3
        '
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1916), DriveQueue.ReduceProject(1920))
        AssistantTable.ReduceProject(Me.button3, location)
        NodeSettings.ReduceProject(Me.button3, OutlineProvider.ReduceProject(1764))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1924), DriveQueue.ReduceProject(1928))
        Stream.ReduceProject(Me.button3, controlSize)
        MenuHelper.ReduceProject(Me.button3, DriveQueue.ReduceProject(1932))
        SolutionService.ReduceProject(Me.button3, OutlineProvider.ReduceProject(1779))
        DomainContext.ReduceProject(Me.button3, DriveQueue.ReduceProject(1936) <> 0)
        '
        'Command3
        '
        StubSet.ReduceProject(Me.Command3, DriveQueue.ReduceProject(1940) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1944), DriveQueue.ReduceProject(1948))
        AssistantTable.ReduceProject(Me.Command3, location)
        NodeSettings.ReduceProject(Me.Command3, OutlineProvider.ReduceProject(1794))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1952), DriveQueue.ReduceProject(1956))
        Stream.ReduceProject(Me.Command3, controlSize)
        MenuHelper.ReduceProject(Me.Command3, DriveQueue.ReduceProject(1960))
        SolutionService.ReduceProject(Me.Command3, OutlineProvider.ReduceProject(1811))
        DomainContext.ReduceProject(Me.Command3, DriveQueue.ReduceProject(1964) <> 0)
        '
        'Command1
        '
        StubSet.ReduceProject(Me.Command1, DriveQueue.ReduceProject(1968) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(1972), DriveQueue.ReduceProject(1976))
        AssistantTable.ReduceProject(Me.Command1, location)
        NodeSettings.ReduceProject(Me.Command1, OutlineProvider.ReduceProject(1922))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(1980), DriveQueue.ReduceProject(1984))
        Stream.ReduceProject(Me.Command1, controlSize)
        MenuHelper.ReduceProject(Me.Command1, DriveQueue.ReduceProject(1988))
        SolutionService.ReduceProject(Me.Command1, OutlineProvider.ReduceProject(1939))
        DomainContext.ReduceProject(Me.Command1, DriveQueue.ReduceProject(1992) <> 0)
        '
        'label9
        '
        MenuItemOptions.ReduceProject(Me.label9, DriveQueue.ReduceProject(1996) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(2000), DriveQueue.ReduceProject(2004))
        AssistantTable.ReduceProject(Me.label9, location)
        NodeSettings.ReduceProject(Me.label9, OutlineProvider.ReduceProject(2052))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(2008), DriveQueue.ReduceProject(2012))
        Stream.ReduceProject(Me.label9, controlSize)
        MenuHelper.ReduceProject(Me.label9, DriveQueue.ReduceProject(2016))
        MenuStack.ReduceProject(Me.label9, OutlineProvider.ReduceProject(2065))
        '
        'label8
        '
        MenuItemOptions.ReduceProject(Me.label8, DriveQueue.ReduceProject(2020) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(2024), DriveQueue.ReduceProject(2028))
        AssistantTable.ReduceProject(Me.label8, location)
        NodeSettings.ReduceProject(Me.label8, OutlineProvider.ReduceProject(2146))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(2032), DriveQueue.ReduceProject(2036))
        Stream.ReduceProject(Me.label8, controlSize)
        MenuHelper.ReduceProject(Me.label8, DriveQueue.ReduceProject(2040))
        MenuStack.ReduceProject(Me.label8, OutlineProvider.ReduceProject(2159))
        '
        'Button1
        '
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(2044), DriveQueue.ReduceProject(2048))
        AssistantTable.ReduceProject(Me.Button1, location)
        NodeSettings.ReduceProject(Me.Button1, OutlineProvider.ReduceProject(2206))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(2052), DriveQueue.ReduceProject(2056))
        Stream.ReduceProject(Me.Button1, controlSize)
        MenuHelper.ReduceProject(Me.Button1, DriveQueue.ReduceProject(2060))
        SolutionService.ReduceProject(Me.Button1, OutlineProvider.ReduceProject(2221))
        DomainContext.ReduceProject(Me.Button1, DriveQueue.ReduceProject(2064) <> 0)
        '
        'Button4
        '
        StubSet.ReduceProject(Me.Button4, DriveQueue.ReduceProject(2068) <> 0)
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(2072), DriveQueue.ReduceProject(2076))
        AssistantTable.ReduceProject(Me.Button4, location)
        NodeSettings.ReduceProject(Me.Button4, OutlineProvider.ReduceProject(2234))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(2080), DriveQueue.ReduceProject(2084))
        Stream.ReduceProject(Me.Button4, controlSize)
        MenuHelper.ReduceProject(Me.Button4, DriveQueue.ReduceProject(2088))
        SolutionService.ReduceProject(Me.Button4, OutlineProvider.ReduceProject(2249))
        DomainContext.ReduceProject(Me.Button4, DriveQueue.ReduceProject(2092) <> 0)
        '
        'pictureBox1
        '
        ActionResolver.ReduceProject(Me.pictureBox1, NetworkList.ReduceProject())
        DriveEventArgs.ReduceProject(location, DriveQueue.ReduceProject(2096), DriveQueue.ReduceProject(2100))
        AssistantTable.ReduceProject(Me.pictureBox1, location)
        NodeSettings.ReduceProject(Me.pictureBox1, OutlineProvider.ReduceProject(2290))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(2104), DriveQueue.ReduceProject(2108))
        Stream.ReduceProject(Me.pictureBox1, controlSize)
        ServerHelper.ReduceProject(Me.pictureBox1, DriveQueue.ReduceProject(2112))
        ToolboxLoader.ReduceProject(Me.pictureBox1, DriveQueue.ReduceProject(2116))
        WindowStream.ReduceProject(Me.pictureBox1, DriveQueue.ReduceProject(2120) <> 0)
        '
        'ViewCollection
        '
        ActivatorLoader.ReduceProject(autoScale, DriveQueue.zz(2124), DriveQueue.zz(2128))
        AssemblyFactory.ReduceProject(Me, autoScale)
        DatabaseStack.ReduceProject(Me, DriveQueue.ReduceProject(2132))
        ToolbarLoader.ReduceProject(controlSize, DriveQueue.ReduceProject(2136), DriveQueue.ReduceProject(2140))
        QueueConverter.ReduceProject(Me, controlSize)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.Button4)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.Button1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.pictureBox1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.Frame1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.linkLabel2)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.label12)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.RegistrGr)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.linkLabel1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.label11)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.label10)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.Info)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.button3)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.Command3)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.Command1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.label9)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.label8)
        SolutionAttribute.ReduceProject(Me, DriveQueue.ReduceProject(2144))
        FileEditor.ReduceProject(Me, DriveQueue.ReduceProject(2148) <> 0)
        NodeSettings.ReduceProject(Me, OutlineProvider.ReduceProject(2313))
        ActivatorSerializer.ReduceProject(Me, DriveQueue.ReduceProject(2152) <> 0)
        BuilderType.ReduceProject(Me, DriveQueue.ReduceProject(2156))
        PartitionSite.ReduceProject(Me, OutlineProvider.ReduceProject(2344))
        XmlFileConverter.ReduceProject(Me.Frame1, DriveQueue.ReduceProject(2160) <> 0)
        ReferenceTable.ReduceProject(Me.Frame1)
        XmlFileConverter.ReduceProject(Me.RegistrGr, DriveQueue.ReduceProject(2164) <> 0)
        ReferenceTable.ReduceProject(Me.RegistrGr)
        XmlFileConverter.ReduceProject(Me.Info, DriveQueue.ReduceProject(2168) <> 0)
        ReferenceTable.ReduceProject(Me.Info)
        LineQueue.ReduceProject(Me.pictureBox1)
        XmlFileConverter.ReduceProject(Me, DriveQueue.ReduceProject(2172) <> 0)
        ReferenceTable.ReduceProject(Me)

    End Sub
    Private WithEvents DaysOfEnd As System.Windows.Forms.Label
    Private WithEvents LblData As System.Windows.Forms.Label
    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents Frame1 As System.Windows.Forms.GroupBox
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents LblUser As System.Windows.Forms.Label
    Private WithEvents linkLabel2 As System.Windows.Forms.LinkLabel
    Private WithEvents label12 As System.Windows.Forms.Label
    Private WithEvents RegistetionKey As System.Windows.Forms.TextBox
    Private WithEvents RegistrGr As System.Windows.Forms.GroupBox
    Private WithEvents AutorizeKey As System.Windows.Forms.TextBox
    Private WithEvents label15 As System.Windows.Forms.Label
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents linkLabel1 As System.Windows.Forms.LinkLabel
    Private WithEvents label11 As System.Windows.Forms.Label
    Public WithEvents textBox6 As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents Info As System.Windows.Forms.GroupBox
    Public WithEvents textBox1 As System.Windows.Forms.TextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Public WithEvents textBox2 As System.Windows.Forms.TextBox
    Public WithEvents textBox5 As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Public WithEvents textBox3 As System.Windows.Forms.TextBox
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents Command3 As System.Windows.Forms.Button
    Private WithEvents Command1 As System.Windows.Forms.Button
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents Button4 As System.Windows.Forms.Button
End Class
