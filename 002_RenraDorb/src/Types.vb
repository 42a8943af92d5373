' Own types the code declares nowhere, with the members its call sites read.

Partial Public Structure BookmarkProvider
    ' Declared nowhere in the part: a point record (CommandEventArgs reads its two or three coordinates). A value
    ' type, as the files show: they set the fields of a variable initialised to Nothing.
    Public userDataEnabled As Double
    Public lineInitialized As Double
    Public colorCount As Double
End Structure

Partial Public Class ReferenceSet
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class ReferenceDictionary
    ' Declared nowhere in the part: a reference line, with the members its call sites read.
    Public r As Teigha.DatabaseServices.ObjectId
    Public pathHeader As New AspectContext
    Public uriLength As New AspectContext
End Class

Partial Public Class ClientToken
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class DiskService
    ' Declared nowhere in the part: an item ToolboxEditor sorts by pathHeader.
    Public pathHeader As Object
End Class

Partial Public Class ResourceSite
    ' Declared nowhere in the part: an item DatabaseDictionary sorts by pathPosition.
    Public pathPosition As Object
End Class

Partial Public Class OutlineSettings
    ' Declared nowhere in the part: one outline, with the members its call sites read. NavigateReference holds
    ' its points (a List(Of ConfigStream)) where the geometry code reads it, and its child outlines
    ' (a List(Of OutlineSettings)) where the nesting code does, so it is typed Object.
    Public pathPosition As Object
    Public Property NavigateReference As Object = New List(Of ConfigStream)
    Public ModelComponent As New List(Of ConfigStream)
    Public ax As Double
    Public az As String
End Class

Partial Public Class ActivityDesigner
    ' Declared nowhere in the part: a picked element, with the members its call sites read.
    Public pathPosition As List(Of ConfigStream)
    Public ak As Object
    Public al As String
End Class


Partial Friend Class EmulatorInfo
    Inherits System.Windows.Forms.Form
    ' The report window the global module opens after numbering; declared in no part, so it cannot be built.
    Public Sub New()
        Throw New NotSupportedException("EmulatorInfo")
    End Sub

    Friend Function RebuildLine() As System.Windows.Forms.Control
        Throw New NotSupportedException("EmulatorInfo.RebuildLine")
    End Function

    Friend Function NavigateCondition() As System.Windows.Forms.Control
        Throw New NotSupportedException("EmulatorInfo.NavigateCondition")
    End Function
End Class

Partial Public Structure PcitureTable
    ' Declared nowhere in the part: a line record CommandEventArgs fills from a drawing line (an id or stored value,
    ' start and end point). A value type, as the file shows: it sets the fields of a variable initialised to Nothing.
    Public r As Object
    Public userDataEnabled As BookmarkProvider
    Public optionsMap As BookmarkProvider
End Structure

Partial Public Class ConnectionSerializer
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class TreeNodeAttribute
    Inherits System.Windows.Forms.Form
    ' The options dialog AssistantLayout opens (StoreStack in its twin AssistantManager, with the same fields and
    ' controls); declared in no part, so it cannot be built.
    Friend ia As List(Of Integer)
    Friend hz As SelectionSet

    Public Sub New()
        Throw New NotSupportedException("TreeNodeAttribute")
    End Sub

    Friend Function SelectPartition() As System.Windows.Forms.ComboBox
        Throw New NotSupportedException("TreeNodeAttribute.SelectPartition")
    End Function

    Friend Function BuildStore() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("TreeNodeAttribute.BuildStore")
    End Function

    Friend Function HideEditor() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("TreeNodeAttribute.HideEditor")
    End Function

    Friend Function SaveTreeNode() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("TreeNodeAttribute.SaveTreeNode")
    End Function

    Friend Function SelectDomain() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("TreeNodeAttribute.SelectDomain")
    End Function
End Class

Partial Public Class IconCollection
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class ControlService
    ' Declared nowhere in the part: the global module's coordinate converter (AssemblySet.eg); its work is held by no file.
    Public Function PublishBuilder(ByVal first As Double, ByVal second As Double, ByVal zone As Double) As Double
        Throw New NotSupportedException("ControlService.PublishBuilder")
    End Function

    Public Function EnableControl(ByVal first As Double, ByVal second As Double, ByVal zone As Double) As Double
        Throw New NotSupportedException("ControlService.EnableControl")
    End Function
End Class

Partial Public Class BuilderLoader
    Inherits System.Windows.Forms.Form
    ' The area dialog StreamAttribute opens (frmSelectContourAreaUpdate's twin); declared in no part, so it cannot be built.
    Friend ja As SelectionSet
    Friend jd As List(Of Integer)
    Friend je As Boolean
    Friend iz As Boolean
    Friend iy As Double

    Public Sub New()
        Throw New NotSupportedException("BuilderLoader")
    End Sub

    Friend Function NavigateCondition() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("BuilderLoader.NavigateCondition")
    End Function
End Class

Partial Friend Class StubEditor
    Inherits System.Windows.Forms.Form
    ' The dialog StreamAttribute opens before its area command; declared in no part, so it cannot be built.
    Public Sub New()
        Throw New NotSupportedException("StubEditor")
    End Sub
End Class

Partial Friend Class StoreStack
    Inherits System.Windows.Forms.Form
    ' The split dialog AssistantManager opens; declared in no part, so it cannot be built.
    Friend ia As List(Of Integer)
    Friend hz As OutlineSettings

    Public Sub New()
        Throw New NotSupportedException("StoreStack")
    End Sub

    Friend Function CloseOptions() As System.Windows.Forms.ComboBox
        Throw New NotSupportedException("StoreStack.CloseOptions")
    End Function

    Friend Function SelectStore() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("StoreStack.SelectStore")
    End Function

    Friend Function DeployForm() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("StoreStack.DeployForm")
    End Function

    Friend Function CopyResource() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("StoreStack.CopyResource")
    End Function

    Friend Function UnregisterEmulator() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("StoreStack.UnregisterEmulator")
    End Function
End Class

Partial Friend Class PaneDesigner
    Inherits System.Windows.Forms.Form
    ' The report window OptionsTable opens; declared in no part, so it cannot be built.
    Public Sub New()
        Throw New NotSupportedException("PaneDesigner")
    End Sub

    Friend Function OrderFile() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("PaneDesigner.OrderFile")
    End Function

    Friend Function NavigateReference() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("PaneDesigner.NavigateReference")
    End Function
End Class

Partial Friend Class ConfigHelper
    Inherits System.Windows.Forms.Form
    ' The login dialog of the online activation; declared in no part, so it cannot be built.
    Public Sub New()
        Throw New NotSupportedException("ConfigHelper")
    End Sub

    Friend Function LoadNetwork() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("ConfigHelper.LoadNetwork")
    End Function

    Friend Function OrderFile() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("ConfigHelper.OrderFile")
    End Function

    Friend Function ReduceSelection() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("ConfigHelper.ReduceSelection")
    End Function
End Class
