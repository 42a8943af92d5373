' Builds a data-entry form for an AutoCAD drawing and, in its constructor, fills several lists
' from drawing objects. The constructor first runs BatchBuildPage, then checks a TemplateScope
' condition, and if it fails shows a prompt and a StreamLayout dialog, stopping when the condition
' still fails. It then turns a string obtained from ContextDictionary.fp into a list of ObjectIds,
' loads each one through the three-argument BatchBuildPage into cboLType, and copies selected
' cboLType entries into four string arrays without duplicates, passing them on to lists from
' UnregisterProject, CloneMemory and UncheckView. Finally it adds fixed texts to DeployNode,
' PrintControl and InsertTextFile. Dispose releases the component container before the base form
' is disposed.
Imports Autodesk.AutoCAD.DatabaseServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XmlFileLayout
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private lockInitialized As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents, so handlers written with Handles clauses attach to
    ''' whichever control object is assigned to the field. Friend lets other code in the same
    ''' assembly reach them directly.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLotName As System.Windows.Forms.ComboBox
    Friend WithEvents cboLotLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLotKadNumb As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents CommandButton1 As System.Windows.Forms.Button
    Friend WithEvents cboLandCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFaultF As System.Windows.Forms.TextBox
    Friend WithEvents txtDeltaS As System.Windows.Forms.TextBox
    Friend WithEvents txtLotNum As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDeltaP As System.Windows.Forms.TextBox
    Friend WithEvents txtLotAreaDoc As System.Windows.Forms.TextBox
    Friend WithEvents txtLotAreaCalc As System.Windows.Forms.TextBox
    Friend WithEvents txtDeltaPDop As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Despite its prefix this field is a ComboBox, not a TextBox, so code that uses it must go
    ''' through ComboBox members.
    ''' </summary>
    Friend WithEvents txtMidErr As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnAreaPP As System.Windows.Forms.Button
    Friend WithEvents btnAreaCalc As System.Windows.Forms.Button
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblLotDataCur As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblLotDataCnt As System.Windows.Forms.Label
    Friend WithEvents btnLotDataOK As System.Windows.Forms.Button
    Friend WithEvents btnLotDataClose As System.Windows.Forms.Button
    ''' <summary>
    ''' Despite its prefix this field is a RichTextBox, not a ComboBox, so it has no item list and
    ''' its content is read as text.
    ''' </summary>
    Friend WithEvents cboLotType As System.Windows.Forms.RichTextBox
    Friend WithEvents txtRights As System.Windows.Forms.TextBox
    Friend WithEvents txtEncumbrance As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chhNonSelected As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtXmlName As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtXmlNumber As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A DateTimePicker, so its value is a date chosen in the control rather than free text.
    ''' </summary>
    Friend WithEvents txtXmlDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' A grid despite its txt prefix; its data lives in rows and cells, not in a Text property.
    ''' </summary>
    Friend WithEvents txtXmlOrgans As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' These two text columns belong to one of the grids declared here.
    ''' </summary>
    Friend WithEvents dtgChkColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtgCadNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents dtgButAddRow As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Another grid with a txt prefix, read through rows and cells like txtXmlOrgans.
    ''' </summary>
    Friend WithEvents txtXmlFiles As System.Windows.Forms.DataGridView
    Friend WithEvents openFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtXmlCoordId As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtXmlCoordName As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    ''' <summary>
    ''' A grid whose two columns are DataGridViewTextBoxColumn3 and DataGridViewTextBoxColumn4,
    ''' going by their declaration order.
    ''' </summary>
    Friend WithEvents txtXmlPrevCadNum As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbtXmlUtilization As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlXmlTerr As System.Windows.Forms.Panel
    Friend WithEvents txtXmlTerrName As System.Windows.Forms.TextBox
    Friend WithEvents txtXmlTerrNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pnlXmlUtiliz As System.Windows.Forms.Panel
    Friend WithEvents txtXmlUtilization As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtXmlCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtXmlArea As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtXmlDef As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtXmlBlock As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Like cboLotType, this location field is a RichTextBox.
    ''' </summary>
    Friend WithEvents txtXmlLocation As System.Windows.Forms.RichTextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A button column, so clicks in its cells come through the grid's cell events rather than
    ''' through a Button's Click event.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents txtAboutRights As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These three radio buttons sit together under GroupBox2, where WinForms lets only one of them
    ''' be checked at a time.
    ''' </summary>
    Friend WithEvents optXmlFrmMtdLnd As System.Windows.Forms.RadioButton
    Friend WithEvents optXmlFrmMtdSplit As System.Windows.Forms.RadioButton
    Friend WithEvents optXmlFrmMtdPer As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Each Boolean field is True when DriveQueue.ReduceProject returns a nonzero value for its
    ''' key, and False when it returns zero.
    ''' </summary>
    Public PrevToolIndex As Boolean = DriveQueue.ReduceProject(138576) <> 0
    Public LineToolIndex As Boolean = DriveQueue.ReduceProject(138580) <> 0
    ''' <summary>
    ''' Assigning Nothing to this structure gives the default ObjectId, which is the null id until
    ''' some code stores a real table id here.
    ''' </summary>
    Public parcelTable As Autodesk.AutoCAD.DatabaseServices.ObjectId = Nothing
    Public PrevParcelTable As Boolean = DriveQueue.ReduceProject(138584) <> 0

    ''' <summary>
    ''' The order of steps matters: the controls are built first, then the check and prompt may end
    ''' construction early, and only after that are the drawing objects read and the lists filled.
    ''' </summary>
    Public Sub New()

        ' Runs before any other step; the three-argument overload called inside the loop below is
        ' a separate call made once per ObjectId.
        BatchBuildPage()

        ' Overwrites the value the field initializer gave PrevToolIndex, using a different
        ' DriveQueue key.
        PrevToolIndex = DriveQueue.ReduceProject(138588) <> 0
        ' The four string arrays hold the distinct values gathered so far, one array per category;
        ' cboLType carries the values of the object being processed.
        Dim cboBodList As String()
        Dim cboLocation As String()
        Dim cboDefModifying As String()
        Dim cboSqaureList As String()
        Dim cotList As String()
        Dim cboLType As Object()
        Dim ind As Integer()
        Dim dupAdd As Boolean
        Dim intItem As System.Int64
        Dim val3 As Object
        Dim intIndex As Autodesk.AutoCAD.DatabaseServices.ObjectId
        Dim fileArray As New List(Of Autodesk.AutoCAD.DatabaseServices.ObjectId)
        Dim ifAdd As Boolean
        ' The four Boolean flags are declared without a value, so each starts as False; this
        ' decides which branch the first matching object takes below.
        Dim CALayerVariant As Boolean
        Dim ifSort As Boolean
        Dim DataStorage As Boolean
        ind = Nothing
        ' cboLType starts empty and is indexed right after every BatchBuildPage call inside the
        ' loop, so that call has to leave it filled.
        cboLType = Nothing
        Dim bookmarkResult As Boolean = TemplateScope.OrderBookmark()
        ' When the TemplateScope check fails, a message box is shown whose text is assembled from
        ' several OutlineProvider strings and TemplateScope.lockInitialized, with buttons and icon
        ' cast from DriveQueue values.
        If Not TemplateScope.ReduceProject() Then
            val3 = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(15714), CType(DriveQueue.ReduceProject(138592), System.Windows.Forms.MessageBoxButtons), CType(DriveQueue.ReduceProject(138596), System.Windows.Forms.MessageBoxIcon))
            ' Unless the message box answer matches the DialogResult taken from DriveQueue, the
            ' constructor returns at once, leaving the form built but every list unfilled.
            If Not DockingPaneLayout.ReduceProject(val3, CType(DriveQueue.ReduceProject(138600), System.Windows.Forms.DialogResult), DriveQueue.ReduceProject(138604) <> 0) Then Exit Sub
            ' After the prompt, StreamLayout is shown through AspectProvider before the check is
            ' repeated.
            Dim selResult As System.Windows.Forms.DialogResult = AspectProvider.ReduceProject(New StreamLayout())
        End If
        ' The condition is tested again, so construction goes on only if the check now passes;
        ' otherwise the form is returned with only the controls from BatchBuildPage.
        If Not TemplateScope.ReduceProject() Then Exit Sub

        Dim fpSource As Object = ContextDictionary.fp
        Dim gc As String
        ' The argument array's length comes from DriveQueue, minus one because a Visual Basic
        ' array bound names the last index, not the count.
        Dim gcArgs(DriveQueue.ReduceProject(138608) - 1) As Object
        gcArgs(DriveQueue.ReduceProject(138612)) = DriveQueue.ReduceProject(138616)
        ' fpSource is an Object, so BuilderToken makes the call with the argument array, and the
        ' result is turned into a string by ResourceOptions.
        gc = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(fpSource, gcArgs, Nothing))
        Dim fileResult As Boolean = ImageAttribute.ReduceProject(gc)
        ' The empty list created in the declaration is replaced by the list ImageAttribute builds
        ' from gc. If that list is empty, the loop below never runs and the arrays keep their
        ' preset sizes with unset elements.
        fileArray = ImageAttribute.acv(gc)
        ' The three arrays get preset lengths, and their elements start as Nothing until the
        ' first-fill branches below write a slot.
        ReDim cboDefModifying(DriveQueue.ReduceProject(138620) - 1)
        ReDim cboSqaureList(DriveQueue.ReduceProject(138624) - 1)
        ReDim cboLocation(DriveQueue.ReduceProject(138628) - 1)
        ' AddReference receives an empty string here, one value per object inside the loop, and an
        ' empty string again at the end, so these calls bracket the per-object work.
        ControlToken.ReduceProject(AddReference(), "")
        ' cotList gets five entries by index, the last of them an empty string.
        ReDim cotList(DriveQueue.ReduceProject(138632) - 1)
        cotList(DriveQueue.ReduceProject(138636)) = OutlineProvider.ReduceProject(45909)
        cotList(DriveQueue.ReduceProject(138640)) = OutlineProvider.ReduceProject(45934)
        cotList(DriveQueue.ReduceProject(138644)) = OutlineProvider.ReduceProject(45959)
        cotList(DriveQueue.ReduceProject(138648)) = OutlineProvider.ReduceProject(45976)
        cotList(DriveQueue.ReduceProject(138652)) = ""
        ReDim cboBodList(DriveQueue.ReduceProject(138656) - 1)
        ' dupAdd gets a starting value; if the first scan loop below has no iterations, this
        ' value, or whatever the last scan left, is what the append test sees.
        dupAdd = DriveQueue.ReduceProject(138660) <> 0
        ' For each ObjectId the same pattern is repeated four times: scan an array for the current
        ' cboLType value, then append it or fill the first slot, depending on the scan result and
        ' that array's flag.
        For Each intIndex In fileArray
            ' Loads the current object's data into ind and cboLType; all four categories below
            ' read their value from cboLType by fixed DriveQueue indexes.
            BatchBuildPage(intIndex, ind, cboLType)

            ' Both the loop's bounds and its step come from DriveQueue, so how many elements are
            ' compared depends on those values as well as on the array length.
            For intItem = DriveQueue.ReduceProject(138664) To cboDefModifying.Length - DriveQueue.ReduceProject(138668) Step DriveQueue.ReduceProject(138688)
                ' Every comparison sets dupAdd, so after the loop it holds either the value set on
                ' the first match, which ends the scan, or the value from the last element
                ' compared.
                If DockingPaneLayout.ReduceProject(cboDefModifying(CInt(intItem)), cboLType(DriveQueue.ReduceProject(138672)), DriveQueue.ReduceProject(138676) <> 0) Then
                    dupAdd = DriveQueue.ReduceProject(138680) <> 0
                    Exit For
                Else
                    dupAdd = DriveQueue.ReduceProject(138684) <> 0
                End If
            Next
            ' Because ifSort starts False, the first object can only take the ElseIf branch. Once
            ' that branch sets ifSort from DriveQueue, later objects reach this append branch
            ' whenever the scan result allows it.
            If dupAdd And ifSort Then
                Dim lengthDef As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(UnregisterProject()), XmlFileCollection.ReduceProject(cboLType(DriveQueue.ReduceProject(138692))))
                ' ReDim Preserve keeps the existing strings and grows the array by the DriveQueue
                ' amount; the new value is then written at an offset from the new end.
                ReDim Preserve cboDefModifying(0 To cboDefModifying.Length + DriveQueue.ReduceProject(138696) - 1)
                cboDefModifying(cboDefModifying.Length - DriveQueue.ReduceProject(138700)) = ResourceOptions.ReduceProject(cboLType(DriveQueue.ReduceProject(138704)))
            ElseIf cboDefModifying.Length = DriveQueue.ReduceProject(138708) And ifSort = DriveQueue.ReduceProject(138712) Then
                ' The same value is also passed, through XmlFileCollection, to the list obtained
                ' from UnregisterProject via BitmapResolver and AddinService, in both branches.
                Dim lengthDef As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(UnregisterProject()), XmlFileCollection.ReduceProject(cboLType(DriveQueue.ReduceProject(138716))))
                cboDefModifying(DriveQueue.ReduceProject(138720)) = ResourceOptions.ReduceProject(cboLType(DriveQueue.ReduceProject(138724)))
                ifSort = DriveQueue.ReduceProject(138728) <> 0
            End If

            ' The same scan as above, for the square-list category, using its own DriveQueue keys.
            For intItem = DriveQueue.ReduceProject(138732) To cboSqaureList.Length - DriveQueue.ReduceProject(138736) Step DriveQueue.ReduceProject(138756)
                If DockingPaneLayout.ReduceProject(cboSqaureList(CInt(intItem)), cboLType(DriveQueue.ReduceProject(138740)), DriveQueue.ReduceProject(138744) <> 0) Then
                    dupAdd = DriveQueue.ReduceProject(138748) <> 0
                    Exit For
                Else
                    dupAdd = DriveQueue.ReduceProject(138752) <> 0
                End If
            Next
            ' The square list is controlled by DataStorage and, unlike the other three categories,
            ' passes nothing on to another list.
            If dupAdd And DataStorage Then
                ReDim Preserve cboSqaureList(0 To cboSqaureList.Length + DriveQueue.ReduceProject(138760) - 1)
                cboSqaureList(cboSqaureList.Length - DriveQueue.ReduceProject(138764)) = ResourceOptions.ReduceProject(cboLType(DriveQueue.ReduceProject(138768)))
            ElseIf cboSqaureList.Length = DriveQueue.ReduceProject(138772) And DataStorage = DriveQueue.ReduceProject(138776) Then
                cboSqaureList(DriveQueue.ReduceProject(138780)) = ResourceOptions.ReduceProject(cboLType(DriveQueue.ReduceProject(138784)))
                DataStorage = DriveQueue.ReduceProject(138788) <> 0
            End If

            ' The same scan again, for the location category.
            For intItem = DriveQueue.ReduceProject(138792) To cboLocation.Length - DriveQueue.ReduceProject(138796) Step DriveQueue.ReduceProject(138816)
                If DockingPaneLayout.ReduceProject(cboLocation(CInt(intItem)), cboLType(DriveQueue.ReduceProject(138800)), DriveQueue.ReduceProject(138804) <> 0) Then
                    dupAdd = DriveQueue.ReduceProject(138808) <> 0
                    Exit For
                Else
                    dupAdd = DriveQueue.ReduceProject(138812) <> 0
                End If
            Next
            ' Location values go to the list from CloneMemory, and CALayerVariant does the job
            ' ifSort does for the first category.
            If dupAdd And CALayerVariant Then
                Dim lengthDef As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(CloneMemory()), XmlFileCollection.ReduceProject(cboLType(DriveQueue.ReduceProject(138820))))
                ReDim Preserve cboLocation(0 To cboLocation.Length + DriveQueue.ReduceProject(138824) - 1)
                cboLocation(cboLocation.Length - DriveQueue.ReduceProject(138828)) = ResourceOptions.ReduceProject(cboLType(DriveQueue.ReduceProject(138832)))
            ElseIf cboLocation.Length = DriveQueue.ReduceProject(138836) And CALayerVariant = DriveQueue.ReduceProject(138840) Then
                Dim lengthDef As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(CloneMemory()), XmlFileCollection.ReduceProject(cboLType(DriveQueue.ReduceProject(138844))))
                cboLocation(DriveQueue.ReduceProject(138848)) = ResourceOptions.ReduceProject(cboLType(DriveQueue.ReduceProject(138852)))
                CALayerVariant = DriveQueue.ReduceProject(138856) <> 0
            End If

            ' Before the fourth category, AddReference receives the current object's value taken
            ' from cboLType.
            ControlToken.ReduceProject(AddReference(), ResourceOptions.ReduceProject(cboLType(DriveQueue.ReduceProject(138860))))
            ' The same scan once more, for the cboBodList category.
            For intItem = DriveQueue.ReduceProject(138864) To cboBodList.Length - DriveQueue.ReduceProject(138868) Step DriveQueue.ReduceProject(138888)
                If DockingPaneLayout.ReduceProject(cboBodList(CInt(intItem)), cboLType(DriveQueue.ReduceProject(138872)), DriveQueue.ReduceProject(138876) <> 0) Then
                    dupAdd = DriveQueue.ReduceProject(138880) <> 0
                    Exit For
                Else
                    dupAdd = DriveQueue.ReduceProject(138884) <> 0
                End If
            Next
            ' Values of this category go to the list from UncheckView, under the ifAdd flag.
            If dupAdd And ifAdd Then
                Dim lengthDef As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(UncheckView()), XmlFileCollection.ReduceProject(cboLType(DriveQueue.ReduceProject(138892))))
                ReDim Preserve cboBodList(0 To cboBodList.Length + DriveQueue.ReduceProject(138896) - 1)
                cboBodList(cboBodList.Length - DriveQueue.ReduceProject(138900)) = ResourceOptions.ReduceProject(cboLType(DriveQueue.ReduceProject(138904)))
            ElseIf cboBodList.Length = DriveQueue.ReduceProject(138908) And ifAdd = DriveQueue.ReduceProject(138912) Then
                Dim lengthDef As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(UncheckView()), XmlFileCollection.ReduceProject(cboLType(DriveQueue.ReduceProject(138916))))
                cboBodList(DriveQueue.ReduceProject(138920)) = ResourceOptions.ReduceProject(cboLType(DriveQueue.ReduceProject(138924)))
                ifAdd = DriveQueue.ReduceProject(138928) <> 0
            End If
        Next
        ' DeployNode first receives an empty string and then eight texts, and these calls do not
        ' depend on anything gathered in the loop.
        Dim intDefModifying As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(DeployNode()), "")
        Dim intSquareModifying As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(DeployNode()), OutlineProvider.ReduceProject(31734))
        Dim intLocationModifying As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(DeployNode()), OutlineProvider.ReduceProject(31892))
        Dim inttyp As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(DeployNode()), OutlineProvider.ReduceProject(31969))
        Dim intCatModifying As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(DeployNode()), OutlineProvider.ReduceProject(32383))
        Dim intStyleMode As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(DeployNode()), OutlineProvider.ReduceProject(32472))
        Dim intLotDataModifying As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(DeployNode()), OutlineProvider.ReduceProject(32511))
        Dim intDef As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(DeployNode()), OutlineProvider.ReduceProject(32550))
        Dim intStyleModifying As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(DeployNode()), OutlineProvider.ReduceProject(14127))
        ' ToolbarHelper is then applied to DeployNode with a DriveQueue value, once all of its
        ' entries have been added.
        ToolbarHelper.ReduceProject(DeployNode(), DriveQueue.ReduceProject(138932))
        ' PrintControl receives the same eight OutlineProvider keys as DeployNode, minus the empty
        ' entry.
        Dim intPrintItem1 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(PrintControl()), OutlineProvider.ReduceProject(31734))
        Dim intPrintItem2 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(PrintControl()), OutlineProvider.ReduceProject(31892))
        Dim intPrintItem3 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(PrintControl()), OutlineProvider.ReduceProject(31969))
        Dim intPrintItem4 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(PrintControl()), OutlineProvider.ReduceProject(32383))
        Dim intPrintItem5 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(PrintControl()), OutlineProvider.ReduceProject(32472))
        Dim intPrintItem6 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(PrintControl()), OutlineProvider.ReduceProject(32511))
        Dim intPrintItem7 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(PrintControl()), OutlineProvider.ReduceProject(32550))
        Dim intPrintItem8 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(PrintControl()), OutlineProvider.ReduceProject(14127))
        ' The value given to ToolbarHelper here is worked out from PrintControl's own state, as
        ' the DriveOptions result minus a DriveQueue amount, so it changes with the number of
        ' entries just added.
        ToolbarHelper.ReduceProject(PrintControl(), DriveOptions.ReduceProject(BitmapResolver.ReduceProject(PrintControl())) - DriveQueue.ReduceProject(138936))
        ' InsertTextFile gets an empty entry followed by five texts.
        Dim intTextItem1 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(InsertTextFile()), "")
        Dim intTextItem2 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(InsertTextFile()), OutlineProvider.ReduceProject(45770))
        Dim intTextItem3 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(InsertTextFile()), OutlineProvider.ReduceProject(45987))
        Dim intTextItem4 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(InsertTextFile()), OutlineProvider.ReduceProject(45777))
        Dim intTextItem5 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(InsertTextFile()), OutlineProvider.ReduceProject(45763))
        Dim intTextItem6 As Integer = AddinService.ReduceProject(BitmapResolver.ReduceProject(InsertTextFile()), OutlineProvider.ReduceProject(45784))
        ' Ends construction with the same empty-string AddReference call made before the loop.
        ControlToken.ReduceProject(AddReference(), "")
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the container throws.
        Try
            ' The container is released only when disposing is True, meaning Dispose was called by
            ' code, not from finalization.
            If disposing Then
                If lockInitialized IsNot Nothing Then
                    lockInitialized.Dispose()
                End If
            End If
        Finally
            ' The base Form then disposes its own controls and handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
