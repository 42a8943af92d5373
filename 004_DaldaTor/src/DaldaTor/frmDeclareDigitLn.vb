' A dialog has the user pick one of five kinds of entity grouping and then one entry within it,
' and it collects the matching object ids for the caller. On load it caches each kind's numbered
' entries (GetTableNumbers) and named entries (GetParcelNames). The kind combo's change handler
' rebuilds cboNumbers from those caches, with a whole-kind entry at index 0, or only the nocon
' placeholder when the kind is empty. Button1 maps the chosen index back into the caches, fetches
' ids into Lns, and sets SelectedLy, isUCS and Continue1, which the caller reads after the form
' closes.
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.Runtime
Imports Teigha.DatabaseServices
Imports Teigha.Geometry

Namespace DaldaTor
Public Class frmDeclareDigitLn
    ''' <summary>
    ''' TypeList and cblockList feed kind 0. In cboNumbers the numbered entries come first and the
    ''' named ones follow, and Button1's index arithmetic depends on that order.
    ''' </summary>
    Dim TypeList As List(Of Object) = New List(Of Object)
    Dim cblockList As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' LayerList and cLayerList feed kind 1, with the same numbered-then-named layout in
    ''' cboNumbers.
    ''' </summary>
    Dim LayerList As List(Of Object) = New List(Of Object)
    Dim cLayerList As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Only ID's length is consulted: kind 2 offers just the whole-kind entry.
    ''' </summary>
    Dim ID As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Count is a list field, so Me.Count.Count is its length.
    ''' </summary>
    Dim Count As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Named entries for kind 4, listed after the whole-kind entry.
    ''' </summary>
    Dim variables As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Reset to False on load and set True only when Button1 found at least one id. Closing through
    ''' Button2 or the window leaves it False.
    ''' </summary>
    Public Continue1 As Boolean
    ''' <summary>
    ''' True only when the index-0 whole-kind entry produced the selection.
    ''' </summary>
    Friend isUCS As Boolean
    ''' <summary>
    ''' Placeholder text shown when a kind has no entries. Button1 and
    ''' cboNumbers_SelectedIndexChanged compare against it by value to detect that case.
    ''' </summary>
    Dim nocon As String = AcMapEbrWR(36351)
    ''' <summary>
    ''' Result ids, replaced on every successful Button1 pass.
    ''' </summary>
    Friend Lns As List(Of ObjectId) = New List(Of ObjectId)
    Friend SelectedLy As String


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' The order in which items are added to TypeParcel defines kind indexes 0 to 4 used by every
    ''' handler.
    ''' </summary>
    Private Sub frmDeclareDigitLn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Continue1 = False
        Me.TypeParcel.Items.Add(AcMapEbrWR(36091))
        Me.TypeParcel.Items.Add(AcMapEbrWR(36134))
        Me.TypeParcel.Items.Add(AcMapEbrWR(36151))
        Me.TypeParcel.Items.Add(AcMapEbrWR(36228))
        Me.TypeParcel.Items.Add(AcMapEbrWR(36281))

        ' Cache every kind's entries once, so that switching kinds only rebuilds the combo.
        Me.TypeList = GetTableNumbers(AcMapEbrWR(8761), AcMapN4Drv(25).ToString)
        Me.cblockList = GetParcelNames(AcMapEbrWR(8761), AcMapN4Drv(25).ToString, False)
        Me.ID = GetTableNumbers(AcMapEbrWR(8752), AcMapN4Drv(58).ToString)
        Me.Count = GetTableNumbers(AcMapEbrWR(8777), AcMapN4Drv(57).ToString)
        Me.LayerList = GetTableNumbers(AcMapEbrWR(8768), AcMapN4Drv(71).ToString)
        Me.cLayerList = GetParcelNames(AcMapEbrWR(8768), AcMapN4Drv(71).ToString, False)
        Me.variables = GetParcelNames(AcMapEbrWR(8761), AcMapN4Drv(77).ToString, False)

        ' Preselect the first kind, checked in order 0 to 4, that has any entry. For example, if
        ' only Count has items, kind 3 is chosen. Moving SelectedIndex off its initial -1 raises
        ' TypeParcel_SelectedIndexChanged, which fills cboNumbers.
        If Me.TypeList.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 0
        ElseIf Me.cblockList.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 0
        ElseIf Me.LayerList.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 1
        ElseIf Me.cLayerList.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 1
        ElseIf Me.ID.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 2
        ElseIf Me.Count.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 3
        ElseIf Me.variables.Count > 0 Then
            Me.TypeParcel.SelectedIndex = 4
        Else
            ' With no entries anywhere, kind 0 is still selected so that the combo shows the
            ' placeholder.
            Me.TypeParcel.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Clearing the combo resets its SelectedIndex to -1, so the assignment at the end raises
    ''' cboNumbers_SelectedIndexChanged.
    ''' </summary>
    Private Sub TypeParcel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeParcel.SelectedIndexChanged
        Me.cboNumbers.Items.Clear()
        Dim Flag As Long = 0

        If Me.TypeParcel.SelectedIndex = 0 Then
            ' Any error while filling the combo skips to the next statement, leaving a partial
            ' list instead of raising.
            On Error Resume Next
            ' Both lists empty means only the placeholder is shown.
            If Me.TypeList.Count = 0 And Me.cblockList.Count = 0 Then
                Me.cboNumbers.Items.Add(nocon)
                Flag = 1
            Else
                Dim i As Long
                ' Index 0 is the whole-kind entry. Indexes 1 to TypeList.Count map to TypeList(k -
                ' 1), each shown with the kind's prefix string, and later indexes map into
                ' cblockList.
                Me.cboNumbers.Items.Add(AcMapEbrWR(36324))
                For i = 0 To Me.TypeList.Count - 1
                    Me.cboNumbers.Items.Add(AcMapEbrWR(8761) + TypeList(i).ToString)
                Next
                For i = 0 To Me.cblockList.Count - 1
                    Me.cboNumbers.Items.Add(cblockList(i).ToString)
                Next
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 1 Then
            On Error Resume Next
            If Me.LayerList.Count = 0 And Me.cLayerList.Count = 0 Then
                Me.cboNumbers.Items.Add(nocon)
                Flag = 1
            Else
                Dim i As Long
                Me.cboNumbers.Items.Add(AcMapEbrWR(36324))
                For i = 0 To Me.LayerList.Count - 1
                    Me.cboNumbers.Items.Add(AcMapEbrWR(8768) + LayerList(i).ToString)
                Next
                For i = 0 To Me.cLayerList.Count - 1
                    Me.cboNumbers.Items.Add(cLayerList(i).ToString)
                Next
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 2 Then
            ' Kind 2 never lists individual IDs; only the whole-kind entry or the placeholder
            ' appears.
            On Error Resume Next
            If Me.ID.Count = 0 Then
                Me.cboNumbers.Items.Add(nocon)
                Flag = 1
            Else
                Me.cboNumbers.Items.Add(AcMapEbrWR(36324))
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 3 Then
            On Error Resume Next
            If Me.Count.Count = 0 Then
                Me.cboNumbers.Items.Add(nocon)
                Flag = 1
            Else
                Dim i As Long
                Me.cboNumbers.Items.Add(AcMapEbrWR(36324))
                For i = 0 To Me.Count.Count - 1
                    Me.cboNumbers.Items.Add(AcMapEbrWR(8777) + Count(i).ToString)
                Next
            End If
        ElseIf Me.TypeParcel.SelectedIndex = 4 Then
            On Error Resume Next
            If Me.variables.Count = 0 Then
                Me.cboNumbers.Items.Add(nocon)
                Flag = 1
            Else
                Dim i As Long
                Me.cboNumbers.Items.Add(AcMapEbrWR(36324))
                For i = 0 To Me.variables.Count - 1
                    Me.cboNumbers.Items.Add(AcMapEbrWR(8761) + variables(i).ToString)
                Next
            End If
        End If
        ' Every branch adds at least one item, so index 0 is always valid here.
        Me.cboNumbers.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Closes without setting Continue1, so the caller treats it as cancelled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Gathers distinct values from element 7 of each group entity's info list. A value is kept
    ''' only when it does not contain filterText. InStr returns 0 when the text is absent, and 1
    ''' when filterText is empty, so an empty filter keeps nothing.
    ''' </summary>
    Private Function GetNumberList(ByVal filterText As String, ByVal groupName As String) As List(Of Object)
        Dim ObjectIds As List(Of ObjectId) = New List(Of ObjectId)
        Dim EntInfo As List(Of Object) = New List(Of Object)
        Dim mList As List(Of Object) = New List(Of Object)
        Dim i As Integer
        Dim CurrentLayer As String
        IsGroup(groupName)
        ObjectIds = GetGroupSSet(groupName)
        ' From here, a failing statement (a missing document, an unreadable entity) is skipped
        ' rather than raised.
        On Error Resume Next
        Dim CmdDoc As HostMgd.ApplicationServices.Document = _
            HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim Cmddb As Teigha.DatabaseServices.Database = CmdDoc.Database

        Using Trans As Teigha.DatabaseServices.Transaction = Cmddb.TransactionManager.StartTransaction()
            Dim Ent As Entity
            For i = 0 To ObjectIds.Count - 1
                Ent = Trans.GetObject(ObjectIds(i), OpenMode.ForRead)
                EntInfo = CyroLia.c.StreamSet.BatchBuildCommand(AcMapEbrWR(5611), ObjectIds(i))
                ' Info lists shorter than eight items carry no element 7 and are ignored.
                If EntInfo.Count >= 8 Then
                    CurrentLayer = EntInfo(7)
                    If InStr(CurrentLayer, filterText) <= 0 Then
                        If Not mList.Contains(CurrentLayer) Then mList.Add(CurrentLayer)
                    End If
                End If
            Next i
            ' A non-empty list is first ordered by SortOneArray, then mList.Sort with
            ' CompareNormalized decides the final order.
            If mList.Count Then
                Dim auint() As Object = {}
                Dim bbs() As Object = mList.ToArray
                NetworkToken.CommonFunc.SortOneArray(bbs, 0, mList.Count - 1)
                mList.Clear()
                mList.AddRange(bbs)
            End If
            mList.Sort(AddressOf CompareNormalized)
            GetNumberList = mList
            ' Commit closes out the read-only transaction before the Using block disposes it.
            Trans.Commit()
        End Using
    End Function

    ''' <summary>
    ''' Splits numText on any character of the separator string S and fixes field widths to 2, 2, 7
    ''' and 6 by padding left with zeros or cutting from the right. Fields "5", "123", "42" become
    ''' "05", "12", "0000042", rejoined with S. Fewer than two fields returns an empty string, and
    ''' more than four returns numText unchanged.
    ''' </summary>
    Private Function NormalizeNumber(ByVal numText As String) As String
        Dim vItems() As String
        vItems = numText.Split(AcMapEbrWR(3768).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
        If vItems.Length <= 1 Then
            Return ""
        End If
        If vItems(0).Length > 2 Then
            vItems(0) = vItems(0).Substring(0, 2)
        ElseIf vItems(0).Length < 2 Then
            vItems(0) = vItems(0).PadLeft(2, "0")
        End If
        If vItems(1).Length > 2 Then
            vItems(1) = vItems(1).Substring(0, 2)
        ElseIf vItems(1).Length < 2 Then
            vItems(1) = vItems(1).PadLeft(2, "0")
        End If
        If vItems.Length > 2 Then
            If vItems(2).Length > 7 Then
                vItems(2) = vItems(2).Substring(0, 7)
            ElseIf vItems(2).Length < 7 Then
                vItems(2) = vItems(2).PadLeft(7, "0")
            End If
        End If
        If vItems.Length > 3 Then
            If vItems(3).Length > 6 Then
                vItems(3) = vItems(3).Substring(0, 6)
            ElseIf vItems(3).Length < 6 Then
                vItems(3) = vItems(3).PadLeft(6, "0")
            End If
        End If
        If vItems.Length = 2 Then
            NormalizeNumber = vItems(0) + AcMapEbrWR(3768) + vItems(1)
        ElseIf vItems.Length = 3 Then
            NormalizeNumber = vItems(0) + AcMapEbrWR(3768) + vItems(1) + AcMapEbrWR(3768) + vItems(2)
        ElseIf vItems.Length = 4 Then
            NormalizeNumber = vItems(0) + AcMapEbrWR(3768) + vItems(1) + AcMapEbrWR(3768) + vItems(2) + AcMapEbrWR(3768) + vItems(3)
        Else
            NormalizeNumber = numText
        End If
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The placeholder means there is nothing to fetch; the form stays open.
        If Me.cboNumbers.SelectedItem = nocon Then Exit Sub
        isUCS = False
        If Me.TypeParcel.SelectedIndex = 0 Then
            ' The whole-kind entry fetches every numbered entry (table value -1) plus every named
            ' one (empty name) and marks isUCS.
            If Me.cboNumbers.SelectedIndex = 0 Then
                Me.Lns = GetParcelIdsByTable(AcMapEbrWR(8761), AcMapN4Drv(25).ToString, -1)
                Me.Lns.AddRange(GetParcelIdsByName(AcMapEbrWR(8761), AcMapN4Drv(25).ToString, False, ""))
                isUCS = True
            ElseIf Me.TypeList.Count >= Me.cboNumbers.SelectedIndex Then
                Me.Lns = GetParcelIdsByTable(AcMapEbrWR(8761), AcMapN4Drv(25).ToString, CInt(Me.TypeList(Me.cboNumbers.SelectedIndex - 1)))
            Else
                Me.Lns = GetParcelIdsByName(AcMapEbrWR(8761), AcMapN4Drv(25).ToString, False, _
                    Me.cblockList(Me.cboNumbers.SelectedIndex - 1 - Me.TypeList.Count))
            End If
            Me.SelectedLy = AcMapN4Drv(25)
        End If
        If Me.TypeParcel.SelectedIndex = 1 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                Me.Lns = GetParcelIdsByTable(AcMapEbrWR(8768), AcMapN4Drv(71).ToString, -1)
                Me.Lns.AddRange(GetParcelIdsByName(AcMapEbrWR(8768), AcMapN4Drv(71).ToString, False, ""))
                isUCS = True
            ElseIf Me.LayerList.Count >= Me.cboNumbers.SelectedIndex Then
                Me.Lns = GetParcelIdsByTable(AcMapEbrWR(8768), AcMapN4Drv(71).ToString, CInt(Me.LayerList(Me.cboNumbers.SelectedIndex - 1)))
            Else
                Me.Lns = GetParcelIdsByName(AcMapEbrWR(8768), AcMapN4Drv(71).ToString, False, _
                    Me.cLayerList(Me.cboNumbers.SelectedIndex - 1 - Me.LayerList.Count))
            End If
            Me.SelectedLy = AcMapN4Drv(71)
        End If
        ' Kind 2 only ever offers index 0, so only the whole-kind fetch exists.
        If Me.TypeParcel.SelectedIndex = 2 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                Me.Lns = GetParcelIdsByTable(AcMapEbrWR(8752), AcMapN4Drv(58).ToString, -1)
                isUCS = True
            End If
            Me.SelectedLy = AcMapN4Drv(58)
        End If
        If Me.TypeParcel.SelectedIndex = 3 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                Me.Lns = GetParcelIdsByTable(AcMapEbrWR(8777), AcMapN4Drv(57).ToString, -1)
                isUCS = True
            Else
                ' Index k maps to Count(k - 1), converted with CInt before the table lookup.
                Me.Lns = GetParcelIdsByTable(AcMapEbrWR(8777), AcMapN4Drv(57).ToString, CInt(Me.Count(Me.cboNumbers.SelectedIndex - 1)))
            End If
            Me.SelectedLy = AcMapN4Drv(57)
        End If
        If Me.TypeParcel.SelectedIndex = 4 Then
            If Me.cboNumbers.SelectedIndex = 0 Then
                Me.Lns = GetParcelIdsByName(AcMapEbrWR(8761), AcMapN4Drv(77).ToString, False, "")
                isUCS = True
            Else
                Me.Lns = GetParcelIdsByName(AcMapEbrWR(8761), AcMapN4Drv(77).ToString, False, Me.variables(Me.cboNumbers.SelectedIndex - 1))
            End If
            Me.SelectedLy = AcMapN4Drv(77)
        End If
        ' Empty results keep the dialog open with Continue1 still False.
        If Me.Lns.Count < 1 Then
            Exit Sub
        End If
        Continue1 = True
        Me.Close()
    End Sub

    Private Sub cboNumbers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNumbers.SelectedIndexChanged
        ' The whole-kind entry unchecks chkNotRename and a specific entry checks it; both leave it
        ' editable. The placeholder disables it.
        If Me.cboNumbers.SelectedIndex = 0 And Me.cboNumbers.SelectedItem <> nocon Then
            Me.chkNotRename.Checked = False
            Me.chkNotRename.Enabled = True
        Else
            If Me.cboNumbers.SelectedItem <> nocon Then
                Me.chkNotRename.Checked = True
                Me.chkNotRename.Enabled = True
            Else
                Me.chkNotRename.Enabled = False
            End If
        End If
    End Sub
End Class
End Namespace
