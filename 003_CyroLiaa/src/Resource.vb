''' <summary>
''' If no constructor is declared, VB gives ResourceDesigner a Public parameterless one.
''' </summary>
Friend NotInheritable Class ResourceDesigner
    Friend Shared ReadOnly lockInitialized As ResourceDesigner
End Class

Friend NotInheritable Class ResourceFactory
    Protected Friend Shared ReadOnly lockInitialized As ResourceFactory
End Class

Friend NotInheritable Class ResourceManager
    Protected Friend Shared ReadOnly lockInitialized As ResourceManager
End Class

Friend NotInheritable Class ResourceSite
    Protected Friend Shared ReadOnly lockInitialized As ResourceSite
End Class

Friend NotInheritable Class ResourceQueueDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ResourceQueueDatabaseLayout
End Class

Friend NotInheritable Class ResourceStack
    Protected Friend Shared ReadOnly lockInitialized As ResourceStack
End Class

Friend NotInheritable Class ResourceLoader
    Protected Friend Shared ReadOnly lockInitialized As ResourceLoader
End Class

Friend NotInheritable Class ResourceTableDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ResourceTableDatabaseLayout
End Class

Friend NotInheritable Class ResourceInfo
    Protected Friend Shared ReadOnly lockInitialized As ResourceInfo
End Class

Friend NotInheritable Class ResourceOptionsDatabaseLayout
    Friend Shared ReadOnly lockInitialized As ResourceOptionsDatabaseLayout
End Class

Friend NotInheritable Class ResourceEventArgsDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ResourceEventArgsDatabaseLayout
End Class

Friend NotInheritable Class ResourceAttribute
    Friend Shared ReadOnly lockInitialized As ResourceAttribute
End Class

Friend NotInheritable Class ResourceDatabaseLayout
    Protected Friend Shared ReadOnly lockInitialized As ResourceDatabaseLayout
End Class

''' <summary>
''' Backed by Integer. An unset ResourceHelper field or variable holds 0, which is
''' lockInitialized. Any Integer converts to this type with CType, so values other than 0 and 1
''' can occur.
''' </summary>
Friend Enum ResourceHelper As Integer
    lockInitialized = 0
    ''' <summary>
    ''' The numbers are explicit, so reordering members keeps their values. Changing a number
    ''' changes every stored or compared value.
    ''' </summary>
    logSet = 1
End Enum

''' <summary>
''' A value type with fifteen public fields. Copying it copies every field, but FirstItem and
''' SecondItem in the copy still refer to the same objects.
''' </summary>
Public Structure ResourceService
    Public lockInitialized As String
    Public logSet As String
    ''' <summary>
    ''' In a New or default ResourceService, the Double fields and Count start at 0, and the
    ''' String and Object fields start at Nothing.
    ''' </summary>
    Public FirstNumber As Double
    Public SecondNumber As Double
    Public windowCollection As Double
    Public outputID As Double
    Public FirstItem As Object
    Public SecondItem As Object
    Public Label As String
    Public urlInstance As Double
    ''' <summary>
    ''' Putting one of the Double fields into Count needs CInt, which rounds halves to even: 2.5
    ''' gives 2 and 3.5 gives 4. A value outside the Integer range throws OverflowException.
    ''' </summary>
    Public Count As Integer
    Public FirstText As String
    Public SecondText As String
    Public optionsInstance As String
    Public wrapperSet As String
End Structure
