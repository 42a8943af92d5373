' The global module's state the files read (spelled AddinManager in 38 files, AssemblySet in 14) and its members that no file holds.
Imports Teigha.DatabaseServices

Partial Module AssemblySet
    ''' <summary>The licence flag: False until the licence check sets it.</summary>
    Public eo As Boolean
    Public ek As Boolean
    Public es As Boolean
    Public em As String = ""
    Public el As String = ""
    Public eq As String = ""
    Public en As Date
    Public er As ObjectId
    Public et As List(Of ObjectId)
    ''' <summary>The 101 settings slots DatabaseStack loads and saves.</summary>
    Public ep As String() = New String(100) {}
    Public layerNames As String()
    Public ParamNames As String()
    Public uriDisposed As Integer
    Public container As Integer

    ''' <summary>Lets the dialogs' cancel buttons be clicked between items of a long run.</summary>
    Public Sub acd()
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Module

Partial Module AssemblySet
    ''' <summary>ActivatorSet's spelling of acd: its progress step ends with it as DiskFactory's ends with acd.</summary>
    Public Sub ace()
        acd()
    End Sub
End Module

Partial Module AssemblySet
    ''' <summary>WindowSet's spelling of the settings slots (004's frmSelObjTable reads GroupSettings.GroupNames, its alias of the same slots, at these places).</summary>
    Public ReadOnly Property ColorKeys As String()
        Get
            Return ep
        End Get
    End Property
End Module
