Imports System.IO
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Imports Teigha.Geometry
Imports Teigha.Colors

''' <summary>
''' Instance wrapper that holds no state and passes every call unchanged to the shared methods of
''' IconSerializer.
''' </summary>
Public Class DockingPaneToken

    ''' <summary>
    ''' conf and request are ByRef, so IconSerializer can replace either list and the caller sees
    ''' the new one.
    ''' </summary>
    Public Sub GridFrom(ByRef conf As List(Of MenuItemDictionary), ByRef request As List(Of MenuItemDictionary), ByVal doc As Xml.XmlDocument)

        IconSerializer.Build_XML_Icon_Database(conf, request, doc)

    End Sub

    ''' <summary>
    ''' This overload takes a file path; the overload below takes an already loaded XML node.
    ''' </summary>
    Public Function MenuPoints(ByVal path As String, ByVal name As String) As String
        Return IconSerializer.Get_CustomCommand(path, name)
    End Function

    Public Function RootItem(ByVal path2file As String) As String
        Return IconSerializer.Get_CustomCommand(path2file)
    End Function

    Public Function MenuPoints(ByVal Node As Xml.XmlNode, ByVal name As String) As String
        Return IconSerializer.Get_ImageIDValue(Node, name)
    End Function

    Public Function PluginRoot(ByVal itmName As Xml.XmlNode) As String
        Return IconSerializer.PluginRoot(itmName)
    End Function

    Public Function SousceItem(ByVal itmName As Xml.XmlNode) As String
        Return IconSerializer.SousceItem(itmName)
    End Function

    Public Function QueueItem(ByVal itmName As Xml.XmlNode) As String
        Return IconSerializer.QueueItem(itmName)
    End Function

    Public Function ListValue(ByVal itmName As Xml.XmlNode) As String
        Return IconSerializer.ListValue(itmName)
    End Function

    Public Function ListItem(ByVal itmName As Xml.XmlNode) As String
        Return IconSerializer.ListItem(itmName)
    End Function

    Public Function EnableConfig(ByVal itmName As Xml.XmlNode) As String
        Return IconSerializer.EnableConfig(itmName)
    End Function

    Public Function OrderFile(ByVal itmName As Xml.XmlNode) As String
        Return IconSerializer.OrderFile(itmName)
    End Function

    ''' <summary>
    ''' Unlike the other node readers here, this one returns an Integer.
    ''' </summary>
    Public Function URICache(ByVal itmCoords As Xml.XmlNode) As Integer
        Return IconSerializer.URICache(itmCoords)
    End Function

    ''' <summary>
    ''' messages is ByRef, so the caller receives whatever list IconSerializer leaves in it.
    ''' </summary>
    Public Function ListStep(ByVal DocLat As Double, ByVal DocLon As Double, ByRef messages As List(Of ConfigStream)) As Boolean
        Return IconSerializer.Is_Near_Position(DocLat, DocLon, messages)
    End Function

End Class
