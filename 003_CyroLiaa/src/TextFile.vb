''' <summary>
''' Each class here is sealed, with one Shared ReadOnly field typed as itself, shared once per
''' AppDomain.
''' </summary>
Friend NotInheritable Class TextFileAttribute
    ''' <summary>
    ''' Nothing until assigned by a Shared constructor of TextFileAttribute. Member access
    ''' through it before that throws NullReferenceException.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As TextFileAttribute
End Class

Friend NotInheritable Class TextFileEditor
    Protected Friend Shared ReadOnly lockInitialized As TextFileEditor
End Class

Friend NotInheritable Class TextFileFactory
    Protected Friend Shared ReadOnly lockInitialized As TextFileFactory
End Class

Friend NotInheritable Class TextFileHelperDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As TextFileHelperDatabaseLayout
End Class

''' <summary>
''' Friend rather than Protected Friend. With NotInheritable, the reach is the same.
''' </summary>
Friend NotInheritable Class TextFileList
    Friend Shared ReadOnly lockInitialized As TextFileList
End Class

Friend NotInheritable Class TextFileLoader
    Protected Friend Shared ReadOnly lockInitialized As TextFileLoader
End Class

Friend NotInheritable Class TextFileManagerDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As TextFileManagerDatabaseLayout
End Class

Friend NotInheritable Class TextFileProvider
    Friend Shared ReadOnly lockInitialized As TextFileProvider
End Class

Friend NotInheritable Class TextFileResolverDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As TextFileResolverDatabaseLayout
End Class

Friend NotInheritable Class TextFileScope
    Protected Friend Shared ReadOnly lockInitialized As TextFileScope
End Class

''' <summary>
''' The class is Friend, so this field cannot be seen from other assemblies regardless of its
''' own modifier.
''' </summary>
Friend NotInheritable Class TextFileSerializer
    Friend Shared ReadOnly lockInitialized As TextFileSerializer
End Class

Friend NotInheritable Class TextFileService
    Protected Friend Shared ReadOnly lockInitialized As TextFileService
End Class

Friend NotInheritable Class TextFileSetDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As TextFileSetDatabaseLayout
End Class

Friend NotInheritable Class TextFileSettingsDatabaseLayout
    Friend Shared ReadOnly lockInitialized As TextFileSettingsDatabaseLayout
End Class

''' <summary>
''' ReadOnly: code outside TextFileStream's declaration and Shared constructor can read this
''' field but not reassign it.
''' </summary>
Friend NotInheritable Class TextFileStream
    Protected Friend Shared ReadOnly lockInitialized As TextFileStream
End Class
