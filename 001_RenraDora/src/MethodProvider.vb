Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' Assigning a MethodProvider copies all three fields, and extraValue in both copies then refers
''' to the same object.
''' </summary>
Public Structure MethodProvider
  Public lockInitialized As AssemblyScope
  Public logSet As AssemblyScope
  Public extraValue As Object
End Structure
