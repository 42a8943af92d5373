' Stand-in for the spreadsheet program reached through CreateObject("Excel.Application") (the real
' one is not to be had). It has the members the parts call; every change is written at once to a
' real file, an XML spreadsheet "BookN.xml" (one Worksheet element a sheet) in the folder named by
' the environment variable EXCEL_STANDIN_DIR, or else the current folder.
' The Visual Basic run-time's CreateObject finds this class by its ProgId in the folder of the
' assembly that calls it (the plug-in's output folder) or of the host program.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml

Namespace ExcelStandIn
    <ProgId("Excel.Application"), ComVisible(True)>
    Public Class Application
        Private Shared books As Integer
        Private ReadOnly workbookList As New List(Of Workbook)
        Public Property Visible As Boolean
        Public Property WindowState As Integer
        Public Property DisplayAlerts As Boolean = True

        ''' <summary>The active workbook's sheets (a workbook is started when there is none).</summary>
        Public ReadOnly Property Sheets(Optional index As Object = Nothing) As Object
            Get
                If workbookList.Count = 0 Then
                    books += 1
                    workbookList.Add(New Workbook("Book" & books))
                End If
                Dim s = workbookList(workbookList.Count - 1).Sheets
                If index Is Nothing Then Return s
                Return s(index)
            End Get
        End Property
    End Class

    Public Class Workbook
        Friend ReadOnly Name As String
        Friend ReadOnly Sheets As Sheets
        Friend Sub New(name As String)
            Me.Name = name
            Sheets = New Sheets(Me)
        End Sub

        Friend ReadOnly Property FilePath As String
            Get
                Dim dir = Environment.GetEnvironmentVariable("EXCEL_STANDIN_DIR")
                If String.IsNullOrEmpty(dir) Then dir = Environment.CurrentDirectory
                Return Path.Combine(dir, Name & ".xml")
            End Get
        End Property

        ''' <summary>Writes the workbook as an XML spreadsheet.</summary>
        Friend Sub Save()
            Const ss = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim settings As New XmlWriterSettings With {.Indent = True}
            Using w = XmlWriter.Create(FilePath, settings)
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, ss)
                For Each sheet In Sheets.List
                    w.WriteStartElement("Worksheet", ss)
                    w.WriteAttributeString("Name", ss, sheet.Name)
                    w.WriteStartElement("Table", ss)
                    For Each r In sheet.Values.Keys.Select(Function(k) k.Item1).Distinct().OrderBy(Function(k) k)
                        w.WriteStartElement("Row", ss)
                        w.WriteAttributeString("Index", ss, r.ToString())
                        For Each kv In sheet.Values.Where(Function(x) x.Key.Item1 = r).OrderBy(Function(x) x.Key.Item2)
                            w.WriteStartElement("Cell", ss)
                            w.WriteAttributeString("Index", ss, kv.Key.Item2.ToString())
                            w.WriteStartElement("Data", ss)
                            Dim isNumber = TypeOf kv.Value Is Double OrElse TypeOf kv.Value Is Integer OrElse TypeOf kv.Value Is Long OrElse TypeOf kv.Value Is Decimal OrElse TypeOf kv.Value Is Single OrElse TypeOf kv.Value Is Short
                            w.WriteAttributeString("Type", ss, If(isNumber, "Number", "String"))
                            w.WriteString(Convert.ToString(kv.Value, Globalization.CultureInfo.InvariantCulture))
                            w.WriteEndElement()
                            w.WriteEndElement()
                        Next
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            End Using
        End Sub
    End Class

    ''' <summary>A workbook's sheets, indexed from 1 or by name; a new workbook has three.</summary>
    Public Class Sheets
        Implements IEnumerable
        Friend ReadOnly List As New List(Of Worksheet)
        Private ReadOnly book As Workbook
        Friend Sub New(book As Workbook)
            Me.book = book
            For i = 1 To 3
                List.Add(New Worksheet(book, "Sheet" & i))
            Next
        End Sub
        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                If TypeOf index Is String Then Return List.First(Function(s) String.Equals(s.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
                Return List(CInt(index) - 1)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly book As Workbook
        Private sheetName As String
        Friend ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Friend Sub New(book As Workbook, name As String)
            Me.book = book
            sheetName = name
        End Sub
        Public Property Name As String
            Get
                Return sheetName
            End Get
            Set(value As String)
                sheetName = value
                book.Save()
            End Set
        End Property
        ''' <summary>The cell at row and column (both from 1).</summary>
        Public ReadOnly Property Cells(row As Object, column As Object) As Range
            Get
                Return New Range(Me, CInt(row), CInt(column))
            End Get
        End Property
        Friend Sub SetValue(row As Integer, column As Integer, value As Object)
            Dim key = Tuple.Create(row, column)
            If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                Values.Remove(key)
            Else
                Values(key) = value
            End If
            book.Save()
        End Sub
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row As Integer, column As Integer
        Friend Sub New(sheet As Worksheet, row As Integer, column As Integer)
            If row < 1 OrElse column < 1 Then Throw New COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
            Me.sheet = sheet
            Me.row = row
            Me.column = column
        End Sub
        Public Property Value As Object
            Get
                Dim v As Object = Nothing
                sheet.Values.TryGetValue(Tuple.Create(row, column), v)
                Return v
            End Get
            Set(v As Object)
                sheet.SetValue(row, column, v)
            End Set
        End Property
    End Class
End Namespace
