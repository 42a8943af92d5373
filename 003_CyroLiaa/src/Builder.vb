' Numbers the vertices of polyline sites in the active AutoCAD drawing, creates or updates a point
' object for each number, draws segment objects between vertices, and ends with a report window.
' The main ReduceProject(ids, settings) reads its group, layer and mode names from fp through
' ConfigStack.ReduceProject, builds a WindowSite per given id, orders the sites and sets each
' closed site's start vertex, then numbers the vertices through the rename path or through
' OrderBookmark. The numbering passes share one points list, passed by reference, so later passes
' and child sites see the points added before them. The module fields fs, logPosition and
' timerPosition steer those passes: fs is set per run and selects prefixed numbering, logPosition
' feeds the site sort, and timerPosition selects the start-vertex rule. Database work runs in
' short Transactions from StubContext.ReduceProject, most of which end with
' ComponentHelper.ReduceProject(tr) once their loop completes.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports System.Windows.Forms

Partial Module Builder
	''' <summary>
	''' Names written as item.lockInitialized, MenuInfo.lockInitialized,
	''' ActivityDesigner.lockInitialized or item.logSet below are members of those types; only an
	''' unqualified name inside this module resolves to these constants.
	''' </summary>
	Private Const lockInitialized As Integer = 14
	Public Const logSet As Integer = 1
	Public Const windowCollection As Integer = 2
	Public Const outputID As Integer = 3
	Public Const urlInstance As Integer = 6
	Public Const optionsInstance As Integer = 0
	Public Const wrapperSet As Integer = 5
	Public fe As New ControlConverter
	Public ff As New EditorEditor
	Public fg As New Image
	Public fh As New Bitmap
	Public fi As New TreeNodeResolver
	Public fj As New ClientStream
	Public Const urlID As Integer = 0
	''' <summary>
	''' fk, fn, windowHeader and fo take looked-up values when the module is first initialized, so
	''' they already hold them when any method here runs, and they keep them until some code assigns
	''' new ones.
	''' </summary>
	Public fk As Boolean = SolutionSite.ReduceProject(67956) <> 0
	Public fl As String = ""
	Public fm As String = ""
	''' <summary>
	''' fn comes from the Date constructor with three looked-up parts in year, month, day order;
	''' parts out of range would make the constructor throw during module initialization.
	''' </summary>
	Public fn As Date = New Date(SolutionSite.ReduceProject(67960), SolutionSite.ReduceProject(67964), SolutionSite.ReduceProject(67968))
	Public windowHeader As Integer = SolutionSite.ReduceProject(67972)
	Public fo As Boolean = SolutionSite.ReduceProject(67976) <> 0
	''' <summary>
	''' fp is an Object array with as many slots as the looked-up count, since New Object(n - 1) {}
	''' creates n elements. The option reads in this module pass fp, with a freshly built args
	''' array, to ConfigStack.ReduceProject and use what comes back as a group, layer, mode or color
	''' setting.
	''' </summary>
	Public fp As Object = New Object(SolutionSite.ReduceProject(67980) - 1) {}
	''' <summary>
	''' timerPosition selects how ReduceProject(sites, settings) chooses the start vertex of a site
	''' whose polyline passes LineDictionary.ReduceProject: the vertex with the smallest
	''' lockInitialized, the one with the largest windowCollection, the one fe.ReduceProject returns
	''' for a point built from the polyline's extents, or a vertex the user picks. Any other value
	''' leaves that site's vertex order unchanged and writes no start index.
	''' </summary>
	Public timerPosition As Integer
	Public fq As String
	''' <summary>
	''' logPosition is the value ReduceProject(sites, settings) passes to fe.ReduceProject when it
	''' orders the sites; DisposeAspect() is where it is set.
	''' </summary>
	Public logPosition As Integer
	Friend fr As ObjectId
	''' <summary>
	''' fs is reset near the start of each ReduceProject(ids, settings) run and set again there from
	''' settings.TypeParcel and settings.chkAllWithoutN. Both numbering methods read it to choose
	''' between numbers joined to the VectorDesigner.ReduceProject(7756) text and plain node
	''' numbers.
	''' </summary>
	Public fs As Boolean
	Public ft As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
	Public Const addressInstance As Integer = -100

	Private Declare Function GetUserDefaultLCID Lib "kernel32" () As Long
	Private Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal locale As Long, ByVal lcType As Long, ByRef data As String, ByVal size As Long) As Long
	Private Declare Function GetThreadLocale Lib "KERNEL32" () As Long
	''' <summary>
	''' Binds user32's SetFocus under the name ReduceProject, so a call with a single IntPtr
	''' argument resolves to this declaration rather than to the module's other ReduceProject
	''' overloads.
	''' </summary>
	Public Declare Function ReduceProject Lib "user32" Alias "SetFocus" (ByVal hwnd As IntPtr) As IntPtr
	Private Declare Function ShowOpen Lib "RumbFunc" () As String
	Private Declare Function GetSystemDefaultLCID Lib "KERNEL32" () As Long
	Private Declare Function UpdateWindow Lib "user32" (ByVal hwnd As Long) As Long

	''' <summary>
	''' Reads six group names and six layer names in alternation and moves each group's members with
	''' SetGroupLayer. Each group name is consumed by the SetGroupLayer call right after it, before
	''' the next read replaces it, so the pairs must stay in this order. The final five reads each
	''' pass an option value with a looked-up Boolean to ConditionFactory.ReduceProject.
	''' </summary>
	Public Sub ack()
		Dim args As Object()
		Dim groupName As String
		' Each option read builds a new args array, puts a looked-up value into one looked-up
		' slot, resolves it through ConfigStack.ReduceProject against fp, and turns the result
		' into a String with SelectionSerializer.ReduceProject. The same pattern recurs throughout
		' the module.
		args = New Object(SolutionSite.ReduceProject(63592) - 1) {}
		args(SolutionSite.ReduceProject(63596)) = SolutionSite.ReduceProject(63600)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		args = New Object(SolutionSite.ReduceProject(63604) - 1) {}
		args(SolutionSite.ReduceProject(63608)) = SolutionSite.ReduceProject(63612)
		SetGroupLayer(groupName, SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)))
		args = New Object(SolutionSite.ReduceProject(63616) - 1) {}
		args(SolutionSite.ReduceProject(63620)) = SolutionSite.ReduceProject(63624)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		args = New Object(SolutionSite.ReduceProject(63628) - 1) {}
		args(SolutionSite.ReduceProject(63632)) = SolutionSite.ReduceProject(63636)
		SetGroupLayer(groupName, SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)))
		args = New Object(SolutionSite.ReduceProject(63640) - 1) {}
		args(SolutionSite.ReduceProject(63644)) = SolutionSite.ReduceProject(63648)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		args = New Object(SolutionSite.ReduceProject(63652) - 1) {}
		args(SolutionSite.ReduceProject(63656)) = SolutionSite.ReduceProject(63660)
		SetGroupLayer(groupName, SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)))
		args = New Object(SolutionSite.ReduceProject(63664) - 1) {}
		args(SolutionSite.ReduceProject(63668)) = SolutionSite.ReduceProject(63672)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		args = New Object(SolutionSite.ReduceProject(63676) - 1) {}
		args(SolutionSite.ReduceProject(63680)) = SolutionSite.ReduceProject(63684)
		SetGroupLayer(groupName, SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)))
		args = New Object(SolutionSite.ReduceProject(63688) - 1) {}
		args(SolutionSite.ReduceProject(63692)) = SolutionSite.ReduceProject(63696)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		args = New Object(SolutionSite.ReduceProject(63700) - 1) {}
		args(SolutionSite.ReduceProject(63704)) = SolutionSite.ReduceProject(63708)
		SetGroupLayer(groupName, SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)))
		args = New Object(SolutionSite.ReduceProject(63712) - 1) {}
		args(SolutionSite.ReduceProject(63716)) = SolutionSite.ReduceProject(63720)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		args = New Object(SolutionSite.ReduceProject(63724) - 1) {}
		args(SolutionSite.ReduceProject(63728)) = SolutionSite.ReduceProject(63732)
		SetGroupLayer(groupName, SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)))
		args = New Object(SolutionSite.ReduceProject(63736) - 1) {}
		args(SolutionSite.ReduceProject(63740)) = SolutionSite.ReduceProject(63744)
		ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)), SolutionSite.ReduceProject(63748) <> 0)
		args = New Object(SolutionSite.ReduceProject(63752) - 1) {}
		args(SolutionSite.ReduceProject(63756)) = SolutionSite.ReduceProject(63760)
		ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)), SolutionSite.ReduceProject(63764) <> 0)
		args = New Object(SolutionSite.ReduceProject(63768) - 1) {}
		args(SolutionSite.ReduceProject(63772)) = SolutionSite.ReduceProject(63776)
		ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)), SolutionSite.ReduceProject(63780) <> 0)
		args = New Object(SolutionSite.ReduceProject(63784) - 1) {}
		args(SolutionSite.ReduceProject(63788)) = SolutionSite.ReduceProject(63792)
		ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)), SolutionSite.ReduceProject(63796) <> 0)
		args = New Object(SolutionSite.ReduceProject(63800) - 1) {}
		args(SolutionSite.ReduceProject(63804)) = SolutionSite.ReduceProject(63808)
		ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)), SolutionSite.ReduceProject(63812) <> 0)
	End Sub

	''' <summary>
	''' Moves the members of groupName onto layerName inside one Transaction. The group is looked up
	''' in the dictionary that NodeTable.ReduceProject(db) points to; when
	''' IconProvider.ReduceProject finds no such entry, nothing moves but the transaction still
	''' reaches ComponentHelper.ReduceProject. Every member is read through
	''' MethodHelper.ReduceProject and cast with DirectCast, so a member that is not an Entity
	''' throws, and the Finally block then still passes tr to PageTable.ReduceProject.
	''' </summary>
	Private Sub SetGroupLayer(ByVal groupName As String, ByVal layerName As String)
		Dim db As Database
		Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		db = DeviceCollection.ReduceProject(doc)
		' tr is obtained before the Try, so if StubContext.ReduceProject itself throws, the
		' Finally block does not run; the IsNot Nothing test there covers a call that returns
		' Nothing.
		Dim tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
		Dim groupDict As DBDictionary
		Dim ids As ObjectId()
		Dim grp As Group
		Dim id As ObjectId
		Dim ent As Entity
		Try
			groupDict = DirectCast(MethodHelper.ReduceProject(tr, NodeTable.ReduceProject(db), CType(SolutionSite.ReduceProject(63816), OpenMode)), DBDictionary)
			If IconProvider.ReduceProject(groupDict, groupName) Then
				grp = DirectCast(MethodHelper.ReduceProject(tr, CType(WindowQueue.ReduceProject(groupDict, groupName), ObjectId), CType(SolutionSite.ReduceProject(63820), OpenMode)), Group)
				ids = ServerEventArgs.ReduceProject(grp)
				For Each id In ids
					ent = DirectCast(MethodHelper.ReduceProject(tr, id, CType(SolutionSite.ReduceProject(63828), OpenMode)), Entity)
					' The test compares layerName with the empty string and the entity's current
					' layer from DockingPaneOptions.ReduceProject(ent) with layerName, each
					' through DomainManager.ReduceProject. The If(test, 1, 0) = value form turns
					' each result into 1 or 0 and matches it to a looked-up number. And in Visual
					' Basic evaluates both sides, so both comparisons run for every member.
					If (If(DomainManager.ReduceProject(layerName, "", SolutionSite.ReduceProject(63832) <> 0) = SolutionSite.ReduceProject(63836), 1, 0) = SolutionSite.ReduceProject(63840)) And (If(DomainManager.ReduceProject(DockingPaneOptions.ReduceProject(ent), layerName, SolutionSite.ReduceProject(63844) <> 0) = SolutionSite.ReduceProject(63848), 1, 0) = SolutionSite.ReduceProject(63852)) Then
						' The layer goes through AssistantCollection.CreateLayer before
						' PackageEditor.ReduceProject assigns it. This repeats for every entity
						' that moves, and the returned flag is not used.
						Dim layerMade As Boolean = AssistantCollection.CreateLayer(layerName)
						PackageEditor.ReduceProject(ent, layerName)
					End If
				Next
			End If
			ComponentHelper.ReduceProject(tr)
		Finally
			If tr IsNot Nothing Then
				PageTable.ReduceProject(tr)
			End If
		End Try
	End Sub

	''' <summary>
	''' Called once per vertex in the numbering loops, once per point in the rename loop and once
	''' per site after numbering, so whatever ClientSet.ReduceProject does runs that often during a
	''' job.
	''' </summary>
	Public Sub acm()
		ClientSet.ReduceProject()
	End Sub

	''' <summary>
	''' Sets logPosition, which ReduceProject(sites, settings) passes to fe.ReduceProject when it
	''' orders the sites; the value that stays is the one fe.aao returns.
	''' </summary>
	Public Sub DisposeAspect()
		logPosition = SolutionSite.ReduceProject(63860)
		logPosition = fe.aao()
	End Sub

	''' <summary>
	''' Turns the value from SolutionSite.aaa(63864) into text, keeps the part
	''' ViewSite.ReduceProject selects with two looked-up numbers, and compares that part with
	''' VectorDesigner.ReduceProject(7753). The result is one of two looked-up Booleans, chosen by
	''' whether the comparison yields the looked-up outcome.
	''' </summary>
	Private Function DecimalSeparatorMatches() As Boolean
		Dim text As String = MenuItemService.ReduceProject(SolutionSite.aaa(63864))
		text = ViewSite.ReduceProject(text, SolutionSite.ReduceProject(63872), SolutionSite.ReduceProject(63876))
		If DomainManager.ReduceProject(text, VectorDesigner.ReduceProject(7753), SolutionSite.ReduceProject(63880) <> 0) = SolutionSite.ReduceProject(63884) Then
			DecimalSeparatorMatches = SolutionSite.ReduceProject(63888) <> 0
		Else
			DecimalSeparatorMatches = SolutionSite.ReduceProject(63892) <> 0
		End If
	End Function

	''' <summary>
	''' Passes value, two texts, two looked-up numbers and a CompareMethod to
	''' WindowType.ReduceProject. The texts VectorDesigner.ReduceProject(12909) and
	''' VectorDesigner.ReduceProject(7753) trade places between the branches, so
	''' DecimalSeparatorMatches decides which of the two is sought in value and which one is put in
	''' its place.
	''' </summary>
	Public Function UnregisterProject(ByVal value As String) As String
		If DecimalSeparatorMatches() Then
			UnregisterProject = WindowType.ReduceProject(value, VectorDesigner.ReduceProject(12909), VectorDesigner.ReduceProject(7753), SolutionSite.ReduceProject(63896), SolutionSite.ReduceProject(63900), CType(SolutionSite.ReduceProject(63904), CompareMethod))
		Else
			UnregisterProject = WindowType.ReduceProject(value, VectorDesigner.ReduceProject(7753), VectorDesigner.ReduceProject(12909), SolutionSite.ReduceProject(63908), SolutionSite.ReduceProject(63912), CType(SolutionSite.ReduceProject(63916), CompareMethod))
		End If
	End Function

	''' <summary>
	''' Applies the same either-way exchange of the two texts as UnregisterProject, but through
	''' ControlInvoker.ReduceProject; the result then goes through ViewList.ReduceProject and back
	''' to a String with MenuItemService.ReduceProject. This overload is separate from the
	''' parameterless DisposeAspect above.
	''' </summary>
	Public Function DisposeAspect(ByVal value As String) As String
		If DecimalSeparatorMatches() Then
			Return MenuItemService.ReduceProject(ViewList.ReduceProject(ControlInvoker.ReduceProject(value, VectorDesigner.ReduceProject(12909), VectorDesigner.ReduceProject(7753))))
		End If
		Return MenuItemService.ReduceProject(ViewList.ReduceProject(ControlInvoker.ReduceProject(value, VectorDesigner.ReduceProject(7753), VectorDesigner.ReduceProject(12909))))
	End Function

	''' <summary>
	''' Collects the Line members of groupName as ServerSettings records holding the line's ObjectId
	''' and six coordinates. The member ids come from ConditionFactory.acv through
	''' TreeNodeQueue.ReduceProject after groupName is passed to ConditionFactory.ReduceProject.
	''' Members that are not Line are read and skipped, so a group without lines gives an empty
	''' list, and all reads share one Transaction that the Using block disposes.
	''' </summary>
	Friend Function ReduceProject(ByVal groupName As String) As List(Of ServerSettings)
		Dim groupMade As Boolean = ConditionFactory.ReduceProject(groupName)
		Dim lines As List(Of ServerSettings)
		Dim item As ServerSettings
		Dim db As Database
		Dim doc As Document
		Dim ent As Entity
		Dim ln As Line
		Dim ids As List(Of ObjectId) = TreeNodeQueue.ReduceProject(ConditionFactory.acv(groupName))
		doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		db = DeviceCollection.ReduceProject(doc)
		lines = RegistryConverter.ReduceProject()
		item = New ServerSettings
		Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
			Dim id As ObjectId
			For Each id In ids
				ent = DirectCast(MethodHelper.ReduceProject(tr, id, CType(SolutionSite.ReduceProject(63920), OpenMode)), Entity)
				If TypeOf ent Is Line Then
					ln = DirectCast(ent, Line)
					item = New ServerSettings
					item.bb = id
					' Three values come from PluginFactory.ReduceProject(ln) and three from
					' DeviceTable.ReduceProject(ln), each picked by ActivityTable.ReduceProject at
					' a looked-up index; they fill lockInitialized, windowCollection and
					' urlInstance of item.lockInitialized and then of item.logSet.
					item.lockInitialized.lockInitialized = ActivityTable.ReduceProject(PluginFactory.ReduceProject(ln), SolutionSite.ReduceProject(63924))
					item.lockInitialized.windowCollection = ActivityTable.ReduceProject(PluginFactory.ReduceProject(ln), SolutionSite.ReduceProject(63928))
					item.lockInitialized.urlInstance = ActivityTable.ReduceProject(PluginFactory.ReduceProject(ln), SolutionSite.ReduceProject(63932))
					item.logSet.lockInitialized = ActivityTable.ReduceProject(DeviceTable.ReduceProject(ln), SolutionSite.ReduceProject(63936))
					item.logSet.windowCollection = ActivityTable.ReduceProject(DeviceTable.ReduceProject(ln), SolutionSite.ReduceProject(63940))
					item.logSet.urlInstance = ActivityTable.ReduceProject(DeviceTable.ReduceProject(ln), SolutionSite.ReduceProject(63944))
					' Every Line gets a ServerSettings made for it before
					' FileSettings.ReduceProject adds it to lines, so no two entries are built on
					' the same record.
					FileSettings.ReduceProject(lines, item)
				End If
			Next
			ComponentHelper.ReduceProject(tr)
		End Using
		Return lines
	End Function

	''' <summary>
	''' Runs one numbering job over ids with the choices in settings. It derives prefix, fs,
	''' modeName and colorValue, builds one WindowSite per id, orders the sites, numbers their
	''' vertices, draws segments, can tag blocks and remove unused points, and shows a report.
	''' Progress goes through SymbolInvoker.Start, Update and Finish, and each check of
	''' SymbolInvoker.fz in this method calls Finish and returns. Everything after the mode setup
	''' runs only when modeName passes the DomainManager test against the empty string.
	''' </summary>
	Public Sub ReduceProject(ByVal ids As List(Of ObjectId), ByVal settings As PartitionEditor)
		Dim foundId As ObjectId
		Dim pointCount, matchTotal As Long
		Dim emptyId As ObjectId
		Dim lineList As List(Of ServerSettings)
		Dim sites As List(Of WindowSite)
		Dim points As List(Of FormSerializer)
		Dim lastValue As Double
		Dim groupName, modeName As String
		Dim counter As Long
		Dim point As FormSerializer
		Dim values As List(Of Object)
		Dim codes As List(Of Integer) = ProjectAttribute.ReduceProject()
		values = SelectionType.ReduceProject()
		Dim db As Database
		Dim doc As Document
		Dim i As Integer
		Dim ent As Entity
		Dim report As FormContext
		Dim j As Integer
		Dim colorValue As Object
		Dim startNumber, resultCount As Integer
		Dim k As Long
		Dim message As String
		Dim totalSteps As Long
		Dim site As WindowSite
		Dim coords As Double() = New Double(SolutionSite.ReduceProject(63948) - 1) {}
		Dim layerB As String
		Dim idCount As Long
		Dim layerA As String
		Dim prefix As String = ""
		Dim values2 As List(Of Object)
		Dim codes2 As List(Of Integer)
		Dim vertexList As List(Of FormSerializer)
		Dim pts As Point3dCollection
		Dim newIds As List(Of ObjectId)
		Dim pointItem As FormSerializer
		Dim other As Integer
		Dim data As Dictionary(Of String, Object)
		Dim otherItem As FormSerializer
		Dim tagGroup, tagText As String
		Dim position As Double()
		Dim tagName As String
		Dim tagPoints As List(Of FormSerializer)
		Dim tagIndex As Integer
		Dim args As Object()
		args = New Object(SolutionSite.ReduceProject(63952) - 1) {}
		args(SolutionSite.ReduceProject(63956)) = SolutionSite.ReduceProject(63960)
		' The three option checks are independent and each overwrites prefix, so the last one that
		' passes wins: if the second and third both pass, prefix ends as
		' VectorDesigner.ReduceProject(13165). If none passes, prefix stays empty.
		If AssistantAttribute.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing), VectorDesigner.ReduceProject(13040), SolutionSite.ReduceProject(63964) <> 0) Then
			prefix = VectorDesigner.ReduceProject(13015)
		End If
		args = New Object(SolutionSite.ReduceProject(63968) - 1) {}
		args(SolutionSite.ReduceProject(63972)) = SolutionSite.ReduceProject(63976)
		If AssistantAttribute.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing), VectorDesigner.ReduceProject(13120), SolutionSite.ReduceProject(63980) <> 0) Then
			prefix = VectorDesigner.ReduceProject(13095)
		End If
		args = New Object(SolutionSite.ReduceProject(63984) - 1) {}
		args(SolutionSite.ReduceProject(63988)) = SolutionSite.ReduceProject(63992)
		If AssistantAttribute.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing), VectorDesigner.ReduceProject(13190), SolutionSite.ReduceProject(63996) <> 0) Then
			prefix = VectorDesigner.ReduceProject(13165)
		End If
		' The run stops here, before any group, layer or xdata changes, when
		' OptionsInfo.EnableBookmark rejects ActivityDesigner.lockInitialized; only prefix has
		' been computed by then.
		If Not OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized) Then
			Exit Sub
		End If
		groupName = ""
		modeName = ""
		' idCount and totalSteps start from looked-up values. totalSteps then grows per polyline
		' and sizes the later progress bars, and idCount ends up in the report text.
		idCount = SolutionSite.ReduceProject(64000)
		totalSteps = SolutionSite.ReduceProject(64004)
		' UncheckView runs before the sites are built, so the tag blocks are gathered into their
		' group and their coordinate attributes refreshed first.
		UncheckView()
		site = New WindowSite()
		sites = DriveDictionary.ReduceProject()
		' fs is reset for every run, so a prefixed run does not carry over into the next one; only
		' the branches below can set it again.
		fs = SolutionSite.ReduceProject(64008) <> 0
		' Or in Visual Basic evaluates every operand, so settings.TypeParcel is read
		' once per comparison here and in the similar tests below.
		If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64012) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64016) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64020) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64024) Then
			fs = SolutionSite.ReduceProject(64028) <> 0
			' And evaluates both checks on settings.chkAllWithoutN. This override of fs happens
			' only inside the first group of four TypeParcel values.
			If LineEditor.ReduceProject(settings.chkAllWithoutN) And ResourceStack.ReduceProject(settings.chkAllWithoutN) Then
				fs = SolutionSite.ReduceProject(64032) <> 0
			End If
			' modeName comes from one option for all four of these TypeParcel values, and is then
			' replaced by another option for two of them.
			args = New Object(SolutionSite.ReduceProject(64036) - 1) {}
			args(SolutionSite.ReduceProject(64040)) = SolutionSite.ReduceProject(64044)
			modeName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
			If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64048) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64052) Then
				args = New Object(SolutionSite.ReduceProject(64056) - 1) {}
				args(SolutionSite.ReduceProject(64060)) = SolutionSite.ReduceProject(64064)
				modeName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
			End If
		ElseIf CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64068) Then
			args = New Object(SolutionSite.ReduceProject(64072) - 1) {}
			args(SolutionSite.ReduceProject(64076)) = SolutionSite.ReduceProject(64080)
			modeName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		ElseIf CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64084) Then
			fs = SolutionSite.ReduceProject(64088) <> 0
			args = New Object(SolutionSite.ReduceProject(64092) - 1) {}
			args(SolutionSite.ReduceProject(64096)) = SolutionSite.ReduceProject(64100)
			modeName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		ElseIf CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64104) Then
			args = New Object(SolutionSite.ReduceProject(64108) - 1) {}
			args(SolutionSite.ReduceProject(64112)) = SolutionSite.ReduceProject(64116)
			modeName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		ElseIf CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64120) Then
			args = New Object(SolutionSite.ReduceProject(64124) - 1) {}
			args(SolutionSite.ReduceProject(64128)) = SolutionSite.ReduceProject(64132)
			modeName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		End If
		args = New Object(SolutionSite.ReduceProject(64136) - 1) {}
		args(SolutionSite.ReduceProject(64140)) = SolutionSite.ReduceProject(64144)
		' colorValue and settings.RenameObjects depend on which of three options modeName equals. If none is
		' equal, colorValue takes the last Else value and settings.RenameObjects keeps its previous value.
		If AssistantAttribute.ReduceProject(modeName, ConfigStack.ReduceProject(fp, args, Nothing), SolutionSite.ReduceProject(64148) <> 0) Then
			colorValue = SolutionSite.ReduceProject(64152)
			settings.RenameObjects = SolutionSite.ReduceProject(64156) <> 0
		Else
			args = New Object(SolutionSite.ReduceProject(64160) - 1) {}
			args(SolutionSite.ReduceProject(64164)) = SolutionSite.ReduceProject(64168)
			If AssistantAttribute.ReduceProject(modeName, ConfigStack.ReduceProject(fp, args, Nothing), SolutionSite.ReduceProject(64172) <> 0) Then
				settings.RenameObjects = SolutionSite.ReduceProject(64176) <> 0
				colorValue = SolutionSite.ReduceProject(64180)
			Else
				args = New Object(SolutionSite.ReduceProject(64184) - 1) {}
				args(SolutionSite.ReduceProject(64188)) = SolutionSite.ReduceProject(64192)
				If AssistantAttribute.ReduceProject(modeName, ConfigStack.ReduceProject(fp, args, Nothing), SolutionSite.ReduceProject(64196) <> 0) Then
					colorValue = SolutionSite.ReduceProject(64200)
				Else
					colorValue = SolutionSite.ReduceProject(64204)
				End If
			End If
		End If
		' When no TypeParcel branch matched, modeName is still empty, and this test decides
		' whether the whole job below runs; if it does not, the method ends without a report.
		If DomainManager.ReduceProject(modeName, "", SolutionSite.ReduceProject(64208) <> 0) <> SolutionSite.ReduceProject(64212) Then
			Dim modeGroupMade As Boolean = ConditionFactory.ReduceProject(modeName)
			ConditionFactory.ReduceProject(modeName, SolutionSite.ReduceProject(64216) <> 0)
			' idCount records the number of ids before numbering, for the report.
			' ConditionFactory.ReduceProject is then called with modeName and ids, and again with
			' emptyId, a default ObjectId this method does not assign.
			idCount = ConnectionEditor.ReduceProject(ids)
			ConditionFactory.ReduceProject(modeName, ids)
			ConditionFactory.ReduceProject(modeName, ids, emptyId)
			args = New Object(SolutionSite.ReduceProject(64220) - 1) {}
			args(SolutionSite.ReduceProject(64224)) = SolutionSite.ReduceProject(64228)
			' startNumber goes only to TextFileDesigner.ReduceProject below. The numbering
			' routines read their own start from settings.txtNumbers.
			startNumber = FormType.ReduceProject(CommandTable.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)))
			doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
			db = DeviceCollection.ReduceProject(doc)
			points = SelectionToken.ReduceProject()
			point = New FormSerializer
			args = New Object(SolutionSite.ReduceProject(64232) - 1) {}
			args(SolutionSite.ReduceProject(64236)) = SolutionSite.ReduceProject(64240)
			groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
			' lineList holds the Line members of one option group, passed through
			' PcitureSettings.ReduceProject; it is read again without that step after the loop
			' below.
			lineList = PcitureSettings.ReduceProject(ReduceProject(groupName))
			args = New Object(SolutionSite.ReduceProject(64244) - 1) {}
			args(SolutionSite.ReduceProject(64248)) = SolutionSite.ReduceProject(64252)
			groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
			Dim groupMade As Boolean = ConditionFactory.ReduceProject(groupName)
			' points is loaded from the members of another option group; this list is the one
			' every later numbering pass reads and extends.
			points = PageToken.ReduceProject(CObj(groupName), SolutionSite.ReduceProject(64256) <> 0)
			message = VectorDesigner.ReduceProject(13640)
			' The first progress bar runs to the id count less a looked-up amount, the same bound
			' as the loop below.
			SymbolInvoker.Start(message, SolutionSite.ReduceProject(64260), CLng(ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(64264)))
			TextFileDesigner.ReduceProject(ids, startNumber, points, lineList, message)
			' Each id gets its own Transaction: its entity gets colorValue, a new WindowSite
			' records the id and the vertices from MenuInfo.ReduceProject, and its xdata is read
			' into codes and values and written back.
			For i = SolutionSite.ReduceProject(64268) To ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(64272) Step SolutionSite.ReduceProject(64292)
				Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
					pts = Window.ReduceProject()
					ent = DirectCast(MethodHelper.ReduceProject(tr, XmlFile.ReduceProject(ids, i), CType(SolutionSite.ReduceProject(64276), OpenMode)), Entity)
					AssistantConverter.ReduceProject(ent, AddinQueue.ReduceProject(colorValue))
					PartitionManager.ReduceProject(sites, New WindowSite())
					' LineStream.ReduceProject(sites, i) reaches the WindowSite added just above,
					' which relies on that site being at position i of sites.
					LineStream.ReduceProject(sites, i).lockInitialized = XmlFile.ReduceProject(ids, i)
					vertexList = SelectionToken.ReduceProject()
					Dim modeMade As Boolean = ConditionFactory.ReduceProject(modeName)
					vertexList = MenuInfo.ReduceProject(XmlFile.ReduceProject(ids, i), modeName, SolutionSite.ReduceProject(64280) <> 0, SolutionSite.ReduceProject(64284))
					LineStream.ReduceProject(sites, i).GeneralList = vertexList
					' totalSteps grows by each polyline's vertex count less a looked-up amount, so
					' the later numbering and drawing bars cover all vertices of all sites.
					totalSteps = totalSteps + (MenuItemTable.ReduceProject(vertexList) - SolutionSite.ReduceProject(64288))
					' The xdata is read into codes and values and written back with WriteXData for
					' the same id, before ComponentHelper.ReduceProject(tr) ends the step.
					FormQueue.ReduceProject(XmlFile.ReduceProject(ids, i), codes, values)
					FormQueue.WriteXData(XmlFile.ReduceProject(ids, i), codes, values)
					ComponentHelper.ReduceProject(tr)
				End Using
			Next
			args = New Object(SolutionSite.ReduceProject(64296) - 1) {}
			args(SolutionSite.ReduceProject(64300)) = SolutionSite.ReduceProject(64304)
			groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
			' points and lineList are reloaded from their groups after the loop, so the passes
			' below work on the members as they stand now.
			points = PageToken.ReduceProject(CObj(groupName), SolutionSite.ReduceProject(64308) <> 0)
			args = New Object(SolutionSite.ReduceProject(64312) - 1) {}
			args(SolutionSite.ReduceProject(64316)) = SolutionSite.ReduceProject(64320)
			groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
			lineList = ReduceProject(groupName)
			' Both flags can be set; the InteractiveNumbering pass then runs before the RenameObjects pass on the same points
			' list.
			If settings.InteractiveNumbering Then
				ReduceProject(points, SolutionSite.ReduceProject(64324) <> 0)
			End If
			If settings.RenameObjects Then
				ReduceProject(points, SolutionSite.ReduceProject(64328) <> 0)
			End If
			args = New Object(SolutionSite.ReduceProject(64332) - 1) {}
			args(SolutionSite.ReduceProject(64336)) = SolutionSite.ReduceProject(64340)
			' When modeName equals either of two option values, sites is reordered by
			' fe.ReduceProject with a looked-up argument before the start-vertex pass.
			Dim firstMatch As Object = ViewSettings.ReduceProject(modeName, ConfigStack.ReduceProject(fp, args, Nothing), SolutionSite.ReduceProject(64344) <> 0)
			args = New Object(SolutionSite.ReduceProject(64348) - 1) {}
			args(SolutionSite.ReduceProject(64352)) = SolutionSite.ReduceProject(64356)
			If ComponentToken.ReduceProject(DialogService.ReduceProject(firstMatch, ViewSettings.ReduceProject(modeName, ConfigStack.ReduceProject(fp, args, Nothing), SolutionSite.ReduceProject(64360) <> 0))) Then
				sites = fe.ReduceProject(sites, SolutionSite.ReduceProject(64364))
			End If
			' Orders the sites, sets the start vertex of each closed polyline site, stores that
			' index in the polyline's xdata, and returns the sorted list, which replaces sites.
			sites = ReduceProject(sites, settings)
			args = New Object(SolutionSite.ReduceProject(64368) - 1) {}
			args(SolutionSite.ReduceProject(64372)) = SolutionSite.ReduceProject(64376)
			layerA = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
			' layerA only goes through AssistantCollection.CreateLayer; its Boolean result is not
			' checked.
			Dim layerAMade As Boolean = AssistantCollection.CreateLayer(layerA)
			args = New Object(SolutionSite.ReduceProject(64380) - 1) {}
			args(SolutionSite.ReduceProject(64384)) = SolutionSite.ReduceProject(64388)
			' layerB goes through both AssistantCollection.CreateLayer and
			' AssistantCollection.acy; layerA goes only through the first.
			layerB = NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing))
			Dim layerBMade As Boolean = AssistantCollection.CreateLayer(layerB)
			AssistantCollection.acy(layerB)
			' resultCount is passed by reference as pointCount to the numbering methods, which add
			' to it for every point they create, so the report shows how many new points this run
			' made.
			resultCount = SolutionSite.ReduceProject(64392)
			message = VectorDesigner.ReduceProject(13687)
			' A cancel requested during the first progress phase stops the run here, after layers
			' exist but before any vertex is numbered.
			If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(64396) <> 0), SolutionSite.ReduceProject(64400) <> 0) Then
				SymbolInvoker.Finish()
				Exit Sub
			End If
			SymbolInvoker.Start(message, SolutionSite.ReduceProject(64404), totalSteps)
			counter = SolutionSite.ReduceProject(64408)
			' An exception in either numbering path is caught here. Its message is shown and the
			' run stops before the tags and the report.
			Try
				If LineEditor.ReduceProject(settings.chkRename) Then
					' The two looked-up values are the starting nodeNumber and prefixNumber; when
					' they equal the no-number value, the rename pass finds its own starting
					' numbers.
					ReduceProject(sites, prefix, resultCount, message, totalSteps, counter, points, settings, SolutionSite.ReduceProject(64412), SolutionSite.ReduceProject(64416))
					newIds = AssemblyDesigner.ReduceProject()
					' After renaming, each point whose ay flag is set and whose au text differs
					' from av, by DomainManager.ReduceProject, gets its object created or updated.
					' Cancel is checked once per point.
					For j = SolutionSite.ReduceProject(64420) To MenuItemTable.ReduceProject(points) - SolutionSite.ReduceProject(64424) Step SolutionSite.ReduceProject(64456)
						acm()
						pointItem = AssistantEventArgs.ReduceProject(points, j)
						SymbolInvoker.Update(message, SolutionSite.ReduceProject(64428), CLng(MenuItemTable.ReduceProject(points)), CLng(j))
						If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(64432) <> 0), SolutionSite.ReduceProject(64436) <> 0) Then
							SymbolInvoker.Finish()
							Exit Sub
						End If
						If pointItem.ay And (If(DomainManager.ReduceProject(pointItem.au, pointItem.av, SolutionSite.ReduceProject(64440) <> 0) = SolutionSite.ReduceProject(64444), 1, 0) = SolutionSite.ReduceProject(64448)) Then
							' When MethodSettings.ReduceProject accepts pointItem.ar against
							' LineList.ReduceProject(), a new object is built from the fields
							' stored in pointItem.ax and its id replaces ar and joins newIds;
							' otherwise TemplateProvider.ReduceProject updates the point's
							' existing object.
							If MethodSettings.ReduceProject(CType(pointItem.ar, ObjectId), Global.CyroLia.a.LineList.ReduceProject()) Then
								data = DirectCast(pointItem.ax, Dictionary(Of String, Object))
								' The layer, color and three text fields come from the data
								' dictionary under fixed VectorDesigner keys, and the coordinates
								' from pointItem.lockInitialized and windowCollection formatted by
								' SelectionProvider.ReduceProject. A missing key surfaces as
								' whatever StoreContext.ReduceProject does, and any exception is
								' caught below.
								pointItem.ar = PageToken.ReduceProject(pointItem, SelectionSerializer.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13734))), AddinQueue.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13753))), pointItem.au, SelectionProvider.ReduceProject(pointItem.lockInitialized), SelectionProvider.ReduceProject(pointItem.windowCollection), "", "", SelectionSerializer.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13772))), "", "", SelectionSerializer.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13795))), SelectionSerializer.ReduceProject(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13804))), NetworkLoader.OrderBookmark(StoreContext.ReduceProject(data, VectorDesigner.ReduceProject(13753))), "", "", "")
								BuilderTable.ReduceProject(newIds, CType(pointItem.ar, ObjectId))
							Else
								TemplateProvider.ReduceProject(pointItem)
							End If
							' TemplateProvider.OrderBookmark finds another entry of points linked
							' to this one; when it returns an index other than the looked-up none
							' value, that entry takes pointItem's au and its object is updated
							' too.
							other = CInt(TemplateProvider.OrderBookmark(points, pointItem))
							If other <> SolutionSite.ReduceProject(64452) Then
								otherItem = AssistantEventArgs.ReduceProject(points, other)
								otherItem.au = pointItem.au
								TemplateProvider.ReduceProject(otherItem)
								QueueSerializer.ReduceProject(points, other, otherItem)
							End If
						End If
						' The changed pointItem is stored back at position j whether or not it
						' qualified above.
						QueueSerializer.ReduceProject(points, j, pointItem)
					Next
					args = New Object(SolutionSite.ReduceProject(64460) - 1) {}
					args(SolutionSite.ReduceProject(64464)) = SolutionSite.ReduceProject(64468)
					' Every object created in this loop is added to an option group, with emptyId
					' as the third argument.
					ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)), newIds, emptyId)
				Else
					' Without chkRename, OrderBookmark numbers the points and creates their
					' objects directly, instead of the create-or-update loop above.
					OrderBookmark(sites, prefix, resultCount, message, totalSteps, counter, points, settings)
				End If
			Catch ex As Exception
				' Finish runs before the message box, so the progress display closes before the
				' error text is shown.
				SymbolInvoker.Finish()
				System.Windows.Forms.MessageBox.Show(ex.Message)
				Exit Sub
			End Try
			counter = SolutionSite.ReduceProject(64472)
			message = VectorDesigner.ReduceProject(13819)
			counter = SolutionSite.ReduceProject(64476)
			args = New Object(SolutionSite.ReduceProject(64480) - 1) {}
			args(SolutionSite.ReduceProject(64484)) = SolutionSite.ReduceProject(64488)
			' isFirstMode and the second comparison decide, through ImageLayout.ReduceProject and
			' ComponentToken.ReduceProject, whether modeName is one of two option values; that
			' choice picks between the two drawing branches below.
			Dim isFirstMode As Object = PartitionDesigner.ReduceProject(modeName, ConfigStack.ReduceProject(fp, args, Nothing), SolutionSite.ReduceProject(64492) <> 0)
			args = New Object(SolutionSite.ReduceProject(64496) - 1) {}
			args(SolutionSite.ReduceProject(64500)) = SolutionSite.ReduceProject(64504)
			If ComponentToken.ReduceProject(ImageLayout.ReduceProject(isFirstMode, PartitionDesigner.ReduceProject(modeName, ConfigStack.ReduceProject(fp, args, Nothing), SolutionSite.ReduceProject(64508) <> 0))) Then
				' ServerDictionary.ReduceProject(sites, counter, "", settings) runs unless
				' settings.rbtNoDelXdata is set. The Else branch applies the same rule for its
				' four listed modes.
				If Not ContextAttribute.ReduceProject(settings.rbtNoDelXdata) Then
					ServerDictionary.ReduceProject(sites, counter, "", settings)
				End If
				' With rbtExistXdata, the tag points are gathered and each one that lands on a
				' block found by ConfigEditor.FindBlockAtPoint gets that block's attributes
				' updated; matchTotal sums the counts UpdateBlockAttributes returns.
				If ContextAttribute.ReduceProject(settings.rbtExistXdata) Then
					tagName = ""
					position = New Double(SolutionSite.ReduceProject(64512) - 1) {}
					tagPoints = SelectionToken.ReduceProject()
					args = New Object(SolutionSite.ReduceProject(64516) - 1) {}
					args(SolutionSite.ReduceProject(64520)) = SolutionSite.ReduceProject(64524)
					tagGroup = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
					Dim tagGroupMade As Boolean = ConditionFactory.ReduceProject(tagGroup)
					' ServerDictionary.ReduceProject fills tagPoints and sets pointCount by
					' reference, and the loop below runs from a looked-up start up to pointCount
					' less a looked-up amount.
					ServerDictionary.ReduceProject(ids, tagPoints, pointCount)
					Dim regenDone As Boolean = PageToken.ReduceProject(SolutionSite.ReduceProject(64528) <> 0)
					tagText = VectorDesigner.ReduceProject(13866)
					ServerDictionary.ReduceProject(ids, tagPoints, pointCount)
					For j = SolutionSite.ReduceProject(64532) To CInt(pointCount - SolutionSite.ReduceProject(64536)) Step SolutionSite.ReduceProject(64564)
						position(SolutionSite.ReduceProject(64540)) = AssistantEventArgs.ReduceProject(tagPoints, j).lockInitialized
						position(SolutionSite.ReduceProject(64544)) = AssistantEventArgs.ReduceProject(tagPoints, j).windowCollection
						' The third coordinate of position is a looked-up value; the first two
						' come from each tag point.
						position(SolutionSite.ReduceProject(64548)) = SolutionSite.aaa(64552)
						' tagIndex is reset for every point because FindBlockAtPoint and
						' UpdateBlockAttributes receive it, with foundId and tagName, by
						' reference.
						tagIndex = SolutionSite.ReduceProject(64560)
						If ConfigEditor.FindBlockAtPoint(position, points, foundId, tagName, tagIndex) Then
							matchTotal = matchTotal + ConfigEditor.UpdateBlockAttributes(position, points, foundId, tagName, tagIndex)
						End If
					Next
					' For TypeParcel values other than the looked-up one, the recursive segment
					' pass runs over sites with the looked-up DialogResult and depth.
					If CommandEventArgs.ReduceProject(settings.TypeParcel) <> SolutionSite.ReduceProject(64568) Then
						If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(64572) <> 0), SolutionSite.ReduceProject(64576) <> 0) Then
							SymbolInvoker.Finish()
							Exit Sub
						End If
						SymbolInvoker.Start(message, SolutionSite.ReduceProject(64580), totalSteps)
						ReduceProject(sites, lineList, points, message, counter, totalSteps, CType(SolutionSite.ReduceProject(64584), DialogResult), SolutionSite.ReduceProject(64588), modeName, settings)
					End If
				ElseIf CommandEventArgs.ReduceProject(settings.TypeParcel) <> SolutionSite.ReduceProject(64592) Then
					' Or evaluates both sides; CheckBox2 or one TypeParcel value selects the first
					' call, and the second call differs only in its looked-up DialogResult and
					' depth.
					If LineEditor.ReduceProject(settings.CheckBox2) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64596) Then
						If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(64600) <> 0), SolutionSite.ReduceProject(64604) <> 0) Then
							SymbolInvoker.Finish()
							Exit Sub
						End If
						SymbolInvoker.Start(message, SolutionSite.ReduceProject(64608), totalSteps)
						ReduceProject(sites, lineList, points, message, counter, totalSteps, CType(SolutionSite.ReduceProject(64612), DialogResult), SolutionSite.ReduceProject(64616), modeName, settings)
					Else
						If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(64620) <> 0), SolutionSite.ReduceProject(64624) <> 0) Then
							SymbolInvoker.Finish()
							Exit Sub
						End If
						SymbolInvoker.Start(message, SolutionSite.ReduceProject(64628), totalSteps)
						ReduceProject(sites, lineList, points, message, counter, totalSteps, CType(SolutionSite.ReduceProject(64632), DialogResult), SolutionSite.ReduceProject(64636), modeName, settings)
					End If
				End If
			Else
				' For the other mode names, the four listed TypeParcel values first go through
				' ServerDictionary.ReduceProject(sites, counter, "", settings) unless
				' rbtNoDelXdata is set, and then every id is drawn directly with the segment
				' overload.
				If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64640) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64644) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64648) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64652) Then
					If Not ContextAttribute.ReduceProject(settings.rbtNoDelXdata) Then
						ServerDictionary.ReduceProject(sites, counter, "", settings)
					End If
				End If
				If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(64656) <> 0), SolutionSite.ReduceProject(64660) <> 0) Then
					SymbolInvoker.Finish()
					Exit Sub
				End If
				SymbolInvoker.Start(message, SolutionSite.ReduceProject(64664), totalSteps)
				' This draws all ids in one pass with a looked-up mode, instead of walking the
				' site tree as the branches above do.
				ReduceProject(ids, SolutionSite.ReduceProject(64668), lineList, points, message, totalSteps, counter, modeName, settings)
			End If
			' Unused points are removed only when chkDelOtherBlocks passes and
			' InteractiveNumbering is at the looked-up value. MatchPoints first adds the matched
			' objects to an option group, then RemoveUnusedPoints deletes node points that no link
			' polyline reaches.
			If LineEditor.ReduceProject(settings.chkDelOtherBlocks) And (If(settings.InteractiveNumbering, 1, 0) = SolutionSite.ReduceProject(64672)) Then
				Dim matches As List(Of FileProvider) = MatchPoints(points, ids)
				RemoveUnusedPoints(points)
			End If
			' For one TypeParcel value, FreeReference rewrites the text stored in the xdata of a
			' group's members.
			If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64676) Then
				FreeReference()
			End If
			message = ""
			' Fresh codes2 and values2 lists hold each object's xdata while the report text is
			' built, so the report does not reuse the lists from the numbering loop.
			values2 = SelectionType.ReduceProject()
			codes2 = ProjectAttribute.ReduceProject()
			' lastValue starts at a looked-up number; the report writes the numeric line only
			' while lastValue still equals that number.
			lastValue = SolutionSite.aaa(64680)
			ServerDictionary.ReduceProject(sites, settings)
			' When there are ids and TypeParcel gives the looked-up outcome, all ids go through
			' ConditionFactory.OrderBookmark and ConditionFactory.ReduceProject; for another
			' TypeParcel value the site tree is grouped site by site instead.
			If ConnectionEditor.ReduceProject(ids) > SolutionSite.ReduceProject(64688) And (If(CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64692), 1, 0) = SolutionSite.ReduceProject(64696)) Then
				ConditionFactory.OrderBookmark(ids)
				ConditionFactory.ReduceProject(ids)
			ElseIf ConnectionEditor.ReduceProject(ids) > SolutionSite.ReduceProject(64700) And CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64704) Then
				Dim orderedIds As List(Of ObjectId) = ReduceProject(sites)
			End If
			' The report walks the top-level sites and their direct children. For each, the xdata
			' is re-read and a name line, and on the first qualifying site a label-and-number
			' line, is added to message; a line ending from MenuInfo.lockInitialized closes each
			' site.
			For i = SolutionSite.ReduceProject(64708) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(64712) Step SolutionSite.ReduceProject(64896)
				FormQueue.ReduceProject(CType(LineStream.ReduceProject(sites, i).lockInitialized, ObjectId), codes2, values2)
				' A name line is written only when the looked-up xdata slot is not empty; whether
				' it also carries a second value and ChrW of a looked-up code depends on another
				' slot matching a looked-up value.
				If BookmarkConverter.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64716)), "", SolutionSite.ReduceProject(64720) <> 0) Then
					If BookmarkConverter.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64724)), CObj(SolutionSite.ReduceProject(64728)), SolutionSite.ReduceProject(64732) <> 0) Then
						message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(message, NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64736))), VectorDesigner.ReduceProject(10531)), NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64740)))), VectorDesigner.ReduceProject(13885)), CObj(ChrW(SolutionSite.ReduceProject(64744)))), VectorDesigner.ReduceProject(13890)), VectorDesigner.ReduceProject(13893)))
					Else
						message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(message, NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64748))), VectorDesigner.ReduceProject(13893)))
					End If
				End If
				Dim numberValue As Double
				' Three conditions must all hold: the slot matches a looked-up value, lastValue
				' still equals its starting value, and TypeParcel is one of two values. Setting
				' lastValue from the xdata inside makes later sites pass only if that xdata value
				' equals the starting value.
				If ComponentToken.ReduceProject(DialogService.ReduceProject(DialogService.ReduceProject(ViewSettings.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64752)), CObj(SolutionSite.ReduceProject(64756)), SolutionSite.ReduceProject(64760) <> 0), CObj(lastValue = SolutionSite.aaa(64764))), CObj(CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64772) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64776)))) Then
					lastValue = IconSite.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64780)))
					Dim labelText As String = BitmapEditor.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64784))), GroupConverter.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64788))), VectorDesigner.ReduceProject(10531), CType(SolutionSite.ReduceProject(64792), CompareMethod)))
					numberValue = NodeList.ReduceProject(DiskList.ReduceProject(CommandTable.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64796)))))
					' Here message is the last argument to XmlFileQueue.ReduceProject, while the
					' name lines pass it first, so the label and number line is placed on the
					' other side of the text gathered so far.
					message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(NodeSerializer.ReduceProject(labelText, SelectionProvider.ReduceProject(numberValue)), VectorDesigner.ReduceProject(13885)), VectorDesigner.ReduceProject(13898)), VectorDesigner.ReduceProject(13890)), VectorDesigner.ReduceProject(13893)), MenuInfo.lockInitialized), message))
				End If
				' Each child site's xdata goes through the same name-line and numeric-line rules,
				' with the numeric line assembled by AddinHelper.ReduceProject and
				' VectorDesigner.ReduceProject(13901).
				For k = SolutionSite.ReduceProject(64800) To PluginInvoker.ReduceProject(LineStream.ReduceProject(sites, i).ChildList) - SolutionSite.ReduceProject(64804) Step SolutionSite.ReduceProject(64892)
					FormQueue.ReduceProject(CType(LineStream.ReduceProject(LineStream.ReduceProject(sites, i).ChildList, CInt(k)).lockInitialized, ObjectId), codes2, values2)
					If BookmarkConverter.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64808)), "", SolutionSite.ReduceProject(64812) <> 0) Then
						If BookmarkConverter.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64816)), CObj(SolutionSite.ReduceProject(64820)), SolutionSite.ReduceProject(64824) <> 0) Then
							message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(message, NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64828))), VectorDesigner.ReduceProject(10531)), SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64832)))), VectorDesigner.ReduceProject(13885)), CObj(ChrW(SolutionSite.ReduceProject(64836)))), VectorDesigner.ReduceProject(13890)), VectorDesigner.ReduceProject(13893)))
						Else
							message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(XmlFileQueue.ReduceProject(message, NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64840))), VectorDesigner.ReduceProject(13893)))
						End If
					End If
					If ComponentToken.ReduceProject(DialogService.ReduceProject(DialogService.ReduceProject(ViewSettings.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64844)), CObj(SolutionSite.ReduceProject(64848)), SolutionSite.ReduceProject(64852) <> 0), CObj(lastValue = SolutionSite.aaa(64856))), CObj(CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64864) Or CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(64868)))) Then
						lastValue = IconSite.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64872)))
						Dim childLabel As String = BitmapEditor.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64876))), GroupConverter.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64880))), VectorDesigner.ReduceProject(10531), CType(SolutionSite.ReduceProject(64884), CompareMethod)))
						numberValue = NodeList.ReduceProject(DiskList.ReduceProject(CommandTable.ReduceProject(NodeHelper.ReduceProject(values2, SolutionSite.ReduceProject(64888)))))
						message = AddinHelper.ReduceProject(childLabel, SelectionProvider.ReduceProject(numberValue), VectorDesigner.ReduceProject(13901), message)
					End If
				Next
				message = SelectionSerializer.ReduceProject(XmlFileQueue.ReduceProject(message, MenuInfo.lockInitialized))
			Next
			SymbolInvoker.Finish()
			report = New FormContext()
			' The gathered text goes into the control report.UncheckView() returns, the window
			' title comes from VectorDesigner.ReduceProject(13914), and a second text built from
			' modeName, idCount and resultCount goes to the control report.ReduceProject()
			' returns.
			FunctionInfo.ReduceProject(report.UncheckView(), message)
			SelectionEventArgs.ReduceProject(report, VectorDesigner.ReduceProject(13914))
			message = AssemblyAttribute.ReduceProject(VectorDesigner.ReduceProject(13973), modeName, VectorDesigner.ReduceProject(13994))
			message = NodeSerializer.ReduceProject(message, MethodOptions.ReduceProject(idCount))
			message = SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(ActionInfo.ReduceProject(message, MenuInfo.lockInitialized), VectorDesigner.ReduceProject(14039)), CObj(resultCount)))
			DialogEditor.ReduceProject(report.ReduceProject(), message)
			WindowProvider.ReduceProject(report)
		End If
	End Sub

	''' <summary>
	''' Passes the Editor of the active document, from ReferenceResolver.ReduceProject, to
	''' DeploymentSet.ReduceProject.
	''' </summary>
	Public Sub CloneMemory()
		DeploymentSet.ReduceProject(ReferenceResolver.ReduceProject(EmulatorAttribute.ReduceProject(AspectType.ReduceProject())))
	End Sub

	''' <summary>
	''' For every site that has children, collects the site's id and its children's ids and passes
	''' them to ConditionFactory.OrderBookmark and ConditionFactory.ReduceProject. ids is replaced
	''' at the start of each pass, so the returned list holds only what the last site contributed,
	''' and is empty when that site has no children.
	''' </summary>
	Public Function ReduceProject(ByVal sites As List(Of WindowSite)) As List(Of ObjectId)
		Dim ids As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
		Dim site, child As WindowSite
		For Each site In sites
			ids = AssemblyDesigner.ReduceProject()
			If PluginInvoker.ReduceProject(site.ChildList) > SolutionSite.ReduceProject(64900) Then
				BuilderTable.ReduceProject(ids, CType(site.lockInitialized, ObjectId))
				For Each child In site.ChildList
					BuilderTable.ReduceProject(ids, CType(child.lockInitialized, ObjectId))
				Next
				ConditionFactory.OrderBookmark(ids)
				ConditionFactory.ReduceProject(ids)
			End If
		Next
		Return ids
	End Function

	''' <summary>
	''' Rewrites a text slot in the xdata of every member of an option group whose text contains
	''' VectorDesigner.ReduceProject(13386). For each such member it keeps the part of the text that
	''' starts at a VectorDesigner.ReduceProject(8408) character, derives a number through
	''' fe.ReduceProject, and writes the suffix, that number, VectorDesigner.ReduceProject(8414) and
	''' the member count back with WriteXData.
	''' </summary>
	Public Sub FreeReference()
		Dim ids As List(Of ObjectId)
		Dim groupName As String
		Dim values As List(Of Object)
		Dim codes As List(Of Integer) = ProjectAttribute.ReduceProject()
		values = SelectionType.ReduceProject()
		ids = AssemblyDesigner.ReduceProject()
		Dim tag As String
		Dim number As Long
		Dim id As ObjectId
		Dim position As Long
		Dim suffix, character As String
		Dim args As Object() = New Object(SolutionSite.ReduceProject(64904) - 1) {}
		args(SolutionSite.ReduceProject(64908)) = SolutionSite.ReduceProject(64912)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		Dim groupMade As Boolean = ConditionFactory.ReduceProject(groupName)
		ids = ConditionFactory.acv(groupName)
		tag = VectorDesigner.ReduceProject(13386)
		For Each id In ids
			FormQueue.ReduceProject(id, codes, values)
			If GroupConverter.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(64916))), tag, CType(SolutionSite.ReduceProject(64920), CompareMethod)) > SolutionSite.ReduceProject(64924) Then
				suffix = ""
				' position walks from the value XmlFileToken.ReduceProject derives from one xdata
				' slot to a looked-up end with a looked-up step, and the first character equal to
				' VectorDesigner.ReduceProject(8408) ends the scan; if none matches, suffix stays
				' empty.
				For position = XmlFileToken.ReduceProject(CommandTable.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(64928)))) To SolutionSite.ReduceProject(64956) Step SolutionSite.ReduceProject(64952)
					character = TextFileSerializer.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(64932))), CInt(position), SolutionSite.ReduceProject(64936))
					If DomainManager.ReduceProject(character, VectorDesigner.ReduceProject(8408), SolutionSite.ReduceProject(64940) <> 0) = SolutionSite.ReduceProject(64944) Then
						suffix = BitmapEditor.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(64948))), CInt(position))
						Exit For
					End If
				Next
				' A suffix whose TemplateStack.ReduceProject value equals the looked-up number is
				' cleared, so only suffixes that pass that test reach the new text.
				If TemplateStack.ReduceProject(suffix) = SolutionSite.ReduceProject(64960) Then
					suffix = ""
				End If
				number = fe.ReduceProject(SelectionSerializer.ReduceProject(NodeHelper.ReduceProject(values, SolutionSite.ReduceProject(64964))), tag) - SolutionSite.ReduceProject(64968)
				' The new text takes the last member count of the group through
				' ActivityScope.ReduceProject, so every rewritten member carries the same total.
				ResourceLoader.ReduceProject(values, SolutionSite.ReduceProject(64972), AddinHelper.ReduceProject(suffix, MethodOptions.ReduceProject(number), VectorDesigner.ReduceProject(8414), ActivityScope.ReduceProject(ConnectionEditor.ReduceProject(ids))))
				FormQueue.WriteXData(id, codes, values)
			End If
		Next
	End Sub

	''' <summary>
	''' Passes one option name to ConditionFactory.ReduceProject and then gathers the blocks named
	''' VectorDesigner.ReduceProject(13866) into the group of another option name, refreshing their
	''' coordinate attributes.
	''' </summary>
	Public Sub UncheckView()
		Dim args As Object() = New Object(SolutionSite.ReduceProject(64976) - 1) {}
		args(SolutionSite.ReduceProject(64980)) = SolutionSite.ReduceProject(64984)
		Dim groupMade As Boolean = ConditionFactory.ReduceProject(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)))
		args = New Object(SolutionSite.ReduceProject(64988) - 1) {}
		args(SolutionSite.ReduceProject(64992)) = SolutionSite.ReduceProject(64996)
		UpdateTagPositions(NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)), VectorDesigner.ReduceProject(13866))
	End Sub

	''' <summary>
	''' Selects block references through a two-value filter, adds each one that is not yet a member
	''' to the group, and writes its position coordinates into two named attributes. Everything runs
	''' in one Transaction, and nothing changes when the selection status differs from the looked-up
	''' one.
	''' </summary>
	Private Sub UpdateTagPositions(ByVal groupName As String, ByVal blockName As String)
		Dim db As Database
		Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		db = DeviceCollection.ReduceProject(doc)
		Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
			Dim filter As SelectionFilter
			Dim result As PromptSelectionResult
			Dim filterValues As TypedValue()
			Dim grp As Group
			Dim selection As SelectionSet
			Dim selected As SelectedObject
			Dim attributes As AttributeCollection
			Dim block As BlockReference
			Dim attribute As AttributeReference
			Dim attributeId As ObjectId
			Dim typed As TypedValue
			grp = DirectCast(MethodHelper.ReduceProject(tr, ConditionFactory.acw(groupName), CType(SolutionSite.ReduceProject(65000), OpenMode)), Group)
			' The filter holds two TypedValues with looked-up type codes: one for
			' VectorDesigner.ReduceProject(14106) and one for blockName; FormEditor.ReduceProject
			' builds each one and EmulatorSet.ReduceProject places it in its slot.
			filterValues = New TypedValue(SolutionSite.ReduceProject(65004) - 1) {}
			FormEditor.ReduceProject(typed, SolutionSite.ReduceProject(65008), VectorDesigner.ReduceProject(14106))
			EmulatorSet.ReduceProject(filterValues, CObj(typed), SolutionSite.ReduceProject(65012))
			FormEditor.ReduceProject(typed, SolutionSite.ReduceProject(65016), blockName)
			EmulatorSet.ReduceProject(filterValues, CObj(typed), SolutionSite.ReduceProject(65020))
			filter = FormStack.ReduceProject(filterValues)
			result = NetworkConverter.ReduceProject(ReferenceResolver.ReduceProject(doc), filter)
			If CInt(DeploymentResolver.ReduceProject(result)) = SolutionSite.ReduceProject(65024) Then
				selection = MemoryStream.ReduceProject(result)
				For Each selected In selection
					block = DirectCast(MethodHelper.ReduceProject(tr, StoreTable.ReduceProject(selected), CType(SolutionSite.ReduceProject(65028), OpenMode)), BlockReference)
					' A failure while appending one block to the group is dropped, so its
					' attributes are still updated and the loop goes on to the next block.
					Try
						If Not ToolbarContext.ReduceProject(grp, block) Then
							CommandStack.ReduceProject(grp, StoreTable.ReduceProject(selected))
						End If
					Catch ex As Exception
					End Try
					attributes = ViewScope.ReduceProject(block)
					For Each attributeId In attributes
						attribute = DirectCast(MethodHelper.ReduceProject(tr, attributeId, CType(SolutionSite.ReduceProject(65032), OpenMode)), AttributeReference)
						' An attribute whose tag, from ToolboxQueue.ReduceProject, passes the
						' comparison with VectorDesigner.ReduceProject(14119) gets one coordinate
						' of the block position; one passing the comparison with
						' VectorDesigner.ReduceProject(14122) gets another. The text comes from
						' SelectionProvider.ReduceProject.
						If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attribute), VectorDesigner.ReduceProject(14119), SolutionSite.ReduceProject(65036) <> 0) = SolutionSite.ReduceProject(65040) Then
							BuilderProvider.ReduceProject(attribute, SelectionProvider.ReduceProject(ActivityTable.ReduceProject(ActionDesigner.ReduceProject(block), SolutionSite.ReduceProject(65044))))
						End If
						If DomainManager.ReduceProject(ToolboxQueue.ReduceProject(attribute), VectorDesigner.ReduceProject(14122), SolutionSite.ReduceProject(65048) <> 0) = SolutionSite.ReduceProject(65052) Then
							BuilderProvider.ReduceProject(attribute, SelectionProvider.ReduceProject(ActivityTable.ReduceProject(ActionDesigner.ReduceProject(block), SolutionSite.ReduceProject(65056))))
						End If
					Next
				Next
			End If
			ComponentHelper.ReduceProject(tr)
		End Using
	End Sub

	''' <summary>
	''' Walks the site tree and draws segments site by site. For each site it adds the site's id to
	''' ids, draws ids in a mode chosen by the DialogResult, scans an option group's polylines for
	''' one that shares a vertex with the site, adds matches to another group, recurses into the
	''' children with depth increased, and draws ids once more with a third looked-up mode.
	''' </summary>
	Public Sub ReduceProject(ByVal sites As List(Of WindowSite), ByRef lineList As List(Of ServerSettings), ByVal points As List(Of FormSerializer), ByVal message As String, ByRef counter As Long, ByVal totalSteps As Long, ByVal mode As DialogResult, ByRef depth As Long, ByVal modeName As String, ByVal settings As PartitionEditor)
		Dim ids, groupIds As List(Of ObjectId)
		Dim groupName As String
		Dim i, j As Long
		Dim vertex As FormSerializer
		Dim lastIndex As Long
		Dim k As Long
		Dim vertices As List(Of FormSerializer)
		Dim site As WindowSite = New WindowSite()
		vertices = SelectionToken.ReduceProject()
		ids = AssemblyDesigner.ReduceProject()
		Dim nextVertex As FormSerializer
		Dim db As Database
		Dim doc As Document
		Dim tr As Transaction
		Dim ent As Entity
		Dim pline As Polyline
		Dim args As Object() = New Object(SolutionSite.ReduceProject(65060) - 1) {}
		args(SolutionSite.ReduceProject(65064)) = SolutionSite.ReduceProject(65068)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		Dim groupMade As Boolean = ConditionFactory.ReduceProject(groupName)
		groupIds = ConditionFactory.acv(groupName)
		Dim emptyId As ObjectId
		For i = SolutionSite.ReduceProject(65072) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(65076) Step SolutionSite.ReduceProject(65188)
			site = LineStream.ReduceProject(sites, CInt(i))
			BuilderTable.ReduceProject(ids, CType(site.lockInitialized, ObjectId))
			' The mode argument only chooses which of two looked-up modes this site's first
			' segment pass uses.
			If CInt(mode) = SolutionSite.ReduceProject(65080) Then
				ReduceProject(ids, SolutionSite.ReduceProject(65084), lineList, points, message, totalSteps, counter, modeName, settings)
			Else
				ReduceProject(ids, SolutionSite.ReduceProject(65088), lineList, points, message, totalSteps, counter, modeName, settings)
			End If
			' RegistryCollection.ReduceProject(ids) runs after the first segment pass and before
			' the group polylines are scanned.
			RegistryCollection.ReduceProject(ids)
			doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
			db = DeviceCollection.ReduceProject(doc)
			tr = StubContext.ReduceProject(IconManager.ReduceProject(db))
			Try
				' Each polyline in the group is checked vertex by vertex; the first vertex for
				' which fe.ReduceProject against the site's vertices returns something other than
				' the looked-up none value adds that polyline to ids and ends its scan.
				For j = SolutionSite.ReduceProject(65092) To ConnectionEditor.ReduceProject(groupIds) - SolutionSite.ReduceProject(65096) Step SolutionSite.ReduceProject(65160)
					vertices = MenuInfo.ReduceProject(XmlFile.ReduceProject(groupIds, CInt(j)), "", SolutionSite.ReduceProject(65100) <> 0, SolutionSite.ReduceProject(65104))
					ent = DirectCast(MethodHelper.ReduceProject(tr, XmlFile.ReduceProject(groupIds, CInt(j)), CType(SolutionSite.ReduceProject(65108), OpenMode)), Entity)
					If TypeOf ent Is Polyline Then
						pline = DirectCast(ent, Polyline)
						' lastIndex is the vertex count when LineDictionary.ReduceProject(pline)
						' holds and the count less a looked-up amount otherwise, so the two kinds
						' of polyline walk different numbers of vertices.
						If LineDictionary.ReduceProject(pline) Then
							lastIndex = MenuItemTable.ReduceProject(vertices)
						End If
						If Not LineDictionary.ReduceProject(pline) Then
							lastIndex = MenuItemTable.ReduceProject(vertices) - SolutionSite.ReduceProject(65112)
						End If
						For k = SolutionSite.ReduceProject(65116) To lastIndex - SolutionSite.ReduceProject(65120) Step SolutionSite.ReduceProject(65156)
							vertex = New FormSerializer
							If (If(k = lastIndex - SolutionSite.ReduceProject(65124), 1, 0) = SolutionSite.ReduceProject(65128)) Or (If(LineDictionary.ReduceProject(pline), 1, 0) = SolutionSite.ReduceProject(65132)) Then
								nextVertex.lockInitialized = AssistantEventArgs.ReduceProject(vertices, CInt(k + SolutionSite.ReduceProject(65136))).lockInitialized
								nextVertex.windowCollection = AssistantEventArgs.ReduceProject(vertices, CInt(k + SolutionSite.ReduceProject(65140))).windowCollection
							Else
								nextVertex.lockInitialized = AssistantEventArgs.ReduceProject(vertices, SolutionSite.ReduceProject(65144)).lockInitialized
								nextVertex.windowCollection = AssistantEventArgs.ReduceProject(vertices, SolutionSite.ReduceProject(65148)).windowCollection
							End If
							vertex.lockInitialized = AssistantEventArgs.ReduceProject(vertices, CInt(k)).lockInitialized
							vertex.windowCollection = AssistantEventArgs.ReduceProject(vertices, CInt(k)).windowCollection
							If fe.ReduceProject(site.ReduceProject(), vertex) <> SolutionSite.ReduceProject(65152) Then
								BuilderTable.ReduceProject(ids, DatabaseProvider.ReduceProject(pline))
								Exit For
							End If
						Next
					End If
				Next
				ComponentHelper.ReduceProject(tr)
			Finally
				If tr IsNot Nothing Then
					PageTable.ReduceProject(tr)
				End If
			End Try
			args = New Object(SolutionSite.ReduceProject(65164) - 1) {}
			args(SolutionSite.ReduceProject(65168)) = SolutionSite.ReduceProject(65172)
			' ids, with what the scan added, goes to an option group with emptyId before the
			' children are handled.
			ConditionFactory.ReduceProject(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing)), ids, emptyId)
			' depth is ByRef and grows by a looked-up step for each site that has children; it is
			' not lowered again after the recursive call returns.
			If PluginInvoker.ReduceProject(site.ChildList) > SolutionSite.ReduceProject(65176) Then
				depth = depth + SolutionSite.ReduceProject(65180)
				ReduceProject(site.ChildList, lineList, points, message, counter, totalSteps, mode, depth, modeName, settings)
			End If
			ReduceProject(ids, SolutionSite.ReduceProject(65184), lineList, points, message, totalSteps, counter, modeName, settings)
		Next
	End Sub

	''' <summary>
	''' Draws one segment object per polyline segment for the given ids, colors circles, and then
	''' sets draw order for the new segments and adds them to a group. ids may hold only Circle and
	''' Polyline entities, since any other kind makes DirectCast to Polyline throw. All entities
	''' share one Transaction.
	''' </summary>
	Public Sub ReduceProject(ByVal ids As List(Of ObjectId), ByVal mode As Integer, ByRef lineList As List(Of ServerSettings), ByVal points As List(Of FormSerializer), ByVal message As String, ByRef totalSteps As Long, ByVal stepIndex As Long, ByVal modeName As String, ByVal settings As PartitionEditor)
		Dim groupName As String
		Dim values As List(Of Object)
		Dim codes As List(Of Integer)
		Dim db As Database
		Dim doc As Document
		Dim i As Long
		Dim vertex As FormSerializer
		Dim lastIndex As Long
		Dim k As Long
		Dim newIds As List(Of ObjectId)
		Dim vertices As List(Of FormSerializer) = SelectionToken.ReduceProject()
		codes = ProjectAttribute.ReduceProject()
		values = SelectionType.ReduceProject()
		doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		db = DeviceCollection.ReduceProject(doc)
		newIds = AssemblyDesigner.ReduceProject()
		Dim nextVertex As FormSerializer
		Dim kind As Integer
		Dim ent As Entity
		Dim pline As Polyline
		Dim segmentId As ObjectId
		Dim args As Object() = New Object(SolutionSite.ReduceProject(65192) - 1) {}
		args(SolutionSite.ReduceProject(65196)) = SolutionSite.ReduceProject(65200)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		Dim groupMade As Boolean = ConditionFactory.ReduceProject(groupName)
		Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
			For i = SolutionSite.ReduceProject(65204) To ConnectionEditor.ReduceProject(ids) - SolutionSite.ReduceProject(65208) Step SolutionSite.ReduceProject(65312)
				ent = DirectCast(MethodHelper.ReduceProject(tr, XmlFile.ReduceProject(ids, CInt(i)), CType(SolutionSite.ReduceProject(65212), OpenMode)), Entity)
				If TypeOf ent Is Circle Then
					AssistantConverter.ReduceProject(ent, SolutionSite.ReduceProject(65216))
				Else
					pline = DirectCast(ent, Polyline)
					vertices = MenuInfo.ReduceProject(DatabaseProvider.ReduceProject(pline), "", SolutionSite.ReduceProject(65220) <> 0, SolutionSite.ReduceProject(65224))
					If LineDictionary.ReduceProject(pline) Then
						lastIndex = MenuItemTable.ReduceProject(vertices)
					End If
					If Not LineDictionary.ReduceProject(pline) Then
						lastIndex = MenuItemTable.ReduceProject(vertices) - SolutionSite.ReduceProject(65228)
					End If
					FormQueue.ReduceProject(DatabaseProvider.ReduceProject(pline), codes, values)
					' In one looked-up mode, a looked-up xdata slot is cleared to the empty string
					' when AspectStack.ReduceProject finds values larger than a looked-up size.
					If mode = SolutionSite.ReduceProject(65232) Then
						If AspectStack.ReduceProject(values) > SolutionSite.ReduceProject(65236) Then
							ResourceLoader.ReduceProject(values, SolutionSite.ReduceProject(65240), "")
						End If
					End If
					For k = SolutionSite.ReduceProject(65244) To lastIndex - SolutionSite.ReduceProject(65248) Step SolutionSite.ReduceProject(65308)
						vertex = New FormSerializer
						nextVertex = New FormSerializer
						If (If(k = lastIndex - SolutionSite.ReduceProject(65252), 1, 0) = SolutionSite.ReduceProject(65256)) Or (If(LineDictionary.ReduceProject(pline), 1, 0) = SolutionSite.ReduceProject(65260)) Then
							nextVertex.lockInitialized = AssistantEventArgs.ReduceProject(vertices, CInt(k + SolutionSite.ReduceProject(65264))).lockInitialized
							nextVertex.windowCollection = AssistantEventArgs.ReduceProject(vertices, CInt(k + SolutionSite.ReduceProject(65268))).windowCollection
						Else
							nextVertex.lockInitialized = AssistantEventArgs.ReduceProject(vertices, SolutionSite.ReduceProject(65272)).lockInitialized
							nextVertex.windowCollection = AssistantEventArgs.ReduceProject(vertices, SolutionSite.ReduceProject(65276)).windowCollection
						End If
						vertex.lockInitialized = AssistantEventArgs.ReduceProject(vertices, CInt(k)).lockInitialized
						vertex.windowCollection = AssistantEventArgs.ReduceProject(vertices, CInt(k)).windowCollection
						' kind starts as mode; unless mode equals a looked-up value,
						' fe.ReduceProject decides from the segment ends, points and modeName
						' which of two looked-up kinds this segment gets.
						kind = mode
						If kind <> SolutionSite.ReduceProject(65280) Then
							If fe.ReduceProject(vertex, nextVertex, points, modeName) Then
								kind = SolutionSite.ReduceProject(65284)
							Else
								kind = SolutionSite.ReduceProject(65288)
							End If
						End If
						' The overload that builds the segment receives both ends, the kind, the
						' xdata values, lineList, modeName and settings, and returns the id it
						' produced.
						segmentId = ReduceProject(vertex, nextVertex, kind, CObj(values), lineList, modeName, settings)
						' DatabaseService.ReduceProject keeps newIds free of repeats, so a segment
						' id returned twice is grouped and ordered once.
						If Not DatabaseService.ReduceProject(newIds, segmentId) Then
							BuilderTable.ReduceProject(newIds, segmentId)
						End If
						SymbolInvoker.Update(message, SolutionSite.ReduceProject(65292), totalSteps, stepIndex)
						' On cancel the method returns inside the Using block, so
						' ComponentHelper.ReduceProject(tr), the draw-order call and the group
						' call after the loop are skipped for this batch.
						If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(65296) <> 0), SolutionSite.ReduceProject(65300) <> 0) Then
							Exit Sub
						End If
						' stepIndex is passed by value, so the count it advances here feeds only
						' this method's own progress updates.
						stepIndex = stepIndex + SolutionSite.ReduceProject(65304)
					Next
				End If
			Next
			ComponentHelper.ReduceProject(tr)
		End Using
		Dim emptyId As ObjectId
		' The new segments go to the draw-order overload with no top id, then into the option
		' group.
		ReduceProject(newIds, emptyId)
		ConditionFactory.ReduceProject(groupName, newIds, emptyId)
	End Sub

	''' <summary>
	''' Finds which points fall on the polylines in ids and on the members of an option group,
	''' through PageSerializer.ReduceProject, and adds the matched objects to another option group.
	''' matches grows across the outer loop and the inner loop walks the whole list each time, so an
	''' id can be added to matchedIds more than once.
	''' </summary>
	Private Function MatchPoints(ByVal points As List(Of FormSerializer), ByVal ids As List(Of ObjectId)) As List(Of FileProvider)
		Dim vertices As List(Of FormSerializer)
		Dim matchedIds As List(Of ObjectId)
		Dim matches, found, groupMatches As List(Of FileProvider)
		Dim groupName As String
		Dim match As FileProvider
		Dim i, j As Integer
		Dim args As Object() = New Object(SolutionSite.ReduceProject(65316) - 1) {}
		args(SolutionSite.ReduceProject(65320)) = SolutionSite.ReduceProject(65324)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		groupMatches = EmulatorCollection.ReduceProject()
		found = EmulatorCollection.ReduceProject()
		args = New Object(SolutionSite.ReduceProject(65328) - 1) {}
		args(SolutionSite.ReduceProject(65332)) = SolutionSite.ReduceProject(65336)
		groupMatches = PageSerializer.ReduceProject(ConditionFactory.acv(SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))), points)
		found = PageSerializer.ReduceProject(ids, points)
		vertices = SelectionToken.ReduceProject()
		matchedIds = AssemblyDesigner.ReduceProject()
		matches = EmulatorCollection.ReduceProject()
		Dim item As FileProvider
		Dim emptyId As ObjectId
		For i = SolutionSite.ReduceProject(65340) To SymbolTable.ReduceProject(found) - SolutionSite.ReduceProject(65344) Step SolutionSite.ReduceProject(65360)
			match = SymbolAttribute.ReduceProject(found, i)
			vertices = match.lockInitialized
			ActivatorType.ReduceProject(matches, ReduceProject(groupMatches, match))
			For j = SolutionSite.ReduceProject(65348) To SymbolTable.ReduceProject(matches) - SolutionSite.ReduceProject(65352) Step SolutionSite.ReduceProject(65356)
				item = SymbolAttribute.ReduceProject(matches, j)
				BuilderTable.ReduceProject(matchedIds, CType(item.bo, ObjectId))
			Next
		Next
		ConditionFactory.ReduceProject(groupName, matchedIds, emptyId)
		Return matches
	End Function

	Private Sub UpdateMatches(ByVal matches As List(Of FileProvider), ByVal sites As List(Of WindowSite), ByVal points As List(Of FormSerializer), ByVal settings As PartitionEditor, Optional ByRef level As Integer = 1)
		Dim i As Integer
		Dim vertices As List(Of FormSerializer)
		Dim match As FileProvider
		Dim j As Integer
		Dim site As WindowSite
		Dim siteMatches As List(Of FileProvider)
		Dim k, index As Integer
		Dim vertex As FormSerializer
		For i = SolutionSite.ReduceProject(65364) To SymbolTable.ReduceProject(matches) - SolutionSite.ReduceProject(65368) Step SolutionSite.ReduceProject(65372)
			match = SymbolAttribute.ReduceProject(matches, i)
			vertices = match.lockInitialized
			PathConverter.ReduceProject(vertices, CType(match.bo, ObjectId))
			match.lockInitialized = vertices
			MethodSerializer.ReduceProject(matches, i, match)
		Next
		For j = SolutionSite.ReduceProject(65376) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(65380) Step SolutionSite.ReduceProject(65400)
			site = LineStream.ReduceProject(sites, j)
			siteMatches = TemplateProvider.ReduceProject(matches, site)
			For k = SolutionSite.ReduceProject(65384) To MenuItemTable.ReduceProject(site.ReduceProject()) - SolutionSite.ReduceProject(65388) Step SolutionSite.ReduceProject(65396)
				vertex = site.GetPoint(k)
				index = CInt(fe.OrderBookmark(points, vertex))
			Next
		Next
	End Sub

	''' <summary>
	''' Deletes node points that no link polyline touches. First it collects the objects of points
	''' found on link-group polylines, then it walks the node-group members outside the link group
	''' and, for each vertex point whose object was not collected, applies
	''' ProjectContext.ReduceProject to that object and removes the entry from points.
	''' </summary>
	Private Sub RemoveUnusedPoints(ByVal points As List(Of FormSerializer))
		Dim vertices As List(Of FormSerializer)
		Dim db As Database
		Dim doc As Document
		Dim id As ObjectId
		Dim index As Integer
		Dim usedIds, nodeIds As List(Of ObjectId)
		Dim nodeGroup As String
		Dim point As FormSerializer
		Dim linkGroup As String
		Dim linkIds As List(Of ObjectId)
		Dim i As Integer
		Dim tr As Transaction
		Dim j As Integer
		Dim tr2 As Transaction
		Dim k, m As Integer
		Dim ent As Entity
		Dim args As Object() = New Object(SolutionSite.ReduceProject(65568) - 1) {}
		args(SolutionSite.ReduceProject(65572)) = SolutionSite.ReduceProject(65576)
		nodeGroup = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		args = New Object(SolutionSite.ReduceProject(65580) - 1) {}
		args(SolutionSite.ReduceProject(65584)) = SolutionSite.ReduceProject(65588)
		linkGroup = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		nodeIds = ConditionFactory.acv(nodeGroup)
		linkIds = ConditionFactory.acv(linkGroup)
		usedIds = AssemblyDesigner.ReduceProject()
		doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		db = DeviceCollection.ReduceProject(doc)
		' Each link polyline's vertices are read through MenuInfo.ReduceProject; the Transaction
		' opened per link is only handed to PageTable.ReduceProject in the Finally block.
		For i = SolutionSite.ReduceProject(65592) To ConnectionEditor.ReduceProject(linkIds) - SolutionSite.ReduceProject(65596) Step SolutionSite.ReduceProject(65624)
			id = XmlFile.ReduceProject(linkIds, i)
			tr = StubContext.ReduceProject(IconManager.ReduceProject(db))
			Try
				vertices = MenuInfo.ReduceProject(id, "", SolutionSite.ReduceProject(65600) <> 0, SolutionSite.ReduceProject(65604))
				For j = SolutionSite.ReduceProject(65608) To MenuItemTable.ReduceProject(vertices) - SolutionSite.ReduceProject(65612) Step SolutionSite.ReduceProject(65620)
					' fe.OrderBookmark gives a point's position in points or the looked-up none
					' value, and only found points mark their object ar as used.
					index = CInt(fe.OrderBookmark(points, AssistantEventArgs.ReduceProject(vertices, j)))
					If index <> SolutionSite.ReduceProject(65616) Then
						point = AssistantEventArgs.ReduceProject(points, index)
						BuilderTable.ReduceProject(usedIds, CType(point.ar, ObjectId))
					End If
				Next
			Finally
				If tr IsNot Nothing Then
					PageTable.ReduceProject(tr)
				End If
			End Try
		Next
		' Distinct drops repeated ids, since a point shared by several links is collected once per
		' link.
		usedIds = usedIds.Distinct().ToList()
		tr2 = StubContext.ReduceProject(IconManager.ReduceProject(db))
		Try
			For k = SolutionSite.ReduceProject(65628) To ConnectionEditor.ReduceProject(nodeIds) - SolutionSite.ReduceProject(65632) Step SolutionSite.ReduceProject(65668)
				id = XmlFile.ReduceProject(nodeIds, k)
				' Members that belong to both groups are skipped, so a link polyline's own points
				' are not deleted here.
				If Not DatabaseService.ReduceProject(linkIds, id) Then
					vertices = MenuInfo.ReduceProject(id, "", SolutionSite.ReduceProject(65636) <> 0, SolutionSite.ReduceProject(65640))
					For m = SolutionSite.ReduceProject(65644) To MenuItemTable.ReduceProject(vertices) - SolutionSite.ReduceProject(65648) Step SolutionSite.ReduceProject(65664)
						index = CInt(fe.OrderBookmark(points, AssistantEventArgs.ReduceProject(vertices, m)))
						If index <> SolutionSite.ReduceProject(65652) Then
							point = AssistantEventArgs.ReduceProject(points, index)
							If Not DatabaseService.ReduceProject(usedIds, CType(point.ar, ObjectId)) Then
								' The object is fetched through ReferenceSerializer.ReduceProject
								' with a looked-up mode and flag; it is processed only when
								' EditorService.ReduceProject(ent) returns False.
								ent = DirectCast(ReferenceSerializer.ReduceProject(tr2, CType(point.ar, ObjectId), CType(SolutionSite.ReduceProject(65656), OpenMode), SolutionSite.ReduceProject(65660) <> 0), Entity)
								If Not EditorService.ReduceProject(ent) Then
									ProjectContext.ReduceProject(ent)
									' Indexes are looked up afresh for every vertex, so a removal
									' from points does not leave a stale position for the vertices
									' that follow.
									WindowDictionary.ReduceProject(points, index)
								End If
							End If
						End If
					Next
				End If
			Next
			ComponentHelper.ReduceProject(tr2)
		Finally
			If tr2 IsNot Nothing Then
				PageTable.ReduceProject(tr2)
			End If
		End Try
	End Sub

	''' <summary>
	''' Passes ids, and topId when it qualifies, to Activator.ReduceProject on the model space's
	''' DrawOrderTable. With neither argument given, orderIds stays empty and the count test decides
	''' whether the call is made.
	''' </summary>
	Public Sub ReduceProject(Optional ByVal ids As List(Of ObjectId) = Nothing, Optional ByVal topId As ObjectId = Nothing)
		Dim db As Database
		Dim doc As Document
		Dim orderIds As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
		If ids IsNot Nothing Then
			ViewService.ReduceProject(orderIds, ids)
		End If
		Dim table As BlockTable
		Dim space As BlockTableRecord
		Dim orderTable As DrawOrderTable
		Dim emptyId As ObjectId
		' topId joins the list only when both TemplateEditor.ReduceProject checks pass, one
		' against LineList.ReduceProject() and one against a default ObjectId; And evaluates both.
		If TemplateEditor.ReduceProject(topId, LineList.ReduceProject()) And TemplateEditor.ReduceProject(topId, emptyId) Then
			BuilderTable.ReduceProject(orderIds, topId)
		End If
		doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
		db = DeviceCollection.ReduceProject(doc)
		Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
			' The block table of the document's database leads to the model-space record, and that
			' record's draw-order table is fetched through PluginContext.ReduceProject, each with
			' a looked-up OpenMode.
			table = DirectCast(MethodHelper.ReduceProject(tr, DirectorySerializer.ReduceProject(DeviceCollection.ReduceProject(doc)), CType(SolutionSite.ReduceProject(66328), OpenMode)), BlockTable)
			space = DirectCast(MethodHelper.ReduceProject(tr, ImageSite.ReduceProject(table, BlockTableRecord.ModelSpace), CType(SolutionSite.ReduceProject(66332), OpenMode)), BlockTableRecord)
			orderTable = DirectCast(MethodHelper.ReduceProject(tr, PluginContext.ReduceProject(space), CType(SolutionSite.ReduceProject(66336), OpenMode)), DrawOrderTable)
			If ConnectionEditor.ReduceProject(orderIds) > SolutionSite.ReduceProject(66340) Then
				Activator.ReduceProject(orderTable, GroupOptions.ReduceProject(FunctionManager.ReduceProject(orderIds)))
			End If
			ComponentHelper.ReduceProject(tr)
		End Using
	End Sub

	''' <summary>
	''' Orders the sites with fe.ReduceProject and logPosition, then gives each closed polyline site
	''' a start vertex by the timerPosition rule, records that index in the polyline's xdata,
	''' rotates the vertex list to begin there, and handles child sites recursively. With
	''' chkNumeration set, the vertex list goes through ConditionSettings.ReduceProject again. Each
	''' site uses its own Transaction, and the sorted list is returned.
	''' </summary>
	Public Function ReduceProject(ByVal sites As List(Of WindowSite), ByVal settings As PartitionEditor) As List(Of WindowSite)
		Dim lengths As Double()
		Dim i As Integer
		Dim startIndex As Integer
		Dim j, lastIndex, lastVertex As Integer
		Dim sorted As List(Of WindowSite)
		Dim site As WindowSite = New WindowSite()
		lengths = New Double(PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(66344) + SolutionSite.ReduceProject(66348) - 1) {}
		Dim lowest As FormSerializer
		lowest = New FormSerializer
		Dim result As List(Of WindowSite)
		Dim vertex As FormSerializer
		vertex = New FormSerializer
		sorted = fe.ReduceProject(sites, logPosition)
		lastIndex = PluginInvoker.ReduceProject(sorted) - SolutionSite.ReduceProject(66352)
		Dim values As List(Of Object)
		Dim codes As List(Of Integer)
		Dim db As Database
		Dim doc As Document
		Dim ed As Editor
		Dim ent As Entity
		Dim pline As Polyline
		Dim area As Double
		Dim pointResult As PromptPointResult
		Dim vertices As List(Of FormSerializer)
		Dim vertexLast, pickedIndex As Integer
		Dim px, py, marginX, marginY As Double
		Dim minPoint, maxPoint As Double()
		Dim n As Integer
		Dim picked As Point3d
		Dim pickedVertex As FormSerializer
		Dim answer As DialogResult
		Dim v As Integer
		Dim siteVertices As List(Of FormSerializer)
		Dim rotated As List(Of FormSerializer)
		Dim extents As Extents3d
		Dim corner As Point3d
		Dim pt As FormSerializer
		Dim promptArgs As Object()
		Dim vertex2d As Point2d
		For i = SolutionSite.ReduceProject(66356) To lastIndex Step SolutionSite.ReduceProject(66792)
			values = SelectionType.ReduceProject()
			codes = ProjectAttribute.ReduceProject()
			doc = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
			db = DeviceCollection.ReduceProject(doc)
			ed = ReferenceResolver.ReduceProject(doc)
			Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
				site = LineStream.ReduceProject(sorted, i)
				ent = DirectCast(MethodHelper.ReduceProject(tr, CType(site.lockInitialized, ObjectId), CType(SolutionSite.ReduceProject(66360), OpenMode)), Entity)
				If TypeOf ent Is Polyline Then
					pline = DirectCast(ent, Polyline)
					If LineDictionary.ReduceProject(pline) Then
						' When fe.aap gives the site's vertex list an area below a looked-up
						' value, ConditionSettings.ReduceProject is applied to that list before a
						' start vertex is chosen.
						area = fe.aap(site.ReduceProject())
						If area < SolutionSite.aaa(66364) Then
							ConditionSettings.ReduceProject(site.ReduceProject())
						End If
						lastVertex = MenuItemTable.ReduceProject(site.ReduceProject()) - SolutionSite.ReduceProject(66372)
						' Each rule ends the same way: the start index is written to the xdata
						' after VectorDesigner.ReduceProject(14185), and
						' fe.ReduceProject(siteVertices, startIndex) gives the rotated list that
						' site.GeneralList keeps.
						If timerPosition = SolutionSite.ReduceProject(66376) Then
							For j = SolutionSite.ReduceProject(66380) To lastVertex Step SolutionSite.ReduceProject(66392)
								vertex = site.GetPoint(j)
								If j = SolutionSite.ReduceProject(66384) Then
									lowest = vertex
									startIndex = SolutionSite.ReduceProject(66388)
								ElseIf lowest.lockInitialized > vertex.lockInitialized Then
									lowest = vertex
									startIndex = j
								End If
							Next
							' ClientScope.ReduceProject and Drive.ReduceProject append a code and
							' a value as a pair, first VectorDesigner.ReduceProject(14185) and
							' then the start index, so codes and values stay aligned for
							' WriteXData.
							ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66396))
							Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
							ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66400))
							Drive.ReduceProject(values, CObj(startIndex))
							FormQueue.WriteXData(DatabaseProvider.ReduceProject(pline), codes, values)
							siteVertices = site.ReduceProject()
							rotated = fe.ReduceProject(siteVertices, startIndex)
							site.GeneralList = siteVertices
							site.GeneralList = rotated
						ElseIf timerPosition = SolutionSite.ReduceProject(66404) Then
							For j = SolutionSite.ReduceProject(66408) To lastVertex Step SolutionSite.ReduceProject(66420)
								vertex = site.GetPoint(j)
								If j = SolutionSite.ReduceProject(66412) Then
									lowest = vertex
									startIndex = SolutionSite.ReduceProject(66416)
								ElseIf lowest.windowCollection < vertex.windowCollection Then
									lowest = vertex
									startIndex = j
								End If
							Next
							ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66424))
							Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
							ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66428))
							Drive.ReduceProject(values, CObj(startIndex))
							FormQueue.WriteXData(DatabaseProvider.ReduceProject(pline), codes, values)
							siteVertices = site.ReduceProject()
							rotated = fe.ReduceProject(siteVertices, startIndex)
							site.GeneralList = siteVertices
							site.GeneralList = rotated
						ElseIf timerPosition = SolutionSite.ReduceProject(66432) Then
							' The reference point takes lockInitialized from one extents corner
							' and windowCollection from another, and fe.ReduceProject returns the
							' start index for that point among the site's vertices.
							extents = AspectContext.ReduceProject(pline)
							corner = IconResolver.ReduceProject(extents)
							lowest.lockInitialized = XmlFileStream.ReduceProject(corner)
							extents = AspectContext.ReduceProject(pline)
							corner = DatabaseInvoker.ReduceProject(extents)
							lowest.windowCollection = ConditionTable.ReduceProject(corner)
							startIndex = fe.ReduceProject(lowest, site.ReduceProject())
							ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66436))
							Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
							ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66440))
							Drive.ReduceProject(values, CObj(startIndex))
							FormQueue.WriteXData(DatabaseProvider.ReduceProject(pline), codes, values)
							siteVertices = site.ReduceProject()
							rotated = fe.ReduceProject(siteVertices, startIndex)
							site.GeneralList = siteVertices
							site.GeneralList = rotated
						ElseIf timerPosition = SolutionSite.ReduceProject(66444) Then
							' Interactive choice: zoom to the polyline with a margin, ask for a
							' point, and accept it only if it matches a site vertex. Any other
							' prompt status, such as a cancelled prompt, ends the loop with no
							' vertex chosen. It repeats when no vertex matches and the answer to
							' the follow-up question equals the looked-up value.
							Do
								PackageResolver.ReduceProject(pline)
								minPoint = New Double(SolutionSite.ReduceProject(66448) - 1) {}
								maxPoint = New Double(SolutionSite.ReduceProject(66452) - 1) {}
								minPoint(SolutionSite.ReduceProject(66456)) = SolutionSite.aaa(66460)
								minPoint(SolutionSite.ReduceProject(66468)) = SolutionSite.aaa(66472)
								minPoint(SolutionSite.ReduceProject(66480)) = SolutionSite.aaa(66484)
								maxPoint(SolutionSite.ReduceProject(66492)) = SolutionSite.aaa(66496)
								maxPoint(SolutionSite.ReduceProject(66504)) = SolutionSite.aaa(66508)
								maxPoint(SolutionSite.ReduceProject(66516)) = SolutionSite.aaa(66520)
								vertices = MenuInfo.ReduceProject(DatabaseProvider.ReduceProject(pline), "", SolutionSite.ReduceProject(66528) <> 0, SolutionSite.ReduceProject(66532))
								vertexLast = MenuItemTable.ReduceProject(vertices) - SolutionSite.ReduceProject(66536)
								For n = SolutionSite.ReduceProject(66540) To vertexLast Step SolutionSite.ReduceProject(66596)
									pt = AssistantEventArgs.ReduceProject(vertices, n)
									px = pt.lockInitialized
									pt = AssistantEventArgs.ReduceProject(vertices, n)
									py = pt.windowCollection
									' Every vertex also goes to StoreSettings.OrderBookmark with
									' the two arrays before the first-vertex and min-max updates
									' below.
									StoreSettings.OrderBookmark(minPoint, maxPoint, px, py)
									If n = SolutionSite.ReduceProject(66544) Then
										minPoint(SolutionSite.ReduceProject(66548)) = px
										maxPoint(SolutionSite.ReduceProject(66552)) = px
										minPoint(SolutionSite.ReduceProject(66556)) = py
										maxPoint(SolutionSite.ReduceProject(66560)) = py
									Else
										If px < minPoint(SolutionSite.ReduceProject(66564)) Then
											minPoint(SolutionSite.ReduceProject(66568)) = px
										End If
										If py < minPoint(SolutionSite.ReduceProject(66572)) Then
											minPoint(SolutionSite.ReduceProject(66576)) = py
										End If
										If px > maxPoint(SolutionSite.ReduceProject(66580)) Then
											maxPoint(SolutionSite.ReduceProject(66584)) = px
										End If
										If py > maxPoint(SolutionSite.ReduceProject(66588)) Then
											maxPoint(SolutionSite.ReduceProject(66592)) = py
										End If
									End If
								Next
								' px and py become the box spans divided by looked-up divisors and
								' widen the box on each side; marginX and marginY then take the
								' widened spans through EditorSerializer.ReduceProject over
								' further divisors and are added once more in the
								' OptionsDictionary call.
								px = (maxPoint(SolutionSite.ReduceProject(66600)) - minPoint(SolutionSite.ReduceProject(66604))) / SolutionSite.aaa(66608)
								py = (maxPoint(SolutionSite.ReduceProject(66616)) - minPoint(SolutionSite.ReduceProject(66620))) / SolutionSite.aaa(66624)
								maxPoint(SolutionSite.ReduceProject(66632)) = maxPoint(SolutionSite.ReduceProject(66636)) + px
								maxPoint(SolutionSite.ReduceProject(66640)) = maxPoint(SolutionSite.ReduceProject(66644)) + py
								minPoint(SolutionSite.ReduceProject(66648)) = minPoint(SolutionSite.ReduceProject(66652)) - px
								minPoint(SolutionSite.ReduceProject(66656)) = minPoint(SolutionSite.ReduceProject(66660)) - py
								marginX = EditorSerializer.ReduceProject(maxPoint(SolutionSite.ReduceProject(66664)) - minPoint(SolutionSite.ReduceProject(66668))) / SolutionSite.aaa(66672)
								marginY = EditorSerializer.ReduceProject(maxPoint(SolutionSite.ReduceProject(66680)) - minPoint(SolutionSite.ReduceProject(66684))) / SolutionSite.aaa(66688)
								OptionsDictionary.ReduceProject(maxPoint(SolutionSite.ReduceProject(66696)) + marginX, minPoint(SolutionSite.ReduceProject(66700)) - marginX, maxPoint(SolutionSite.ReduceProject(66704)) + marginY, minPoint(SolutionSite.ReduceProject(66708)) - marginY)
								Dim choice As DialogResult = TreeNodeConverter.ReduceProject(VectorDesigner.ReduceProject(14216), VectorDesigner.ReduceProject(14287), CType(SolutionSite.ReduceProject(66712), MessageBoxButtons), CType(SolutionSite.ReduceProject(66716), MessageBoxIcon))
								promptArgs = New Object(SolutionSite.ReduceProject(66720) - 1) {}
								promptArgs(SolutionSite.ReduceProject(66724)) = XmlFileQueue.ReduceProject(VectorDesigner.ReduceProject(14216), MenuInfo.lockInitialized)
								' The point prompt goes through SelectionInfo.ReduceProject on the
								' editor with VectorDesigner.ReduceProject(14314), with one
								' argument built from VectorDesigner.ReduceProject(14216) and a
								' line ending.
								pointResult = DirectCast(SelectionInfo.ReduceProject(ed, Nothing, VectorDesigner.ReduceProject(14314), promptArgs, Nothing, Nothing, Nothing), PromptPointResult)
								If CInt(DeploymentLoader.ReduceProject(pointResult)) = SolutionSite.ReduceProject(66728) Then
									picked = TemplateSet.ReduceProject(pointResult)
									pickedVertex = New FormSerializer
									pickedVertex.lockInitialized = XmlFileStream.ReduceProject(picked)
									pickedVertex.windowCollection = ConditionTable.ReduceProject(picked)
									' The picked point's two coordinates are matched against the
									' site's vertices by fe.ReduceProject; anything other than the
									' looked-up none value is a hit.
									pickedIndex = CInt(fe.ReduceProject(site.ReduceProject(), pickedVertex))
									If pickedIndex <> SolutionSite.ReduceProject(66732) Then
										Exit Do
									End If
									answer = TreeNodeConverter.ReduceProject(SelectionSerializer.ReduceProject(ActionInfo.ReduceProject(VectorDesigner.ReduceProject(14331), XmlFileQueue.ReduceProject(MenuInfo.lockInitialized, VectorDesigner.ReduceProject(14414)))), VectorDesigner.ReduceProject(13914), CType(SolutionSite.ReduceProject(66736), MessageBoxButtons), CType(SolutionSite.ReduceProject(66740), MessageBoxIcon))
									If CInt(answer) <> SolutionSite.ReduceProject(66744) Then
										Exit Do
									End If
								Else
									pickedIndex = SolutionSite.ReduceProject(66732)
									Exit Do
								End If
							Loop
							' When the loop ends without a hit, pickedIndex holds the looked-up
							' none value, and that value is what goes into the xdata and to the
							' rotation.
							ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66748))
							Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
							ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66752))
							Drive.ReduceProject(values, CObj(pickedIndex))
							FormQueue.WriteXData(DatabaseProvider.ReduceProject(pline), codes, values)
							siteVertices = site.ReduceProject()
							rotated = fe.ReduceProject(siteVertices, pickedIndex)
							site.GeneralList = siteVertices
							site.GeneralList = rotated
							DirectorySettings.ReduceProject(pline)
						End If
						' Child sites get the same treatment through a recursive call, and the
						' returned list replaces site.ChildList.
						If PluginInvoker.ReduceProject(site.ChildList) > SolutionSite.ReduceProject(66756) Then
							site.ChildList = ReduceProject(site.ChildList, settings)
						End If
						' ViewOptions.ReduceProject stores the changed site back at position i of
						' sorted, so changes made to site reach the returned list.
						ViewOptions.ReduceProject(sorted, i, site)
					End If
					' With chkNumeration set, the site's vertex list goes through
					' ConditionSettings.ReduceProject. For closed polylines the fixed-index vertex
					' is appended before that call and the last entry removed after it.
					If LineEditor.ReduceProject(settings.chkNumeration) And ResourceStack.ReduceProject(settings.chkNumeration) Then
						If LineDictionary.ReduceProject(pline) Then
							' For closed polylines, the vertex at a looked-up index is appended
							' before ConditionSettings.ReduceProject and the last entry is removed
							' afterwards.
							QueueContext.ReduceProject(LineStream.ReduceProject(sorted, i).ReduceProject(), AssistantEventArgs.ReduceProject(LineStream.ReduceProject(sorted, i).ReduceProject(), SolutionSite.ReduceProject(66760)))
						End If
						ConditionSettings.ReduceProject(LineStream.ReduceProject(sorted, i).ReduceProject())
						If LineDictionary.ReduceProject(pline) Then
							WindowDictionary.ReduceProject(LineStream.ReduceProject(sorted, i).ReduceProject(), MenuItemTable.ReduceProject(LineStream.ReduceProject(sorted, i).ReduceProject()) - SolutionSite.ReduceProject(66764))
						End If
						If Not LineDictionary.ReduceProject(pline) Then
							' For open polylines, every vertex of the processed list is written
							' back to the polyline at the same index through
							' DomainCollection.ReduceProject, as a Point2d built by
							' ActivatorTable.ReduceProject.
							For v = SolutionSite.ReduceProject(66768) To MenuItemTable.ReduceProject(LineStream.ReduceProject(sorted, i).ReduceProject()) - SolutionSite.ReduceProject(66772) Step SolutionSite.ReduceProject(66776)
								ActivatorTable.ReduceProject(vertex2d, AssistantEventArgs.ReduceProject(LineStream.ReduceProject(sorted, i).ReduceProject(), v).lockInitialized, AssistantEventArgs.ReduceProject(LineStream.ReduceProject(sorted, i).ReduceProject(), v).windowCollection)
								DomainCollection.ReduceProject(pline, v, vertex2d)
							Next
						End If
					End If
				Else
					' An entity that is not a Polyline gets the
					' VectorDesigner.ReduceProject(14185) entry with a looked-up value in place of
					' a start index.
					ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66780))
					Drive.ReduceProject(values, VectorDesigner.ReduceProject(14185))
					ClientScope.ReduceProject(codes, SolutionSite.ReduceProject(66784))
					Drive.ReduceProject(values, CObj(SolutionSite.ReduceProject(66788)))
					FormQueue.WriteXData(DatabaseProvider.ReduceProject(ent), codes, values)
				End If
				ComponentHelper.ReduceProject(tr)
			End Using
		Next
		sites = sorted
		result = sorted
		Return result
	End Function

	''' <summary>
	''' Passes each vertex of the site, in order, to the per-vertex overload with the shared points
	''' list and flag, calling acm before each one.
	''' </summary>
	Public Sub ReduceProject(ByVal site As WindowSite, ByRef points As List(Of FormSerializer), ByVal flag As Boolean)
		Dim i As Integer
		Dim vertex As FormSerializer
		For i = SolutionSite.ReduceProject(66796) To MenuItemTable.ReduceProject(site.ReduceProject()) - SolutionSite.ReduceProject(66800) Step SolutionSite.ReduceProject(66804)
			acm()
			vertex = site.GetPoint(i)
			ReduceProject(vertex, points, flag)
		Next
	End Sub

	''' <summary>
	''' Delegates to the two-argument OrderBookmark overload; points is passed ByRef, so a list that
	''' overload replaces reaches the caller.
	''' </summary>
	Public Sub ReduceProject(ByRef points As List(Of FormSerializer), ByVal flag As Boolean)
		OrderBookmark(points, flag)
	End Sub

	''' <summary>
	''' Returns the lowest number already held by points that lie on the vertices of sites or of
	''' their child sites. prefixed selects numbers read through NodeInfo.ReduceProject from text
	''' that passes the VectorDesigner.ReduceProject(13360) test; otherwise only points whose aq
	''' equals color count, and the number comes from NodeInfo.abh. lowest is ByRef and shared with
	''' the recursive calls.
	''' </summary>
	Private Function FindLowestNumber(ByVal sites As List(Of WindowSite), ByVal points As List(Of FormSerializer), ByVal prefixed As Boolean, ByVal color As Integer, ByRef lowest As Integer) As Integer
		Dim site As WindowSite
		Dim vertex As FormSerializer
		For Each site In sites
			For Each vertex In site.ReduceProject()
				Dim index As Integer
				Dim numericValue As Double
				Dim number As Integer
				Dim item As FormSerializer
				index = CInt(fe.OrderBookmark(points, vertex))
				If index <> SolutionSite.ReduceProject(67024) Then
					' Once lowest equals a looked-up value the search returns at once, without
					' reading further vertices or child sites.
					If lowest = SolutionSite.ReduceProject(67028) Then
						Return lowest
					End If
					item = AssistantEventArgs.ReduceProject(points, index)
					' Points whose au is Nothing are skipped, so an unnamed point never becomes
					' the lowest number.
					If item.au Is Nothing Then
						Continue For
					End If
					numericValue = fe.ReduceProject(item.au)
					number = SolutionSite.ReduceProject(67032)
					If prefixed Then
						If numericValue = SolutionSite.aaa(67036) And (If(DomainManager.ReduceProject(item.au, VectorDesigner.ReduceProject(13360), SolutionSite.ReduceProject(67044) <> 0) = SolutionSite.ReduceProject(67048), 1, 0) = SolutionSite.ReduceProject(67052)) Then
							number = NodeInfo.ReduceProject(item.au)
						End If
					ElseIf NodeInfo.abh(item.au) > SolutionSite.aaa(67056) And item.aq = color Then
						number = CInt(NodeList.ReduceProject(NodeInfo.abh(item.au)))
					End If
					' lowest is replaced when the new number is smaller or lowest is still below a
					' looked-up floor, provided number passes its own looked-up test.
					If (lowest > number Or lowest < SolutionSite.ReduceProject(67064)) And (If(number = SolutionSite.ReduceProject(67068), 1, 0) = SolutionSite.ReduceProject(67072)) Then
						lowest = number
					End If
				End If
			Next
			If PluginInvoker.ReduceProject(site.ChildList) > SolutionSite.ReduceProject(67076) Then
				Dim childLowest As Integer = SolutionSite.ReduceProject(67080)
				' The child search updates lowest by reference and also returns it, so the test
				' after the call compares lowest with the value it was just given.
				childLowest = FindLowestNumber(site.ChildList, points, prefixed, color, lowest)
				If (lowest > childLowest Or lowest < SolutionSite.ReduceProject(67084)) And (If(childLowest = SolutionSite.ReduceProject(67088), 1, 0) = SolutionSite.ReduceProject(67092)) Then
					lowest = childLowest
				End If
			End If
		Next
		Return lowest
	End Function

	''' <summary>
	''' Numbers site vertices in place, renaming existing points and adding new entries to points,
	''' then records each site's summary text in site.cm. nodeNumber and prefixNumber are ByRef and
	''' default to the no-number value, so a top-level call finds its own start and nested calls
	''' continue the same counters. pointCount grows by one per new entry, and each vertex checks
	''' for cancel.
	''' </summary>
	Public Sub ReduceProject(ByRef sites As List(Of WindowSite), ByVal layerName As String, ByRef pointCount As Integer, ByVal message As String, ByVal totalSteps As Long, ByRef stepIndex As Long, ByRef points As List(Of FormSerializer), ByVal settings As PartitionEditor, Optional ByRef nodeNumber As Integer = -1, Optional ByRef prefixNumber As Integer = -1)
		Dim allMatches, siteMatches As List(Of FileProvider)
		Dim emptyId As ObjectId
		Dim groupName As String
		Dim i, j, color, numberColor As Integer
		Dim renumbered As Boolean
		Dim site As WindowSite = New WindowSite()
		Dim vertex As FormSerializer
		Dim layer As String
		Dim startNumber, lastNumber, firstNumber As Integer
		Dim started As Boolean
		Dim index As Integer
		Dim renumber As Boolean
		Dim existing As FormSerializer
		Dim vertexMatches As List(Of FileProvider)
		Dim m As Integer
		Dim vertexPos As Integer
		Dim match As FileProvider
		Dim matchVertex As FormSerializer
		Dim matchIndex As Integer
		Dim matchItem As FormSerializer
		Dim matchData As Dictionary(Of String, Object)
		Dim found As FormSerializer
		Dim foundData As Dictionary(Of String, Object)
		Dim renamed As FormSerializer
		Dim data As Dictionary(Of String, Object)
		Dim parts As String()
		Dim args As Object() = New Object(SolutionSite.ReduceProject(67096) - 1) {}
		args(SolutionSite.ReduceProject(67100)) = SolutionSite.ReduceProject(67104)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		renumbered = SolutionSite.ReduceProject(67108) <> 0
		Dim groupMade As Boolean = ConditionFactory.ReduceProject(groupName)
		args = New Object(SolutionSite.ReduceProject(67112) - 1) {}
		args(SolutionSite.ReduceProject(67116)) = SolutionSite.ReduceProject(67120)
		color = AddinQueue.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		' color starts from an option and is then overridden by mode and by
		' settings.chkAllWithoutN; the last override that applies wins.
		If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(67124) Then
			color = SolutionSite.ReduceProject(67128)
		End If
		If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(67132) Then
			color = SolutionSite.ReduceProject(67136)
		End If
		If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(67140) Then
			color = SolutionSite.ReduceProject(67144)
		End If
		If ResourceStack.ReduceProject(settings.chkAllWithoutN) And LineEditor.ReduceProject(settings.chkAllWithoutN) Then
			color = SolutionSite.ReduceProject(67148)
		End If
		args = New Object(SolutionSite.ReduceProject(67152) - 1) {}
		args(SolutionSite.ReduceProject(67156)) = SolutionSite.ReduceProject(67160)
		layer = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		Dim layerMade As Boolean = AssistantCollection.CreateLayer(layer)
		Dim regenDone As Boolean = PageToken.ReduceProject(SolutionSite.ReduceProject(67164) <> 0)
		' startNumber is read from settings.txtNumbers and seeds nodeNumber only when that text
		' passes the empty-text test below.
		startNumber = SolutionSite.ReduceProject(67168)
		' If txtNumbers' text cannot be converted, the exception is dropped and startNumber
		' keeps the looked-up default.
		Try
			startNumber = ProcessDesigner.ReduceProject(ControlSet.ReduceProject(settings.txtNumbers))
		Catch ex As Exception
		End Try
		' In prefixed mode, allMatches holds the matches that each site then narrows down, and
		' numberColor is fixed to a looked-up value; otherwise numberColor follows color.
		If fs Then
			allMatches = TemplateProvider.ReduceProject()
			numberColor = SolutionSite.ReduceProject(67172)
		Else
			numberColor = color
		End If
		' When prefixNumber starts at the no-number value, the lowest prefixed number on the sites
		' is used, and when none exists the value comes from fe.ReduceProject(points) through
		' DialogFactory.ReduceProject.
		If prefixNumber = SolutionSite.ReduceProject(67176) Then
			prefixNumber = FindLowestNumber(sites, points, SolutionSite.ReduceProject(67180) <> 0, color, SolutionSite.ReduceProject(67184))
			If prefixNumber = SolutionSite.ReduceProject(67188) Then
				prefixNumber = DialogFactory.ReduceProject(fe.ReduceProject(points))
			End If
		End If
		' A non-empty txtNumbers start wins for node numbers. Otherwise the lowest existing
		' number of numberColor is used, with fe's value as the fallback.
		If ResourceStack.ReduceProject(settings.txtNumbers) And (If(DomainManager.ReduceProject(ControlSet.ReduceProject(settings.txtNumbers), "", SolutionSite.ReduceProject(67192) <> 0) = SolutionSite.ReduceProject(67196), 1, 0) = SolutionSite.ReduceProject(67200)) Then
			If nodeNumber = SolutionSite.ReduceProject(67204) Then
				nodeNumber = startNumber
			End If
		ElseIf nodeNumber = SolutionSite.ReduceProject(67208) Then
			nodeNumber = FindLowestNumber(sites, points, SolutionSite.ReduceProject(67212) <> 0, numberColor, SolutionSite.ReduceProject(67216))
			If nodeNumber = SolutionSite.ReduceProject(67220) Then
				nodeNumber = DialogFactory.ReduceProject(fe.ReduceProject(points, numberColor, renumbered, SolutionSite.ReduceProject(67224), SolutionSite.ReduceProject(67228) <> 0))
			End If
		End If
		For i = SolutionSite.ReduceProject(67232) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(67236) Step SolutionSite.ReduceProject(67636)
			site = LineStream.ReduceProject(sites, i)
			If fs Then
				siteMatches = TemplateProvider.ReduceProject(allMatches, site)
			End If
			started = SolutionSite.ReduceProject(67240) <> 0
			firstNumber = SolutionSite.ReduceProject(67244)
			lastNumber = SolutionSite.ReduceProject(67248)
			' For each vertex, progress is updated and stepIndex advances by a looked-up step;
			' stepIndex is ByRef, so the count goes on across sites and recursion.
			For j = SolutionSite.ReduceProject(67252) To MenuItemTable.ReduceProject(site.ReduceProject()) - SolutionSite.ReduceProject(67256) Step SolutionSite.ReduceProject(67604)
				acm()
				vertex = site.GetPoint(j)
				index = CInt(fe.OrderBookmark(points, vertex))
				SymbolInvoker.Update(message, SolutionSite.ReduceProject(67260), totalSteps, stepIndex)
				If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(67264) <> 0), SolutionSite.ReduceProject(67268) <> 0) Then
					Exit Sub
				End If
				stepIndex = stepIndex + SolutionSite.ReduceProject(67272)
				If fs Then
					' renumber starts from one looked-up Boolean and switches to another when the
					' vertex already has a point whose az flag is set; only the value that results
					' decides whether the vertex's matches are renumbered.
					renumber = (SolutionSite.ReduceProject(67276) And &HFF) <> 0
					If index <> SolutionSite.ReduceProject(67280) Then
						existing = AssistantEventArgs.ReduceProject(points, index)
						If existing.az Then
							renumber = (SolutionSite.ReduceProject(67284) And &HFF) <> 0
						End If
					End If
					If renumber Then
						' TemplateProvider.ReduceProject narrows the site's matches to those at
						' this vertex, and each vertex of each match is renumbered unless its
						' point already has az set.
						vertexMatches = TemplateProvider.ReduceProject(siteMatches, vertex)
						For m = SolutionSite.ReduceProject(67288) To SymbolTable.ReduceProject(vertexMatches) - SolutionSite.ReduceProject(67292) Step SolutionSite.ReduceProject(67368)
							match = SymbolAttribute.ReduceProject(vertexMatches, m)
							For vertexPos = SolutionSite.ReduceProject(67296) To MenuItemTable.ReduceProject(match.lockInitialized) - SolutionSite.ReduceProject(67300) Step SolutionSite.ReduceProject(67364)
								matchVertex = AssistantEventArgs.ReduceProject(match.lockInitialized, vertexPos)
								matchIndex = CInt(fe.OrderBookmark(points, matchVertex))
								If matchIndex <> SolutionSite.ReduceProject(67304) Then
									matchItem = AssistantEventArgs.ReduceProject(points, matchIndex)
									If matchItem.az Then
										Continue For
									End If
									' Points whose text gives the looked-up value through
									' fe.ReduceProject get the next prefixNumber after
									' VectorDesigner.ReduceProject(7756); the rest get the next
									' nodeNumber. Before either is used, a point already holding
									' that number is handled by TemplateProvider.
									If fe.ReduceProject(matchItem.au) = SolutionSite.aaa(67308) Then
										If NodeInfo.ReduceProject(points, CLng(prefixNumber)) Then
											TemplateProvider.ReduceProject(points, color, CLng(prefixNumber))
										End If
										matchItem.au = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7756), FileType.ReduceProject(prefixNumber))
										prefixNumber = prefixNumber + SolutionSite.ReduceProject(67316)
									Else
										If NodeInfo.ReduceProject(points, CLng(nodeNumber), numberColor) Then
											TemplateProvider.OrderBookmark(points, CLng(nodeNumber), numberColor)
										End If
										matchItem.au = FileType.ReduceProject(nodeNumber)
										nodeNumber = nodeNumber + SolutionSite.ReduceProject(67320)
									End If
									' ay and az are set to looked-up Booleans and the item is
									' stored back with QueueSerializer.ReduceProject, so the az
									' test above can skip the point when it is met again.
									matchItem.ay = SolutionSite.ReduceProject(67324) <> 0
									matchItem.az = SolutionSite.ReduceProject(67328) <> 0
									QueueSerializer.ReduceProject(points, matchIndex, matchItem)
								Else
									' A match vertex with no point yet becomes a new entry: it
									' gets nodeNumber, a color from a looked-up value, and a data
									' dictionary holding layer, color, layerName and an option
									' value under the VectorDesigner keys.
									If NodeInfo.ReduceProject(points, CLng(nodeNumber), numberColor) Then
										TemplateProvider.OrderBookmark(points, CLng(nodeNumber), numberColor)
									End If
									matchData = EditorInvoker.ReduceProject()
									matchVertex.au = FileType.ReduceProject(nodeNumber)
									matchVertex.aq = ControlStack.ReduceProject(FileType.ReduceProject(SolutionSite.ReduceProject(67332)))
									FunctionLoader.ReduceProject(matchData, VectorDesigner.ReduceProject(13795), VectorDesigner.ReduceProject(10519))
									matchVertex.ay = SolutionSite.ReduceProject(67336) <> 0
									matchVertex.az = SolutionSite.ReduceProject(67340) <> 0
									FunctionLoader.ReduceProject(matchData, VectorDesigner.ReduceProject(13734), layer)
									FunctionLoader.ReduceProject(matchData, VectorDesigner.ReduceProject(13753), CObj(SolutionSite.ReduceProject(67344)))
									args = New Object(SolutionSite.ReduceProject(67348) - 1) {}
									args(SolutionSite.ReduceProject(67352)) = SolutionSite.ReduceProject(67356)
									FunctionLoader.ReduceProject(matchData, VectorDesigner.ReduceProject(13772), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)))
									FunctionLoader.ReduceProject(matchData, VectorDesigner.ReduceProject(13804), layerName)
									matchVertex.ax = matchData
									QueueContext.ReduceProject(points, matchVertex)
									nodeNumber = nodeNumber + SolutionSite.ReduceProject(67360)
								End If
							Next
						Next
					End If
				End If
				' The index is looked up again because the match handling above may have added
				' entries to points.
				index = CInt(fe.OrderBookmark(points, vertex))
				If index <> SolutionSite.ReduceProject(67372) Then
					found = AssistantEventArgs.ReduceProject(points, index)
					' While site.cm is empty, the first existing point fills it: from five data
					' fields joined with VectorDesigner.ReduceProject(5803) when the point has no
					' object, or from layer, that separator and the value PageToken.ReduceProject
					' gives for its object otherwise.
					If DomainManager.ReduceProject(site.cm, "", SolutionSite.ReduceProject(67376) <> 0) = SolutionSite.ReduceProject(67380) Then
						If found.ar Is Nothing Then
							foundData = DirectCast(found.ax, Dictionary(Of String, Object))
							parts = New String(SolutionSite.ReduceProject(67384) - 1) {}
							parts(SolutionSite.ReduceProject(67388)) = NetworkLoader.OrderBookmark(StoreContext.ReduceProject(foundData, VectorDesigner.ReduceProject(13734)))
							parts(SolutionSite.ReduceProject(67392)) = VectorDesigner.ReduceProject(5803)
							parts(SolutionSite.ReduceProject(67396)) = NetworkLoader.OrderBookmark(StoreContext.ReduceProject(foundData, VectorDesigner.ReduceProject(13753)))
							parts(SolutionSite.ReduceProject(67400)) = VectorDesigner.ReduceProject(5803)
							parts(SolutionSite.ReduceProject(67404)) = NetworkLoader.OrderBookmark(StoreContext.ReduceProject(foundData, VectorDesigner.ReduceProject(13772)))
							parts(SolutionSite.ReduceProject(67408)) = VectorDesigner.ReduceProject(5803)
							parts(SolutionSite.ReduceProject(67412)) = NetworkLoader.OrderBookmark(StoreContext.ReduceProject(foundData, VectorDesigner.ReduceProject(13795)))
							parts(SolutionSite.ReduceProject(67416)) = VectorDesigner.ReduceProject(5803)
							parts(SolutionSite.ReduceProject(67420)) = NetworkLoader.OrderBookmark(StoreContext.ReduceProject(foundData, VectorDesigner.ReduceProject(13804)))
							site.cm = ClientLayout.ReduceProject(parts)
						Else
							site.cm = AssemblyAttribute.ReduceProject(layer, VectorDesigner.ReduceProject(5803), PageToken.ReduceProject(CType(found.ar, ObjectId)))
						End If
					End If
					' firstNumber and lastNumber each take a value only while they still hold
					' their reset value and the point's text passes the NodeInfo.abh test, so the
					' first qualifying point on the site sets both.
					If firstNumber = SolutionSite.ReduceProject(67424) And (If(NodeInfo.abh(found.au) = SolutionSite.aaa(67428), 1, 0) = SolutionSite.ReduceProject(67436)) Then
						firstNumber = ProcessDesigner.ReduceProject(found.au)
					End If
					If lastNumber = SolutionSite.ReduceProject(67440) And NodeInfo.abh(found.au) = SolutionSite.aaa(67444) Then
						lastNumber = fe.aaq(found.au)
					End If
					' A point marked az is left alone; otherwise it gets a prefixed number or,
					' when color differs from two looked-up values, a plain node number, with az
					' and ay set and the item stored back.
					If fs Then
						renamed = AssistantEventArgs.ReduceProject(points, index)
						If renamed.az Then
							Continue For
						End If
						If NodeInfo.abh(renamed.au) = SolutionSite.aaa(67452) Then
							If NodeInfo.ReduceProject(points, CLng(prefixNumber)) Then
								TemplateProvider.ReduceProject(points, color, CLng(prefixNumber))
							End If
							renamed.au = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7756), FileType.ReduceProject(prefixNumber))
							prefixNumber = prefixNumber + SolutionSite.ReduceProject(67460)
							renamed.az = SolutionSite.ReduceProject(67464) <> 0
							renamed.ay = SolutionSite.ReduceProject(67468) <> 0
							QueueSerializer.ReduceProject(points, index, renamed)
						ElseIf (If(color = SolutionSite.ReduceProject(67472), 1, 0) = SolutionSite.ReduceProject(67476)) And (If(color = SolutionSite.ReduceProject(67480), 1, 0) = SolutionSite.ReduceProject(67484)) Then
							If NodeInfo.ReduceProject(points, CLng(nodeNumber), color) Then
								TemplateProvider.OrderBookmark(points, CLng(nodeNumber), color)
							End If
							renamed.au = FileType.ReduceProject(nodeNumber)
							nodeNumber = nodeNumber + SolutionSite.ReduceProject(67488)
							renamed.ay = SolutionSite.ReduceProject(67492) <> 0
							renamed.az = SolutionSite.ReduceProject(67496) <> 0
							QueueSerializer.ReduceProject(points, index, renamed)
						End If
					End If
				Else
					' A vertex with no point becomes a new entry in points, numbered by
					' prefixNumber in prefixed mode or by nodeNumber otherwise, with its settings
					' kept in a new data dictionary under the VectorDesigner keys.
					data = EditorInvoker.ReduceProject()
					If fs Then
						If NodeInfo.ReduceProject(points, CLng(prefixNumber)) Then
							TemplateProvider.ReduceProject(points, color, CLng(prefixNumber))
						End If
						vertex.au = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7756), FileType.ReduceProject(prefixNumber))
						FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13753), CObj(color))
						FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13795), VectorDesigner.ReduceProject(223))
						If DomainManager.ReduceProject(site.cm, "", SolutionSite.ReduceProject(67500) <> 0) = SolutionSite.ReduceProject(67504) Then
							site.cm = AssemblyAttribute.ReduceProject(site.cm, layer, VectorDesigner.ReduceProject(5803))
							site.cm = AssemblyAttribute.ReduceProject(site.cm, FileType.ReduceProject(color), VectorDesigner.ReduceProject(5803))
							args = New Object(SolutionSite.ReduceProject(67508) - 1) {}
							args(SolutionSite.ReduceProject(67512)) = SolutionSite.ReduceProject(67516)
							site.cm = AssemblyAttribute.ReduceProject(site.cm, NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)), VectorDesigner.ReduceProject(5803))
							site.cm = NodeSerializer.ReduceProject(site.cm, VectorDesigner.ReduceProject(14449))
							site.cm = NodeSerializer.ReduceProject(site.cm, layerName)
						End If
						If lastNumber = SolutionSite.ReduceProject(67520) Then
							lastNumber = prefixNumber
						End If
						prefixNumber = prefixNumber + SolutionSite.ReduceProject(67524)
					Else
						' When numberColor is neither of two looked-up values, an existing point
						' holding nodeNumber is handled first; for either of two other values,
						' nodeNumber is replaced by what TemplateProvider.ReduceProject returns
						' for points.
						If (If(numberColor = SolutionSite.ReduceProject(67528), 1, 0) = SolutionSite.ReduceProject(67532)) And (If(numberColor = SolutionSite.ReduceProject(67536), 1, 0) = SolutionSite.ReduceProject(67540)) Then
							If NodeInfo.ReduceProject(points, CLng(nodeNumber), numberColor) Then
								TemplateProvider.OrderBookmark(points, CLng(nodeNumber), numberColor)
							End If
						ElseIf numberColor = SolutionSite.ReduceProject(67544) Or numberColor = SolutionSite.ReduceProject(67548) Then
							nodeNumber = TemplateProvider.ReduceProject(points)
						End If
						vertex.au = FileType.ReduceProject(nodeNumber)
						vertex.aq = ControlStack.ReduceProject(FileType.ReduceProject(numberColor))
						FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13795), VectorDesigner.ReduceProject(10519))
						FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13753), CObj(numberColor))
						If DomainManager.ReduceProject(site.cm, "", SolutionSite.ReduceProject(67552) <> 0) = SolutionSite.ReduceProject(67556) Then
							site.cm = AssemblyAttribute.ReduceProject(site.cm, layer, VectorDesigner.ReduceProject(5803))
							site.cm = AssemblyAttribute.ReduceProject(site.cm, FileType.ReduceProject(numberColor), VectorDesigner.ReduceProject(5803))
							args = New Object(SolutionSite.ReduceProject(67560) - 1) {}
							args(SolutionSite.ReduceProject(67564)) = SolutionSite.ReduceProject(67568)
							site.cm = AssemblyAttribute.ReduceProject(site.cm, NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)), VectorDesigner.ReduceProject(5803))
							site.cm = NodeSerializer.ReduceProject(site.cm, VectorDesigner.ReduceProject(14454))
							site.cm = NodeSerializer.ReduceProject(site.cm, layerName)
						End If
						If firstNumber = SolutionSite.ReduceProject(67572) Then
							firstNumber = nodeNumber
						End If
						nodeNumber = nodeNumber + SolutionSite.ReduceProject(67576)
					End If
					vertex.ay = SolutionSite.ReduceProject(67580) <> 0
					vertex.az = SolutionSite.ReduceProject(67584) <> 0
					FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13734), layer)
					args = New Object(SolutionSite.ReduceProject(67588) - 1) {}
					args(SolutionSite.ReduceProject(67592)) = SolutionSite.ReduceProject(67596)
					FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13772), NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)))
					FunctionLoader.ReduceProject(data, VectorDesigner.ReduceProject(13804), layerName)
					vertex.ax = data
					' Only new entries add to pointCount, which the caller reports as the number
					' of points made by the run.
					pointCount = pointCount + SolutionSite.ReduceProject(67600)
					QueueContext.ReduceProject(points, vertex)
				End If
			Next
			' After the vertices, site.cm is followed by firstNumber, lastNumber and the
			' chkAllWithoutN flag, each after separator 5803.
			parts = New String(SolutionSite.ReduceProject(67608) - 1) {}
			parts(SolutionSite.ReduceProject(67612)) = site.cm
			parts(SolutionSite.ReduceProject(67616)) = VectorDesigner.ReduceProject(5803)
			parts(SolutionSite.ReduceProject(67620)) = FileType.ReduceProject(firstNumber)
			parts(SolutionSite.ReduceProject(67624)) = VectorDesigner.ReduceProject(5803)
			parts(SolutionSite.ReduceProject(67628)) = FileType.ReduceProject(lastNumber)
			site.cm = ClientLayout.ReduceProject(parts)
			site.cm = AssemblyAttribute.ReduceProject(site.cm, VectorDesigner.ReduceProject(5803), DatabaseDesigner.ReduceProject(LineEditor.ReduceProject(settings.chkAllWithoutN) And ResourceStack.ReduceProject(settings.chkAllWithoutN)))
			acm()
			If PluginInvoker.ReduceProject(site.ChildList) > SolutionSite.ReduceProject(67632) Then
				Dim children As List(Of WindowSite) = site.ChildList
				' The children are numbered with the same nodeNumber and prefixNumber by
				' reference, so their numbers continue from the parent's instead of starting over.
				ReduceProject(children, layerName, pointCount, message, totalSteps, stepIndex, points, settings, nodeNumber, prefixNumber)
				site.ChildList = children
			End If
		Next
	End Sub

	''' <summary>
	''' Numbers site vertices that have no point yet and creates the point objects directly through
	''' PageToken.ReduceProject, collecting their ids per site and adding them to a group after each
	''' site. Vertices that already have a point only contribute to site.cm and to the first and
	''' last numbers. pointCount and stepIndex are ByRef; the prefix and node counters are local to
	''' each call.
	''' </summary>
	Public Sub OrderBookmark(ByRef sites As List(Of WindowSite), ByVal layerName As String, ByRef pointCount As Integer, ByVal message As String, ByVal totalSteps As Long, ByRef stepIndex As Long, ByRef points As List(Of FormSerializer), ByVal settings As PartitionEditor)
		Dim groupName As String
		Dim i, j, color As Integer
		Dim renumbered As Boolean
		Dim site As WindowSite = New WindowSite()
		Dim vertex As FormSerializer
		Dim prefixNumber As Long
		Dim nodeNumber As Long
		Dim layer As String
		Dim startNumber As Integer
		Dim newIds As List(Of ObjectId)
		Dim lastNumber, firstNumber As Integer
		Dim firstPrefix As Boolean
		Dim index As Integer
		Dim found, item As FormSerializer
		Dim parts As String()
		Dim args As Object() = New Object(SolutionSite.ReduceProject(67640) - 1) {}
		args(SolutionSite.ReduceProject(67644)) = SolutionSite.ReduceProject(67648)
		groupName = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		renumbered = SolutionSite.ReduceProject(67652) <> 0
		Dim groupMade As Boolean = ConditionFactory.ReduceProject(groupName)
		args = New Object(SolutionSite.ReduceProject(67656) - 1) {}
		args(SolutionSite.ReduceProject(67660)) = SolutionSite.ReduceProject(67664)
		color = AddinQueue.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(67668) Then
			color = SolutionSite.ReduceProject(67672)
		End If
		If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(67676) Then
			color = SolutionSite.ReduceProject(67680)
		End If
		If CommandEventArgs.ReduceProject(settings.TypeParcel) = SolutionSite.ReduceProject(67684) Then
			color = SolutionSite.ReduceProject(67688)
		End If
		If ResourceStack.ReduceProject(settings.chkAllWithoutN) And LineEditor.ReduceProject(settings.chkAllWithoutN) Then
			color = SolutionSite.ReduceProject(67692)
		End If
		args = New Object(SolutionSite.ReduceProject(67696) - 1) {}
		args(SolutionSite.ReduceProject(67700)) = SolutionSite.ReduceProject(67704)
		layer = SelectionSerializer.ReduceProject(ConfigStack.ReduceProject(fp, args, Nothing))
		Dim layerMade As Boolean = AssistantCollection.CreateLayer(layer)
		Dim regenDone As Boolean = PageToken.ReduceProject(SolutionSite.ReduceProject(67708) <> 0)
		startNumber = SolutionSite.ReduceProject(67712)
		Try
			startNumber = ProcessDesigner.ReduceProject(ControlSet.ReduceProject(settings.txtNumbers))
		Catch ex As Exception
		End Try
		Dim emptyId As ObjectId
		For i = SolutionSite.ReduceProject(67716) To PluginInvoker.ReduceProject(sites) - SolutionSite.ReduceProject(67720) Step SolutionSite.ReduceProject(67952)
			newIds = AssemblyDesigner.ReduceProject()
			site = LineStream.ReduceProject(sites, i)
			' firstPrefix is set for every site, so the first new prefixed point of each site
			' takes its number from fe.ReduceProject(points) again instead of continuing the last
			' site's sequence.
			firstPrefix = (SolutionSite.ReduceProject(67724) And &HFF) <> 0
			firstNumber = SolutionSite.ReduceProject(67728)
			lastNumber = SolutionSite.ReduceProject(67732)
			For j = SolutionSite.ReduceProject(67736) To MenuItemTable.ReduceProject(site.ReduceProject()) - SolutionSite.ReduceProject(67740) Step SolutionSite.ReduceProject(67920)
				acm()
				vertex = site.GetPoint(j)
				index = CInt(fe.OrderBookmark(points, vertex))
				SymbolInvoker.Update(message, SolutionSite.ReduceProject(67744), totalSteps, stepIndex)
				If AssistantAttribute.ReduceProject(SymbolInvoker.fz, CObj(SolutionSite.ReduceProject(67748) <> 0), SolutionSite.ReduceProject(67752) <> 0) Then
					Exit Sub
				End If
				stepIndex = stepIndex + SolutionSite.ReduceProject(67756)
				' A vertex that already has a point is not renumbered here; it only fills site.cm
				' while that is empty and supplies firstNumber and lastNumber.
				If index <> SolutionSite.ReduceProject(67760) Then
					If DomainManager.ReduceProject(site.cm, "", SolutionSite.ReduceProject(67764) <> 0) = SolutionSite.ReduceProject(67768) Then
						found = AssistantEventArgs.ReduceProject(points, index)
						site.cm = AssemblyAttribute.ReduceProject(layer, VectorDesigner.ReduceProject(5803), PageToken.ReduceProject(CType(found.ar, ObjectId)))
					End If
					' For existing points, the first and the last number are each read only while
					' that one still holds its reset value.
					If firstNumber = SolutionSite.ReduceProject(67772) Or lastNumber = SolutionSite.ReduceProject(67776) Then
						item = AssistantEventArgs.ReduceProject(points, index)
						If firstNumber = SolutionSite.ReduceProject(67780) And (If(NodeInfo.abh(item.au) = SolutionSite.aaa(67784), 1, 0) = SolutionSite.ReduceProject(67792)) Then
							firstNumber = ProcessDesigner.ReduceProject(item.au)
						End If
						If lastNumber = SolutionSite.ReduceProject(67796) And NodeInfo.abh(item.au) = SolutionSite.aaa(67800) Then
							lastNumber = fe.aaq(item.au)
						End If
					End If
				Else
					If fs Then
						' Later prefixed points step prefixNumber by a looked-up amount; when
						' fe.ReduceProject finds that number already in points,
						' PageToken.ReduceProject(points, prefixNumber) is called before the
						' number is reused.
						If firstPrefix Then
							prefixNumber = DialogFactory.ReduceProject(fe.ReduceProject(points))
							firstPrefix = (SolutionSite.ReduceProject(67808) And &HFF) <> 0
						Else
							prefixNumber = prefixNumber + SolutionSite.ReduceProject(67812)
							If fe.ReduceProject(points, prefixNumber) Then
								PageToken.ReduceProject(points, prefixNumber)
							End If
						End If
						args = New Object(SolutionSite.ReduceProject(67816) - 1) {}
						args(SolutionSite.ReduceProject(67820)) = SolutionSite.ReduceProject(67824)
						' The object is created with layer, color, the prefixed text, both
						' coordinates formatted by SelectionProvider.ReduceProject, an option
						' value, VectorDesigner.ReduceProject(223) and layerName; the returned id
						' is stored in vertex.ar.
						vertex.ar = PageToken.ReduceProject(vertex, layer, color, NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7756), ProcessEventArgs.ReduceProject(prefixNumber)), SelectionProvider.ReduceProject(vertex.lockInitialized), SelectionProvider.ReduceProject(vertex.windowCollection), "", "", NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)), "", "", VectorDesigner.ReduceProject(223), layerName, FileType.ReduceProject(color), "", "", "")
						If DomainManager.ReduceProject(site.cm, "", SolutionSite.ReduceProject(67828) <> 0) = SolutionSite.ReduceProject(67832) Then
							site.cm = AssemblyAttribute.ReduceProject(site.cm, layer, VectorDesigner.ReduceProject(5803))
							site.cm = AssemblyAttribute.ReduceProject(site.cm, FileType.ReduceProject(color), VectorDesigner.ReduceProject(5803))
							args = New Object(SolutionSite.ReduceProject(67836) - 1) {}
							args(SolutionSite.ReduceProject(67840)) = SolutionSite.ReduceProject(67844)
							site.cm = AssemblyAttribute.ReduceProject(site.cm, NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)), VectorDesigner.ReduceProject(5803))
							site.cm = NodeSerializer.ReduceProject(site.cm, VectorDesigner.ReduceProject(14449))
							site.cm = NodeSerializer.ReduceProject(site.cm, layerName)
						End If
						If lastNumber = SolutionSite.ReduceProject(67848) Then
							lastNumber = CInt(prefixNumber)
						End If
						vertex.au = NodeSerializer.ReduceProject(VectorDesigner.ReduceProject(7756), ProcessEventArgs.ReduceProject(prefixNumber))
						' Every created object joins newIds, and pointCount grows by a looked-up
						' step; the entry is then appended to points so later vertices find it.
						BuilderTable.ReduceProject(newIds, CType(vertex.ar, ObjectId))
						pointCount = pointCount + SolutionSite.ReduceProject(67852)
					Else
						' With a non-empty txtNumbers start, fe chooses each node number from
						' startNumber, and startNumber advances after every point. Otherwise fe
						' chooses from a fixed value.
						If ResourceStack.ReduceProject(settings.txtNumbers) And (If(DomainManager.ReduceProject(ControlSet.ReduceProject(settings.txtNumbers), "", SolutionSite.ReduceProject(67856) <> 0) = SolutionSite.ReduceProject(67860), 1, 0) = SolutionSite.ReduceProject(67864)) Then
							nodeNumber = DialogFactory.ReduceProject(fe.ReduceProject(points, color, renumbered, startNumber, LineEditor.ReduceProject(settings.chkNumberChange)))
							startNumber = startNumber + SolutionSite.ReduceProject(67868)
						Else
							nodeNumber = DialogFactory.ReduceProject(fe.ReduceProject(points, color, renumbered, SolutionSite.ReduceProject(67872), SolutionSite.ReduceProject(67876) <> 0))
						End If
						args = New Object(SolutionSite.ReduceProject(67880) - 1) {}
						args(SolutionSite.ReduceProject(67884)) = SolutionSite.ReduceProject(67888)
						' Node points are created the same way with
						' VectorDesigner.ReduceProject(10519) and vertex.aw as extra fields, and
						' vertex.aq takes color so later color-based lookups match this point.
						vertex.ar = PageToken.ReduceProject(vertex, layer, color, ProcessEventArgs.ReduceProject(nodeNumber), SelectionProvider.ReduceProject(vertex.lockInitialized), SelectionProvider.ReduceProject(vertex.windowCollection), "", "", NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)), "", "", VectorDesigner.ReduceProject(10519), layerName, FileType.ReduceProject(color), "", "", NetworkLoader.OrderBookmark(vertex.aw))
						vertex.au = ProcessEventArgs.ReduceProject(nodeNumber)
						If DomainManager.ReduceProject(site.cm, "", SolutionSite.ReduceProject(67892) <> 0) = SolutionSite.ReduceProject(67896) Then
							site.cm = AssemblyAttribute.ReduceProject(site.cm, layer, VectorDesigner.ReduceProject(5803))
							site.cm = AssemblyAttribute.ReduceProject(site.cm, FileType.ReduceProject(color), VectorDesigner.ReduceProject(5803))
							args = New Object(SolutionSite.ReduceProject(67900) - 1) {}
							args(SolutionSite.ReduceProject(67904)) = SolutionSite.ReduceProject(67908)
							site.cm = AssemblyAttribute.ReduceProject(site.cm, NetworkLoader.OrderBookmark(ConfigStack.ReduceProject(fp, args, Nothing)), VectorDesigner.ReduceProject(5803))
							site.cm = NodeSerializer.ReduceProject(site.cm, VectorDesigner.ReduceProject(14454))
							site.cm = NodeSerializer.ReduceProject(site.cm, layerName)
						End If
						If firstNumber = SolutionSite.ReduceProject(67912) Then
							firstNumber = CInt(nodeNumber)
						End If
						vertex.aq = ControlStack.ReduceProject(FileType.ReduceProject(color))
						BuilderTable.ReduceProject(newIds, CType(vertex.ar, ObjectId))
						pointCount = pointCount + SolutionSite.ReduceProject(67916)
					End If
					QueueContext.ReduceProject(points, vertex)
				End If
			Next
			parts = New String(SolutionSite.ReduceProject(67924) - 1) {}
			parts(SolutionSite.ReduceProject(67928)) = site.cm
			parts(SolutionSite.ReduceProject(67932)) = VectorDesigner.ReduceProject(5803)
			parts(SolutionSite.ReduceProject(67936)) = FileType.ReduceProject(firstNumber)
			parts(SolutionSite.ReduceProject(67940)) = VectorDesigner.ReduceProject(5803)
			parts(SolutionSite.ReduceProject(67944)) = FileType.ReduceProject(lastNumber)
			site.cm = ClientLayout.ReduceProject(parts)
			site.cm = AssemblyAttribute.ReduceProject(site.cm, VectorDesigner.ReduceProject(5803), DatabaseDesigner.ReduceProject(LineEditor.ReduceProject(settings.chkAllWithoutN) And ResourceStack.ReduceProject(settings.chkAllWithoutN)))
			acm()
			' The ids created for this site go to the option group before its children are
			' handled; the children's own ids join the group in their call.
			ConditionFactory.ReduceProject(groupName, newIds, emptyId)
			If PluginInvoker.ReduceProject(site.ChildList) > SolutionSite.ReduceProject(67948) Then
				Dim children As List(Of WindowSite) = site.ChildList
				' Child sites are numbered in a fresh call with the same points, pointCount and
				' stepIndex; prefixNumber and nodeNumber are locals, so their sequences are picked
				' again in that call.
				OrderBookmark(children, layerName, pointCount, message, totalSteps, stepIndex, points, settings)
				site.ChildList = children
			End If
		Next
	End Sub

	''' <summary>
	''' Holds its own constants under names the module also uses, with different values:
	''' TextFileToken.urlInstance is 5 and TextFileToken.optionsInstance is 6, while the module's
	''' are 6 and 0, so the qualified name decides which value code gets.
	''' </summary>
	Public Class TextFileToken
		Public Const lockInitialized As Integer = 0
		Public Const logSet As Integer = 1
		Public Const windowCollection As Integer = 2
		Public Const outputID As Integer = 3
		Public Const urlInstance As Integer = 5
		Public Const optionsInstance As Integer = 6
		Public Const wrapperSet As Integer = 7
		Public Const urlID As Integer = 4

		Public Sub New()
		End Sub
	End Class
End Module
