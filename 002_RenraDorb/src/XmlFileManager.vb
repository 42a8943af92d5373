' Lets the user pick a category and an entry number, reads the matching data with ReadSetData, and
' closes the form with the results in public fields. Load fills one number list per category from
' the FileNames entries and selects the first category that has data. Choosing a category runs
' ToggleStream, and cboNumbers then indexes into that category's lists. Button1 reads the data and
' fills CreatId, strCreat and CheckRename. It sets FlagReaded only when at least one ObjectId came
' back.
Imports Teigha.DatabaseServices

Partial Public Class XmlFileManager
#Region "クラス宣言部"
    ''' <summary>
    ''' Each list holds the entry numbers of one FileNames entry. A Sub list shares a category with
    ''' the list above it, and its items come after that list's items in cboNumbers.
    ''' </summary>
    Private Type1List As New List(Of Object)
    Private Type1SubList As New List(Of Object)
    Private Type2List As New List(Of Object)
    Private Type2SubList As New List(Of Object)
    Private Type3List As New List(Of Object)
    Private Type4List As New List(Of Object)
    Private Type5List As New List(Of Object)

    ''' <summary>
    ''' Starts False in Load and becomes True only after a read that returned IDs, so the caller can
    ''' tell a finished read from a cancelled one.
    ''' </summary>
    Public FlagReaded As Boolean
    ''' <summary>
    ''' True only when the first cboNumbers item was read, which loads every entry of the category.
    ''' </summary>
    Friend CheckRename As Boolean

    Private Title As String = ""
    ''' <summary>
    ''' The ObjectIds returned by the last read. It keeps its old contents when a branch of
    ''' Button1_Click performs no read.
    ''' </summary>
    Friend CreatId As New List(Of ObjectId)
    ''' <summary>
    ''' The FileNames entry of the category that was read last.
    ''' </summary>
    Friend strCreat As String
#End Region

#Region "コンストラクタ"
    Public Sub New()
        InitializeComponent()
        ' The handler is attached before Load runs, so setting SelectedIndex in Load already
        ' triggers ToggleStream.
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf ToggleStream
    End Sub
#End Region

#Region "ファイル名リストのセット"
    Private Sub XmlFileManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FlagReaded = False
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        ' The number lists are loaded before any SelectedIndex is set, because the handler that
        ' runs next can depend on them.
        Type1List = GetNumberList("", CStr(FileNames(0)))
        Type1SubList = GetNumberList("", CStr(FileNames(1)), True)
        Type3List = GetNumberList("", CStr(FileNames(4)))
        Type4List = GetNumberList("", CStr(FileNames(5)))
        Type2List = GetNumberList("", CStr(FileNames(2)))
        Type2SubList = GetNumberList("", CStr(FileNames(3)), True)
        Type5List = GetNumberList("", CStr(FileNames(6)), True)

        '読込データの有無の確認
        If Type1List.Count > 0 Then
            ' Main and Sub lists share one category, so either of them having data selects it.
            ' When all lists are empty, category 0 is selected.
            TypeParcel.SelectedIndex = 0
        ElseIf Type1SubList.Count > 0 Then
            TypeParcel.SelectedIndex = 0
        ElseIf Type2List.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf Type2SubList.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf Type3List.Count > 0 Then
            TypeParcel.SelectedIndex = 2
        ElseIf Type4List.Count > 0 Then
            TypeParcel.SelectedIndex = 3
        ElseIf Type5List.Count > 0 Then
            TypeParcel.SelectedIndex = 4
        Else
            TypeParcel.SelectedIndex = 0
        End If
    End Sub
#End Region

#Region "キャンセル処理"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
#End Region

