<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigFactory
    Inherits System.Windows.Forms.Form

    'Formularvorlage überschreibt Dispose(), um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If userDataEnabled IsNot Nothing Then
                    BookmarkContext.DeleteStub(userDataEnabled)
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private userDataEnabled As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Combo1 = MethodOptions.DeleteStub()
        GroupBox1 = IconTable.DeleteStub()
        CommandButton2 = DialogManager.DeleteStub()
        ToolboxTable.DeleteStub(GroupBox1)
        ToolboxTable.DeleteStub(Me)
        BitmapEditor.DeleteStub(Combo1, CType(BookmarkManager.DeleteStub(572), System.Windows.Forms.ComboBoxStyle))
        IconFactory.DeleteStub(Combo1, BookmarkManager.DeleteStub(576) <> 0)
        Dim locationCombo As System.Windows.Forms.ComboBox = Combo1
        Dim controlLocation As System.Drawing.Point = Nothing
        OptionsSerializer.DeleteStub(controlLocation, BookmarkManager.DeleteStub(580), BookmarkManager.DeleteStub(584))
        ActivityFactory.DeleteStub(locationCombo, controlLocation)
        MenuType.DeleteStub(Combo1, EditorSerializer.DeleteStub(306))
        Dim sizeCombo As System.Windows.Forms.ComboBox = Combo1
        Dim controlSize As System.Drawing.Size = Nothing
        ActivatorResolver.DeleteStub(controlSize, BookmarkManager.DeleteStub(588), BookmarkManager.DeleteStub(592))
        DockingPaneEditor.DeleteStub(sizeCombo, controlSize)
        PluginEditor.DeleteStub(Combo1, BookmarkManager.DeleteStub(596))
        BitmapSerializer.DeleteStub(ViewProvider.DeleteStub(GroupBox1), CommandButton2)
        BitmapSerializer.DeleteStub(ViewProvider.DeleteStub(GroupBox1), Combo1)
        Dim locationGroup As System.Windows.Forms.GroupBox = GroupBox1
        OptionsSerializer.DeleteStub(controlLocation, BookmarkManager.DeleteStub(600), BookmarkManager.DeleteStub(604))
        ActivityFactory.DeleteStub(locationGroup, controlLocation)
        MenuType.DeleteStub(GroupBox1, EditorSerializer.DeleteStub(319))
        Dim sizeGroup As System.Windows.Forms.GroupBox = GroupBox1
        ActivatorResolver.DeleteStub(controlSize, BookmarkManager.DeleteStub(608), BookmarkManager.DeleteStub(612))
        DockingPaneEditor.DeleteStub(sizeGroup, controlSize)
        PluginEditor.DeleteStub(GroupBox1, BookmarkManager.DeleteStub(616))
        StreamToken.DeleteStub(GroupBox1, BookmarkManager.DeleteStub(620) <> 0)
        ViewService.DeleteStub(GroupBox1, EditorSerializer.DeleteStub(338))
        Dim locationButton As System.Windows.Forms.Button = CommandButton2
        OptionsSerializer.DeleteStub(controlLocation, BookmarkManager.DeleteStub(624), BookmarkManager.DeleteStub(628))
        ActivityFactory.DeleteStub(locationButton, controlLocation)
        MenuType.DeleteStub(CommandButton2, EditorSerializer.DeleteStub(367))
        Dim sizeButton As System.Windows.Forms.Button = CommandButton2
        ActivatorResolver.DeleteStub(controlSize, BookmarkManager.DeleteStub(632), BookmarkManager.DeleteStub(636))
        DockingPaneEditor.DeleteStub(sizeButton, controlSize)
        PluginEditor.DeleteStub(CommandButton2, BookmarkManager.DeleteStub(640))
        StoreHelper.DeleteStub(CommandButton2, EditorSerializer.DeleteStub(396))
        Network.DeleteStub(CommandButton2, BookmarkManager.DeleteStub(644) <> 0)
        Dim scaleForm As ConfigFactory = Me
        Dim scaleSize As System.Drawing.SizeF = Nothing
        MethodInvoker.DeleteStub(scaleSize, BookmarkManager.zv(648), BookmarkManager.zv(652))
        ToolbarToken.DeleteStub(scaleForm, scaleSize)
        EmulatorSite.DeleteStub(Me, CType(BookmarkManager.DeleteStub(656), System.Windows.Forms.AutoScaleMode))
        Dim sizeForm As ConfigFactory = Me
        ActivatorResolver.DeleteStub(controlSize, BookmarkManager.DeleteStub(660), BookmarkManager.DeleteStub(664))
        DeploymentResolver.DeleteStub(sizeForm, controlSize)
        BitmapSerializer.DeleteStub(ViewProvider.DeleteStub(Me), GroupBox1)
        BitmapInfo.DeleteStub(Me, CType(BookmarkManager.DeleteStub(668), System.Windows.Forms.FormBorderStyle))
        ControlContext.DeleteStub(Me, BookmarkManager.DeleteStub(672) <> 0)
        FileCollection.DeleteStub(Me, BookmarkManager.DeleteStub(676) <> 0)
        MenuType.DeleteStub(Me, EditorSerializer.DeleteStub(415))
        MemoryScope.DeleteStub(Me, BookmarkManager.DeleteStub(680) <> 0)
        ContextTable.DeleteStub(Me, CType(BookmarkManager.DeleteStub(684), System.Windows.Forms.FormStartPosition))
        PageAttribute.DeleteStub(Me, EditorSerializer.DeleteStub(442))
        DiskFactory.DeleteStub(GroupBox1, BookmarkManager.DeleteStub(688) <> 0)
        DiskFactory.DeleteStub(Me, BookmarkManager.DeleteStub(692) <> 0)
    End Sub
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button

End Class
