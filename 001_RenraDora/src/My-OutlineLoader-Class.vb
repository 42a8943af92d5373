Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.IO.MemoryMappedFiles
Imports System.IO.Packaging
Imports System.IO.Pipes
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' As a ReadOnly field, this can be assigned only in its declaration or in a Shared Sub New of
''' OutlineSerializer.
''' </summary>
Friend NotInheritable Class OutlineSerializer
    Protected Friend Shared ReadOnly lockInitialized As OutlineSerializer
End Class
Friend NotInheritable Class OutlineService
    Protected Friend Shared ReadOnly lockInitialized As OutlineService
End Class
