Namespace CyroLia.c
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module DriveLoader
    
    Private userData As Global.System.Resources.ResourceManager
    
    Private df As Global.System.Globalization.CultureInfo
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(userData, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(SolutionStream.BatchBuildCommand(22212), GetType(DriveLoader).Assembly)
                userData = temp
            End If
            Return userData
        End Get
    End Property
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return df
        End Get
        Set
            df = value
        End Set
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property bindingNavigatorDeleteItem_Image() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(SolutionStream.BatchBuildCommand(22263), df)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property nvgButAddGFS_Image() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(SolutionStream.BatchBuildCommand(22328), df)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend ReadOnly Property XmlCreate() As String
        Get
            Return ResourceManager.GetString(SolutionStream.BatchBuildCommand(22365), df)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Безымянный1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(SolutionStream.BatchBuildCommand(22384), df)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
End Module
End Namespace
