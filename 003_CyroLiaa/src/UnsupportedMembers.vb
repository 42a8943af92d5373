' Members whose body no file of the part holds: each throws NotSupportedException naming itself (the README lists them). The settings of other versions (GlobalData, World) read the part's settings array; OtherVersion.CreateLayer hands on; Builder.ReduceProject(matches, match) follows 004's twin NetworkToken.FindTouchingParcels.

Partial Module ToolboxAttribute
    Friend Sub ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object)
        Throw New NotSupportedException("ToolboxAttribute.ReduceProject")
    End Sub

    Friend Sub ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object, ByVal a7 As Object)
        Throw New NotSupportedException("ToolboxAttribute.ReduceProject")
    End Sub

    Friend Sub ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object)
        Throw New NotSupportedException("ToolboxAttribute.ReduceProject")
    End Sub

    Friend Sub ReduceProject(ByVal a1 As Object, ByVal a2 As Object)
        Throw New NotSupportedException("ToolboxAttribute.ReduceProject")
    End Sub

    Friend Sub OrderBookmark(ByVal a1 As Object, ByVal a2 As Object)
        Throw New NotSupportedException("ToolboxAttribute.OrderBookmark")
    End Sub

    Friend Sub UnregisterProject(ByVal a1 As Object, ByVal a2 As Object)
        Throw New NotSupportedException("ToolboxAttribute.UnregisterProject")
    End Sub

    Friend Sub DisposeAspect(ByVal a1 As Object, ByVal a2 As Object)
        Throw New NotSupportedException("ToolboxAttribute.DisposeAspect")
    End Sub

End Module


