''' <summary>
''' Two-valued choice; an unassigned ProcessSite defaults to pathPosition, the 0 member.
''' </summary>
Public Enum ProcessSite
    pathPosition = 0
    containerSet = 1
End Enum
