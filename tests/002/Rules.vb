' Rules of 002_RenraDorb's code that needs no constants table: the plane geometry of the area command
' and the file-signing form's list and button rules, the grid dialog's bounds and the XData layout reader.
Imports System.Reflection
Imports System.Windows.Forms
Imports RenraDor.b
Imports Xunit

Namespace Part002
    Public Class Rules
        Private Shared ReadOnly Plugin As Assembly = GetType(DeviceSite).Assembly
        Private Const Any As BindingFlags = BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

        Private Shared Function P(x As Double, y As Double) As ConfigStream
            Return New ConfigStream With {.pathPosition = x, .uriCache = y}
        End Function

        Private Shared Function CallModule(typeName As String, name As String, types As Type(), ParamArray args As Object()) As Object
            Dim m = Plugin.GetType(typeName, True).GetMethod(name, Any, Nothing, types, Nothing)
            Assert.NotNull(m)
            Return m.Invoke(Nothing, args)
        End Function

        Private Shared ReadOnly Four As Type() = {GetType(ConfigStream), GetType(ConfigStream), GetType(ConfigStream), GetType(ConfigStream)}
        Private Shared ReadOnly Three As Type() = {GetType(ConfigStream), GetType(ConfigStream), GetType(ConfigStream)}

        <Fact>
        Public Sub TheDeterminantIsCrossWise()
            Assert.Equal(-2.0, CDbl(CallModule("RenraDor.b.PathSerializer", "NavigateReference", {GetType(Double), GetType(Double), GetType(Double), GetType(Double)}, 1.0, 2.0, 3.0, 4.0)))
        End Sub

        <Fact>
        Public Sub TheGapBetweenParallelSegmentsDoesNotDependOnTheirDirection()
            ' Same direction: the normals agree and the gap is 0 - (-2).
            Assert.Equal(2.0, CDbl(CallModule("RenraDor.b.PathSerializer", "CloseToolbox", Four, P(0, 0), P(1, 0), P(0, 2), P(1, 2))), 12)
            ' The second segment reversed: its normal is turned to agree, so the gap stays 2.
            Assert.Equal(2.0, CDbl(CallModule("RenraDor.b.PathSerializer", "CloseToolbox", Four, P(0, 0), P(1, 0), P(1, 2), P(0, 2))), 12)
            ' The measure does not depend on the length of the segments.
            Assert.Equal(2.0, CDbl(CallModule("RenraDor.b.PathSerializer", "CloseToolbox", Four, P(0, 0), P(5, 0), P(0, 2), P(0.5, 2))), 12)
        End Sub

        <Fact>
        Public Sub TheDistanceToALineIsMeasuredToItsExtension()
            Assert.Equal(5.0, CDbl(CallModule("RenraDor.b.PathSerializer", "NavigateReference", Three, P(3, 5), P(0, 0), P(1, 0))), 12)
            ' Beyond the end of the segment and below it: still the perpendicular offset, without sign.
            Assert.Equal(4.0, CDbl(CallModule("RenraDor.b.PathSerializer", "NavigateReference", Three, P(10, -4), P(0, 0), P(1, 0))), 12)
            ' A slanted line: (0,2) lies sqrt(2) from the line y = x.
            Assert.Equal(Math.Sqrt(2), CDbl(CallModule("RenraDor.b.PathSerializer", "NavigateReference", Three, P(0, 2), P(0, 0), P(3, 3))), 12)
        End Sub

        <Fact>
        Public Sub TheVectorRunsFromTheFirstPointToTheSecond()
            Dim v = CType(CallModule("RenraDor.b.DatabaseDictionary", "NavigateReference", {GetType(ConfigStream), GetType(ConfigStream)}, P(1, 2), P(4, -2)), ConfigStream)
            Assert.Equal(3.0, v.pathPosition)
            Assert.Equal(-4.0, v.uriCache)
        End Sub

        <Fact>
        Public Sub ALayoutWithABlankValueIsReadWithIndexZero()
            Dim file = IO.Path.Combine(AppContext.BaseDirectory, "layout002.txt")
            IO.File.WriteAllText(file, "LINE 0,0 10,0" & vbLf)
            Dim db = HostMgd.ApplicationServices.Application.DocumentManager.Open(file).Database
            Dim id As Teigha.DatabaseServices.ObjectId
            Using tr = db.TransactionManager.StartTransaction()
                Dim apps = CType(tr.GetObject(db.RegAppTableId, Teigha.DatabaseServices.OpenMode.ForWrite), Teigha.DatabaseServices.RegAppTable)
                Dim app As New Teigha.DatabaseServices.RegAppTableRecord() With {.Name = "LAYOUT"}
                apps.Add(app)
                tr.AddNewlyCreatedDBObject(app, True)
                Dim bt = CType(tr.GetObject(db.BlockTableId, Teigha.DatabaseServices.OpenMode.ForRead), Teigha.DatabaseServices.BlockTable)
                Dim ms = CType(tr.GetObject(bt(Teigha.DatabaseServices.BlockTableRecord.ModelSpace), Teigha.DatabaseServices.OpenMode.ForRead), Teigha.DatabaseServices.BlockTableRecord)
                For Each entityId As Teigha.DatabaseServices.ObjectId In ms
                    id = entityId
                Next
                Dim line = CType(tr.GetObject(id, Teigha.DatabaseServices.OpenMode.ForWrite), Teigha.DatabaseServices.Entity)
                line.XData = New Teigha.DatabaseServices.ResultBuffer(New Teigha.DatabaseServices.TypedValue(1001, "LAYOUT"),
                    New Teigha.DatabaseServices.TypedValue(1000, ""), New Teigha.DatabaseServices.TypedValue(1000, "a"),
                    New Teigha.DatabaseServices.TypedValue(1000, "5"), New Teigha.DatabaseServices.TypedValue(1000, "b"))
                tr.Commit()
            End Using
            Dim args As Object() = {"LAYOUT", id, Nothing, Nothing}
            Dim headers = CType(CallModule("RenraDor.b.FunctionLayout", "GetTableLayout",
                {GetType(String), GetType(Teigha.DatabaseServices.ObjectId), GetType(List(Of Integer)).MakeByRefType(), GetType(List(Of Object)).MakeByRefType()}, args), List(Of Object))
            Assert.Equal(New Object() {"", "5"}, headers.ToArray())
            Assert.Equal({0, 5}, CType(args(2), List(Of Integer)).ToArray())
        End Sub
    End Class

    ''' <summary>The file-signing form (Rumb_EncryptData): the buttons follow the two lists.</summary>
    Public Class SigningForm
        Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

        Private Shared Sub Handler(form As Form, name As String)
            Dim m = form.GetType().GetMethod(name, Any)
            If m.GetParameters().Length = 0 Then
                m.Invoke(form, Nothing)
            Else
                m.Invoke(form, {form, EventArgs.Empty})
            End If
        End Sub

        <Fact>
        Public Sub SigningNeedsAFileAndACertificate()
            Using form As New frmEncryptedData()
                Dim files = Control(Of ListBox)(form, "ListFiles")
                Dim certificates = Control(Of ListBox)(form, "ListSertificates")
                Dim sign = Control(Of Button)(form, "ButNext")
                Dim deleteAll = Control(Of Button)(form, "ButDeleteAll")
                Dim delete = Control(Of Button)(form, "ButDelete")
                certificates.Items.Clear()

                files.Items.Add("a.pdf")
                Handler(form, "CheckButtons")
                Assert.True(deleteAll.Enabled)
                Assert.True(delete.Enabled)
                Assert.False(sign.Enabled)

                certificates.Items.Add("certificate")
                Handler(form, "CheckButtons")
                Assert.True(sign.Enabled)

                files.Items.Clear()
                Handler(form, "CheckButtons")
                Assert.False(sign.Enabled)
                Assert.False(deleteAll.Enabled)
                Assert.False(delete.Enabled)
            End Using
        End Sub

        <Fact>
        Public Sub DeleteRemovesOnlyTheSelectedFileAndClearRemovesAll()
            Using form As New frmEncryptedData()
                Dim files = Control(Of ListBox)(form, "ListFiles")
                Dim deleteAll = Control(Of Button)(form, "ButDeleteAll")
                files.Items.AddRange({"a.pdf", "b.pdf", "c.pdf"})
                files.SelectedIndex = -1
                Handler(form, "ButDelete_Click")
                Assert.Equal(3, files.Items.Count)

                files.SelectedIndex = 1
                Handler(form, "ButDelete_Click")
                Assert.Equal({"a.pdf", "c.pdf"}, files.Items.Cast(Of String)().ToArray())
                Assert.True(deleteAll.Enabled)

                Handler(form, "ButDeleteAll_Click")
                Assert.Empty(files.Items)
                Assert.False(deleteAll.Enabled)
            End Using
        End Sub

        <Fact>
        Public Sub TheCaptionSaysWhatTheEmulatorButtonDoesNext()
            Using form As New frmEncryptedData()
                Dim button = Control(Of Button)(form, "button1")
                Dim certificates = Control(Of ListBox)(form, "ListSertificates")
                Assert.Equal("Очистка емулятора", button.Text)
                certificates.Items.Add("certificate")
                ' Clearing empties the collection; the list is rebuilt from it.
                Handler(form, "button1_Click")
                Assert.Equal("Показать сертификаты", button.Text)
                Assert.Empty(certificates.Items)

                ' A caption that is neither text runs neither branch; the list is still rebuilt.
                button.Text = "?"
                certificates.Items.Add("stale")
                Handler(form, "button1_Click")
                Assert.Equal("?", button.Text)
                Assert.Empty(certificates.Items)
            End Using
        End Sub

        ''' <summary>The signing form (Rumb_EncryptData) shows its file list and the buttons that fill it.</summary>
        <Fact>
        Public Sub TheSigningFormShowsTheFilesToSign()
            Using form As New frmEncryptedData()
                Dim box = Control(Of GroupBox)(form, "groupBox1")
                Assert.True(form.ClientRectangle.Contains(box.Bounds))
                For Each name In {"ListFiles", "ButAddFiles", "ButAddDirectory", "ButDelete", "ButDeleteAll"}
                    Assert.True(Control(Of System.Windows.Forms.Control)(form, name).Bottom <= box.ClientSize.Height, name)
                Next
            End Using
        End Sub
    End Class

    ''' <summary>The grid dialog (frmGridRect).</summary>
    Public Class GridDialog
        Private Const Any As BindingFlags = BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

        <Fact>
        Public Sub TheGridDialogOpensWithTheCellSizeOfItsScale()
            Using form As New frmGridRect()
                Dim cell = CType(form.GetType().GetProperty("txtGridCell", Any).GetValue(form), TextBox)
                ' CBN3 is 1:100, so the suggested cell is 5 / 0.01.
                Assert.Equal("500", cell.Text)
            End Using
        End Sub

        <Fact>
        Public Sub CornersOnOneVerticalLineStillBoundTheGrid()
            Using form As New frmGridRect()
                Dim bound = form.GetType().GetMethod("GetGridBound", Any)
                Dim first As New Teigha.Geometry.Point3d(1000, 0, 0), second As New Teigha.Geometry.Point3d(1000, 2000, 0)
                Assert.Equal(2000.0, CDbl(bound.Invoke(form, {first, second, 500L, 2})))
                Assert.Equal(1000.0, CDbl(bound.Invoke(form, {first, second, 500L, 3})))
            End Using
        End Sub
    End Class
End Namespace
