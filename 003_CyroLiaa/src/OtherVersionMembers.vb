' Members of other versions and proxies that the files call, written with the part's own functions or the host calls they stand for.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Module ToolboxAttribute
    ''' <summary>
    ''' The first line of the list whose ends are (x1, y1) and (x2, y2) in either direction, as
    ''' NodeInfo matches line ends; an empty line when none matches.
    ''' </summary>
    Friend Function ReduceProject(ByVal lineList As List(Of ServerSettings), ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As ServerSettings
        Dim index As Long = NodeInfo.ReduceProject(lineList.ToArray(), x1, y1, x2, y2)
        If index >= 0 AndAlso index < lineList.Count Then Return lineList(CInt(index))
        Return New ServerSettings()
    End Function
End Module

Partial Class WindowService
    ''' <summary>The preview polyline the outline jig draws (the same proxy as ReduceProject).</summary>
    Friend Shared Function MoveWindow() As Polyline
        Return ReduceProject()
    End Function
End Class

Friend Module RegionAnalysis
    ''' <summary>The user's selection of the objects that make the region.</summary>
    Friend Function UserSelectRegionDWG(ByVal editor As Editor) As PromptSelectionResult
        Return editor.GetSelection()
    End Function
End Module

Partial Friend Module LayerTools
    ''' <summary>The ids of the objects on the layer; empty when there are none.</summary>
    Friend Function GetLayerObjects(ByVal layerName As String) As List(Of ObjectId)
        Dim ids As New List(Of ObjectId)
        Dim filter As New SelectionFilter(New TypedValue() {New TypedValue(CInt(DxfCode.LayerName), layerName)})
        Dim result As PromptSelectionResult = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.SelectAll(filter)
        If result.Status = PromptStatus.OK Then ids.AddRange(result.Value.GetObjectIds())
        Return ids
    End Function
End Module

Partial Friend Module OtherVersion
    ''' <summary>
    ''' The angle at (x2, y2) turning clockwise from (x1, y1) to (x3, y3), in degrees from 0 to 360:
    ''' NodeInfo's signed angle of the three points, turned to degrees. Below 180 exactly where the
    ''' same walk in 004's contour form finds that angle negative and reverses the outline.
    ''' </summary>
    Friend Function GetAngle(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, ByVal y3 As Double) As Double
        Dim angle As Double = -NodeInfo.ReduceProject(x1, y1, x2, y2, x3, y3) * 180 / Math.PI
        If angle < 0 Then angle += 360
        Return angle
    End Function

    ' The contour form's helpers under this version's names (the same lines of 004's contour form
    ' call FuncForGroup.RemoveObjects, WindowLayout.BatchBuildCommand and DatabaseQueue's group
    ' points): the last preview outline is erased, the new one drawn, the group's point blocks read.
    Friend Function UCSMatrix(ByVal list As List(Of ObjectId), ByVal id As ObjectId) As Object
        Return ConditionFactory.ReduceProject(list, id)
    End Function

    Friend Function SetUcs(ByVal connector As frmSelectContourAreaUpdate, ByVal commit As Boolean) As ObjectId
        Return AssemblyType.ReduceProject(connector, commit)
    End Function

    Friend Function GetWindowPointList(ByVal groupName As Object, ByVal useAlternate As Boolean) As List(Of FormSerializer)
        Return PageToken.ReduceProject(groupName, useAlternate)
    End Function

    ''' <summary>The settings slot of the area layers (the part's settings, Builder.fp).</summary>
    Friend Function AreaLayers(ByVal index As Integer) As Object
        Return Builder.fp(index)
    End Function
End Module

Partial Public Class frmSelObjProperty
    ''' <summary>
    ''' Fills cboNumbers for the chosen category: one entry for the whole category, then its
    ''' numbers and then its names, in the order CommandButton1_Click maps indices back. With no
    ''' values and an empty group of the category's text only the clearPoint entry is listed.
    ''' Category 2 lists the whole-category entry alone.
    ''' </summary>
    Private Sub TypeParcel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        cboNumbers.Items.Clear()
        Dim numbers As New List(Of Object)
        Dim names As New List(Of Object)
        Select Case TypeParcel.SelectedIndex
            Case 0 : numbers = Hunting : names = Keys
            Case 1 : numbers = Monument : names = Editionname
            Case 2 : numbers = reasonSet
            Case 3 : numbers = sellerID
            Case 4 : names = windowHeader
            Case 5 : names = logo
            Case 6 : names = profileObject
        End Select
        If numbers.Count = 0 And names.Count = 0 And ConditionFactory.acu(TypeParcel.Text) = 0 Then
            cboNumbers.Items.Add(clearPoint)
        Else
            cboNumbers.Items.Add("")
            If TypeParcel.SelectedIndex <> 2 Then
                For Each number As Object In numbers
                    cboNumbers.Items.Add(number.ToString())
                Next
                For Each name As Object In names
                    cboNumbers.Items.Add(name.ToString())
                Next
            End If
        End If
        cboNumbers.SelectedIndex = 0
    End Sub
End Class

Partial Module PathConverter
    ''' <summary>
    ''' Turns the outline's vertices to start at the start vertex the numbering pass stored on the
    ''' object (the index after the name TemplateProvider writes it under); without it the order
    ''' stays.
    ''' </summary>
    Friend Sub ReduceProject(ByRef vertices As List(Of FormSerializer), ByVal id As ObjectId)
        Dim data As List(Of Object) = FormQueue.ReduceProject(VectorDesigner.ReduceProject(14185), id, Nothing, Nothing)
        If data.Count > 1 AndAlso vertices.Count > 0 Then
            vertices = NodeInfo.ReduceProject(vertices, CInt(data(1)))
        End If
    End Sub
End Module

Partial Class ConditionList
    ''' <summary>value = index, compared late-bound (the point's tag against the line number).</summary>
    Friend Shared Function OrderBookmark(ByVal value As Object, ByVal index As Object) As Boolean
        Return Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(value, index, False)
    End Function
End Class

Partial Class DockingPaneHelper
    Friend Shared Function ReduceProject(ByVal value As Object) As Double
        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
    End Function
End Class

Partial Module Builder
    ''' <summary>
    ''' Erases the point blocks of the list that stand at the target's place (within 0.00001) and,
    ''' with checkNumber, carry no plain number; each erased point gets the erased mark (13360) as
    ''' its number and is moved to -10000, -10000.
    ''' </summary>
    Friend Sub ReduceProject(ByVal target As FormSerializer, ByRef points As List(Of FormSerializer), ByVal checkNumber As Boolean)
        ErasePoints(points, checkNumber, Function(vertex As FormSerializer) Math.Abs(vertex.lockInitialized - target.lockInitialized) < 0.00001 And Math.Abs(vertex.windowCollection - target.windowCollection) < 0.00001)
    End Sub

    ''' <summary>Erases the point blocks of the whole list in the same way.</summary>
    Friend Sub OrderBookmark(ByRef points As List(Of FormSerializer), ByVal checkNumber As Boolean)
        ErasePoints(points, checkNumber, Function(vertex As FormSerializer) True)
    End Sub

    Private Sub ErasePoints(ByRef points As List(Of FormSerializer), ByVal checkNumber As Boolean, ByVal atPlace As Func(Of FormSerializer, Boolean))
        If points.Count = 0 Then Exit Sub
        Dim db As Database = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            For k As Integer = 0 To points.Count - 1
                Try
                    Dim vertex As FormSerializer = points(k)
                    Dim numberValue As Double = 0
                    If checkNumber Then numberValue = fe.ReduceProject(vertex.au)
                    If atPlace(vertex) And numberValue = 0 AndAlso TypeOf vertex.ar Is ObjectId AndAlso Not CType(vertex.ar, ObjectId).IsNull Then
                        Dim ent As Entity = CType(trans.GetObject(CType(vertex.ar, ObjectId), OpenMode.ForWrite, True), Entity)
                        If Not ent.IsErased Then
                            ent.Erase()
                            vertex.au = VectorDesigner.ReduceProject(13360)
                            vertex.lockInitialized = -10000
                            vertex.windowCollection = -10000
                            points(k) = vertex
                        End If
                    End If
                Catch ex As System.Exception
                End Try
            Next
            trans.Commit()
        End Using
    End Sub
End Module

Partial Public Class PartitionEditor
    ''' <summary>
    ''' The table numbers that the labels of the group carry after the prefix, sorted (TemplateProvider's
    ''' list), with one number past the last added as the bound of the list the form offers, as the
    ''' same list of 004's numbering form ends.
    ''' </summary>
    Private Function NavigateLine(ByVal prefix As String, ByVal groupName As String) As List(Of Object)
        Dim numbers As List(Of Object) = TemplateProvider.GetParcelValues(prefix, groupName)
        If numbers.Count <> 0 Then numbers.Add(CLng(numbers(numbers.Count - 1)) + 1)
        Return numbers
    End Function