#Region "ファイル名の取得"
    ''' <summary>
    ''' Turns each of the first four segments of Name into three characters. A segment worth over
    ''' 999 keeps only its first three characters, and one under 100 is padded with zeros. Two to
    ''' four segments are joined back together; any other count returns Name unchanged.
    ''' </summary>
    Private Function GetSortKey(ByVal Name As String) As String
        Dim SecondFile As String() = Name.Split("".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        If SecondFile.Length = 0 Then
            Return ""
        End If
        ' For example, "7" becomes "007", "1234" becomes "123", and "250" stays "250".
        If Val(SecondFile(0)) > 999 Then
            SecondFile(0) = Mid(SecondFile(0), 1, 3)
        ElseIf Val(SecondFile(0)) < 100 Then
            SecondFile(0) = SecondFile(0).PadLeft(3, "0"c)
        End If
        If SecondFile.Length > 1 Then
            If Val(SecondFile(1)) > 999 Then
                SecondFile(1) = Mid(SecondFile(1), 1, 3)
            ElseIf Val(SecondFile(1)) < 100 Then
                SecondFile(1) = SecondFile(1).PadLeft(3, "0"c)
            End If
        End If
        If SecondFile.Length > 2 Then
            If Val(SecondFile(2)) > 999 Then
                SecondFile(2) = Mid(SecondFile(2), 1, 3)
            ElseIf Val(SecondFile(2)) < 100 Then
                SecondFile(2) = SecondFile(2).PadLeft(3, "0"c)
            End If
        End If
        If SecondFile.Length > 3 Then
            If Val(SecondFile(3)) > 999 Then
                SecondFile(3) = Mid(SecondFile(3), 1, 3)
            ElseIf Val(SecondFile(3)) < 100 Then
                SecondFile(3) = SecondFile(3).PadLeft(3, "0"c)
            End If
        End If
        If SecondFile.Length = 2 Then
            Return SecondFile(0) & "" & SecondFile(1)
        End If
        If SecondFile.Length = 3 Then
            Return SecondFile(0) & "" & SecondFile(1) & "" & SecondFile(2)
        End If
        If SecondFile.Length = 4 Then
            Return SecondFile(0) & "" & SecondFile(1) & "" & SecondFile(2) & "" & SecondFile(3)
        End If
        Return Name
    End Function
#End Region

#Region "読込処理"
    ''' <summary>
    ''' The branches run one after another, and at most one of them matches the selected category.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Choosing the item equal to Title leaves the form open without reading anything.
        If cboNumbers.SelectedItem = Title Then
            Exit Sub
        End If
        CheckRename = False
        If TypeParcel.SelectedIndex = 0 Then
            ' Item 0 reads the whole main file with key 0 and then adds the whole Sub file to the
            ' result.
            If cboNumbers.SelectedIndex = 0 Then
                CreatId = ReadSetData("", CStr(FileNames(0)), 0)
                CreatId.AddRange(ReadSetData("", CStr(FileNames(1)), True, ""))
                CheckRename = True
            ElseIf Type1List.Count >= cboNumbers.SelectedIndex Then
                CreatId = ReadSetData("", CStr(FileNames(0)), CInt(Type1List(cboNumbers.SelectedIndex - 1)))
            Else
                ' With 3 entries in Type1List, index 5 gives Type1SubList(5 - 1 - 3), which is
                ' Type1SubList(1).
                CreatId = ReadSetData("", CStr(FileNames(1)), True, CStr(Type1SubList(cboNumbers.SelectedIndex - 1 - Type1List.Count)))
            End If
            strCreat = CStr(FileNames(0))
        End If
        If TypeParcel.SelectedIndex = 1 Then
            If cboNumbers.SelectedIndex = 0 Then
                CreatId = ReadSetData("", CStr(FileNames(2)), 0)
                CreatId.AddRange(ReadSetData("", CStr(FileNames(3)), True, ""))
                CheckRename = True
            ElseIf Type2List.Count >= cboNumbers.SelectedIndex Then
                CreatId = ReadSetData("", CStr(FileNames(2)), CInt(Type2List(cboNumbers.SelectedIndex - 1)))
            Else
                CreatId = ReadSetData("", CStr(FileNames(3)), True, CStr(Type2SubList(cboNumbers.SelectedIndex - 1 - Type2List.Count)))
            End If
            strCreat = CStr(FileNames(2))
        End If
        If TypeParcel.SelectedIndex = 2 Then
            ' For this category only item 0 triggers a read.
            If cboNumbers.SelectedIndex = 0 Then
                CreatId = ReadSetData("", CStr(FileNames(4)), 0)
                CheckRename = True
            End If
            strCreat = CStr(FileNames(4))
        End If
        If TypeParcel.SelectedIndex = 3 Then
            If cboNumbers.SelectedIndex = 0 Then
                CreatId = ReadSetData("", CStr(FileNames(5)), 0)
                CheckRename = True
            Else
                CreatId = ReadSetData("", CStr(FileNames(5)), CInt(Type4List(cboNumbers.SelectedIndex - 1)))
            End If
            strCreat = CStr(FileNames(5))
        End If
        If TypeParcel.SelectedIndex = 4 Then
            If cboNumbers.SelectedIndex = 0 Then
                CreatId = ReadSetData("", CStr(FileNames(6)), True, "")
                CheckRename = True
            Else
                CreatId = ReadSetData("", CStr(FileNames(6)), True, CStr(Type5List(cboNumbers.SelectedIndex - 1)))
            End If
            strCreat = CStr(FileNames(6))
        End If
        ' An empty result keeps the form open, and FlagReaded stays False.
        If CreatId.Count < 1 Then
            Exit Sub
        End If
        FlagReaded = True
        Me.Close()
    End Sub
#End Region

#Region "チェックボックス関連"
    ''' <summary>
    ''' Item 0 and the Title item clear and lock chkNotRename. Any other item checks it and unlocks
    ''' it.
    ''' </summary>
    Private Sub cboNumbers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNumbers.SelectedIndexChanged
        If cboNumbers.SelectedIndex = 0 Or cboNumbers.SelectedItem = Title Then
            chkNotRename.Checked = False
            chkNotRename.Enabled = False
        ElseIf cboNumbers.SelectedItem <> Title Then
            chkNotRename.Checked = True
            chkNotRename.Enabled = True
        Else
            chkNotRename.Enabled = True
        End If
    End Sub
#End Region

End Class
