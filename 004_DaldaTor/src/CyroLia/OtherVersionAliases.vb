' Members of this version under the other version's names: NetworkToken's helpers, settings slots and routines, and the CyroLia.Common modules.
Imports DaldaTor

Namespace CyroLia.c

    Partial Module NetworkToken
        Friend ReadOnly Property CommonFunc As ClassMyFunc
            Get
                Return cf
            End Get
        End Property
        Friend ReadOnly Property latitude As ClassOtherRumbFunc
            Get
                Return ci
            End Get
        End Property
        Friend ReadOnly Property LineSearch As ClassFuncExcel1
            Get
                Return ck
            End Get
        End Property

        ' The 101 settings slots (cq) under the other version's names.
        Friend Property Partition(ByVal i As Integer) As Object
            Get
                Return cq(i)
            End Get
            Set(ByVal value As Object)
                cq(i) = value
            End Set
        End Property
        Friend ReadOnly Property nUserFunction(ByVal i As Integer) As Object
            Get
                Return cq(i)
            End Get
        End Property
        Friend ReadOnly Property c4(ByVal i As Integer) As Object
            Get
                Return cq(i)
            End Get
        End Property
        Friend ReadOnly Property m_NameList(ByVal i As Integer) As Object
            Get
                Return cq(i)
            End Get
        End Property
        Friend ReadOnly Property settingsValues(ByVal i As Integer) As Object
            Get
                Return cq(i)
            End Get
        End Property
        Friend ReadOnly Property ssetCache(ByVal i As Integer) As Object
            Get
                Return cq(i)
            End Get
        End Property
        Friend ReadOnly Property wCmd(ByVal i As Integer) As Object
            Get
                Return cq(i)
            End Get
        End Property
        Friend ReadOnly Property GetComponentData(ByVal i As Integer) As Object
            Get
                Return cq(i)
            End Get
        End Property

        Friend WriteOnly Property anchorAreaInitialized As Boolean
            Set(ByVal value As Boolean)
                ct = value
            End Set
        End Property

        Friend Sub ApplySettings()
            MenuSettings.yo()
        End Sub
        Friend Sub ClearUserCmd()
            yf()
        End Sub
    End Module

    Partial Module MenuSettings
        Sub DisplayImage()
            yo()
        End Sub
    End Module

    Partial Public Class ClassFuncExcel1
        Function SearchLine(ByVal lines As List(Of MyLine), ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As MyLine
            Return DeploymentAttribute.BatchBuildCommand(lines, x1, y1, x2, y2)
        End Function
    End Class

End Namespace

Namespace CyroLia.Common

    Friend Module StringTables
        Function StringTable(ByVal index As Integer) As String
            Return CyroLia.c.SolutionStream.BatchBuildCommand(index)
        End Function
        Function AcMapEbrWR(ByVal index As Integer) As String
            Return CyroLia.c.SolutionStream.BatchBuildCommand(index)
        End Function
        Function AcMapN4Drv(ByVal i As Integer) As Object
            Return CyroLia.c.NetworkToken.cq(i)
        End Function
    End Module

    Friend Module GroupSettings
        ReadOnly Property GroupNames(ByVal i As Integer) As Object
            Get
                Return CyroLia.c.NetworkToken.cq(i)
            End Get
        End Property
        Sub LoadSettings()
            CyroLia.c.MenuSettings.BatchBuildCommand()
        End Sub
    End Module

    Friend Module ParameterCheck
        Function IsValid() As Boolean
            Return CyroLia.c.MenuSettings.BatchBuildCommand()
        End Function
        ReadOnly Property ParameterFile As Object
            Get
                Return CyroLia.c.MenuSettings.userData
            End Get
        End Property
    End Module

    Friend Module SelectionHelper
        Sub PickObjects(ByVal form As System.Windows.Forms.Form, ByRef ids As List(Of Teigha.DatabaseServices.ObjectId))
            CyroLia.c.FileHelper.BatchBuildCommand(form, ids)
        End Sub
    End Module

End Namespace
