''' <summary>
''' An unset NodeContext is lockInitialized (0). Casting any Integer outside 0 to 3 gives an unnamed
''' value without an error.
''' </summary>
Public Enum NodeContext As Integer
    lockInitialized = 0
    logSet = 1
    windowCollection = 2
    outputID = 3
End Enum
