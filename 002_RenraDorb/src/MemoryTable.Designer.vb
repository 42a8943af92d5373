<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MemoryTable
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    CommandQueue.NavigateReference(components)
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Button5 = PathDesigner.NavigateReference()
        Me.Button1 = PathDesigner.NavigateReference()
        Me.Button2 = PathDesigner.NavigateReference()
        Me.Button3 = PathDesigner.NavigateReference()
        Me.Button4 = PathDesigner.NavigateReference()
        Me.Button6 = PathDesigner.NavigateReference()
        Me.Button7 = PathDesigner.NavigateReference()
        Me.Button8 = PathDesigner.NavigateReference()
        Me.Button9 = PathDesigner.NavigateReference()
        Me.Button10 = PathDesigner.NavigateReference()
        Me.Button11 = PathDesigner.NavigateReference()
        DialogContext.NavigateReference(Me)
        Dim pt As System.Drawing.Point
        Dim sz As System.Drawing.Size
        Dim scaleDim As System.Drawing.SizeF

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(704), DirectorySet.NavigateReference(708))
        GroupDesigner.NavigateReference(Me.Button5, pt)
        VectorSite.NavigateReference(Me.Button5, DeviceSite.NavigateReference(652))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(712), DirectorySet.NavigateReference(716))
        PaneLayout.NavigateReference(Me.Button5, sz)
        ConfigManager.NavigateReference(Me.Button5, DirectorySet.NavigateReference(720))
        DatabaseManager.NavigateReference(Me.Button5, DeviceSite.NavigateReference(667))
        MemoryQueue.NavigateReference(Me.Button5, DirectorySet.NavigateReference(724) <> 0)

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(728), DirectorySet.NavigateReference(732))
        GroupDesigner.NavigateReference(Me.Button1, pt)
        VectorSite.NavigateReference(Me.Button1, DeviceSite.NavigateReference(700))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(736), DirectorySet.NavigateReference(740))
        PaneLayout.NavigateReference(Me.Button1, sz)
        ConfigManager.NavigateReference(Me.Button1, DirectorySet.NavigateReference(744))
        DatabaseManager.NavigateReference(Me.Button1, DeviceSite.NavigateReference(715))
        MemoryQueue.NavigateReference(Me.Button1, DirectorySet.NavigateReference(748) <> 0)

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(752), DirectorySet.NavigateReference(756))
        GroupDesigner.NavigateReference(Me.Button2, pt)
        VectorSite.NavigateReference(Me.Button2, DeviceSite.NavigateReference(728))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(760), DirectorySet.NavigateReference(764))
        PaneLayout.NavigateReference(Me.Button2, sz)
        ConfigManager.NavigateReference(Me.Button2, DirectorySet.NavigateReference(768))
        DatabaseManager.NavigateReference(Me.Button2, DeviceSite.NavigateReference(743))
        MemoryQueue.NavigateReference(Me.Button2, DirectorySet.NavigateReference(772) <> 0)

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(776), DirectorySet.NavigateReference(780))
        GroupDesigner.NavigateReference(Me.Button3, pt)
        VectorSite.NavigateReference(Me.Button3, DeviceSite.NavigateReference(752))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(784), DirectorySet.NavigateReference(788))
        PaneLayout.NavigateReference(Me.Button3, sz)
        ConfigManager.NavigateReference(Me.Button3, DirectorySet.NavigateReference(792))
        DatabaseManager.NavigateReference(Me.Button3, DeviceSite.NavigateReference(767))
        MemoryQueue.NavigateReference(Me.Button3, DirectorySet.NavigateReference(796) <> 0)

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(800), DirectorySet.NavigateReference(804))
        GroupDesigner.NavigateReference(Me.Button4, pt)
        VectorSite.NavigateReference(Me.Button4, DeviceSite.NavigateReference(780))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(808), DirectorySet.NavigateReference(812))
        PaneLayout.NavigateReference(Me.Button4, sz)
        ConfigManager.NavigateReference(Me.Button4, DirectorySet.NavigateReference(816))
        DatabaseManager.NavigateReference(Me.Button4, DeviceSite.NavigateReference(795))
        MemoryQueue.NavigateReference(Me.Button4, DirectorySet.NavigateReference(820) <> 0)

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(824), DirectorySet.NavigateReference(828))
        GroupDesigner.NavigateReference(Me.Button6, pt)
        VectorSite.NavigateReference(Me.Button6, DeviceSite.NavigateReference(804))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(832), DirectorySet.NavigateReference(836))
        PaneLayout.NavigateReference(Me.Button6, sz)
        ConfigManager.NavigateReference(Me.Button6, DirectorySet.NavigateReference(840))
        DatabaseManager.NavigateReference(Me.Button6, DeviceSite.NavigateReference(819))
        MemoryQueue.NavigateReference(Me.Button6, DirectorySet.NavigateReference(844) <> 0)

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(848), DirectorySet.NavigateReference(852))
        GroupDesigner.NavigateReference(Me.Button7, pt)
        VectorSite.NavigateReference(Me.Button7, DeviceSite.NavigateReference(828))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(856), DirectorySet.NavigateReference(860))
        PaneLayout.NavigateReference(Me.Button7, sz)
        ConfigManager.NavigateReference(Me.Button7, DirectorySet.NavigateReference(864))
        DatabaseManager.NavigateReference(Me.Button7, DeviceSite.NavigateReference(843))
        MemoryQueue.NavigateReference(Me.Button7, DirectorySet.NavigateReference(868) <> 0)

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(872), DirectorySet.NavigateReference(876))
        GroupDesigner.NavigateReference(Me.Button8, pt)
        VectorSite.NavigateReference(Me.Button8, DeviceSite.NavigateReference(856))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(880), DirectorySet.NavigateReference(884))
        PaneLayout.NavigateReference(Me.Button8, sz)
        ConfigManager.NavigateReference(Me.Button8, DirectorySet.NavigateReference(888))
        DatabaseManager.NavigateReference(Me.Button8, DeviceSite.NavigateReference(871))
        MemoryQueue.NavigateReference(Me.Button8, DirectorySet.NavigateReference(892) <> 0)

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(896), DirectorySet.NavigateReference(900))
        GroupDesigner.NavigateReference(Me.Button9, pt)
        VectorSite.NavigateReference(Me.Button9, DeviceSite.NavigateReference(880))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(904), DirectorySet.NavigateReference(908))
        PaneLayout.NavigateReference(Me.Button9, sz)
        ConfigManager.NavigateReference(Me.Button9, DirectorySet.NavigateReference(912))
        DatabaseManager.NavigateReference(Me.Button9, DeviceSite.NavigateReference(895))
        MemoryQueue.NavigateReference(Me.Button9, DirectorySet.NavigateReference(916) <> 0)

        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(920), DirectorySet.NavigateReference(924))
        GroupDesigner.NavigateReference(Me.Button10, pt)
        VectorSite.NavigateReference(Me.Button10, DeviceSite.NavigateReference(908))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(928), DirectorySet.NavigateReference(932))
        PaneLayout.NavigateReference(Me.Button10, sz)
        ConfigManager.NavigateReference(Me.Button10, DirectorySet.NavigateReference(936))
        DatabaseManager.NavigateReference(Me.Button10, DeviceSite.NavigateReference(925))
        MemoryQueue.NavigateReference(Me.Button10, DirectorySet.NavigateReference(940) <> 0)

        DriveAttribute.NavigateReference(Me.Button11, DirectorySet.NavigateReference(944) <> 0)
        DirectoryInfo.NavigateReference(pt, DirectorySet.NavigateReference(948), DirectorySet.NavigateReference(952))
        GroupDesigner.NavigateReference(Me.Button11, pt)
        VectorSite.NavigateReference(Me.Button11, DeviceSite.NavigateReference(956))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(956), DirectorySet.NavigateReference(960))
        PaneLayout.NavigateReference(Me.Button11, sz)
        ConfigManager.NavigateReference(Me.Button11, DirectorySet.NavigateReference(964))
        DatabaseManager.NavigateReference(Me.Button11, DeviceSite.NavigateReference(973))
        MemoryQueue.NavigateReference(Me.Button11, DirectorySet.NavigateReference(968) <> 0)

        TreeNodeEventArgs.NavigateReference(scaleDim, DirectorySet.zu(972), DirectorySet.zu(976))
        ClientManager.NavigateReference(Me, scaleDim)
        MenuItemManager.NavigateReference(Me, CType(DirectorySet.NavigateReference(980), System.Windows.Forms.AutoScaleMode))
        ServerStream.NavigateReference(sz, DirectorySet.NavigateReference(984), DirectorySet.NavigateReference(988))
        ActionSettings.NavigateReference(Me, sz)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button11)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button10)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button9)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button8)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button7)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button6)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button4)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button3)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button2)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button1)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button5)
        FormDictionary.NavigateReference(Me, CType(DirectorySet.NavigateReference(992), System.Windows.Forms.FormBorderStyle))
        ConfigAttribute.NavigateReference(Me, DirectorySet.NavigateReference(996) <> 0)
        Path.NavigateReference(Me, DirectorySet.NavigateReference(1000) <> 0)
        VectorSite.NavigateReference(Me, DeviceSite.NavigateReference(1008))
        PageAttribute.NavigateReference(Me, DirectorySet.NavigateReference(1004) <> 0)
        ContextStream.NavigateReference(Me, CType(DirectorySet.NavigateReference(1008), System.Windows.Forms.FormStartPosition))
        ResourceResolver.NavigateReference(Me, DeviceSite.NavigateReference(1033))
        BitmapSite.NavigateReference(Me, DirectorySet.NavigateReference(1012) <> 0)
    End Sub

    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button

End Class
