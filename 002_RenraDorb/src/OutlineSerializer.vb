''' <summary>
''' Carries ten untyped Object slots and no behavior, so callers must cast each value; copying the
''' structure copies the references, not the objects.
''' </summary>
Public Structure OutlineSerializer
    Public pathPosition As Object
    Public containerSet As Object
    Public uriCache As Object
    Public variableToken As Object
    Public syncObjectHeader As Object
    Public cancelToken As Object
    Public timerMap As Object
    Public addressPosition As Object
    Public container As Object
    Public uriDisposed As Object
End Structure
