' Own types that the files use and no file declares; only the members called.
Imports Autodesk.AutoCAD.DatabaseServices

''' <summary>A point or segment record: coordinates, tag and number texts, the entity it came from.</summary>
Public Structure AssemblyScope
    Public lockInitialized As Double
    Public windowCollection As Double
    Public urlInstance As Double
    Public aq As Integer
    Public ar As Object
    Public at As Integer
    Public au As String
    Public av As String
    Public aw As Object
    Public ax As Object
    Public ay As Boolean
    Public az As Boolean
    Public logSet As Double
    Public outputID As Double
    ''' <summary>The position of the point in its outline, as another version of AssistantManager numbers it.</summary>
    Public Index As Integer
    ''' <summary>The X coordinate under the other version's name.</summary>
    Public Property X As Double
        Get
            Return lockInitialized
        End Get
        Set(ByVal value As Double)
            lockInitialized = value
        End Set
    End Property
    ''' <summary>The X coordinate under the other build's name.</summary>
    Public Property uriDisposed As Double
        Get
            Return lockInitialized
        End Get
        Set(ByVal value As Double)
            lockInitialized = value
        End Set
    End Property
    ''' <summary>The Y coordinate under the other build's name.</summary>
    Public Property uriLength As Double
        Get
            Return windowCollection
        End Get
        Set(ByVal value As Double)
            windowCollection = value
        End Set
    End Property
    ''' <summary>A value the other build's files keep with the point.</summary>
    Public userDataCache As Double
    ''' <summary>The Y coordinate under the other version's name.</summary>
    Public Property Y As Double
        Get
            Return windowCollection
        End Get
        Set(ByVal value As Double)
            windowCollection = value
        End Set
    End Property
    ''' <summary>logSet under the other build's name.</summary>
    Public Property idList As Double
        Get
            Return logSet
        End Get
        Set(ByVal value As Double)
            logSet = value
        End Set
    End Property
    ''' <summary>outputID under the other build's name.</summary>
    Public Property logHeader As Double
        Get
            Return outputID
        End Get
        Set(ByVal value As Double)
            outputID = value
        End Set
    End Property
End Structure

''' <summary>An element of the arrays BookmarkContext hands on.</summary>
Public Class BuilderStack
End Class

''' <summary>An element of the arrays BookmarkContext hands on.</summary>
Public Class ClientSettings
End Class

''' <summary>An entry of the block lists EditorHelper groups.</summary>
Public Class ControlAttribute
End Class

''' <summary>An entry that FormInvoker sorts by lockInitialized.</summary>
Public Class ContextList
    Public lockInitialized As Object
End Class

''' <summary>Grid insertion point.</summary>
Public Class GridPoint
    Public X As Double
    Public Y As Double
End Class

''' <summary>Scale and angle of a block to insert.</summary>
Public Class BlockInsertData
    Public Scale As Double
    Public Angle As Double
End Class

''' <summary>Report window: the report body and the summary line.</summary>
Public Class RegistryType
    Inherits System.Windows.Forms.Form
    Private ReadOnly body As New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = System.Windows.Forms.ScrollBars.Both, .Dock = System.Windows.Forms.DockStyle.Fill}
    Private ReadOnly summary As New System.Windows.Forms.Label With {.Dock = System.Windows.Forms.DockStyle.Bottom, .AutoSize = False, .Height = 24}
    Public Sub New()
        Controls.Add(body)
        Controls.Add(summary)
    End Sub
    Public Function UncheckView() As System.Windows.Forms.TextBox
        Return body
    End Function
    Public Function ReduceProject() As System.Windows.Forms.Label
        Return summary
    End Function
End Class

''' <summary>Login window of the online activation: login and password.</summary>
Public Class PageList
    Inherits System.Windows.Forms.Form
    Private ReadOnly login As New System.Windows.Forms.TextBox With {.Top = 12, .Left = 12, .Width = 240}
    Private ReadOnly password As New System.Windows.Forms.TextBox With {.Top = 40, .Left = 12, .Width = 240, .UseSystemPasswordChar = True}
    Private ReadOnly ok As New System.Windows.Forms.Button With {.Top = 70, .Left = 96, .Text = "OK", .DialogResult = System.Windows.Forms.DialogResult.OK}
    Private ReadOnly cancel As New System.Windows.Forms.Button With {.Top = 70, .Left = 177, .Text = "Cancel", .DialogResult = System.Windows.Forms.DialogResult.Cancel}
    Private ReadOnly remember As New System.Windows.Forms.CheckBox With {.Top = 70, .Left = 12, .Width = 80}
    Public Sub New()
        Controls.AddRange(New System.Windows.Forms.Control() {login, password, ok, cancel, remember})
        AcceptButton = ok
        CancelButton = cancel
    End Sub
    Public Function CloneMemory() As System.Windows.Forms.TextBox
        Return login
    End Function
    Public Function UncheckView() As System.Windows.Forms.TextBox
        Return password
    End Function
    Public Function FormatGroup() As System.Windows.Forms.CheckBox
        Return remember
    End Function
End Class

''' <summary>The progress window CasoMain holds: its caption is the file name, CloneMemory gives its bar, ve is the flag CasoMain reads back.</summary>
Public Class ContextLayout
    Inherits System.Windows.Forms.Form
    Public ve As Boolean
    Private ReadOnly bar As New System.Windows.Forms.ProgressBar With {.Dock = System.Windows.Forms.DockStyle.Fill}
    Public Sub New()
        Controls.Add(bar)
    End Sub
    Public Function CloneMemory() As System.Windows.Forms.ProgressBar
        Return bar
    End Function
End Class
