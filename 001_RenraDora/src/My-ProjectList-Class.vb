Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' This Friend field can be reached anywhere in the assembly and nowhere outside it. It reads as
''' Nothing until assigned.
''' </summary>
Friend NotInheritable Class ProjectHelper
    Friend Shared ReadOnly lockInitialized As ProjectHelper
End Class
Friend NotInheritable Class ProjectInfo
    Friend Shared ReadOnly lockInitialized As ProjectInfo
End Class
Friend NotInheritable Class ProjectList
    Protected Friend Shared ReadOnly lockInitialized As ProjectList
End Class
