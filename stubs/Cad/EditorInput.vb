' Stand-in for the CAD host's editor (the real host API is not to be had): messages go to
' standard output, each prompt's answer is read from standard input, one line a prompt:
' a point "x,y[,z]", a number, a keyword, a string, an entity handle, or handles separated by
' spaces for a selection; an empty line (or the end of input) answers None / Cancel.
Imports System.IO
#If ACAD Then
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.GraphicsInterface
Namespace Autodesk.AutoCAD.EditorInput
#Else
Imports Teigha.Runtime
Imports Teigha.Geometry
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices
Imports Teigha.GraphicsInterface
Namespace HostMgd.EditorInput
#End If

    Public Enum PromptStatus
        [Error] = -5001
        Cancel = -5002
        Keyword = -5005
        Modeless = 5027
        None = 5000
        OK = 5100
        Other = 5028
    End Enum

    <Flags>
    Public Enum UserInputControls
        GovernedByUCSDetect = 1
        GovernedByOrthoMode = 2
        NullResponseAccepted = 8
        NoNegativeResponseAccepted = 16
        NoZeroResponseAccepted = 32
        Accept3dCoordinates = 64
        AcceptMouseUpAsPoint = 128
        AnyBlankTerminatesInput = 256
        InitialBlankTerminatesInput = 512
        AcceptOtherInputString = 1024
        NoZDirectionOrtho = 2048
        NoDwgLimitsChecking = 4096
        DoNotEchoCancelForCtrlC = 8192
        DontEchoCancelForCtrlC = 8192
        DontUpdateLastPoint = 16384
        NoZeroResponseAcceptedNegative = 32768
        UseBasePointElevation = 65536
        Accept = 131072
    End Enum

    Public Enum SamplerStatus
        OK = 0
        NoChange = 1
        Cancel = 2
    End Enum

    Public Enum DragStatus
        Normal = 0
        NoChange = 1
        Cancel = 2
    End Enum

    Partial Public Class Keyword
        Public Property GlobalName As String
        Public Property LocalName As String
        Public Property DisplayName As String
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property IsReadOnly As Boolean
    End Class

    Partial Public Class KeywordCollection
        Inherits System.Collections.ObjectModel.Collection(Of Keyword)
        Public Property [Default] As String
        Public Overloads Sub Add(globalName As String)
            Add(globalName, globalName, globalName)
        End Sub
        Public Overloads Sub Add(globalName As String, localName As String)
            Add(globalName, localName, localName)
        End Sub
        Public Overloads Sub Add(globalName As String, localName As String, displayName As String)
            Add(globalName, localName, displayName, True, True)
        End Sub
        Public Overloads Sub Add(globalName As String, localName As String, displayName As String, visible As Boolean, enabled As Boolean)
            Add(New Keyword With {.GlobalName = globalName, .LocalName = localName, .DisplayName = displayName, .Visible = visible, .Enabled = enabled})
        End Sub
        Public Function GetDisplayString(showNoDefault As Boolean) As String
            If Count = 0 Then Return ""
            Return " [" & String.Join("/", Me.Where(Function(k) k.Visible).Select(Function(k) k.DisplayName)) & "]" &
                If(showNoDefault OrElse String.IsNullOrEmpty([Default]), "", " <" & [Default] & ">")
        End Function
        ''' <summary>The keyword an answer names (by global, local or display name, or a prefix of one).</summary>
        Friend Function Match(answer As String) As Keyword
            If answer = "" Then Return Nothing
            Dim k = Me.FirstOrDefault(Function(x) x.Enabled AndAlso (String.Equals(x.GlobalName, answer, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(x.LocalName, answer, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(x.DisplayName, answer, StringComparison.OrdinalIgnoreCase)))
            If k Is Nothing Then k = Me.FirstOrDefault(Function(x) x.Enabled AndAlso x.LocalName IsNot Nothing AndAlso x.LocalName.StartsWith(answer, StringComparison.OrdinalIgnoreCase))
            Return k
        End Function
    End Class

    Partial Public MustInherit Class PromptOptions
        Public Property Message As String = ""
        Public ReadOnly Property Keywords As New KeywordCollection
        Public Property AppendKeywordsToMessage As Boolean = True
        Public Property IsReadOnly As Boolean
        Protected Sub New()
        End Sub
        Protected Sub New(message As String)
            Me.Message = message
        End Sub
        Protected Sub New(messageAndKeywords As String, globalKeywords As String)
            SetMessageAndKeywords(messageAndKeywords, globalKeywords)
        End Sub
        ''' <summary>"Message [A/B]" with global names "A B".</summary>
        Public Sub SetMessageAndKeywords(messageAndKeywords As String, globalKeywords As String)
            Dim i = messageAndKeywords.IndexOf("["c)
            Dim j = messageAndKeywords.IndexOf("]"c)
            Message = messageAndKeywords
            AppendKeywordsToMessage = False
            If i < 0 OrElse j < i Then Return
            Dim locals = messageAndKeywords.Substring(i + 1, j - i - 1).Split("/"c)
            Dim globals = globalKeywords.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For k = 0 To locals.Length - 1
                Keywords.Add(If(k < globals.Length, globals(k), locals(k)), locals(k), locals(k))
            Next
        End Sub
        Friend Function FullMessage() As String
            Return Message & If(AppendKeywordsToMessage, Keywords.GetDisplayString(False), "")
        End Function
    End Class

    Partial Public MustInherit Class PromptEditorOptions
        Inherits PromptOptions
        Protected Sub New()
        End Sub
        Protected Sub New(message As String)
            MyBase.New(message)
        End Sub
        Protected Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public MustInherit Class PromptCornerOptionsBase
        Inherits PromptEditorOptions
        Public Property AllowNone As Boolean
        Public Property AllowArbitraryInput As Boolean
        Public Property BasePoint As Point3d
        Public Property UseBasePoint As Boolean
        Public Property UseDashedLine As Boolean
        Public Property LimitsChecked As Boolean
        Protected Sub New()
        End Sub
        Protected Sub New(message As String)
            MyBase.New(message)
        End Sub
        Protected Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class PromptPointOptions
        Inherits PromptCornerOptionsBase
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class PromptCornerOptions
        Inherits PromptCornerOptionsBase
        Public Sub New(message As String, basePoint As Point3d)
            MyBase.New(message)
            Me.BasePoint = basePoint
            UseBasePoint = True
        End Sub
    End Class

    Partial Public MustInherit Class PromptNumericalOptions
        Inherits PromptEditorOptions
        Public Property AllowNone As Boolean
        Public Property AllowZero As Boolean = True
        Public Property AllowNegative As Boolean = True
        Public Property AllowArbitraryInput As Boolean
        Public Property UseDefaultValue As Boolean
        Protected Sub New(message As String)
            MyBase.New(message)
        End Sub
        Protected Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class PromptDoubleOptions
        Inherits PromptNumericalOptions
        Public Property DefaultValue As Double
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class PromptIntegerOptions
        Inherits PromptNumericalOptions
        Public Property DefaultValue As Integer
        Public Property LowerLimit As Integer = Integer.MinValue
        Public Property UpperLimit As Integer = Integer.MaxValue
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String, lowerLimit As Integer, upperLimit As Integer)
            MyBase.New(messageAndKeywords, globalKeywords)
            Me.LowerLimit = lowerLimit : Me.UpperLimit = upperLimit
        End Sub
    End Class

    Partial Public Class PromptDistanceOptions
        Inherits PromptNumericalOptions
        Public Property DefaultValue As Double
        Public Property BasePoint As Point3d
        Public Property UseBasePoint As Boolean
        Public Property UseDashedLine As Boolean
        Public Property Only2d As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class PromptAngleOptions
        Inherits PromptEditorOptions
        Public Property AllowNone As Boolean
        Public Property AllowZero As Boolean = True
        Public Property AllowArbitraryInput As Boolean
        Public Property DefaultValue As Double
        Public Property UseDefaultValue As Boolean
        Public Property BasePoint As Point3d
        Public Property UseBasePoint As Boolean
        Public Property UseDashedLine As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class PromptStringOptions
        Inherits PromptEditorOptions
        Public Property AllowSpaces As Boolean
        Public Property DefaultValue As String = ""
        Public Property UseDefaultValue As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class PromptKeywordOptions
        Inherits PromptEditorOptions
        Public Property AllowNone As Boolean
        Public Property AllowArbitraryInput As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class PromptEntityOptions
        Inherits PromptEditorOptions
        Public Property AllowNone As Boolean
        Public Property AllowObjectOnLockedLayer As Boolean
        Friend RejectMessage As String = ""
        Friend ReadOnly Allowed As New List(Of KeyValuePair(Of Type, Boolean))
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
        Public Sub SetRejectMessage(message As String)
            RejectMessage = message
        End Sub
        Public Sub AddAllowedClass(type As Type, exactMatch As Boolean)
            Allowed.Add(New KeyValuePair(Of Type, Boolean)(type, exactMatch))
        End Sub
        Public Sub RemoveAllowedClass(type As Type)
            Allowed.RemoveAll(Function(k) k.Key Is type)
        End Sub
        Friend Function Accepts(o As DBObject) As Boolean
            If Allowed.Count = 0 Then Return True
            Return Allowed.Any(Function(k) If(k.Value, o.GetType() Is k.Key, k.Key.IsInstanceOfType(o)))
        End Function
    End Class

    Partial Public Class PromptNestedEntityOptions
        Inherits PromptEntityOptions
        Public Property NonInteractivePickPoint As Point3d
        Public Property UseNonInteractivePickPoint As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Partial Public Class PromptSelectionOptions
        Public Property MessageForAdding As String = "Select objects:"
        Public Property MessageForRemoval As String = "Remove objects:"
        Public Property SingleOnly As Boolean
        Public Property SinglePickInSpace As Boolean
        Public Property AllowDuplicates As Boolean
        Public Property RejectObjectsFromNonCurrentSpace As Boolean
        Public Property RejectObjectsOnLockedLayers As Boolean
        Public Property RejectPaperspaceViewport As Boolean
        Public Property AllowSubSelections As Boolean
        Public Property ForceSubSelections As Boolean
        Public Property SelectEverythingInAperture As Boolean
        Public ReadOnly Property Keywords As New KeywordCollection
        Public Sub New()
        End Sub
        Public Sub SetKeywords(keywords As String, globalKeywords As String)
            Dim locals = keywords.Trim("["c, "]"c).Split("/"c)
            Dim globals = globalKeywords.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For k = 0 To locals.Length - 1
                Me.Keywords.Add(If(k < globals.Length, globals(k), locals(k)), locals(k), locals(k))
            Next
        End Sub
        Public Event KeywordInput As SelectionTextInputEventHandler
        Friend Function RaiseKeyword(text As String) As Boolean
            Dim h = KeywordInputEvent
            If h Is Nothing Then Return False
            h(Me, New SelectionTextInputEventArgs(text))
            Return True
        End Function
    End Class

    Public Delegate Sub SelectionTextInputEventHandler(sender As Object, e As SelectionTextInputEventArgs)
    Partial Public Class SelectionTextInputEventArgs
        Inherits EventArgs
        Public ReadOnly Property Input As String
        Public Sub New(input As String)
            Me.Input = input
        End Sub
        Public Sub AddObjects(ids As ObjectId())
        End Sub
    End Class

    Partial Public Class PromptResult
        Public ReadOnly Property Status As PromptStatus
        Public ReadOnly Property StringResult As String
        Friend Sub New(status As PromptStatus, text As String)
            Me.Status = status
            StringResult = text
        End Sub
        Public Overrides Function ToString() As String
            Return "(" & Status.ToString() & "," & StringResult & ")"
        End Function
    End Class

    Partial Public Class PromptPointResult
        Inherits PromptResult
        Public ReadOnly Property Value As Point3d
        Friend Sub New(status As PromptStatus, text As String, value As Point3d)
            MyBase.New(status, text)
            Me.Value = value
        End Sub
    End Class

    Partial Public Class PromptDoubleResult
        Inherits PromptResult
        Public ReadOnly Property Value As Double
        Friend Sub New(status As PromptStatus, text As String, value As Double)
            MyBase.New(status, text)
            Me.Value = value
        End Sub
    End Class

    Partial Public Class PromptIntegerResult
        Inherits PromptResult
        Public ReadOnly Property Value As Integer
        Friend Sub New(status As PromptStatus, text As String, value As Integer)
            MyBase.New(status, text)
            Me.Value = value
        End Sub
    End Class

    Partial Public Class PromptEntityResult
        Inherits PromptResult
        Public ReadOnly Property ObjectId As ObjectId
        Public ReadOnly Property PickedPoint As Point3d
        Friend Sub New(status As PromptStatus, text As String, id As ObjectId, picked As Point3d)
            MyBase.New(status, text)
            ObjectId = id
            PickedPoint = picked
        End Sub
    End Class

    Partial Public Class PromptNestedEntityResult
        Inherits PromptEntityResult
        Friend Sub New(status As PromptStatus, text As String, id As ObjectId, picked As Point3d)
            MyBase.New(status, text, id, picked)
        End Sub
        Public Function GetContainers() As ObjectId()
            Return New ObjectId() {}
        End Function
        Public ReadOnly Property Transform As Matrix3d = Matrix3d.Identity
    End Class

    Partial Public Class PromptSelectionResult
        Public ReadOnly Property Status As PromptStatus
        Public ReadOnly Property Value As SelectionSet
        Friend Sub New(status As PromptStatus, value As SelectionSet)
            Me.Status = status
            Me.Value = value
        End Sub
    End Class

    Public Enum SelectionMethod
        NonGraphical = 0
        PickPoint = 1
        Window = 2
        Crossing = 3
        Fence = 4
        SubEntity = 5
        Unavailable = 6
    End Enum

    Partial Public Class SelectedObject
        Public ReadOnly Property ObjectId As ObjectId
        Public ReadOnly Property SelectionMethod As SelectionMethod = SelectionMethod.NonGraphical
        Public ReadOnly Property GraphicsSystemMarker As IntPtr
        Public Sub New(id As ObjectId, method As SelectionMethod, gsMarker As IntPtr)
            ObjectId = id
            SelectionMethod = method
        End Sub
    End Class

    Partial Public Class SelectionSet
        Implements IEnumerable
        Private ReadOnly items As New List(Of SelectedObject)
        Friend Sub New(ids As IEnumerable(Of ObjectId))
            For Each id In ids
                items.Add(New SelectedObject(id, SelectionMethod.NonGraphical, IntPtr.Zero))
            Next
        End Sub
        Public Shared Function FromObjectIds(ids As ObjectId()) As SelectionSet
            Return New SelectionSet(ids)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As SelectedObject
            Get
                Return items(index)
            End Get
        End Property
        Public Function GetObjectIds() As ObjectId()
            Return items.Select(Function(i) i.ObjectId).ToArray()
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    ''' <summary>A selection filter: DXF codes 0 (type), 8 (layer), 2 (block name), 62 (colour), 1001 (XData
    ''' application) with wildcards, and the -4 operators &lt;AND, &lt;OR, &lt;NOT, &lt;XOR and their closings.</summary>
    Partial Public Class SelectionFilter
        Friend ReadOnly Values As TypedValue()
        Public Sub New(value As TypedValue())
            Values = value
        End Sub
        Public Function GetFilter() As TypedValue()
            Return Values
        End Function
        Friend Function Accepts(e As Entity) As Boolean
            Dim pos = 0
            Return EvalList(e, pos, "AND", Nothing)
        End Function
        Private Function EvalList(e As Entity, ByRef pos As Integer, op As String, closing As String) As Boolean
            Dim results As New List(Of Boolean)
            While pos < Values.Length
                Dim v = Values(pos)
                pos += 1
                If v.TypeCode = -4 Then
                    Dim s = CStr(v.Value).Trim().ToUpperInvariant()
                    If s.StartsWith("<") Then
                        results.Add(EvalList(e, pos, s.Substring(1), s.Substring(1) & ">"))
                        Continue While
                    ElseIf closing IsNot Nothing AndAlso s = closing Then
                        Exit While
                    End If
                    Continue While
                End If
                results.Add(Test(e, v))
            End While
            Select Case op
                Case "OR" : Return results.Any(Function(r) r)
                Case "NOT" : Return Not results.All(Function(r) r)
                Case "XOR" : Return results.Where(Function(r) r).Count() = 1
                Case Else : Return results.All(Function(r) r)
            End Select
        End Function
        Private Shared Function Test(e As Entity, v As TypedValue) As Boolean
            Select Case v.TypeCode
                Case 0 : Return Wild(RXClass.GetClass(e.GetType()).DxfName, CStr(v.Value))
                Case 8 : Return Wild(e.Layer, CStr(v.Value))
                Case 2
                    Dim br = TryCast(e, BlockReference)
                    Return br IsNot Nothing AndAlso Wild(br.Name, CStr(v.Value))
                Case 62 : Return e.ColorIndex = Convert.ToInt32(v.Value)
                Case 6 : Return Wild(e.Linetype, CStr(v.Value))
                Case 1
                    Dim t = TryCast(e, DBText)
                    If t IsNot Nothing Then Return Wild(t.TextString, CStr(v.Value))
                    Dim m = TryCast(e, MText)
                    Return m IsNot Nothing AndAlso Wild(m.Contents, CStr(v.Value))
                Case 1001 : Return e.GetXDataForApplication(CStr(v.Value)) IsNot Nothing
                Case 70
                    Dim pl = TryCast(e, Polyline)
                    If pl IsNot Nothing Then Return (If(pl.Closed, 1, 0) And Convert.ToInt32(v.Value)) = Convert.ToInt32(v.Value)
                    Return False
                Case Else : Return True
            End Select
        End Function
        ''' <summary>Wildcards as the host takes them: comma-separated patterns with * ? #, a leading ~ negates.</summary>
        Friend Shared Function Wild(value As String, pattern As String) As Boolean
            If pattern Is Nothing Then Return False
            Dim neg = pattern.StartsWith("~")
            If neg Then pattern = pattern.Substring(1)
            Dim hit = pattern.Split(","c).Any(Function(p) System.Text.RegularExpressions.Regex.IsMatch(If(value, ""),
                "^" & System.Text.RegularExpressions.Regex.Escape(p.Trim()).Replace("\*", ".*").Replace("\?", ".").Replace("\#", "[0-9]").Replace("#", "[0-9]") & "$",
                System.Text.RegularExpressions.RegexOptions.IgnoreCase))
            Return hit Xor neg
        End Function
    End Class

    ''' <summary>Hands the editor back from a modal window; Dispose ends it.</summary>
    Partial Public Class EditorUserInteraction
        Implements IDisposable
        Public Sub [End]()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Partial Public Class JigPromptOptions
        Inherits PromptOptions
        Public Property UserInputControls As UserInputControls
        Public Property Cursor As CursorType
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Public Enum CursorType
        NotSpecified = 0
        Crosshair = 1
        RectangularCursor = 2
        RubberBand = 3
        NoSpecialCursor = 4
    End Enum

    Partial Public Class JigPromptGeometryOptions
        Inherits JigPromptOptions
        Public Property BasePoint As Point3d
        Public Property UseBasePoint As Boolean
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class JigPromptPointOptions
        Inherits JigPromptGeometryOptions
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Partial Public Class JigPromptDistanceOptions
        Inherits JigPromptGeometryOptions
        Public Property DefaultValue As Double
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Partial Public Class JigPromptAngleOptions
        Inherits JigPromptGeometryOptions
        Public Property DefaultValue As Double
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Partial Public Class JigPromptStringOptions
        Inherits JigPromptOptions
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>What a jig's Sampler asks; each acquisition reads one answer from the editor's input.</summary>
    Partial Public Class JigPrompts
        Friend ReadOnly Ed As Editor
        Friend Last As PromptResult
        Friend Sub New(ed As Editor)
            Me.Ed = ed
        End Sub
        Public Function AcquirePoint(options As JigPromptPointOptions) As PromptPointResult
            Dim r = Ed.AskPoint(options.FullMessage(), options.Keywords, True, options.BasePoint, options.UseBasePoint)
            Last = r
            Return r
        End Function
        Public Function AcquirePoint(message As String) As PromptPointResult
            Return AcquirePoint(New JigPromptPointOptions(message))
        End Function
        Public Function AcquireDistance(options As JigPromptDistanceOptions) As PromptDoubleResult
            Dim r = Ed.AskDouble(options.FullMessage(), options.Keywords, True, options.BasePoint, options.UseBasePoint, False)
            Last = r
            Return r
        End Function
        Public Function AcquireDistance(message As String) As PromptDoubleResult
            Return AcquireDistance(New JigPromptDistanceOptions(message))
        End Function
        Public Function AcquireAngle(options As JigPromptAngleOptions) As PromptDoubleResult
            Dim r = Ed.AskDouble(options.FullMessage(), options.Keywords, True, options.BasePoint, options.UseBasePoint, True)
            Last = r
            Return r
        End Function
        Public Function AcquireAngle(message As String) As PromptDoubleResult
            Return AcquireAngle(New JigPromptAngleOptions(message))
        End Function
        Public Function AcquireString(options As JigPromptStringOptions) As PromptResult
            Dim r = Ed.AskString(options.FullMessage(), options.Keywords, True)
            Last = r
            Return r
        End Function
    End Class

    Partial Public MustInherit Class Jig
        Protected Friend MustOverride Function Sampler(prompts As JigPrompts) As SamplerStatus
    End Class

    Partial Public MustInherit Class EntityJig
        Inherits Jig
        Private ReadOnly ent As Entity
        Protected Sub New(entity As Entity)
            ent = entity
        End Sub
        Protected ReadOnly Property Entity As Entity
            Get
                Return ent
            End Get
        End Property
        Public Function GetEntity() As Entity
            Return ent
        End Function
        Protected Friend MustOverride Function Update() As Boolean
    End Class

    Partial Public MustInherit Class DrawJig
        Inherits Jig
        Protected Friend MustOverride Function WorldDraw(draw As WorldDraw) As Boolean
        Protected Friend Overridable Sub ViewportDraw(draw As ViewportDraw)
        End Sub
    End Class

    ''' <summary>The editor: writes to the host's output and reads each answer from its input.</summary>
    Partial Public Class Editor
        Friend ReadOnly Input As TextReader
        Friend ReadOnly Output As TextWriter
        Friend Doc As Document
        Private implied As ObjectId() = New ObjectId() {}
        Private lastPoint As Point3d
        Public Property CurrentUserCoordinateSystem As Matrix3d = Matrix3d.Identity
        Friend Sub New(input As TextReader, output As TextWriter)
            Me.Input = input
            Me.Output = output
        End Sub
        Public ReadOnly Property Document As Document
            Get
                Return Doc
            End Get
        End Property
        Private ReadOnly Property Db As Database
            Get
                Return Doc.Database
            End Get
        End Property
        Public ReadOnly Property IsQuiescent As Boolean
            Get
                Return True
            End Get
        End Property
        Public ReadOnly Property IsDragging As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property UseCommandLineInterface As Boolean
            Get
                Return True
            End Get
        End Property

        Public Sub WriteMessage(message As String, ParamArray parameter As Object())
            Output.Write(If(parameter Is Nothing OrElse parameter.Length = 0, message, String.Format(message, parameter)))
            Output.Flush()
        End Sub
        Public Sub WriteMessage(message As String)
            Output.Write(message)
            Output.Flush()
        End Sub
        Public Sub Regen()
        End Sub
        Public Sub UpdateScreen()
        End Sub
        Public Sub UpdateTiledViewportsFromDatabase()
        End Sub
        Public Sub UpdateTiledViewportsInDatabase()
        End Sub
        Public Sub PostCommandPrompt()
        End Sub
        Public Sub TraceBoundary()
        End Sub
        Public Function StartUserInteraction(hwnd As IntPtr) As EditorUserInteraction
            Return New EditorUserInteraction()
        End Function
        Public Function StartUserInteraction(modalForm As System.Windows.Forms.Control) As EditorUserInteraction
            Return New EditorUserInteraction()
        End Function
        Public Function StartUserInteraction(window As System.Windows.Forms.IWin32Window) As EditorUserInteraction
            Return New EditorUserInteraction()
        End Function

        Private viewRecord As New ViewTableRecord()
        Public Function GetCurrentView() As ViewTableRecord
            Return viewRecord
        End Function
        Public Sub SetCurrentView(value As ViewTableRecord)
            viewRecord = value
        End Sub

        ''' <summary>One answer line, echoed; Nothing at the end of the input.</summary>
        Friend Function Ask(prompt As String) As String
            Output.Write(prompt.TrimStart(ChrW(10), ChrW(13)) & " ")
            Output.Flush()
            Dim line = Input.ReadLine()
            If line Is Nothing Then
                Output.WriteLine("*Cancel*")
                Return Nothing
            End If
            line = line.Trim()
            Output.WriteLine(line)
            Return line
        End Function

        Friend Shared Function ParsePoint(text As String, ByRef p As Point3d) As Boolean
            Dim parts = text.Split(","c)
            If parts.Length < 2 OrElse parts.Length > 3 Then Return False
            Dim v(2) As Double
            For i = 0 To parts.Length - 1
                If Not Double.TryParse(parts(i).Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, v(i)) Then Return False
            Next
            p = New Point3d(v(0), v(1), v(2))
            Return True
        End Function
        Friend Shared Function ParseNumber(text As String, ByRef d As Double) As Boolean
            Return Double.TryParse(text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d)
        End Function

        ''' <summary>Empty answer: None where it is allowed, otherwise Cancel (an empty line is the host's Enter).</summary>
        Private Shared Function Empty(allowNone As Boolean) As PromptStatus
            Return If(allowNone, PromptStatus.None, PromptStatus.Cancel)
        End Function

        Friend Function AskPoint(message As String, keywords As KeywordCollection, allowNone As Boolean, basePoint As Point3d, useBase As Boolean) As PromptPointResult
            Do
                Dim a = Ask(message)
                If a Is Nothing Then Return New PromptPointResult(PromptStatus.Cancel, "", Point3d.Origin)
                If a = "" Then
                    If keywords.Default IsNot Nothing AndAlso keywords.Default <> "" Then Return New PromptPointResult(PromptStatus.Keyword, keywords.Default, Point3d.Origin)
                    Return New PromptPointResult(Empty(allowNone), "", Point3d.Origin)
                End If
                Dim p As Point3d
                If a.StartsWith("@") AndAlso ParsePoint(a.Substring(1), p) Then
                    p = If(useBase, basePoint, lastPoint) + p.GetAsVector()
                    lastPoint = p
                    Return New PromptPointResult(PromptStatus.OK, "", p)
                End If
                If ParsePoint(a, p) Then
                    lastPoint = p
                    Return New PromptPointResult(PromptStatus.OK, "", p)
                End If
                Dim k = keywords.Match(a)
                If k IsNot Nothing Then Return New PromptPointResult(PromptStatus.Keyword, k.GlobalName, Point3d.Origin)
                Output.WriteLine("Point or option keyword required.")
            Loop
        End Function

        Friend Function AskDouble(message As String, keywords As KeywordCollection, allowNone As Boolean, basePoint As Point3d, useBase As Boolean, angle As Boolean) As PromptDoubleResult
            Do
                Dim a = Ask(message)
                If a Is Nothing Then Return New PromptDoubleResult(PromptStatus.Cancel, "", 0)
                If a = "" Then Return New PromptDoubleResult(Empty(allowNone), "", 0)
                Dim d As Double
                If ParseNumber(a, d) Then Return New PromptDoubleResult(PromptStatus.OK, "", If(angle, d * Math.PI / 180, d))
                Dim p As Point3d
                If useBase AndAlso ParsePoint(a, p) Then
                    If angle Then Return New PromptDoubleResult(PromptStatus.OK, "", New Vector2d(p.X - basePoint.X, p.Y - basePoint.Y).Angle)
                    Return New PromptDoubleResult(PromptStatus.OK, "", basePoint.DistanceTo(p))
                End If
                Dim k = keywords.Match(a)
                If k IsNot Nothing Then Return New PromptDoubleResult(PromptStatus.Keyword, k.GlobalName, 0)
                Output.WriteLine("Requires a number.")
            Loop
        End Function

        Friend Function AskString(message As String, keywords As KeywordCollection, allowNone As Boolean) As PromptResult
            Dim a = Ask(message)
            If a Is Nothing Then Return New PromptResult(PromptStatus.Cancel, "")
            Dim k = keywords.Match(a)
            If k IsNot Nothing Then Return New PromptResult(PromptStatus.Keyword, k.GlobalName)
            Return New PromptResult(PromptStatus.OK, a)
        End Function

        Public Function GetPoint(message As String) As PromptPointResult
            Return GetPoint(New PromptPointOptions(message))
        End Function
        Public Function GetPoint(options As PromptPointOptions) As PromptPointResult
            Return AskPoint(options.FullMessage(), options.Keywords, options.AllowNone, options.BasePoint, options.UseBasePoint)
        End Function
        Public Function GetCorner(message As String, basePoint As Point3d) As PromptPointResult
            Return GetCorner(New PromptCornerOptions(message, basePoint))
        End Function
        Public Function GetCorner(options As PromptCornerOptions) As PromptPointResult
            Return AskPoint(options.FullMessage(), options.Keywords, options.AllowNone, options.BasePoint, True)
        End Function

        Private Function CheckNumber(options As PromptNumericalOptions, d As Double) As String
            If Not options.AllowZero AndAlso d = 0 Then Return "Requires a nonzero value."
            If Not options.AllowNegative AndAlso d < 0 Then Return "Requires a positive value."
            Return Nothing
        End Function
        Public Function GetDouble(message As String) As PromptDoubleResult
            Return GetDouble(New PromptDoubleOptions(message))
        End Function
        Public Function GetDouble(options As PromptDoubleOptions) As PromptDoubleResult
            Do
                Dim r = AskDouble(options.FullMessage() & If(options.UseDefaultValue, " <" & options.DefaultValue.ToString(Globalization.CultureInfo.InvariantCulture) & ">", ""), options.Keywords, options.AllowNone OrElse options.UseDefaultValue, Point3d.Origin, False, False)
                If r.Status = PromptStatus.None AndAlso options.UseDefaultValue Then Return New PromptDoubleResult(PromptStatus.OK, "", options.DefaultValue)
                If r.Status <> PromptStatus.OK Then Return r
                Dim e = CheckNumber(options, r.Value)
                If e Is Nothing Then Return r
                Output.WriteLine(e)
            Loop
        End Function
        Public Function GetDistance(message As String) As PromptDoubleResult
            Return GetDistance(New PromptDistanceOptions(message))
        End Function
        Public Function GetDistance(options As PromptDistanceOptions) As PromptDoubleResult
            Do
                Dim r = AskDouble(options.FullMessage(), options.Keywords, options.AllowNone OrElse options.UseDefaultValue, options.BasePoint, True, False)
                If r.Status = PromptStatus.None AndAlso options.UseDefaultValue Then Return New PromptDoubleResult(PromptStatus.OK, "", options.DefaultValue)
                If r.Status <> PromptStatus.OK Then Return r
                Dim e = CheckNumber(options, r.Value)
                If e Is Nothing Then Return r
                Output.WriteLine(e)
            Loop
        End Function
        Public Function GetAngle(message As String) As PromptDoubleResult
            Return GetAngle(New PromptAngleOptions(message))
        End Function
        ''' <summary>An angle typed in degrees (or a point from the base point), returned in radians.</summary>
        Public Function GetAngle(options As PromptAngleOptions) As PromptDoubleResult
            Dim r = AskDouble(options.FullMessage(), options.Keywords, options.AllowNone OrElse options.UseDefaultValue, options.BasePoint, True, True)
            If r.Status = PromptStatus.None AndAlso options.UseDefaultValue Then Return New PromptDoubleResult(PromptStatus.OK, "", options.DefaultValue)
            Return r
        End Function
        Public Function GetInteger(message As String) As PromptIntegerResult
            Return GetInteger(New PromptIntegerOptions(message))
        End Function
        Public Function GetInteger(options As PromptIntegerOptions) As PromptIntegerResult
            Do
                Dim a = Ask(options.FullMessage() & If(options.UseDefaultValue, " <" & options.DefaultValue & ">", ""))
                If a Is Nothing Then Return New PromptIntegerResult(PromptStatus.Cancel, "", 0)
                If a = "" Then
                    If options.UseDefaultValue Then Return New PromptIntegerResult(PromptStatus.OK, "", options.DefaultValue)
                    Return New PromptIntegerResult(Empty(options.AllowNone), "", 0)
                End If
                Dim i As Integer
                If Integer.TryParse(a, i) Then
                    Dim e = CheckNumber(options, i)
                    If e Is Nothing AndAlso (i < options.LowerLimit OrElse i > options.UpperLimit) Then e = "Value must be between " & options.LowerLimit & " and " & options.UpperLimit & "."
                    If e Is Nothing Then Return New PromptIntegerResult(PromptStatus.OK, "", i)
                    Output.WriteLine(e)
                    Continue Do
                End If
                Dim k = options.Keywords.Match(a)
                If k IsNot Nothing Then Return New PromptIntegerResult(PromptStatus.Keyword, k.GlobalName, 0)
                Output.WriteLine("Requires an integer value.")
            Loop
        End Function
        Public Function GetString(message As String) As PromptResult
            Return GetString(New PromptStringOptions(message))
        End Function
        Public Function GetString(options As PromptStringOptions) As PromptResult
            Dim a = Ask(options.FullMessage() & If(options.UseDefaultValue AndAlso options.DefaultValue <> "", " <" & options.DefaultValue & ">", ""))
            If a Is Nothing Then Return New PromptResult(PromptStatus.Cancel, "")
            If a = "" AndAlso options.UseDefaultValue Then Return New PromptResult(PromptStatus.OK, options.DefaultValue)
            If Not options.AllowSpaces AndAlso a.Contains(" ") Then a = a.Substring(0, a.IndexOf(" "c))
            Return New PromptResult(PromptStatus.OK, a)
        End Function
        Public Function GetKeywords(message As String, ParamArray globalKeywords As String()) As PromptResult
            Dim o As New PromptKeywordOptions(message)
            For Each k In globalKeywords
                o.Keywords.Add(k)
            Next
            Return GetKeywords(o)
        End Function
        Public Function GetKeywords(options As PromptKeywordOptions) As PromptResult
            Do
                Dim a = Ask(options.FullMessage())
                If a Is Nothing Then Return New PromptResult(PromptStatus.Cancel, "")
                If a = "" Then
                    If Not String.IsNullOrEmpty(options.Keywords.Default) Then Return New PromptResult(PromptStatus.OK, options.Keywords.Default)
                    Return New PromptResult(Empty(options.AllowNone), "")
                End If
                Dim k = options.Keywords.Match(a)
                If k IsNot Nothing Then Return New PromptResult(PromptStatus.OK, k.GlobalName)
                If options.AllowArbitraryInput Then Return New PromptResult(PromptStatus.OK, a)
                Output.WriteLine("Invalid option keyword.")
            Loop
        End Function

        ''' <summary>An object named by its handle (hex), in the editor's drawing.</summary>
        Friend Function FindHandle(text As String, ByRef id As ObjectId) As Boolean
            Dim h As Long
            If Not Long.TryParse(text.TrimStart("#"c), Globalization.NumberStyles.HexNumber, Globalization.CultureInfo.InvariantCulture, h) Then Return False
            Return Db.TryGetObjectId(New Handle(h), id) AndAlso Not id.IsErased
        End Function

        Public Function GetEntity(message As String) As PromptEntityResult
            Return GetEntity(New PromptEntityOptions(message))
        End Function
        Public Function GetEntity(options As PromptEntityOptions) As PromptEntityResult
            Do
                Dim a = Ask(options.FullMessage() & " (handle)")
                If a Is Nothing Then Return New PromptEntityResult(PromptStatus.Cancel, "", ObjectId.Null, Point3d.Origin)
                If a = "" Then Return New PromptEntityResult(Empty(options.AllowNone), "", ObjectId.Null, Point3d.Origin)
                Dim id As ObjectId
                If FindHandle(a, id) AndAlso TypeOf id.Obj Is Entity Then
                    If options.Accepts(id.Obj) Then
                        Return New PromptEntityResult(PromptStatus.OK, "", id, PickPoint(CType(id.Obj, Entity)))
                    End If
                    Output.WriteLine(If(options.RejectMessage <> "", options.RejectMessage, "Invalid selection."))
                    Continue Do
                End If
                Dim k = options.Keywords.Match(a)
                If k IsNot Nothing Then Return New PromptEntityResult(PromptStatus.Keyword, k.GlobalName, ObjectId.Null, Point3d.Origin)
                Output.WriteLine("No object with that handle.")
            Loop
        End Function
        Public Function GetNestedEntity(options As PromptNestedEntityOptions) As PromptNestedEntityResult
            Dim r = GetEntity(CType(options, PromptEntityOptions))
            Return New PromptNestedEntityResult(r.Status, r.StringResult, r.ObjectId, r.PickedPoint)
        End Function
        Public Function GetNestedEntity(message As String) As PromptNestedEntityResult
            Return GetNestedEntity(New PromptNestedEntityOptions(message))
        End Function
        ''' <summary>The point a pick on the entity would give: a point on it.</summary>
        Private Shared Function PickPoint(e As Entity) As Point3d
            Dim c = TryCast(e, Curve)
            If c IsNot Nothing Then
                Try
                    Return c.StartPoint
                Catch ex As Exception
                End Try
            End If
            Try
                Dim x = e.GeometricExtents
                Return New Point3d((x.MinPoint.X + x.MaxPoint.X) / 2, (x.MinPoint.Y + x.MaxPoint.Y) / 2, (x.MinPoint.Z + x.MaxPoint.Z) / 2)
            Catch ex As Exception
                Return Point3d.Origin
            End Try
        End Function

        Private Function SpaceEntities() As IEnumerable(Of Entity)
            Return Db.ModelSpace.Entities.Where(Function(e) Not e.IsErased)
        End Function
        Private Function Result(ents As IEnumerable(Of Entity), filter As SelectionFilter) As PromptSelectionResult
            Dim ids = ents.Where(Function(e) filter Is Nothing OrElse filter.Accepts(e)).Select(Function(e) e.ObjectId).ToList()
            If ids.Count = 0 Then Return New PromptSelectionResult(PromptStatus.Error, Nothing)
            Return New PromptSelectionResult(PromptStatus.OK, New SelectionSet(ids))
        End Function

        Public Function GetSelection() As PromptSelectionResult
            Return GetSelection(New PromptSelectionOptions(), Nothing)
        End Function
        Public Function GetSelection(filter As SelectionFilter) As PromptSelectionResult
            Return GetSelection(New PromptSelectionOptions(), filter)
        End Function
        Public Function GetSelection(options As PromptSelectionOptions) As PromptSelectionResult
            Return GetSelection(options, Nothing)
        End Function
        ''' <summary>Handles separated by spaces ("ALL" takes every entity); objects the filter refuses are left out.</summary>
        Public Function GetSelection(options As PromptSelectionOptions, filter As SelectionFilter) As PromptSelectionResult
            Do
                Dim a = Ask(options.MessageForAdding & options.Keywords.GetDisplayString(True) & " (handles)")
                If a Is Nothing OrElse a = "" Then Return New PromptSelectionResult(If(a Is Nothing, PromptStatus.Cancel, PromptStatus.Error), Nothing)
                Dim k = options.Keywords.Match(a)
                If k IsNot Nothing Then
                    options.RaiseKeyword(k.GlobalName)
                    Return New PromptSelectionResult(PromptStatus.Keyword, Nothing)
                End If
                Dim ents As New List(Of Entity)
                If a.Equals("ALL", StringComparison.OrdinalIgnoreCase) Then a = ""
                If a = "" Then ents.AddRange(SpaceEntities())
                Dim bad = False
                For Each t In a.Split(New Char() {" "c, ","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim id As ObjectId
                    If FindHandle(t, id) AndAlso TypeOf id.Obj Is Entity Then
                        If options.AllowDuplicates OrElse Not ents.Contains(CType(id.Obj, Entity)) Then ents.Add(CType(id.Obj, Entity))
                    Else
                        Output.WriteLine("No object with handle " & t & ".") : bad = True
                    End If
                Next
                If options.SingleOnly AndAlso ents.Count > 1 Then ents = ents.Take(1).ToList()
                Dim r = Result(ents, filter)
                Output.WriteLine(If(r.Value Is Nothing, 0, r.Value.Count) & " found")
                Return r
            Loop
        End Function
        Public Function SelectAll() As PromptSelectionResult
            Return Result(SpaceEntities(), Nothing)
        End Function
        Public Function SelectAll(filter As SelectionFilter) As PromptSelectionResult
            Return Result(SpaceEntities(), filter)
        End Function
        Public Function SelectImplied() As PromptSelectionResult
            Dim ents = implied.Where(Function(i) Not i.IsErased).Select(Function(i) CType(i.Obj, Entity))
            Return Result(ents, Nothing)
        End Function
        Public Sub SetImpliedSelection(selectedObjects As ObjectId())
            implied = If(selectedObjects, New ObjectId() {})
        End Sub
        Public Sub SetImpliedSelection(selectionSet As SelectionSet)
            implied = If(selectionSet Is Nothing, New ObjectId() {}, selectionSet.GetObjectIds())
        End Sub
        Public Function SelectPrevious() As PromptSelectionResult
            Return SelectImplied()
        End Function
        Public Function SelectLast() As PromptSelectionResult
            Dim last = SpaceEntities().LastOrDefault()
            Return Result(If(last Is Nothing, New Entity() {}, New Entity() {last}), Nothing)
        End Function

        Private Shared Function Box(a As Point3d, b As Point3d) As Extents3d
            Return New Extents3d(New Point3d(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), -1.0E+300), New Point3d(Math.Max(a.X, b.X), Math.Max(a.Y, b.Y), 1.0E+300))
        End Function
        Private Shared Function Inside(e As Entity, box As Extents3d) As Boolean
            Try
                Dim x = e.GeometricExtents
                Return box.IsInside(x.MinPoint) AndAlso box.IsInside(x.MaxPoint)
            Catch ex As Exception
                Return False
            End Try
        End Function
        Private Shared Function Crosses(e As Entity, box As Extents3d) As Boolean
            Try
                Dim x = e.GeometricExtents
                Return x.MinPoint.X <= box.MaxPoint.X AndAlso x.MaxPoint.X >= box.MinPoint.X AndAlso x.MinPoint.Y <= box.MaxPoint.Y AndAlso x.MaxPoint.Y >= box.MinPoint.Y
            Catch ex As Exception
                Return False
            End Try
        End Function
        Public Function SelectWindow(pt1 As Point3d, pt2 As Point3d) As PromptSelectionResult
            Return SelectWindow(pt1, pt2, Nothing)
        End Function
        Public Function SelectWindow(pt1 As Point3d, pt2 As Point3d, filter As SelectionFilter) As PromptSelectionResult
            Dim b = Box(pt1, pt2)
            Return Result(SpaceEntities().Where(Function(e) Inside(e, b)), filter)
        End Function
        Public Function SelectCrossingWindow(pt1 As Point3d, pt2 As Point3d) As PromptSelectionResult
            Return SelectCrossingWindow(pt1, pt2, Nothing)
        End Function
        ''' <summary>Entities whose extents meet the window (extents stand for the outline).</summary>
        Public Function SelectCrossingWindow(pt1 As Point3d, pt2 As Point3d, filter As SelectionFilter) As PromptSelectionResult
            Dim b = Box(pt1, pt2)
            Return Result(SpaceEntities().Where(Function(e) Crosses(e, b)), filter)
        End Function
        Private Shared Function InPolygon(p As Point3d, poly As Point3dCollection) As Boolean
            Dim inside = False
            Dim n = poly.Count
            Dim j = n - 1
            For i = 0 To n - 1
                If ((poly(i).Y > p.Y) <> (poly(j).Y > p.Y)) AndAlso
                   (p.X < (poly(j).X - poly(i).X) * (p.Y - poly(i).Y) / (poly(j).Y - poly(i).Y) + poly(i).X) Then inside = Not inside
                j = i
            Next
            Return inside
        End Function
        Private Shared Function Corners(e As Entity) As Point3d()
            Try
                Dim x = e.GeometricExtents
                Return {x.MinPoint, New Point3d(x.MaxPoint.X, x.MinPoint.Y, 0), x.MaxPoint, New Point3d(x.MinPoint.X, x.MaxPoint.Y, 0)}
            Catch ex As Exception
                Return New Point3d() {}
            End Try
        End Function
        Public Function SelectWindowPolygon(polygon As Point3dCollection) As PromptSelectionResult
            Return SelectWindowPolygon(polygon, Nothing)
        End Function
        Public Function SelectWindowPolygon(polygon As Point3dCollection, filter As SelectionFilter) As PromptSelectionResult
            Return Result(SpaceEntities().Where(Function(e)
                                                    Dim c = Corners(e)
                                                    Return c.Length > 0 AndAlso c.All(Function(p) InPolygon(p, polygon))
                                                End Function), filter)
        End Function
        Public Function SelectCrossingPolygon(polygon As Point3dCollection) As PromptSelectionResult
            Return SelectCrossingPolygon(polygon, Nothing)
        End Function
        Public Function SelectCrossingPolygon(polygon As Point3dCollection, filter As SelectionFilter) As PromptSelectionResult
            Dim pl As New Polyline()
            For i = 0 To polygon.Count - 1
                pl.AddVertexAt(i, New Point2d(polygon(i).X, polygon(i).Y), 0, 0, 0)
            Next
            pl.Closed = True
            Return Result(SpaceEntities().Where(Function(e)
                                                    Dim c = Corners(e)
                                                    If c.Any(Function(p) InPolygon(p, polygon)) Then Return True
                                                    Dim pts As New Point3dCollection()
                                                    pl.IntersectWith(e, Intersect.OnBothOperands, pts, IntPtr.Zero, IntPtr.Zero)
                                                    Return pts.Count > 0
                                                End Function), filter)
        End Function
        Public Function SelectFence(fence As Point3dCollection) As PromptSelectionResult
            Return SelectFence(fence, Nothing)
        End Function
        Public Function SelectFence(fence As Point3dCollection, filter As SelectionFilter) As PromptSelectionResult
            Dim pl As New Polyline()
            For i = 0 To fence.Count - 1
                pl.AddVertexAt(i, New Point2d(fence(i).X, fence(i).Y), 0, 0, 0)
            Next
            Return Result(SpaceEntities().Where(Function(e)
                                                    Dim pts As New Point3dCollection()
                                                    pl.IntersectWith(e, Intersect.OnBothOperands, pts, IntPtr.Zero, IntPtr.Zero)
                                                    Return pts.Count > 0
                                                End Function), filter)
        End Function
        Public Function SelectAtPoint(point As Point3d) As PromptSelectionResult
            Return SelectCrossingWindow(point, point)
        End Function

        ''' <summary>Runs a jig: Sampler reads one answer, then the jig updates; the answer's status is the result.</summary>
        Public Function Drag(jig As Jig) As PromptResult
            Dim prompts As New JigPrompts(Me)
            Dim s = jig.Sampler(prompts)
            Dim last = If(prompts.Last, New PromptResult(PromptStatus.Cancel, ""))
            If s = SamplerStatus.Cancel Then Return New PromptResult(If(last.Status = PromptStatus.OK, PromptStatus.Cancel, last.Status), last.StringResult)
            Dim ej = TryCast(jig, EntityJig)
            If ej IsNot Nothing Then ej.Update()
            Dim dj = TryCast(jig, DrawJig)
            If dj IsNot Nothing Then dj.WorldDraw(New WorldDraw())
            Return last
        End Function
        Public Function Drag(selection As SelectionSet, message As String, callback As DragCallback) As PromptPointResult
            Return GetPoint(message)
        End Function
        Public Sub Command(ParamArray parameter As Object())
            Output.WriteLine("(command " & String.Join(" ", parameter.Select(Function(p) Convert.ToString(p, Globalization.CultureInfo.InvariantCulture))) & ")")
        End Sub
        Public Function CommandAsync(ParamArray parameter As Object()) As Object
            Command(parameter)
            Return Nothing
        End Function
    End Class

    Public Delegate Function DragCallback(current As Point3d, ByRef transformation As Matrix3d) As SamplerStatus
End Namespace
