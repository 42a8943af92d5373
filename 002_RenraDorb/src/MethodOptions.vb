' Declares an exception type that carries only a message, so code can throw and catch it
' separately from other exceptions.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports System.Data.SqlClient
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Data.Common
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Web.UI
Imports System.Web
Imports System.Web.Script.Serialization
''' <summary>
''' Friend scope means only code in this assembly can throw or catch it by this type.
''' </summary>
Friend Class MethodOptions
    Inherits System.Exception
    ''' <summary>
    ''' This is the only constructor, so every instance needs a message.
    ''' </summary>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
