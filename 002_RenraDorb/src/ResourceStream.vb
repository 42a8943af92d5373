Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Net.Sockets
Imports System.Collections.Generic

''' <summary>
''' Instance wrapper that passes every call unchanged to the shared methods of PackageService.
''' </summary>
Public Class ResourceStream

    ''' <summary>
    ''' len and buf are ByRef, so the values PackageService writes to them come back to the caller.
    ''' </summary>
    Public Sub AddItem(ByRef len As Long, ByRef buf() As PartitionContext, ByVal database_type As String, ByVal id As Integer)
        PackageService.AddItem(len, buf, database_type, id)
    End Sub

    Public Function BaseMap(ByVal _list As List(Of MenuItemDictionary), ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double) As MenuItemDictionary
        Return PackageService.BaseMap(_list, xmin, xmax, ymin, ymax)
    End Function

    ''' <summary>
    ''' This overload also takes appointmentsName and num_appointments. The overload below takes
    ''' Row_count instead.
    ''' </summary>
    Public Sub AddItem(ByRef records() As NetworkDictionary, ByVal countMO As Integer, ByRef fields(,) As String, ByRef pars As Object, _
                        ByVal appointmentsName() As PluginList, ByVal TABLE_SectionIN As List(Of MenuItemDictionary), ByVal num_appointments As Integer)

        PackageService.AddItem(records, countMO, fields, pars, appointmentsName, TABLE_SectionIN, num_appointments)

    End Sub

    Public Sub AddItem(ByRef records() As NetworkDictionary, ByVal countMO As Integer, ByRef fields(,) As String, ByRef pars As Object, _
                        ByVal TABLE_SectionIN As List(Of MenuItemDictionary), ByVal Row_count As Integer)

        PackageService.AddItem(records, countMO, fields, pars, TABLE_SectionIN, Row_count)


    End Sub

    ''' <summary>
    ''' pars is ByRef, so PackageService can replace the whole array.
    ''' </summary>
    Public Sub AddItem(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)

        PackageService.AddItem(path2My_sql_connect, pars)

    End Sub

    Public Sub FetchRow(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)

        PackageService.FetchRow(path2My_sql_connect, pars)

    End Sub

    Public Sub SearchItem(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)

        PackageService.SearchItem(path2My_sql_connect, pars)

    End Sub

    Public Sub StoreItem(ByVal path2My_sql_connect(,) As String, ByRef pars() As Object)

        PackageService.StoreItem(path2My_sql_connect, pars)

    End Sub

End Class