End Class

Partial Public Class frmDeclareDigitLn
    ''' <summary>
    ''' Fills cboNumbers for the chosen area type, in the order Button1_Click maps indices back:
    ''' the entry for the whole type, then the type's numbers (shown after its block name), then its
    ''' names. Type 3 lists the whole-type entry alone; a type with no values lists one empty entry.
    ''' The same filler of 004's twin form (frmDeclareDigitLn) fills its list this way.
    ''' </summary>
    Private Sub TypeParcel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        cboNumbers.Items.Clear()
        Dim numbers As New List(Of Object)
        Dim names As New List(Of Object)
        Dim prefix As String = ""
        Select Case TypeParcel.SelectedIndex
            Case 0 : numbers = type1Numbers : names = type1Texts : prefix = "AS-ARP-Area-S"
            Case 1 : numbers = type2Numbers : names = type2Texts : prefix = "ARP-Area-M"
            Case 2 : numbers = type3Numbers : prefix = "ARP-Area-U"
            Case 3 : numbers = type4Numbers : prefix = "ARP-Area-P"
            Case 4 : names = type5Texts
        End Select
        cboNumbers.Items.Add("")
        If numbers.Count <> 0 Or names.Count <> 0 Then
            If TypeParcel.SelectedIndex <> 2 Then
                For Each number As Object In numbers
                    cboNumbers.Items.Add(prefix & number.ToString())
                Next
                For Each name As Object In names
                    cboNumbers.Items.Add(name.ToString())
                Next
            End If
        End If
        cboNumbers.SelectedIndex = 0
    End Sub
