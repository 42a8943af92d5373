''' <summary>
''' Holds fifteen public fields as a value type, copied on assignment, beside a generic delegate for
''' two-argument functions.
''' </summary>
Public Structure ServerSite

    Public pathHeader As String
    Public uriLength As String
    Public t As Double
    Public u As Double
    Public messageEnabled As Double
    Public line As Double
    Public v As Object
    Public w As Object
    Public z As String
    Public lockSet As Double
    Public aa As Integer
    Public ab As String
    Public ac As String
    Public urlID As String
    Public nodeHandle As String
End Structure

''' <summary>
''' The first two type parameters type the arguments, and T2 is the return type.
''' </summary>
Friend Delegate Function ToolboxType(Of A, T1, T2)(ByVal x As A, ByVal y As T1) As T2