Partial Module MenuItemList
    Friend Function SelectObjects(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("MenuItemList.SelectObjects")
    End Function

End Module

Partial Module TemplateProvider
    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.ReduceProject")
    End Function

End Module


''' <summary>Functions of another version that the forms call by their plain names.</summary>
Partial Friend Module OtherVersion
    Friend Function FormatActivator(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("OtherVersion.FormatActivator")
    End Function

End Module

''' <summary>The grid form's bound helper and zone check (004's frmGridGeo GetGridCorner, txtGridZone42_TextChanged): the first needs a coordinate transform, the second message texts, that this version lacks.</summary>
Partial Public Class frmGridGeo
    Private Function UpdateFunction(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object) As Object
        Throw New NotSupportedException("frmGridGeo.UpdateFunction(bounds)")
    End Function

    Private Sub UpdateFunction(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("frmGridGeo.UpdateFunction(zone check)")
    End Sub
End Class

Partial Friend Module OtherVersion



    Friend Function CheckZone(ByVal a1 As Object) As Object
        Throw New NotSupportedException("OtherVersion.CheckZone")
    End Function

    Friend Function IsAreaLocked(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("OtherVersion.IsAreaLocked")
    End Function

    Friend Function IsAreaRenamed(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("OtherVersion.IsAreaRenamed")
    End Function

    Friend Function HasParcelAreas(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("OtherVersion.HasParcelAreas")
    End Function

End Module



Partial Module ConfigEditor
    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object) As Object
        Throw New NotSupportedException("ConfigEditor.ReduceProject")
    End Function

End Module

Partial Module Builder
    ''' <summary>
    ''' The outlines of matches that share a vertex with match, each once: a vertex of match
    ''' (logSet, outputID) lies within 0.05 of the other's (lockInitialized, windowCollection) on
    ''' both axes, as 004's twin NetworkToken.FindTouchingParcels tests x0/y0 against x/y. Without
    ''' the licence flag the check runs; still without it the registration form shows and Nothing
    ''' is returned.
    ''' </summary>
    Friend Function ReduceProject(ByVal matches As List(Of FileProvider), ByVal match As FileProvider) As List(Of FileProvider)
        If Not fo Then DialogList.ReduceProject()
        If fo Then
            Dim found As New List(Of FileProvider)
            For Each vertex As FormSerializer In match.lockInitialized
                For Each candidate As FileProvider In matches
                    For Each other As FormSerializer In candidate.lockInitialized
                        If Math.Abs(vertex.logSet - other.lockInitialized) < 0.05 And Math.Abs(vertex.outputID - other.windowCollection) < 0.05 Then
                            Dim id As Object = candidate.bo
                            If Not found.Exists(Function(f) Object.Equals(f.bo, id)) Then found.Add(candidate)
                            Exit For
                        End If
                    Next
                Next
            Next
            Return found
        End If
        ContextManager.ReduceProject(New ToolboxSite())
        Return Nothing
    End Function

    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object, ByVal a7 As Object) As Object
        Throw New NotSupportedException("Builder.ReduceProject")
    End Function

End Module


Partial Module StoreSettings
    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object, ByVal a7 As Object, ByVal a8 As Object, ByVal a9 As Object, ByVal a10 As Object, ByVal a11 As Object, ByVal a12 As Object, ByVal a13 As Object, ByVal a14 As Object, ByVal a15 As Object, ByVal a16 As Object) As Object
        Throw New NotSupportedException("StoreSettings.ReduceProject")
    End Function

    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("StoreSettings.ReduceProject")
    End Function

End Module


Partial Module MenuItemList
    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("MenuItemList.ReduceProject")
    End Function

End Module

Partial Module PageDesigner
    Friend Function ReduceProject(ByVal a1 As Object) As Object
        Throw New NotSupportedException("PageDesigner.ReduceProject")
    End Function

End Module

Partial Module OtherVersion
    Friend Function stringList(ByVal a1 As Object) As Object
        Throw New NotSupportedException("OtherVersion.stringList")
    End Function


End Module

Partial Module OtherVersion
    ''' <summary>Makes sure the named group of the outlines exists (ConditionFactory), as the same line of 004's contour form does with FuncForGroup.IsGroup.</summary>
    Friend Function CreateLayer(ByVal layerName As String) As Boolean
        Return ConditionFactory.ReduceProject(layerName)
    End Function
End Module

Partial Public Class ComponentEditor
    Private Sub DetachDirectory(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("ComponentEditor.DetachDirectory")
    End Sub
End Class


Partial Class PageSerializer
    Friend Shared Function ReduceProject(ByVal ids As Object, ByVal points As Object) As Object
        Throw New NotSupportedException("PageSerializer.ReduceProject")
    End Function
End Class



' OptionsDictionary is the other version's AcadInfo (StartInteraction, AcadVer, AcadSubVer in that order): ai and aj are the host's version numbers.
Partial Class OptionsDictionary
    Friend Shared ReadOnly Property ai As Double
        Get
            Return AcadInfo.AcadVer
        End Get
    End Property

    Friend Shared ReadOnly Property aj As Double
        Get
            Return AcadInfo.AcadSubVer
        End Get
    End Property
End Class


Partial Class MenuItemProviderDatabaseLayout
    Friend Shared Function ReduceProject() As String
        Throw New NotSupportedException("MenuItemProviderDatabaseLayout.ReduceProject: the template is not in the project")
    End Function
End Class

Public Partial Structure ServerSettings
    Public Values As Object
End Structure


''' <summary>The settings of another version by index: the part's one settings array (Builder.fp).</summary>
Friend Module GlobalData
    Friend ReadOnly Property LayerList(ByVal index As Integer) As Object
        Get
            Return Builder.fp(index)
        End Get
    End Property
End Module

Partial Module AssemblySettings
    Friend Function ReduceProject(ByVal a1 As Object) As Object
        Throw New NotSupportedException("AssemblySettings.ReduceProject(points)")
    End Function

    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("AssemblySettings.ReduceProject(values, value)")
    End Function

    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object) As Object
        Throw New NotSupportedException("AssemblySettings.ReduceProject(data, layer, numbers, number, oldNumbers)")
    End Function
End Module

Partial Public Class PartitionEditor
    Private Sub DetachPage(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("PartitionEditor.DetachPage")
    End Sub

End Class

Namespace Global.World
    ''' <summary>The state module of another version that PartitionEditor imports (World).</summary>
    Friend Module WorldState
        Friend NumberingMode As Integer
        Friend FormLoaded As Boolean
        Friend SelectedIds As New List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
        Friend CurrentParam As Object
        Friend NumberHint As String = ""

        ''' <summary>The settings entry of that index (the part's one settings array, Builder.fp).</summary>
        Friend ReadOnly Property Params(ByVal index As Integer) As Object
            Get
                Return Global.CyroLia.a.Builder.fp(index)
            End Get
        End Property
    End Module
End Namespace

Friend Module BlockHistory
    Friend ReadOnly Property Names(ByVal index As Integer) As Object
        Get
            Throw New NotSupportedException("BlockHistory.Names")
        End Get
    End Property

    Friend Sub CheckName(ByVal name As String)
        Throw New NotSupportedException("BlockHistory.CheckName")
    End Sub
End Module


Partial Module StoreSettings
    Friend Function ReduceProject(ByVal ids As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)) As List(Of BitmapStack)
        Throw New NotSupportedException("StoreSettings.ReduceProject(ids)")
    End Function

    Friend Function OrderBookmark(ByVal ids As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)) As List(Of BitmapStack)
        Throw New NotSupportedException("StoreSettings.OrderBookmark(ids)")
    End Function

    Friend Function ReduceProject(ByVal prefix As String, ByVal items As List(Of BitmapStack)) As List(Of Object)
        Throw New NotSupportedException("StoreSettings.ReduceProject(prefix, items)")
    End Function

    Friend Function OrderBookmark(ByVal prefix As String, ByVal items As List(Of BitmapStack)) As List(Of Object)
        Throw New NotSupportedException("StoreSettings.OrderBookmark(prefix, items)")
    End Function

    Friend Function UnregisterProject(ByVal prefix As String, ByVal items As List(Of BitmapStack)) As List(Of Object)
        Throw New NotSupportedException("StoreSettings.UnregisterProject(prefix, items)")
    End Function

    Friend Function UnregisterProject(ByVal prefix As String, ByVal items As List(Of BitmapStack), ByVal groupName As String) As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
        Throw New NotSupportedException("StoreSettings.UnregisterProject(prefix, items, group)")
    End Function

    Friend Function DisposeAspect(ByVal prefix As String, ByVal items As List(Of BitmapStack), ByVal groupName As String) As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
        Throw New NotSupportedException("StoreSettings.DisposeAspect(prefix, items, group)")
    End Function
End Module
