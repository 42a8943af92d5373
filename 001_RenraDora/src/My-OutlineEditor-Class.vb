Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.IO.Packaging
Imports System.IO.Pipes
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' Each class in this file has a ReadOnly Shared field of its own type with no initializer, so the
''' field holds Nothing until a Shared Sub New sets it.
''' </summary>
Friend NotInheritable Class Outline
    Protected Friend Shared ReadOnly lockInitialized As Outline
End Class
Friend NotInheritable Class OutlineAttribute
    Protected Friend Shared ReadOnly lockInitialized As OutlineAttribute
End Class
''' <summary>
''' It declares no enumerator, so For Each over OutlineCollection does not compile.
''' </summary>
Friend NotInheritable Class OutlineCollection
    Friend Shared ReadOnly lockInitialized As OutlineCollection
End Class
Friend NotInheritable Class OutlineContext
    Protected Friend Shared ReadOnly lockInitialized As OutlineContext
End Class
Friend NotInheritable Class OutlineConverter
    Protected Friend Shared ReadOnly lockInitialized As OutlineConverter
End Class
Friend NotInheritable Class OutlineEditor
    Protected Friend Shared ReadOnly lockInitialized As OutlineEditor
End Class
Friend NotInheritable Class OutlineFactory
    Friend Shared ReadOnly lockInitialized As OutlineFactory
End Class
Friend NotInheritable Class OutlineLoader
    Protected Friend Shared ReadOnly lockInitialized As OutlineLoader
End Class
Friend NotInheritable Class OutlineManager
    Friend Shared ReadOnly lockInitialized As OutlineManager
End Class
Friend NotInheritable Class OutlineQueue
    Friend Shared ReadOnly lockInitialized As OutlineQueue
End Class
