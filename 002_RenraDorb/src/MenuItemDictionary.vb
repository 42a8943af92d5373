''' <summary>
''' Holds two ConfigStream values plus one untyped Object; assigning the structure copies all three
''' fields.
''' </summary>
Public Structure MenuItemDictionary
    Public pathPosition As ConfigStream
    Public containerSet As ConfigStream
    Public r As Object
End Structure
