' Two-value enumeration: userData is 0 and pathDisposed is 1, numbered implicitly.
Namespace CyroLia.c
Friend Enum ToolbarManager
    userData
    pathDisposed
End Enum
End Namespace
