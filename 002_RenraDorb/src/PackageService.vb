' PackageService's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Module PackageService
    Friend Sub AddItem(ByRef len As Long, ByRef buf() As PartitionContext, ByVal database_type As String, ByVal id As Integer)
        Throw New NotSupportedException("PackageService.AddItem")
    End Sub

    Friend Function BaseMap(ByVal _list As List(Of MenuItemDictionary), ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double) As MenuItemDictionary
        Throw New NotSupportedException("PackageService.BaseMap")
    End Function

    Friend Sub AddItem(ByRef records() As NetworkDictionary, ByVal countMO As Integer, ByRef fields(,) As String, ByRef pars As Object, _
                        ByVal appointmentsName() As PluginList, ByVal TABLE_SectionIN As List(Of MenuItemDictionary), ByVal num_appointments As Integer)
        Throw New NotSupportedException("PackageService.AddItem")
    End Sub

    Friend Sub AddItem(ByRef records() As NetworkDictionary, ByVal countMO As Integer, ByRef fields(,) As String, ByRef pars As Object, _
                        ByVal TABLE_SectionIN As List(Of MenuItemDictionary), ByVal Row_count As Integer)
        Throw New NotSupportedException("PackageService.AddItem")
    End Sub

    Friend Sub AddItem(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)
        Throw New NotSupportedException("PackageService.AddItem")
    End Sub

    Friend Sub FetchRow(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)
        Throw New NotSupportedException("PackageService.FetchRow")
    End Sub

    Friend Sub SearchItem(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)
        Throw New NotSupportedException("PackageService.SearchItem")
    End Sub

    Friend Sub StoreItem(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)
        Throw New NotSupportedException("PackageService.StoreItem")
    End Sub
End Module
