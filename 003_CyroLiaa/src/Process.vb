#Region " Drivers "

''' <summary>
''' Every class in this file has the same shape: sealed, with one Shared ReadOnly field typed as
''' the class itself.
''' </summary>
Friend NotInheritable Class Process
    ''' <summary>
    ''' ReadOnly allows assignment only in this declaration or in a Shared constructor of
    ''' Process. Other code can read the field but never replace it.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As Process
End Class

Friend NotInheritable Class ProcessCollection
    Protected Friend Shared ReadOnly lockInitialized As ProcessCollection
End Class

''' <summary>
''' Friend here rather than Protected Friend. No class can inherit from ProcessDesigner, so
''' Protected would add no access.
''' </summary>
Friend NotInheritable Class ProcessDesigner
    Friend Shared ReadOnly lockInitialized As ProcessDesigner
End Class

Friend NotInheritable Class ProcessDictionaryDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProcessDictionaryDatabaseLayout
End Class

Friend NotInheritable Class ProcessEditorDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProcessEditorDatabaseLayout
End Class

''' <summary>
''' NotInheritable, so ProcessEventArgs cannot serve as a base class for further argument types.
''' </summary>
Friend NotInheritable Class ProcessEventArgs
    Friend Shared ReadOnly lockInitialized As ProcessEventArgs
End Class

Friend NotInheritable Class ProcessFactory
    Protected Friend Shared ReadOnly lockInitialized As ProcessFactory
End Class

Friend NotInheritable Class ProcessInvokerDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProcessInvokerDatabaseLayout
End Class

Friend NotInheritable Class ProcessLayout
    Protected Friend Shared ReadOnly lockInitialized As ProcessLayout
End Class

Friend NotInheritable Class ProcessList
    Protected Friend Shared ReadOnly lockInitialized As ProcessList
End Class

Friend NotInheritable Class ProcessLoaderDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProcessLoaderDatabaseLayout
End Class

Friend NotInheritable Class ProcessOptionsDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProcessOptionsDatabaseLayout
End Class

Friend NotInheritable Class ProcessResolverDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProcessResolverDatabaseLayout
End Class

Friend NotInheritable Class ProcessServiceDatabaseLayout
    Friend Shared ReadOnly lockInitialized As ProcessServiceDatabaseLayout
End Class

''' <summary>
''' Because the field is Shared, every caller in the AppDomain reads the same reference. It does
''' not belong to any one instance.
''' </summary>
Friend NotInheritable Class ProcessSettingsDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProcessSettingsDatabaseLayout
End Class

Friend NotInheritable Class ProcessSite
    Protected Friend Shared ReadOnly lockInitialized As ProcessSite
End Class

#End Region

#Region " Wrappers "

''' <summary>
''' Regions only group source text. Moving a class between the Drivers and Wrappers regions does
''' not change the compiled assembly.
''' </summary>
Friend NotInheritable Class ProcessStackDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ProcessStackDatabaseLayout
End Class

Friend NotInheritable Class ProcessType
    Protected Friend Shared ReadOnly lockInitialized As ProcessType
End Class

#End Region
