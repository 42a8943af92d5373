Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO.MemoryMappedFiles
Imports System.IO.Packaging
Imports System.IO.Pipes
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' While it holds Nothing, dereferencing this field throws NullReferenceException.
''' </summary>
Friend NotInheritable Class OutlineToken
    Protected Friend Shared ReadOnly lockInitialized As OutlineToken
End Class
