' The part's own data types, with the members their callers read.

''' <summary>A point of an outline with its number, color, linked object and flags.</summary>
Public Structure FormSerializer
    Public lockInitialized As Double
    Public windowCollection As Double
    Public urlInstance As Double
    Public logSet As Double
    Public outputID As Double
    Public aq As Integer
    Public ar As Object
    Public at As Integer
    Public au As String
    Public av As String
    Public aw As Object
    Public ax As Object
    Public ay As Boolean
    Public az As Boolean
End Structure

''' <summary>An outline met in a selection: its vertex list and the id of its object.</summary>
Public Structure FileProvider
    Public lockInitialized As List(Of FormSerializer)
    Public bo As Object
End Structure

Public Structure FileEventArgs
    Public lockInitialized As Double
End Structure

Public Structure ContextResolver
End Structure

Public Class BitmapStack
End Class

Public Structure Memory
End Structure

''' <summary>A vertex record sorted by its first value.</summary>
Public Structure AssistantSettings
    Public lockInitialized As Double
End Structure
