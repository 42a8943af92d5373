''' <summary>
''' Flat record of seven Strings, five Doubles, two Objects and one Integer; NetworkDictionary
''' embeds two by value, so copies duplicate the fields while Strings and Objects stay shared.
''' </summary>
Public Structure PartitionContext
    Public pathPosition As String
    Public containerSet As String
    Public t As Double
    Public u As Double
    Public uriCache As Double
    Public variableToken As Double
    Public v As Object
    Public w As Object
    Public z As String
    Public syncObjectHeader As Double
    Public aa As Integer
    Public ab As String
    Public ac As String
    Public cancelToken As String
    Public timerMap As String
End Structure
