' Lets the user choose an area type and then one entry from cboNumbers, and hands the matching
' block references back to the caller. On load it reads each type's numbers and texts from the
' drawing with GetParcelValues and preselects the first type that has any. Button1 turns the
' chosen entry into ObjectIds with GetParcelBlockIds and fills MyBlockID, BlockName and
' isAllSelected, which the caller reads after the form closes. cboNumbers entry 0 means all
' entries; the entries after it are the type's numbers, then its texts.
Imports Autodesk.AutoCAD.DatabaseServices

Public Class frmDeclareDigitLn
    ' Containers to hold the values read from the drawing
    Dim type1Numbers As New List(Of Object)
    Dim type1Texts As New List(Of Object)
    Dim type2Numbers As New List(Of Object)
    Dim type2Texts As New List(Of Object)
    Dim type3Numbers As New List(Of Object)
    Dim type4Numbers As New List(Of Object)
    Dim type5Texts As New List(Of Object)

    ''' <summary>
    ''' Set True on load and cleared only by a successful Button1 click, so closing the form any
    ''' other way reports a cancel.
    ''' </summary>
    Public isCancelled As Boolean
    Friend isAllSelected As Boolean
    Dim mBlockName As String = "ARP-Area"
    ' Block references collected for the selection
    Friend MyBlockID As List(Of ObjectId) = New List(Of ObjectId)
    Friend BlockName As String

    Public Sub New()
        InitializeComponent()
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf TypeParcel_SelectedIndexChanged
    End Sub

    Private Sub Function_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults to cancelled until Button1 finds at least one block.
        isCancelled = True

        TypeParcel.Items.Add("Area Type 1")
        TypeParcel.Items.Add("Area Type 2")
        TypeParcel.Items.Add("Area Type 3")
        TypeParcel.Items.Add("Area Type 4")
        TypeParcel.Items.Add("Area Type 5")

        ' The calls passing False fill the text lists; the others fill the number lists.
        type1Numbers = GetParcelValues("AS-ARP-Area-S", CStr(AreaLayers(20)))
        type1Texts = GetParcelValues("AS-ARP-Area-S", CStr(AreaLayers(30)), False)

        type3Numbers = GetParcelValues("ARP-Area-U", CStr(AreaLayers(50)))
        type4Numbers = GetParcelValues("ARP-Area-P", CStr(AreaLayers(60)))
        type2Numbers = GetParcelValues("ARP-Area-M", CStr(AreaLayers(70)))
        type2Texts = GetParcelValues("ARP-Area-M", CStr(AreaLayers(70)), False)
        type5Texts = GetParcelValues("AS-ARP-Area-S", CStr(AreaLayers(50)), False)

        ' Select the first area type that has data
        If type1Numbers.Count > 0 Then
            TypeParcel.SelectedIndex = 0
        ElseIf type1Texts.Count > 0 Then
            TypeParcel.SelectedIndex = 0
        ElseIf type2Numbers.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf type2Texts.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf type3Numbers.Count > 0 Then
            TypeParcel.SelectedIndex = 2
        ElseIf type4Numbers.Count > 0 Then
            TypeParcel.SelectedIndex = 3
        ElseIf type5Texts.Count > 0 Then
            TypeParcel.SelectedIndex = 4
        Else
            ' With no data at all, type 1 is still selected.
            TypeParcel.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Leaves isCancelled True.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    '' formats each coordinate of the string
    Private Function FormatChangeListPath(ByVal mstr As String) As String
        ' take the comma out of the text string
        Dim strNum As String() = mstr.Split(",".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)

        ' check if the element = 1 
        ' that means no comma
        If strNum.Length = 1 Then Return ""

        If strNum(0).Length > 7 Then
            strNum(0) = Mid(strNum(0), 2, 6)
        ElseIf strNum(0).Length < 7 Then
            strNum(0) = strNum(0).PadLeft(7, "0"c)
        End If

        If strNum(1).Length > 7 Then
            strNum(1) = Mid(strNum(1), 2, 6)
        ElseIf strNum(1).Length < 7 Then
            strNum(1) = strNum(1).PadLeft(7, "0"c)
        End If
        If strNum.Length > 2 Then
            If strNum(2).Length > 7 Then
                strNum(2) = Mid(strNum(2), 2, 6)
            ElseIf strNum(2).Length < 7 Then
                strNum(2) = strNum(2).PadLeft(7, "0"c)
            End If
        End If
        If strNum.Length > 3 Then
            If strNum(3).Length > 7 Then
                strNum(3) = Mid(strNum(3), 2, 6)
            ElseIf strNum(3).Length < 7 Then
                strNum(3) = strNum(3).PadLeft(7, "0"c)
            End If
        End If


        If strNum.Length = 2 Then
            Return strNum(0) & "," & strNum(1)
        ElseIf strNum.Length = 3 Then
            Dim newStringParcel(4) As String
            newStringParcel(0) = strNum(0)
            newStringParcel(1) = ","
            newStringParcel(2) = strNum(1)
            newStringParcel(3) = ","
            newStringParcel(4) = strNum(2)
            Return String.Concat(newStringParcel)
        ElseIf strNum.Length = 4 Then
            Dim newStringParcel(6) As String
            newStringParcel(0) = strNum(0)
            newStringParcel(1) = ","
            newStringParcel(2) = strNum(1)
            newStringParcel(3) = ","
            newStringParcel(4) = strNum(2)
            newStringParcel(5) = ","
            newStringParcel(6) = strNum(3)
            Return String.Concat(newStringParcel)
        End If

        ' Reached only with five or more fields, which returns the input unchanged.
        Return mstr

    End Function

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A locked area stops the click before any lookup or state change.
        If IsAreaLocked(cboNumbers.Text, mBlockName, False) Then Return
        If cboNumbers.SelectedIndex < 0 Then Return
        isAllSelected = False

        If TypeParcel.SelectedIndex = 0 Then
            ' Collect the block references as objectid
            If cboNumbers.SelectedIndex = 0 Then
                MyBlockID = GetParcelBlockIds("AS-ARP-Area-S", CStr(AreaLayers(20)), 0)
                MyBlockID.AddRange(GetParcelBlockIds("AS-ARP-Area-S", CStr(AreaLayers(30)), False, ""))
                isAllSelected = True
            ElseIf type1Numbers.Count >= cboNumbers.SelectedIndex Then
                MyBlockID = GetParcelBlockIds("AS-ARP-Area-S", CStr(AreaLayers(20)), CInt(type1Numbers(cboNumbers.SelectedIndex - 1)))
            Else
                MyBlockID = GetParcelBlockIds("AS-ARP-Area-S", CStr(AreaLayers(30)), False, CStr(type1Texts(cboNumbers.SelectedIndex - 1 - type1Numbers.Count)))
            End If
            BlockName = CStr(AreaLayers(20))
        End If

        If TypeParcel.SelectedIndex = 1 Then
            ' Collect the block references as objectid
            If cboNumbers.SelectedIndex = 0 Then
                ' Type 2 takes its numbers and its texts from the same layer.
                MyBlockID = GetParcelBlockIds("ARP-Area-M", CStr(AreaLayers(70)), 0)
                MyBlockID.AddRange(GetParcelBlockIds("ARP-Area-M", CStr(AreaLayers(70)), False, ""))
                isAllSelected = True
            ElseIf type2Numbers.Count >= cboNumbers.SelectedIndex Then
                MyBlockID = GetParcelBlockIds("ARP-Area-M", CStr(AreaLayers(70)), CInt(type2Numbers(cboNumbers.SelectedIndex - 1)))
            Else
                MyBlockID = GetParcelBlockIds("ARP-Area-M", CStr(AreaLayers(70)), False, CStr(type2Texts(cboNumbers.SelectedIndex - 1 - type2Numbers.Count)))
            End If
            BlockName = CStr(AreaLayers(70))
        End If

        If TypeParcel.SelectedIndex = 2 Then
            ' Collect the block references as objectid
            If cboNumbers.SelectedIndex = 0 Then
                MyBlockID = GetParcelBlockIds("ARP-Area-U", CStr(AreaLayers(50)), 0)
                isAllSelected = True
            End If
            BlockName = CStr(AreaLayers(50))
        End If

        If TypeParcel.SelectedIndex = 3 Then
            ' Collect the block references as objectid
            If cboNumbers.SelectedIndex = 0 Then
                MyBlockID = GetParcelBlockIds("ARP-Area-P", CStr(AreaLayers(60)), 0)
                isAllSelected = True
            Else
                ' Entry n reads type4Numbers(n - 1), because type 4 has no text list.
                MyBlockID = GetParcelBlockIds("ARP-Area-P", CStr(AreaLayers(60)), CInt(type4Numbers(cboNumbers.SelectedIndex - 1)))
            End If
            BlockName = CStr(AreaLayers(60))
        End If

        If TypeParcel.SelectedIndex = 4 Then
            ' Collect the block references as objectid
            If cboNumbers.SelectedIndex = 0 Then
                MyBlockID = GetParcelBlockIds("AS-ARP-Area-S", CStr(AreaLayers(50)), False, "")
                isAllSelected = True
            Else
                ' Type 5 looks blocks up by text only, so entry n reads type5Texts(n - 1).
                MyBlockID = GetParcelBlockIds("AS-ARP-Area-S", CStr(AreaLayers(50)), False, CStr(type5Texts(cboNumbers.SelectedIndex - 1)))
            End If
            BlockName = CStr(AreaLayers(50))
        End If

        ' Nothing found, keep the dialog open
        If MyBlockID.Count < 1 Then Return

        isCancelled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Or evaluates both operands, so IsAreaRenamed runs even for entry 0.
    ''' </summary>
    Private Sub cboNumbers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNumbers.SelectedIndexChanged
        ' Use the selection to enable or disable the rename option
        If cboNumbers.SelectedIndex = 0 Or IsAreaRenamed(cboNumbers.Text, mBlockName, False) Then
            chkNotRename.Checked = False
            chkNotRename.Enabled = False
        ElseIf HasParcelAreas(cboNumbers.Text, mBlockName, False) Then
            chkNotRename.Checked = True
            chkNotRename.Enabled = False
        Else
            chkNotRename.Enabled = True
        End If
    End Sub

End Class
