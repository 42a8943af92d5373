Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Web
Imports System.IO.Packaging
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' Although this file imports System.IO.Packaging, this field stays Nothing until a Shared Sub New
''' of PackageManager sets it.
''' </summary>
Friend NotInheritable Class PackageManager
    Protected Friend Shared ReadOnly lockInitialized As PackageManager
End Class
