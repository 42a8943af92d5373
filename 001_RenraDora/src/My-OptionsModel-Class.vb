Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Security.Permissions
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices
''' <summary>
''' This Friend field reads as Nothing until a Shared Sub New of Options sets it.
''' </summary>
Friend NotInheritable Class Options
    Friend Shared ReadOnly lockInitialized As Options
End Class
Friend NotInheritable Class OptionsAttribute
    Protected Friend Shared ReadOnly lockInitialized As OptionsAttribute
End Class
Friend NotInheritable Class OptionsCollection
    Protected Friend Shared ReadOnly lockInitialized As OptionsCollection
End Class
''' <summary>
''' With no Inherits clause it is not a TypeConverter and supplies no conversions.
''' </summary>
Friend NotInheritable Class OptionsConverter
    Protected Friend Shared ReadOnly lockInitialized As OptionsConverter
End Class
Friend NotInheritable Class OptionsDesigner
    Friend Shared ReadOnly lockInitialized As OptionsDesigner
End Class
Friend NotInheritable Class OptionsEditor
    Protected Friend Shared ReadOnly lockInitialized As OptionsEditor
End Class
Friend NotInheritable Class OptionsEventArgs
    Friend Shared ReadOnly lockInitialized As OptionsEventArgs
End Class
Friend NotInheritable Class OptionsHelper
    Protected Friend Shared ReadOnly lockInitialized As OptionsHelper
End Class
Friend NotInheritable Class OptionsLayout
    Friend Shared ReadOnly lockInitialized As OptionsLayout
End Class
Friend NotInheritable Class OptionsLoader
    Protected Friend Shared ReadOnly lockInitialized As OptionsLoader
End Class
''' <summary>
''' A new OptionsOptions has every String field as Nothing, every Double as 0.0, countValue as 0,
''' and firstItem and secondItem as Nothing.
''' </summary>
Public Structure OptionsOptions
    Public lockInitialized As String
    Public logSet As String
    ''' <summary>
    ''' Dividing a Double by zero gives Infinity or NaN instead of throwing, and NaN = NaN is False.
    ''' Check these values before comparing them.
    ''' </summary>
    Public firstNumber As Double
    Public secondNumber As Double
    Public windowCollection As Double
    Public outputID As Double
    Public firstItem As Object
    Public secondItem As Object
    Public labelText As String
    Public urlInstance As Double
    Public countValue As Integer
    Public firstText As String
    Public secondText As String
    Public optionsInstance As String
    Public wrapperSet As String
End Structure
Friend NotInheritable Class OptionsQueue
    Protected Friend Shared ReadOnly lockInitialized As OptionsQueue
End Class
Friend NotInheritable Class OptionsSet
    Protected Friend Shared ReadOnly lockInitialized As OptionsSet
End Class
Friend NotInheritable Class OptionsSettings
    Protected Friend Shared ReadOnly lockInitialized As OptionsSettings
End Class
Friend NotInheritable Class OptionsStream
    Friend Shared ReadOnly lockInitialized As OptionsStream
End Class
Friend NotInheritable Class OptionsType
    Friend Shared ReadOnly lockInitialized As OptionsType
End Class
