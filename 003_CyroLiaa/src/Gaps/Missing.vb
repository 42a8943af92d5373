' Members that the files call and that no file of this version holds (functions of another version, or
' overloads that are missing): each throws NotSupportedException naming itself. The README lists them.

Partial Module ToolboxAttribute
    Friend Sub ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object)
        Throw New NotSupportedException("ToolboxAttribute.ReduceProject")
    End Sub

    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object) As Object
        Throw New NotSupportedException("ToolboxAttribute.ReduceProject")
    End Function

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

Partial Module ConditionFactory
    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("ConditionFactory.ReduceProject")
    End Function

    Friend Function SelectAll(ByVal a1 As Object) As Object
        Throw New NotSupportedException("ConditionFactory.SelectAll")
    End Function

End Module

Partial Module MenuItemList
    Friend Function SelectObjects(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("MenuItemList.SelectObjects")
    End Function

End Module

Partial Module TemplateProvider
    Friend Function GetValues(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.GetValues")
    End Function

    Friend Function GetValues(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.GetValues")
    End Function

    Friend Function SelectByValue(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.SelectByValue")
    End Function

    Friend Function SelectByValue(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.SelectByValue")
    End Function

    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.ReduceProject")
    End Function

    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.ReduceProject")
    End Function

    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.ReduceProject")
    End Function

    Friend Function ReduceProject(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object, ByVal a7 As Object, ByVal a8 As Object, ByVal a9 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.ReduceProject")
    End Function

    Friend Function OrderBookmark(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.OrderBookmark")
    End Function

    Friend Function OrderBookmark(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("TemplateProvider.OrderBookmark")
    End Function

End Module

Partial Module AssemblyType
    Friend Function adk(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("AssemblyType.adk")
    End Function

End Module

''' <summary>Functions of another version that the forms call by their plain names.</summary>
Friend Module OtherVersion
    Friend Function FormatActivator(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("OtherVersion.FormatActivator")
    End Function

    Friend Function BitmapHelper(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object) As Object
        Throw New NotSupportedException("OtherVersion.BitmapHelper")
    End Function

    Friend Function GetAttributesFromFile(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("OtherVersion.GetAttributesFromFile")
    End Function

    Friend Function GetAttributesFromDb(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("OtherVersion.GetAttributesFromDb")
    End Function

    Friend Function UCSMatrix(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("OtherVersion.UCSMatrix")
    End Function

    Friend Sub SetUcs(ByVal a1 As Object, ByVal a2 As Object)
        Throw New NotSupportedException("OtherVersion.SetUcs")
    End Sub

    Friend Function GetAngle(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object, ByVal a6 As Object) As Object
        Throw New NotSupportedException("OtherVersion.GetAngle")
    End Function

    Friend Function GetWindowPointList(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("OtherVersion.GetWindowPointList")
    End Function

    Friend Function UpdateFunction(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("OtherVersion.UpdateFunction")
    End Function

    Friend Function UpdateFunction(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object, ByVal a5 As Object) As Object
        Throw New NotSupportedException("OtherVersion.UpdateFunction")
    End Function

    Friend Function Params(ByVal a1 As Object) As Object
        Throw New NotSupportedException("OtherVersion.Params")
    End Function

    Friend Function SelectObjects(ByVal a1 As Object) As Object
        Throw New NotSupportedException("OtherVersion.SelectObjects")
    End Function

    Friend Function CheckZone(ByVal a1 As Object) As Object
        Throw New NotSupportedException("OtherVersion.CheckZone")
    End Function

    Friend Function IsAreaLocked(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("OtherVersion.IsAreaLocked")
    End Function

    Friend Function GetParcelBlockIds(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("OtherVersion.GetParcelBlockIds")
    End Function

    Friend Function GetParcelBlockIds(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object, ByVal a4 As Object) As Object
        Throw New NotSupportedException("OtherVersion.GetParcelBlockIds")
    End Function

    Friend Function AreaLayers(ByVal a1 As Object) As Object
        Throw New NotSupportedException("OtherVersion.AreaLayers")
    End Function

    Friend Function IsAreaRenamed(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("OtherVersion.IsAreaRenamed")
    End Function

    Friend Function HasParcelAreas(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("OtherVersion.HasParcelAreas")
    End Function

    Friend Function GetParcelValues(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("OtherVersion.GetParcelValues")
    End Function

    Friend Function GetParcelValues(ByVal a1 As Object, ByVal a2 As Object, ByVal a3 As Object) As Object
        Throw New NotSupportedException("OtherVersion.GetParcelValues")
    End Function

End Module

Partial Module NodeInfo
    Friend Function abg(ByVal a1 As Object, ByVal a2 As Object) As Object
        Throw New NotSupportedException("NodeInfo.abg")
    End Function

End Module
