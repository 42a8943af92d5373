' Proxies the form designers call: each sets or reads one Windows Forms member.

Partial Friend Class BookmarkContext
    Friend Shared Sub DeleteStub(ByVal c As System.ComponentModel.IContainer)
        c.Dispose()
    End Sub
End Class

Partial Class MethodOptions
    Friend Shared Function DeleteStub() As ComboBox
        Return New ComboBox()
    End Function
End Class

Partial Friend Class IconTable
    Friend Shared Function DeleteStub() As GroupBox
        Return New GroupBox()
    End Function
End Class

Partial Friend Class DialogManager
    Friend Shared Function DeleteStub() As Button
        Return New Button()
    End Function
End Class

Partial Friend Class ToolboxTable
    Friend Shared Sub DeleteStub(ByVal c As System.Windows.Forms.Control)
        c.SuspendLayout()
    End Sub
End Class

Partial Module DiskFactory
    Friend Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal performLayout As Boolean)
        c.ResumeLayout(performLayout)
    End Sub
End Module

Partial Friend Class BitmapEditor
    Friend Shared Sub DeleteStub(ByVal c As ComboBox, ByVal style As ComboBoxStyle)
        c.DropDownStyle = style
    End Sub
End Class

Partial Class IconFactory
    Friend Shared Sub DeleteStub(ByVal c As ListControl, ByVal value As Boolean)
        c.FormattingEnabled = value
    End Sub
End Class

Partial Class OptionsSerializer
    Friend Shared Sub DeleteStub(ByRef p As Point, ByVal x As Integer, ByVal y As Integer)
        p = New Point(x, y)
    End Sub
End Class

Partial Module ActivityFactory
    Friend Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal p As Point)
        c.Location = p
    End Sub
End Module

Partial Friend Class MenuType
    Friend Shared Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal name As String)
        c.Name = name
    End Sub
End Class

Partial Friend Class ActivatorResolver
    Friend Shared Sub DeleteStub(ByRef s As Size, ByVal width As Integer, ByVal height As Integer)
        s = New Size(width, height)
    End Sub
End Class

Partial Class DockingPaneEditor
    Friend Shared Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal s As Size)
        c.Size = s
    End Sub
End Class

Partial Friend Class PluginEditor
    Friend Shared Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal index As Integer)
        c.TabIndex = index
    End Sub
End Class

Partial Friend Class ViewProvider
    Friend Shared Function DeleteStub(ByVal c As System.Windows.Forms.Control) As System.Windows.Forms.Control.ControlCollection
        Return c.Controls
    End Function
End Class

Partial Class BitmapSerializer
    Friend Shared Sub DeleteStub(ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal c As System.Windows.Forms.Control)
        controls.Add(c)
    End Sub
End Class

Partial Friend Class StreamToken
    Friend Shared Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal value As Boolean)
        c.TabStop = value
    End Sub
End Class

Partial Friend Class ViewService
    Friend Shared Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal text As String)
        c.Text = text
    End Sub
End Class

Partial Class StoreHelper
    Friend Shared Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal text As String)
        c.Text = text
    End Sub
End Class

Partial Friend Class PageAttribute
    Friend Shared Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal text As String)
        c.Text = text
    End Sub
End Class

Partial Friend Class Network
    Friend Shared Sub DeleteStub(ByVal c As ButtonBase, ByVal value As Boolean)
        c.UseVisualStyleBackColor = value
    End Sub
End Class

Partial Friend Class MethodInvoker
    Friend Shared Sub DeleteStub(ByRef s As SizeF, ByVal width As Single, ByVal height As Single)
        s = New SizeF(width, height)
    End Sub
End Class

Partial Friend Class ToolbarToken
    Friend Shared Sub DeleteStub(ByVal c As ContainerControl, ByVal s As SizeF)
        c.AutoScaleDimensions = s
    End Sub
End Class

Partial Friend Class EmulatorSite
    Friend Shared Sub DeleteStub(ByVal c As ContainerControl, ByVal mode As AutoScaleMode)
        c.AutoScaleMode = mode
    End Sub
End Class

Partial Friend Class DeploymentResolver
    Friend Shared Sub DeleteStub(ByVal f As System.Windows.Forms.Form, ByVal s As Size)
        f.ClientSize = s
    End Sub
End Class

Partial Class BitmapInfo
    Friend Shared Sub DeleteStub(ByVal f As System.Windows.Forms.Form, ByVal style As FormBorderStyle)
        f.FormBorderStyle = style
    End Sub
End Class

Partial Class ControlContext
    Friend Shared Sub DeleteStub(ByVal f As System.Windows.Forms.Form, ByVal value As Boolean)
        f.MaximizeBox = value
    End Sub
End Class

Partial Friend Class FileCollection
    Friend Shared Sub DeleteStub(ByVal f As System.Windows.Forms.Form, ByVal value As Boolean)
        f.MinimizeBox = value
    End Sub
End Class

Partial Friend Class MemoryScope
    Friend Shared Sub DeleteStub(ByVal f As System.Windows.Forms.Form, ByVal value As Boolean)
        f.ShowInTaskbar = value
    End Sub
End Class

Partial Friend Class ContextTable
    Friend Shared Sub DeleteStub(ByVal f As System.Windows.Forms.Form, ByVal position As FormStartPosition)
        f.StartPosition = position
    End Sub
End Class

Partial Class MenuStack
    Friend Shared Function DeleteStub(ByVal c As ComboBox) As ComboBox.ObjectCollection
        Return c.Items
    End Function
End Class

Partial Friend Class DatabaseEditor
    Friend Shared Function DeleteStub(ByVal items As ComboBox.ObjectCollection, ByVal item As Object) As Integer
        Return items.Add(item)
    End Function
End Class

Partial Module StreamAttribute
    Friend Sub DeleteStub(ByVal c As ListControl, ByVal index As Integer)
        c.SelectedIndex = index
    End Sub
End Module

Partial Friend Class MenuItemInfo
    Friend Shared Sub DeleteStub(ByVal c As System.Windows.Forms.Control, ByVal value As Boolean)
        c.Visible = value
    End Sub
End Class