End Class

Partial Public Class frmGridGeo
    ''' <summary>
    ''' The grid steps from the degree, minute and second fields, as 004's twin frmGridGeo.ReadGridStep
    ''' reads them: hasError is set (never reset) when a field fails to parse (the field takes the
    ''' focus), on minutes or seconds of 60 or more, on a zero step or one above 90 (latitude) or 180
    ''' (longitude), or on an empty zone.
    ''' </summary>
    Private Sub UpdateFunction(ByRef stepLng As Double, ByRef stepLat As Double, ByRef hasError As Boolean)
        On Error GoTo EDIT1
        Dim latDeg As Double = Convert.ToInt32(txtGridLat1.Text)
        On Error GoTo EDIT2 : Dim lngDeg As Double = Convert.ToInt32(txtGridLng1.Text)
        On Error GoTo EDIT3 : Dim latMin As Double = Convert.ToInt32(txtGridLat2.Text)
        On Error GoTo EDIT4 : Dim lngMin As Double = Convert.ToInt32(txtGridLng2.Text)
        On Error GoTo EDIT5 : Dim latSec As Double = Convert.ToDouble(txtGridLat3.Text)
        On Error GoTo EDIT6 : Dim lngSec As Double = Convert.ToDouble(txtGridLng3.Text)
        stepLat = latDeg + (latMin / 60) + (latSec / 3600)
        stepLng = lngDeg + (lngMin / 60) + (lngSec / 3600)
        If latSec >= 60 Or lngSec >= 60 Or latMin >= 60 Or lngMin >= 60 Then hasError = True
        If stepLat > 90 Or stepLat = 0 Then hasError = True
        If stepLng > 180 Or stepLng = 0 Then hasError = True
        If txtGridZone42.Text = "" Then hasError = True
        Exit Sub
EDIT1:
        txtGridLat1.Focus() : hasError = True : Exit Sub
EDIT2:
        txtGridLng1.Focus() : hasError = True : Exit Sub
EDIT3:
        txtGridLat2.Focus() : hasError = True : Exit Sub
EDIT4:
        txtGridLng2.Focus() : hasError = True : Exit Sub
EDIT5:
        txtGridLat3.Focus() : hasError = True : Exit Sub
EDIT6:
        txtGridLng3.Focus() : hasError = True
    End Sub
End Class
