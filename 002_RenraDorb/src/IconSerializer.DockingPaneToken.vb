' The eight node readers DockingPaneToken calls on the icon reader: they have no one-to-one match in IconSerializer
' (its readers differ in number and return types), so they throw NotSupportedException naming themselves.

Partial Module IconSerializer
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
