' Members PartitionDesigner reaches in ActivatorDictionary (this build's frmContourParcelCut) under names its file does not declare: each returns the control or field frmContourParcelCut's member of the same role returns.

Partial Public Class ActivatorDictionary

    Friend Property hy As StubTable
        Get
            Return SymbolSet
        End Get
        Set(ByVal value As StubTable)
            SymbolSet = value
        End Set
    End Property

    Friend Property hz As List(Of Integer)
        Get
            Return SymbolIDs
        End Get
        Set(ByVal value As List(Of Integer))
            SymbolIDs = value
        End Set
    End Property

    ''' <summary>ComboBox1, as in frmContourParcelCut.</summary>
    Friend Function Quote() As System.Windows.Forms.ComboBox
        Return ComboBox1
    End Function

    ''' <summary>CheckBox1, as in frmContourParcelCut.</summary>
    Friend Function BuildPlugin() As System.Windows.Forms.CheckBox
        Return CheckBox1
    End Function

    ''' <summary>TextBox1, as in frmContourParcelCut.</summary>
    Friend Function PrintNetwork() As System.Windows.Forms.TextBox
        Return TextBox1
    End Function

    ''' <summary>txtAngle, as in frmContourParcelCut.</summary>
    Friend Function ExitConnection() As System.Windows.Forms.TextBox
        Return txtAngle
    End Function

    ''' <summary>txtXmlArea, as in frmContourParcelCut.</summary>
    Friend Function CopyDisk() As System.Windows.Forms.TextBox
        Return txtXmlArea
    End Function

End Class

''' <summary>
''' The helpers ActivatorDictionary's code calls by readable names. Where this part holds the same
''' job (as AssistantManager's helpers of the same shape do), the helper hands on to it; the others
''' are in no file of this part.
''' </summary>
Partial Public Class ActivatorDictionary

    Private Sub EraseEntities(ByVal ids As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId), ByVal keep As Autodesk.AutoCAD.DatabaseServices.ObjectId)
        Throw New NotSupportedException("ActivatorDictionary.EraseEntities: it is in no file of this part")
    End Sub

    Private Function GetPolylineVertices(ByVal polylineId As Autodesk.AutoCAD.DatabaseServices.ObjectId, ByVal layerName As String, ByVal flag As Boolean, ByVal mode As Integer) As List(Of AssemblyScope)
        Return TemplateScope.GetVertices(polylineId, layerName, flag, mode)
    End Function

    ''' <summary>The partition run over this form's settings (frmContourParcelCut calls RegistryOptions with itself).</summary>
    Private Function CreatePartitions(ByVal settings As ActivatorDictionary) As List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
        Return PartitionDesigner.FreeView(settings)
    End Function

    Private Sub Display(ByVal maxX As Double, ByVal minX As Double, ByVal maxY As Double, ByVal minY As Double)
        VectorSettings.ZoomWindow(maxX, minX, maxY, minY)
    End Sub

    Private Function GetTurnDirection(ByVal x1 As Double, ByVal y1 As Double, ByVal centreX As Double, ByVal centreY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        Return FormInvoker.ReduceProject(x1, y1, centreX, centreY, x2, y2)
    End Function

End Class
