Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
Friend NotInheritable Class MenuTable
    Protected Friend Shared ReadOnly lockInitialized As MenuTable
End Class
Friend NotInheritable Class Method
    Protected Friend Shared ReadOnly lockInitialized As Method
End Class
''' <summary>
''' With no Inherits clause it does not derive from System.Attribute, so it cannot be used in
''' attribute syntax.
''' </summary>
Friend NotInheritable Class MethodAttribute
    Friend Shared ReadOnly lockInitialized As MethodAttribute
End Class
Friend NotInheritable Class MethodConverter
    Friend Shared ReadOnly lockInitialized As MethodConverter
End Class
''' <summary>
''' It declares no Add, Item or enumerator, so For Each and indexing over MethodDictionary do not
''' compile.
''' </summary>
Friend NotInheritable Class MethodDictionary
    Friend Shared ReadOnly lockInitialized As MethodDictionary
End Class
''' <summary>
''' Inside RenraDor.a the bare name MethodInfo binds to this class ahead of
''' System.Reflection.MethodInfo, so write the reflection type out in full.
''' </summary>
Friend NotInheritable Class MethodInfo
    Protected Friend Shared ReadOnly lockInitialized As MethodInfo
End Class
Friend NotInheritable Class MethodInvoker
    Friend Shared ReadOnly lockInitialized As MethodInvoker
End Class
Friend NotInheritable Class MethodManager
    Friend Shared ReadOnly lockInitialized As MethodManager
End Class
Friend NotInheritable Class MethodResolver
    Friend Shared ReadOnly lockInitialized As MethodResolver
End Class
Friend NotInheritable Class MethodScope
    Protected Friend Shared ReadOnly lockInitialized As MethodScope
End Class
Friend NotInheritable Class MethodService
    Friend Shared ReadOnly lockInitialized As MethodService
End Class
Friend NotInheritable Class MethodStack
    Protected Friend Shared ReadOnly lockInitialized As MethodStack
End Class
Public NotInheritable Class MethodType
    Protected Friend Shared ReadOnly lockInitialized As MethodType
End Class
