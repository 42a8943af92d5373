Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
Friend NotInheritable Class NodeConverter
    Protected Friend Shared ReadOnly lockInitialized As NodeConverter
End Class
''' <summary>
''' Unless another constructor is declared, the compiler adds a public one. New NodeDesigner() does
''' not fill the shared field.
''' </summary>
Friend NotInheritable Class NodeDesigner
    Friend Shared ReadOnly lockInitialized As NodeDesigner
End Class
Friend NotInheritable Class NodeEditor
    Protected Friend Shared ReadOnly lockInitialized As NodeEditor
End Class
Friend NotInheritable Class NodeLayout
    Protected Friend Shared ReadOnly lockInitialized As NodeLayout
End Class
Friend NotInheritable Class NodeLoader
    Friend Shared ReadOnly lockInitialized As NodeLoader
End Class
