' The part's lookups of a group's parcels by the table name in their XData (numbers, names, ids by number or by name); no file of this part holds them, and 004's DiskScope holds the same routines over the same string table. Callers: RegistryContext's and FormFactory's spellings (PartitionType, NodeFactory, WindowSet).
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices

Partial Module RegistryContext

    ''' <summary>The XData values the part keeps on a parcel (application string 5611), by field index.</summary>
    Private Function ParcelFields(ByVal id As ObjectId) As List(Of Object)
        Return FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), id)
    End Function

    ''' <summary>Field 7 up to the first of strings 3774, 5897 or 3101: the parcel's name without its running number.</summary>
    Private Function ParcelName(ByVal text As String) As String
        Dim pos As Integer = text.IndexOf(DeviceSite.NavigateReference(3774))
        If pos = -1 Then pos = text.IndexOf(DeviceSite.NavigateReference(5897))
        If pos = -1 Then pos = text.IndexOf(DeviceSite.NavigateReference(3101))
        If pos = -1 Then pos = text.Length
        Return text.Substring(0, pos)
    End Function

    ''' <summary>Field 7 cut at the last string 3101, read as a table number (ToolboxEditor's number after the label, less 1).</summary>
    Private Function TableNumber(ByVal text As String, ByVal tableName As String) As Long
        Dim pos As Integer = text.LastIndexOf(DeviceSite.NavigateReference(3101))
        If pos = -1 Then pos = text.Length
        Return ToolboxEditor.NavigateCondition(text.Substring(0, pos), tableName) - 1
    End Function

    ''' <summary>The sorted distinct table numbers of the group's members whose field 7 holds tableName.</summary>
    Friend Function NavigateReference(ByVal layerName As String, ByVal settingName As Object) As List(Of Object)
        Dim groupName As String = CStr(settingName)
        BitmapTable.NavigateCondition(groupName)
        Dim ids As List(Of ObjectId) = BitmapTable.acn(groupName)
        Dim numbers As New List(Of Object)
        For i As Integer = 0 To ids.Count - 1
            Dim fields As List(Of Object) = ParcelFields(ids(i))
            If fields.Count >= 8 Then
                Dim text As String = CStr(fields(7))
                If InStr(text, layerName) > 0 Then
                    Dim number As Long = TableNumber(text, layerName)
                    If Not numbers.Contains(number) Then numbers.Add(number)
                End If
            End If
        Next
        If numbers.Count <> 0 Then
            Dim sorted() As Object = numbers.ToArray()
            ToolboxEditor.NavigateCondition(sorted, 0, numbers.Count - 1)
            numbers.Clear()
            numbers.AddRange(sorted)
        End If
        Return numbers
    End Function

    ''' <summary>
    ''' The sorted distinct names of the group's members whose field 7 is set and does not hold
    ''' tableName; members with field 17 equal to 1 count only when flag is set.
    ''' </summary>
    Friend Function NavigateReference(ByVal layerName As String, ByVal settingName As Object, ByVal flag As Boolean) As List(Of Object)
        Dim groupName As String = CStr(settingName)
        BitmapTable.NavigateCondition(groupName)
        Dim ids As List(Of ObjectId) = BitmapTable.acn(groupName)
        Dim names As New List(Of Object)
        For i As Integer = 0 To ids.Count - 1
            Dim fields As List(Of Object) = ParcelFields(ids(i))
            If fields.Count >= 8 Then
                If Not flag AndAlso fields(17) = 1 Then Continue For
                Dim text As String = CStr(fields(7))
                If text <> "" AndAlso InStr(text, layerName) <= 0 Then
                    text = ParcelName(text)
                    If Not names.Contains(text) Then names.Add(text)
                End If
            End If
        Next
        If names.Count <> 0 Then
            Dim sorted() As Object = names.ToArray()
            ToolboxEditor.NavigateCondition(sorted, 0, names.Count - 1)
            names.Clear()
            names.AddRange(sorted)
        End If
        names.Sort(Function(first As Object, second As Object) SortKey(CStr(first)).CompareTo(SortKey(CStr(second))))
        Return names
    End Function

    ''' <summary>The group's members whose field 7 holds tableName and whose table number is item (all of them for -1).</summary>
    Friend Function NavigateReference(ByVal blockName As String, ByVal settingName As Object, ByVal item As Object) As List(Of Teigha.DatabaseServices.ObjectId)
        Dim groupName As String = CStr(settingName)
        Dim tableNo As Integer = CInt(item)
        BitmapTable.NavigateCondition(groupName)
        Dim ids As List(Of ObjectId) = BitmapTable.acn(groupName)
        Dim found As New List(Of ObjectId)
        For i As Integer = 0 To ids.Count - 1
            Dim fields As List(Of Object) = ParcelFields(ids(i))
            If fields.Count >= 8 Then
                Dim text As String = CStr(fields(7))
                If InStr(text, blockName) > 0 Then
                    If tableNo = -1 OrElse tableNo = TableNumber(text, blockName) Then found.Add(ids(i))
                End If
            End If
        Next
        Return found
    End Function

    ''' <summary>
    ''' The group's members whose field 7 is set and does not hold tableName, in reverse group
    ''' order; with a name given, only those of that name; members with field 17 equal to 1 count
    ''' only when flag is set.
    ''' </summary>
    Friend Function NavigateReference(ByVal blockName As String, ByVal settingName As Object, ByVal flag As Boolean, ByVal item As Object) As List(Of Teigha.DatabaseServices.ObjectId)
        Dim groupName As String = CStr(settingName)
        Dim name As String = CStr(item)
        BitmapTable.NavigateCondition(groupName)
        Dim ids As List(Of ObjectId) = BitmapTable.acn(groupName)
        Dim found As New List(Of ObjectId)
        For i As Integer = ids.Count - 1 To 0 Step -1
            Dim fields As List(Of Object) = ParcelFields(ids(i))
            If fields.Count >= 8 Then
                If Not flag AndAlso fields(17) = 1 Then Continue For
                Dim text As String = CStr(fields(7))
                If text <> "" AndAlso InStr(text, blockName) <= 0 Then
                    If name = "" OrElse name = ParcelName(text) Then found.Add(ids(i))
                End If
            End If
        Next
        Return found
    End Function

    ''' <summary>WindowSet's spelling of the number and name lists.</summary>
    Friend Function QueryDataTable(ByVal layerName As String, ByVal color As String) As List(Of Object)
        Return NavigateReference(layerName, color)
    End Function

    Friend Function QueryDataTable(ByVal layerName As String, ByVal color As String, ByVal flag As Boolean) As List(Of Object)
        Return NavigateReference(layerName, color, flag)
    End Function

    ''' <summary>WindowSet's spelling of the id lookups: a Boolean flag asks by name, anything else is the table number.</summary>
    Friend Function SelectPolyline(ByVal layerName As String, ByVal color As String, ByVal flag As Object, Optional ByVal number As String = "") As List(Of Teigha.DatabaseServices.ObjectId)
        If TypeOf flag Is Boolean Then Return NavigateReference(layerName, color, CBool(flag), number)
        Return NavigateReference(layerName, color, CObj(flag))
    End Function

    ''' <summary>
    ''' The key names sort by: split on string 3768, the parts padded (2, 2, 7 digits) and the
    ''' number part keyed by NumberSortKey, with strings 36548, 36577 or 36590 in front when parts
    ''' are missing; more than 4 parts give "".
    ''' </summary>
    Private Function SortKey(ByVal parcelName As String) As String
        Dim sep As String = DeviceSite.NavigateReference(3768)
        Dim parts As String() = parcelName.Split(sep.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        Select Case parts.Length
            Case 1
                Return DeviceSite.NavigateReference(36548) + NumberSortKey(parts(0))
            Case 2
                Return DeviceSite.NavigateReference(36577) + parts(0).PadLeft(7, "0"c) + sep + NumberSortKey(parts(1))
            Case 3
                Return DeviceSite.NavigateReference(36590) + parts(0).PadLeft(2, "0"c) + sep + parts(1).PadLeft(7, "0"c) + sep + NumberSortKey(parts(2))
            Case 4
                Return parts(0).PadLeft(2, "0"c) + sep + parts(1).PadLeft(2, "0"c) + sep + parts(2).PadLeft(7, "0"c) + sep + NumberSortKey(parts(3))
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>The main number and each sub-part padded to 7 digits; strings 36597 or 36614 stand for a missing part.</summary>
    Private Function NumberSortKey(ByVal parcelNumber As String) As String
        Dim sortKey As String = ""
        Dim pos As Integer = parcelNumber.IndexOf(DeviceSite.NavigateReference(5897))
        If pos <> -1 Then
            sortKey += parcelNumber.Substring(0, pos).PadLeft(7, "0"c)
            parcelNumber = parcelNumber.Substring(pos + 1, parcelNumber.Length - pos - 1)
            pos = parcelNumber.IndexOf(DeviceSite.NavigateReference(9256))
            If pos <> -1 Then
                sortKey += DeviceSite.NavigateReference(3101) + parcelNumber.Substring(0, pos).PadLeft(7, "0"c)
                parcelNumber = parcelNumber.Substring(pos + 1, parcelNumber.Length - pos - 1)
            End If
            pos = parcelNumber.IndexOf(DeviceSite.NavigateReference(3101))
            If pos <> -1 Then
                sortKey += DeviceSite.NavigateReference(3101) + parcelNumber.Substring(pos + 1, parcelNumber.Length - pos - 1).PadLeft(7, "0"c)
            Else
                sortKey += DeviceSite.NavigateReference(36597)
            End If
        Else
            pos = parcelNumber.IndexOf(DeviceSite.NavigateReference(3101))
            If pos <> -1 Then
                sortKey += parcelNumber.Substring(0, pos).PadLeft(7, "0"c)
                sortKey += DeviceSite.NavigateReference(36597)
                sortKey += DeviceSite.NavigateReference(3101) + parcelNumber.Substring(pos + 1, parcelNumber.Length - pos - 1).PadLeft(7, "0"c)
            Else
                sortKey = parcelNumber.PadLeft(7, "0"c) + DeviceSite.NavigateReference(36614)
            End If
        End If
        Return sortKey
    End Function
End Module

Partial Friend Class FormFactory
    ''' <summary>NodeFactory's spelling of RegistryContext's parcel lookups.</summary>
    Friend Shared Function NavigateCondition(ByVal blockName As String, ByVal layerName As String) As List(Of Object)
        Return RegistryContext.NavigateReference(blockName, layerName)
    End Function

    Friend Shared Function NavigateCondition(ByVal blockName As String, ByVal layerName As String, ByVal flag As Boolean) As List(Of Object)
        Return RegistryContext.NavigateReference(blockName, layerName, flag)
    End Function

    Friend Shared Function NavigateCondition(ByVal blockName As String, ByVal layerName As String, ByVal number As Integer) As List(Of Teigha.DatabaseServices.ObjectId)
        Return RegistryContext.NavigateReference(blockName, layerName, CObj(number))
    End Function

    Friend Shared Function NavigateCondition(ByVal blockName As String, ByVal layerName As String, ByVal byName As Boolean, ByVal name As String) As List(Of Teigha.DatabaseServices.ObjectId)
        Return RegistryContext.NavigateReference(blockName, layerName, byName, name)
    End Function
End Class
