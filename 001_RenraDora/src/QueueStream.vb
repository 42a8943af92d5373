' Gives the code a Settings property, usable without the module name, that returns the MySettings
' object from PageSerializer.FreeView on each read.
Option Strict On
Option Explicit On


<Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Module QueueStream
    
    <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
    Friend ReadOnly Property Settings() As Global.RenraDor.a.My.MySettings
        Get
            Return PageSerializer.FreeView()
        End Get
    End Property
End Module
