''' <summary>
''' Sealed, and its Friend Shared field is readable in this assembly as
''' PluginEditor.lockInitialized.
''' </summary>
Friend NotInheritable Class PluginEditor
    Friend Shared ReadOnly lockInitialized As PluginEditor
End Class
