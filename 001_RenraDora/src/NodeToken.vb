Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' Protected adds nothing here because NotInheritable forbids the subclass it would serve.
''' </summary>
Friend NotInheritable Class NodeToken
    Protected Friend Shared ReadOnly lockInitialized As NodeToken
End Class
