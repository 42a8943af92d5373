' Stand-in for the CAD host's application services (the real host API is not to be had): the
' application, its documents and system variables; dialogs open as real Windows Forms windows.
Imports System.IO
#If ACAD Then
Imports Autodesk.AutoCAD.Windows
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Namespace Autodesk.AutoCAD.ApplicationServices
#Else
Imports HostMgd.Windows
Imports Teigha.Runtime
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput
Namespace HostMgd.ApplicationServices
#End If
    Partial Public NotInheritable Class Application
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property DocumentManager As New DocumentCollection
        Public Shared ReadOnly Property MainWindow As New Window
        Public Shared ReadOnly Property Version As New Version(1, 0)
        Public Shared ReadOnly Property IsQuiescent As Boolean = True

        ''' <summary>The host's system variables: the ones set here or by the plug-in.</summary>
        Private Shared ReadOnly variables As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
            {"CVPORT", CShort(2)}, {"OSMODE", CShort(0)}, {"ORTHOMODE", CShort(0)}, {"CMDECHO", CShort(1)},
            {"FILEDIA", CShort(1)}, {"PICKFIRST", CShort(1)}, {"TILEMODE", CShort(1)}, {"DIMZIN", CShort(0)},
            {"LUNITS", CShort(2)}, {"LUPREC", CShort(4)}, {"AUNITS", CShort(0)}, {"AUPREC", CShort(0)},
            {"PDMODE", CShort(0)}, {"PDSIZE", 0.0}, {"TEXTSIZE", 2.5}, {"LTSCALE", 1.0}, {"INSUNITS", CShort(4)},
            {"DWGPREFIX", ""}, {"DWGNAME", "Drawing1.dwg"}, {"CLAYER", "0"}, {"USERI1", CShort(0)},
            {"USERR1", 0.0}, {"USERS1", ""}, {"LOCALE", "ENU"}, {"PROGRAM", "host"}, {"ACADVER", "1.0"}}

        Public Shared Function GetSystemVariable(name As String) As Object
            Dim v As Object = Nothing
            If name = "CLAYER" AndAlso DocumentManager.MdiActiveDocument IsNot Nothing Then
                Dim db = DocumentManager.MdiActiveDocument.Database
                Return CType(db.Clayer.GetObject(OpenMode.ForRead), LayerTableRecord).Name
            End If
            If variables.TryGetValue(name, v) Then Return v
            Throw New Exception(ErrorStatus.InvalidInput, "eInvalidInput: unknown system variable " & name)
        End Function
        Public Shared Sub SetSystemVariable(name As String, value As Object)
            If name = "CLAYER" AndAlso DocumentManager.MdiActiveDocument IsNot Nothing Then
                Dim db = DocumentManager.MdiActiveDocument.Database
                db.Clayer = db.LayerTable(CStr(value))
            End If
            variables(name) = value
        End Sub
        Public Shared Function TryGetSystemVariable(name As String) As Object
            Dim v As Object = Nothing
            variables.TryGetValue(name, v)
            Return v
        End Function

        Public Shared Function ShowModalDialog(formToShow As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
            Return formToShow.ShowDialog()
        End Function
        Public Shared Function ShowModalDialog(owner As System.Windows.Forms.IWin32Window, formToShow As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
            Return formToShow.ShowDialog(owner)
        End Function
        Public Shared Function ShowModalDialog(owner As System.Windows.Forms.IWin32Window, formToShow As System.Windows.Forms.Form, persist As Boolean) As System.Windows.Forms.DialogResult
            Return formToShow.ShowDialog(owner)
        End Function
        Public Shared Sub ShowModelessDialog(formToShow As System.Windows.Forms.Form)
            formToShow.Show()
        End Sub
        Public Shared Sub ShowModelessDialog(owner As System.Windows.Forms.IWin32Window, formToShow As System.Windows.Forms.Form)
            formToShow.Show(owner)
        End Sub
        Public Shared Sub ShowModelessDialog(owner As System.Windows.Forms.IWin32Window, formToShow As System.Windows.Forms.Form, persist As Boolean)
            formToShow.Show(owner)
        End Sub
        Public Shared Sub ShowAlertDialog(message As String)
            Dim d = DocumentManager.MdiActiveDocument
            If d IsNot Nothing Then d.Editor.WriteMessage(vbLf & message & vbLf) Else Console.WriteLine(message)
        End Sub
        Public Shared Sub UpdateScreen()
        End Sub

        ''' <summary>Host start: opens the drawing (a text file, one entity a line) with the console the prompts use.</summary>
        Friend Shared Function Open(drawing As String, input As TextReader, output As TextWriter) As TextReader
            Dim db As New Database(True, False)
            HostApplicationServices.WorkingDatabase = db
            If drawing IsNot Nothing Then db.Load(drawing)
            Dim queued As New CommandLineReader(input)
            Dim ed As New Editor(queued, output)
            Dim doc As New Document(db, If(drawing, "Drawing1.dwg"), ed)
            ed.Doc = doc
            DocumentManager.Add(doc)
            variables("DWGNAME") = Path.GetFileName(doc.Name)
            Dim dir = Path.GetDirectoryName(Path.GetFullPath(doc.Name))
            variables("DWGPREFIX") = dir & Path.DirectorySeparatorChar
            Return queued
        End Function
    End Class


    Public Enum DocumentLockMode
        NotLocked = 0
        AutoWrite = 1
        [Protected] = 2
        Write = 4
        ExclusiveWrite = 8
        ProtectedAutoWrite = 20
    End Enum

    Partial Public Class DocumentLock
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Partial Public Class DocumentCollection
        Implements IEnumerable
        Private ReadOnly docs As New List(Of Document)
        Private active As Document
        Public Property MdiActiveDocument As Document
            Get
                Return active
            End Get
            Set(value As Document)
                active = value
                If value IsNot Nothing Then HostApplicationServices.WorkingDatabase = value.Database
            End Set
        End Property
        Public ReadOnly Property CurrentDocument As Document
            Get
                Return active
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return docs.Count
            End Get
        End Property
        Public Property DocumentActivationEnabled As Boolean = True
        Friend Sub Add(doc As Document)
            docs.Add(doc)
            MdiActiveDocument = doc
        End Sub
        ''' <summary>Opens a drawing file in the stand-in's text format as a new document.</summary>
        Public Function Open(fileName As String) As Document
            Return Open(fileName, False)
        End Function
        Public Function Open(fileName As String, forReadOnly As Boolean) As Document
            If Not File.Exists(fileName) Then Throw New Exception(ErrorStatus.FileNotFound)
            Dim db As New Database(True, False)
            db.Load(fileName)
            Dim ed = If(active Is Nothing, New Editor(Console.In, Console.Out), New Editor(active.Editor.Input, active.Editor.Output))
            Dim doc As New Document(db, fileName, ed)
            ed.Doc = doc
            Add(doc)
            Return doc
        End Function
        Public Function Add(templateFileName As String) As Document
            Dim db As New Database(True, False)
            Dim ed = If(active Is Nothing, New Editor(Console.In, Console.Out), New Editor(active.Editor.Input, active.Editor.Output))
            Dim doc As New Document(db, "Drawing" & (docs.Count + 1) & ".dwg", ed)
            ed.Doc = doc
            Add(doc)
            Return doc
        End Function
        Friend Sub Remove(doc As Document)
            docs.Remove(doc)
            If active Is doc Then MdiActiveDocument = docs.LastOrDefault()
        End Sub
        Public Function GetDocument(db As Database) As Document
            Return docs.FirstOrDefault(Function(d) d.Database Is db)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return docs.ToList().GetEnumerator()
        End Function
    End Class

    ''' <summary>The command line's input: strings sent by SendStringToExecute first, then the host's input.</summary>
    Friend Class CommandLineReader
        Inherits TextReader
        Private ReadOnly inner As TextReader
        Private ReadOnly pending As New Queue(Of String)
        Friend Sub New(inner As TextReader)
            Me.inner = inner
        End Sub
        Friend Sub Queue(keys As String)
            Dim parts = keys.Replace(vbCr, "").Split(New Char() {" "c, ControlChars.Lf})
            ' the text after the last Enter is still being typed: it stays on the line
            For i = 0 To parts.Length - 2
                pending.Enqueue(parts(i))
            Next
            If parts(parts.Length - 1) <> "" Then pending.Enqueue(parts(parts.Length - 1))
        End Sub
        Public Overrides Function ReadLine() As String
            If pending.Count > 0 Then Return pending.Dequeue()
            Return inner.ReadLine()
        End Function
        Public Overrides Function Peek() As Integer
            If pending.Count > 0 Then Return AscW(If(pending.Peek() & vbLf, vbLf)(0))
            Return inner.Peek()
        End Function
        Public Overrides Function Read() As Integer
            Return inner.Read()
        End Function
    End Class

    Partial Public Class Document
        Public ReadOnly Property Database As Database
        Public ReadOnly Property Name As String
        Public ReadOnly Property Editor As Editor
        Public ReadOnly Property UserData As New Hashtable
        Public ReadOnly Property IsReadOnly As Boolean
        Public ReadOnly Property IsActive As Boolean
            Get
                Return Application.DocumentManager.MdiActiveDocument Is Me
            End Get
        End Property
        Friend Sub New(db As Database, name As String, ed As Editor)
            Database = db
            Me.Name = name
            Editor = ed
        End Sub
        Public ReadOnly Property TransactionManager As TransactionManager
            Get
                Return Database.TransactionManager
            End Get
        End Property
        Public Function LockDocument() As DocumentLock
            Return New DocumentLock()
        End Function
        Public Function LockDocument(lockMode As DocumentLockMode, globalCommandName As String, localCommandName As String, promptIfFails As Boolean) As DocumentLock
            Return New DocumentLock()
        End Function
        ''' <summary>Queues keystrokes for the command line: each space or line end is an Enter, so the
        ''' host reads them as the next command and answers before its own input.</summary>
        Public Sub SendStringToExecute(command As String, activate As Boolean, wrapUpInactiveDoc As Boolean, echoCommand As Boolean)
            Dim q = TryCast(Editor.Input, CommandLineReader)
            If q Is Nothing Then Throw New InvalidOperationException("the document has no command line")
            q.Queue(command)
        End Sub
        Public Sub CloseAndDiscard()
            Application.DocumentManager.Remove(Me)
        End Sub
        Public Sub CloseAndSave(fileName As String)
            Database.SaveAs(fileName, DwgVersion.Current)
            Application.DocumentManager.Remove(Me)
        End Sub
    End Class
End Namespace

#If ACAD Then
Namespace Autodesk.AutoCAD.Windows
#Else
Namespace HostMgd.Windows
#End If
    ''' <summary>The host's main window; its Handle is the process's main window handle where there is one.</summary>
    Partial Public Class Window
        Implements System.Windows.Forms.IWin32Window
        Public ReadOnly Property Handle As IntPtr Implements System.Windows.Forms.IWin32Window.Handle
            Get
                Return Diagnostics.Process.GetCurrentProcess().MainWindowHandle
            End Get
        End Property
        Public Property Text As String = "host"
    End Class
End Namespace
