Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Runtime.CompilerServices

''' <summary>
''' Assigning a MenuSet copies its ten references, not the objects behind them. A new MenuSet
''' holds Nothing in every field.
''' </summary>
Public Structure MenuSet
  Public lockInitialized As Object
  Public logSet As Object
  Public windowCollection As Object
  Public outputID As Object
  Public urlInstance As Object
  Public optionsInstance As Object
  Public wrapperSet As Object
  Public urlID As Object
  Public windowHeader As Object
  Public timerPosition As Object
End Structure
