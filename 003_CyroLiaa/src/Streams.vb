''' <summary>
''' Protected Friend on a sealed class reaches exactly what Friend reaches.
''' </summary>
Friend NotInheritable Class StreamDesignerDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StreamDesignerDatabaseLayout
End Class

Friend NotInheritable Class StreamEditorDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StreamEditorDatabaseLayout
End Class

Friend NotInheritable Class StreamInfoDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StreamInfoDatabaseLayout
End Class

Friend NotInheritable Class StreamInvoker
    Protected Friend Shared ReadOnly lockInitialized As StreamInvoker
End Class

Friend NotInheritable Class StreamLayoutDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As StreamLayoutDatabaseLayout
End Class

Friend NotInheritable Class StreamProvider
    Protected Friend Shared ReadOnly lockInitialized As StreamProvider
End Class

''' <summary>
''' Declared in this file, but it is a separate class. Moving it between files does not change
''' the compiled type.
''' </summary>
Friend NotInheritable Class TextFileContextDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As TextFileContextDatabaseLayout
End Class
