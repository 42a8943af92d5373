' DockingPaneToken wraps the icon reader under other names. Where IconSerializer holds a member of the same
' signature it joins it (the database build, the two command lookups, the image id lookup, the position test);
' the eight node readers have no one-to-one match there (IconSerializer's differ in number and return types), so
' they throw NotSupportedException naming themselves.

Partial Module IconSerializer
    Friend Sub GridFrom(ByRef conf As List(Of MenuItemDictionary), ByRef request As List(Of MenuItemDictionary), ByVal doc As System.Xml.XmlDocument)
        Build_XML_Icon_Database(conf, request, doc)
    End Sub

    Friend Function MenuPoints(ByVal path As String, ByVal name As String) As String
        Return Get_CustomCommand(path, name)
    End Function

    Friend Function RootItem(ByVal path2file As String) As String
        Return Get_CustomCommand(path2file)
    End Function

    Friend Function MenuPoints(ByVal node As System.Xml.XmlNode, ByVal name As String) As String
        Return Get_ImageIDValue(node, name)
    End Function

    Friend Function ListStep(ByVal docLat As Double, ByVal docLon As Double, ByRef messages As List(Of ConfigStream)) As Boolean
        Return Is_Near_Position(docLat, docLon, messages)
    End Function

    Friend Function PluginRoot(ByVal itmName As System.Xml.XmlNode) As String
        Throw New NotSupportedException("IconSerializer.PluginRoot")
    End Function

    Friend Function SousceItem(ByVal itmName As System.Xml.XmlNode) As String
        Throw New NotSupportedException("IconSerializer.SousceItem")
    End Function

    Friend Function QueueItem(ByVal itmName As System.Xml.XmlNode) As String
        Throw New NotSupportedException("IconSerializer.QueueItem")
    End Function

    Friend Function ListValue(ByVal itmName As System.Xml.XmlNode) As String
        Throw New NotSupportedException("IconSerializer.ListValue")
    End Function

    Friend Function ListItem(ByVal itmName As System.Xml.XmlNode) As String
        Throw New NotSupportedException("IconSerializer.ListItem")
    End Function

    Friend Function EnableConfig(ByVal itmName As System.Xml.XmlNode) As String
        Throw New NotSupportedException("IconSerializer.EnableConfig")
    End Function

    Friend Function OrderFile(ByVal itmName As System.Xml.XmlNode) As String
        Throw New NotSupportedException("IconSerializer.OrderFile")
    End Function

    Friend Function URICache(ByVal itmCoords As System.Xml.XmlNode) As Integer
        Throw New NotSupportedException("IconSerializer.URICache")
    End Function
End Module
