' Holds a shared parameter object and cuts a command string down to the text before its first
' parenthesis or, failing that, its first dot.
Namespace CyroLia.c
Friend Module DirectoryList
    Public userData As DaldaTor.XmlGalrivanParameter1 = Nothing
    Friend Function GetBaseName(ByVal commandName As String) As String
        ' A parenthesis is searched first, so "a.b(c)" gives "a.b", while "a.b" gives "a" and a
        ' string with neither is returned whole.
        Dim i As Int32 = commandName.IndexOf("("c)
        If i = -1 Then i = commandName.IndexOf("."c)
        If i = -1 Then i = commandName.Length
        Dim ValueString As String = commandName.Substring(0, i)
        Return ValueString
    End Function
End Module
End Namespace
