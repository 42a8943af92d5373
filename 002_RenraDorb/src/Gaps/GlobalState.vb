' The global module's state the files read (spelled AddinManager in 38 files, AssemblySet in 14), and members called under other spellings of the ones that exist (DeploymentLoader, WindowFactory, ImageResolver).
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
    Public ep As String()
    Public layerNames As String()
    Public ParamNames As String()
    Public ColorKeys As String()
    Public uriDisposed As Integer
    Public container As Integer
    Public ReadOnly Property ee As DeploymentLoader
        Get
            Return deployLoader
        End Get
    End Property
    Public ReadOnly Property eh As NodeProvider
        Get
            Return mLeMng
        End Get
    End Property

    ''' <summary>Number text for the parsers that follow: either decimal mark becomes the current culture's.</summary>
    Public Function PublishBuilder(ByVal text As String) As String
        Dim mark As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Return text.Replace(",", mark).Replace(".", mark)
    End Function

    Public Function EnableControl(ByVal text As String) As String
        Return PublishBuilder(text)
    End Function

    ''' <summary>Lets the dialogs' cancel buttons be clicked between items of a long run.</summary>
    Public Sub acd()
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Module

Partial Module WindowFactory
    Public Function NavigateReference(ByVal groupName As String) As Boolean
        Return AddGroup(groupName)
    End Function

    Public Sub NavigateReference(ByVal groupName As String, ByVal selectable As Boolean)
        SetGroupSelectable(groupName, selectable)
    End Sub

    Public Sub NavigateReference(ByVal groupName As String, ByVal entitiesInList As List(Of ObjectId), ByVal entityToAdd As ObjectId)
        MoveToGroup(groupName, entitiesInList, entityToAdd)
    End Sub

    Public Function acm(ByVal groupName As String) As List(Of ObjectId)
        Return GetGroupMembers(groupName)
    End Function
End Module

Partial Public Class DeploymentLoader
    Public Function NavigateReference() As Boolean
        Return NavigateCondition()
    End Function

    Public Function aae() As System.Windows.Forms.Form
        Return aaf()
    End Function
End Class

Partial Friend Class ClientEventArgs
    ''' <summary>The licence check the dialogs and DeploymentLoader ask: the gate's own check.</summary>
    Friend Shared Function NavigateCondition() As Boolean
        Return Directory.NavigateReference()
    End Function
End Class

Partial Module DatabaseStack
    ''' <summary>Whether the drawing is ready for the commands (IsActive, read under this name).</summary>
    Public Function NavigateReference() As Boolean
        Return IsActive
    End Function

    Public Function CloseToolbox(ByVal vertices As List(Of ConfigStream), ByVal layerName As String, ByVal constantWidth As Integer, ByVal close As Boolean) As ObjectId
        Return DrawPolyline(vertices, layerName, constantWidth, close)
    End Function
End Module

Partial Friend Class StreamInvoker
    Friend Shared Function acu(ByRef number As Integer, ByRef flag As Boolean) As String
        Return ImageResolver.acu(number, flag)
    End Function

    Friend Shared Function acv(ByRef number As Integer, ByRef flag As Boolean) As String
        Return ImageResolver.act(number, flag)
    End Function
End Class
