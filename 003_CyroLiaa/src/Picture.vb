''' <summary>
''' Sealed placeholder whose one member is a Shared ReadOnly field of its own type, so one value
''' is shared across the whole AppDomain.
''' </summary>
Friend NotInheritable Class PcitureInvoker
    ''' <summary>
    ''' With no initializer here, this holds Nothing until a Shared constructor of this class
    ''' assigns it. Reading a member through it before then throws NullReferenceException.
    ''' </summary>
    Protected Friend Shared ReadOnly lockInitialized As PcitureInvoker
End Class

Friend NotInheritable Class PcitureProviderDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As PcitureProviderDatabaseLayout
End Class

Friend NotInheritable Class PcitureQueueDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As PcitureQueueDatabaseLayout
End Class

Friend NotInheritable Class PcitureResolver
    Protected Friend Shared ReadOnly lockInitialized As PcitureResolver
End Class

Friend NotInheritable Class PcitureSerializerDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As PcitureSerializerDatabaseLayout
End Class

''' <summary>
''' This field is Friend while its neighbours are Protected Friend. As long as the class stays
''' NotInheritable, both give the same reach.
''' </summary>
Friend NotInheritable Class PcitureSettings
    Friend Shared ReadOnly lockInitialized As PcitureSettings
End Class

Friend NotInheritable Class PcitureSite
    Protected Friend Shared ReadOnly lockInitialized As PcitureSite
End Class

Friend NotInheritable Class PcitureStackDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As PcitureStackDatabaseLayout
End Class

Friend NotInheritable Class PcitureStreamDatabaseLayout
    Friend Shared ReadOnly lockInitialized As PcitureStreamDatabaseLayout
End Class

Friend NotInheritable Class PcitureType
    Protected Friend Shared ReadOnly lockInitialized As PcitureType
End Class
