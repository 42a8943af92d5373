Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' While this field holds Nothing, any member access through Project.lockInitialized throws
''' NullReferenceException.
''' </summary>
Friend NotInheritable Class Project
    Protected Friend Shared ReadOnly lockInitialized As Project
End Class
Friend NotInheritable Class ProjectConverter
    Protected Friend Shared ReadOnly lockInitialized As ProjectConverter
End Class
Friend NotInheritable Class ProjectDesigner
    Protected Friend Shared ReadOnly lockInitialized As ProjectDesigner
End Class
Friend NotInheritable Class ProjectEventArgs
    Protected Friend Shared ReadOnly lockInitialized As ProjectEventArgs
End Class
Friend NotInheritable Class ProjectInvoker
    Protected Friend Shared ReadOnly lockInitialized As ProjectInvoker
End Class
Friend NotInheritable Class ProjectLayout
    Protected Friend Shared ReadOnly lockInitialized As ProjectLayout
End Class
''' <summary>
''' Unless another constructor is declared, the compiler supplies a public parameterless one. An
''' instance made with New ProjectManager() is separate from the shared field.
''' </summary>
Friend NotInheritable Class ProjectManager
    Friend Shared ReadOnly lockInitialized As ProjectManager
End Class
Friend NotInheritable Class ProjectScope
    Protected Friend Shared ReadOnly lockInitialized As ProjectScope
End Class
Friend NotInheritable Class ProjectSet
    Friend Shared ReadOnly lockInitialized As ProjectSet
End Class
Friend NotInheritable Class ProjectSettings
    Friend Shared ReadOnly lockInitialized As ProjectSettings
End Class
''' <summary>
''' With no Inherits clause this is not a System.IO.Stream, so stream APIs do not accept it.
''' </summary>
Friend NotInheritable Class ProjectStream
    Friend Shared ReadOnly lockInitialized As ProjectStream
End Class
Friend NotInheritable Class ProjectType
    Protected Friend Shared ReadOnly lockInitialized As ProjectType
End Class
