<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module StreamConverter

    Private pathPosition As Global.System.Resources.ResourceManager

    Private fg As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(pathPosition, Nothing) Then
                Dim areferentcollection As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("RenraDor.StreamConverter", GetType(StreamConverter).Assembly)
                pathPosition = areferentcollection
            End If
            Return pathPosition
        End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return fg
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            fg = value
        End Set
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property bindingNavigatorDeleteItem_Image() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("bindingNavigatorDeleteItem.Image", fg)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property nvgButAddGFS_Image() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("nvgButAddGFS.Image", fg)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend ReadOnly Property XmlCreate() As String
        Get
            Return ResourceManager.GetString("XmlCreate", fg)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Безымянный1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Безымянный1", fg)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
End Module
