Option Strict On
Option Explicit On


'''<summary>
'''  Класс ресурса со строгой типизацией для поиска локализованных строк и т.д.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module ServerEventArgs
    
    Private resourceMan As Global.System.Resources.ResourceManager
    
    Private resourceCulture As Global.System.Globalization.CultureInfo
    
    '''<summary>
    '''  Возвращает кэшированный экземпляр ResourceManager, использованный этим классом.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DaldaTor.Resources", GetType(ServerEventArgs).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Перезаписывает свойство CurrentUICulture текущего потока для всех
    '''  обращений к ресурсу с помощью этого класса ресурса со строгой типизацией.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    '''<summary>
    '''  Поиск локализованного ресурса типа System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property bindingNavigatorDeleteItem_Image() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("bindingNavigatorDeleteItem.Image", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Поиск локализованного ресурса типа System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property nvgButAddGFS_Image() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("nvgButAddGFS.Image", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Поиск локализованной строки, похожей на Создать Xml.
    '''</summary>
    Friend ReadOnly Property XmlCreate() As String
        Get
            Return ResourceManager.GetString("XmlCreate", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Поиск локализованного ресурса типа System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Безымянный1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Безымянный1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
End Module
