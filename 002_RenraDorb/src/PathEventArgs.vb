''' <summary>
''' Four states numbered 0 to 3; an unassigned variable of this type holds pathPosition.
''' </summary>
Public Enum PathEventArgs
    pathPosition = 0
    containerSet = 1
    uriCache = 2
    variableToken = 3
End Enum
