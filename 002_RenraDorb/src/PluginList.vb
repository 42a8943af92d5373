''' <summary>
''' Pairs a String and an Object with two arrays; copying the structure shares the arrays rather
''' than duplicating them.
''' </summary>
Public Structure PluginList
    Public pathPosition As String
    Public eb As Object
    Public ec As NetworkDictionary()
    Public ed As OutlineSerializer()
End Structure
