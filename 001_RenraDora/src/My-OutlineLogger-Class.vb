Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO.MemoryMappedFiles
Imports System.IO.Packaging
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
Friend NotInheritable Class OutlineSet
    Protected Friend Shared ReadOnly lockInitialized As OutlineSet
End Class
Friend NotInheritable Class OutlineSite
    Protected Friend Shared ReadOnly lockInitialized As OutlineSite
End Class
Friend NotInheritable Class OutlineStack
    Friend Shared ReadOnly lockInitialized As OutlineStack
End Class
''' <summary>
''' It does not derive from System.IO.Stream, so it cannot be passed to stream readers or writers.
''' </summary>
Friend NotInheritable Class OutlineStream
    Friend Shared ReadOnly lockInitialized As OutlineStream
End Class
