' Two-value enumeration with implicit values userData = 0 and pathDisposed = 1.
Namespace CyroLia.c
Friend Enum RegistryEditor
    userData
    pathDisposed
End Enum
End Namespace
