' XmlFileManager's helpers that no file of any part holds under that name, joined from its twin 004's frmDeclareDigitLn
' (the same dialog): the seven group names are the settings slots the twin reads at the same places, the lists and id
' lookups RegistryContext's parcel lookups (as FormFactory's spelling), the category handler the twin's.

Partial Public Class XmlFileManager
    ''' <summary>The groups of the five categories, main and sub lists: settings slots 25, 25, 71, 71, 58, 57, 77.</summary>
    Private ReadOnly Property FileNames As Object()
        Get
            Return New Object() {AssemblySet.ep(25), AssemblySet.ep(25), AssemblySet.ep(71), AssemblySet.ep(71), AssemblySet.ep(58), AssemblySet.ep(57), AssemblySet.ep(77)}
        End Get
    End Property

    Private Function ReadSetData(ByVal prefix As String, ByVal layerName As String, ByVal number As Integer) As List(Of Teigha.DatabaseServices.ObjectId)
        Return RegistryContext.NavigateReference(prefix, layerName, CObj(number))
    End Function

    Private Function ReadSetData(ByVal prefix As String, ByVal layerName As String, ByVal subNumbers As Boolean, ByVal number As String) As List(Of Teigha.DatabaseServices.ObjectId)
        Return RegistryContext.NavigateReference(prefix, layerName, subNumbers, number)
    End Function

    Private Function GetNumberList(ByVal prefix As String, ByVal layerName As String, Optional ByVal subNumbers As Boolean = False) As List(Of Object)
        If subNumbers Then Return RegistryContext.NavigateReference(prefix, layerName, subNumbers)
        Return RegistryContext.NavigateReference(prefix, layerName)
    End Function

    ''' <summary>
    ''' Fills cboNumbers for the chosen category: Title when it has no groups, else the all-groups
    ''' entry (string 36404: the twin's 36324, as WindowSet's 36171..36431 are the twin's 36091..36351), then its numbers behind the category's marker (strings 8761, 8768,
    ''' 8777) and its names; selecting item 0 runs cboNumbers' handler.
    ''' </summary>
    Private Sub ToggleStream(ByVal sender As Object, ByVal e As EventArgs)
        cboNumbers.Items.Clear()
        Dim i As Long
        If TypeParcel.SelectedIndex = 0 Then
            On Error Resume Next
            If Type1List.Count = 0 And Type1SubList.Count = 0 Then
                cboNumbers.Items.Add(Title)
            Else
                cboNumbers.Items.Add(DeviceSite.NavigateReference(36404))
                For i = 0 To Type1List.Count - 1
                    cboNumbers.Items.Add(DeviceSite.NavigateReference(8761) + Type1List(i).ToString)
                Next
                For i = 0 To Type1SubList.Count - 1
                    cboNumbers.Items.Add(Type1SubList(i).ToString)
                Next
            End If
        ElseIf TypeParcel.SelectedIndex = 1 Then
            On Error Resume Next
            If Type2List.Count = 0 And Type2SubList.Count = 0 Then
                cboNumbers.Items.Add(Title)
            Else
                cboNumbers.Items.Add(DeviceSite.NavigateReference(36404))
                For i = 0 To Type2List.Count - 1
                    cboNumbers.Items.Add(DeviceSite.NavigateReference(8768) + Type2List(i).ToString)
                Next
                For i = 0 To Type2SubList.Count - 1
                    cboNumbers.Items.Add(Type2SubList(i).ToString)
                Next
            End If
        ElseIf TypeParcel.SelectedIndex = 2 Then
            On Error Resume Next
            If Type3List.Count = 0 Then
                cboNumbers.Items.Add(Title)
            Else
                cboNumbers.Items.Add(DeviceSite.NavigateReference(36404))
            End If
        ElseIf TypeParcel.SelectedIndex = 3 Then
            On Error Resume Next
            If Type4List.Count = 0 Then
                cboNumbers.Items.Add(Title)
            Else
                cboNumbers.Items.Add(DeviceSite.NavigateReference(36404))
                For i = 0 To Type4List.Count - 1
                    cboNumbers.Items.Add(DeviceSite.NavigateReference(8777) + Type4List(i).ToString)
                Next
            End If
        ElseIf TypeParcel.SelectedIndex = 4 Then
            On Error Resume Next
            If Type5List.Count = 0 Then
                cboNumbers.Items.Add(Title)
            Else
                cboNumbers.Items.Add(DeviceSite.NavigateReference(36404))
                For i = 0 To Type5List.Count - 1
                    cboNumbers.Items.Add(DeviceSite.NavigateReference(8761) + Type5List(i).ToString)
                Next
            End If
        End If
        cboNumbers.SelectedIndex = 0
    End Sub
End Class
