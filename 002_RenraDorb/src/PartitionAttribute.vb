' Drives a Windows form that fills its controls when constructed and offers two ways to produce
' text for a file at keyPath: an offline packet placed in UnregisterEmulator and summarised to the
' user, and an online exchange that posts login, password and a packet as JSON and saves the
' returned status text. Both flows build an XmlDocument, pass its text through a StubAttribute
' built from a value derived from AddinManager.em, and splice that derived value into the result.
' Saving goes through the CopyOutline(String) overload, whose callers judge success only by the
' Directory checks that follow, retrying with AddinManager.em cleared or recomputed.
Partial Public Class PartitionAttribute
    Public connectionString As String

    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        InitializeComponent()

        Dim parts() As String
        Dim serial As String
        Dim textId As Integer
        Dim textFlag As Boolean
        ' The constructor fills the form from one of two branches chosen by
        ' Directory.NavigateReference(). Each displayed text comes from ImageResolver.act with an
        ' id and a flag read from DirectorySet, which is the pattern used throughout this class.
        If Directory.NavigateReference() Then
            textId = DirectorySet.NavigateReference(100620)
            textFlag = DirectorySet.NavigateReference(100624) <> 0
            TextFileDesigner.NavigateReference(syncObjectHeader, ImageResolver.act(textId, textFlag))
            TextFileDesigner.NavigateReference(EnableControl, Activator.NavigateReference(AddinManager.en))
            TextFileDesigner.NavigateReference(CloseToolbox, ContextScope.NavigateReference(AddinManager.container))
        Else
            textId = DirectorySet.NavigateReference(100628)
            textFlag = DirectorySet.NavigateReference(100632) <> 0
            Dim body As String = ImageResolver.act(textId, textFlag)
            Dim titleId As Integer = DirectorySet.NavigateReference(100636)
            Dim titleFlag As Boolean = DirectorySet.NavigateReference(100640) <> 0
            Dim result As DialogResult = PluginEventArgs.NavigateReference(body, ImageResolver.act(titleId, titleFlag), CType(DirectorySet.NavigateReference(100644), MessageBoxButtons), CType(DirectorySet.NavigateReference(100648), MessageBoxIcon))
            DriveAttribute.NavigateReference(UnregisterImage, DirectorySet.NavigateReference(100652) <> 0)
            DriveAttribute.NavigateReference(DisposeEmulator, DirectorySet.NavigateReference(100656) <> 0)
            DatabaseSet.NavigateReference(ListStream, DirectorySet.NavigateReference(100660) <> 0)
            DatabaseSet.NavigateReference(OrderFile, DirectorySet.NavigateReference(100664) <> 0)
            ' DisposeEmulator is set a second time, from what ConditionDesigner reads back from
            ' OrderFile. This line must stay after the DatabaseSet call on OrderFile, or it would
            ' read the earlier value.
            GroupDesigner.NavigateReference(DisposeEmulator, ConditionDesigner.NavigateReference(OrderFile))
            DriveAttribute.NavigateReference(UnregisterWindow, DirectorySet.NavigateReference(100668) <> 0)
        End If

        ' AddinManager.el is split into parts using StringSplitOptions taken from DirectorySet.
        ' The separator comes from StoreAttribute applied to a DeviceSite text.
        serial = AddinManager.el
        parts = DeviceStack.NavigateReference(serial, StoreAttribute.NavigateReference(DeviceSite.NavigateReference(15630)), CType(DirectorySet.NavigateReference(100672), StringSplitOptions))
        ' Each of the five blocks works the same way. It picks one part by a looked-up index and
        ' replaces DeviceSite text 4436 in it with an empty string via ResourceConverter. It then
        ' compares the result with an empty string through EmulatorSite and, only when that
        ' differs from the looked-up value, copies a part into its control. The index used to test
        ' and the index used to copy are read separately. If AddinManager.el yields too few parts,
        ' the IndexOutOfRangeException lands in the empty Catch, so that control and every later
        ' one keep their previous text.
        Try
            If EmulatorSite.NavigateReference(ResourceConverter.NavigateReference(parts(DirectorySet.NavigateReference(100676)), DeviceSite.NavigateReference(4436), ""), "", DirectorySet.NavigateReference(100680) <> 0) <> DirectorySet.NavigateReference(100684) Then
                TemplateFactory.NavigateReference(ExtractActivator, parts(DirectorySet.NavigateReference(100688)))
            End If
            If EmulatorSite.NavigateReference(ResourceConverter.NavigateReference(parts(DirectorySet.NavigateReference(100692)), DeviceSite.NavigateReference(4436), ""), "", DirectorySet.NavigateReference(100696) <> 0) <> DirectorySet.NavigateReference(100700) Then
                TemplateFactory.NavigateReference(IncreasePartition, parts(DirectorySet.NavigateReference(100704)))
            End If
            If EmulatorSite.NavigateReference(ResourceConverter.NavigateReference(parts(DirectorySet.NavigateReference(100708)), DeviceSite.NavigateReference(4436), ""), "", DirectorySet.NavigateReference(100712) <> 0) <> DirectorySet.NavigateReference(100716) Then
                TemplateFactory.NavigateReference(JoinAspect, parts(DirectorySet.NavigateReference(100720)))
            End If
            If EmulatorSite.NavigateReference(ResourceConverter.NavigateReference(parts(DirectorySet.NavigateReference(100724)), DeviceSite.NavigateReference(4436), ""), "", DirectorySet.NavigateReference(100728) <> 0) <> DirectorySet.NavigateReference(100732) Then
                TemplateFactory.NavigateReference(ToggleAssistant, parts(DirectorySet.NavigateReference(100736)))
            End If
            If EmulatorSite.NavigateReference(ResourceConverter.NavigateReference(parts(DirectorySet.NavigateReference(100740)), DeviceSite.NavigateReference(4436), ""), "", DirectorySet.NavigateReference(100744) <> 0) <> DirectorySet.NavigateReference(100748) Then
                TemplateFactory.NavigateReference(DeployForm, parts(DirectorySet.NavigateReference(100752)))
            End If
        Catch ex As Exception
        End Try

        ' AddinManager.em is recomputed from two looked-up flags once the controls are filled. The
        ' click handlers below compare it with an empty string before building any request.
        AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(100756) <> 0, DirectorySet.NavigateReference(100760) <> 0)
    End Sub

    ''' <summary>
    ''' AssemblyProvider.NavigateReference(Me) is the same call made after every successful save
    ''' below, so the close button and a completed save take the same action.
    ''' </summary>
    Private Sub CopyOutline(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseWindow.Click
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub FormatActivity(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchImage.Click
        ' The help path is built in steps: a folder string from TemplateList over
        ' TemplateProvider, TemplateSet and ProcessLayout, then a root from FormSerializer, then
        ' MenuType joins that root with a looked-up file name.
        Dim helpFolder As String = TemplateList.NavigateReference(TemplateProvider.NavigateReference(TemplateSet.NavigateReference(ProcessLayout.NavigateReference())))
        Dim helpRoot As String = FormSerializer.NavigateReference(helpFolder)
        Dim helpFile As String
        Dim textId As Integer = DirectorySet.NavigateReference(99956)
        Dim textFlag As Boolean = DirectorySet.NavigateReference(99960) <> 0
        helpFile = MenuType.NavigateReference(helpRoot, ImageResolver.act(textId, textFlag))
        Dim navigator As Integer = DirectorySet.NavigateReference(99964)
        textId = DirectorySet.NavigateReference(99968)
        textFlag = DirectorySet.NavigateReference(99972) <> 0
        ' The navigator integer is cast straight to HelpNavigator without a range check. It is
        ' passed to ResourceFactory together with Me and a further looked-up text.
        ResourceFactory.NavigateReference(Me, helpFile, CType(navigator, HelpNavigator), ImageResolver.act(textId, textFlag))
    End Sub

    Private Sub CopyOutline(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CloseOptions.LinkClicked
        ' Both link handlers start a process whose argument is a DeviceSite prefix joined by
        ' MenuType with the clicked label's own text, so editing a label's text changes what is
        ' started. The returned Process is not used.
        Dim started As System.Diagnostics.Process = EmulatorTable.NavigateReference(MenuType.NavigateReference(DeviceSite.NavigateReference(24235), PartitionSettings.NavigateReference(CloseOptions)))
    End Sub

    Private Sub FormatActivity(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ToggleStream.LinkClicked
        Dim started As System.Diagnostics.Process = EmulatorTable.NavigateReference(MenuType.NavigateReference(DeviceSite.NavigateReference(24258), PartitionSettings.NavigateReference(ToggleStream)))
    End Sub

    ''' <summary>
    ''' Builds the offline request. An XML document carrying a fresh GUID, a parameters element and
    ''' a formatted time is passed through a StubAttribute, then reshaped into one packet. That
    ''' packet is placed in UnregisterEmulator, handed to StreamInvoker and summarised in a message
    ''' box. Any exception from the outer steps produces two boxes: the exception text from
    ''' FunctionEventArgs, then a fixed looked-up text.
    ''' </summary>
    Private Sub RebuildFunction(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnregisterImage.Click
        Dim signedXml As String
        Dim requestTime As Date
        Dim requestId As String
        Dim answer As Object
        Dim root As System.Xml.XmlElement
        Dim declaration As System.Xml.XmlProcessingInstruction
        Dim parameters As System.Xml.XmlElement
        Dim document As System.Xml.XmlDocument
        Dim packet, keyData As String
        Dim client As StubAttribute
        Dim nameId As Integer
        Dim nameFlag As Boolean
        Dim valueId As Integer
        Dim valueFlag As Boolean
        Try
            ' AddinManager.ek is set before AddinManager.em is recomputed; ListPackage and
            ' UnregisterMenuItem keep the same order.
            AddinManager.ek = DirectorySet.NavigateReference(99976) <> 0
            AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(99980) <> 0, DirectorySet.NavigateReference(99984) <> 0)
            ' When AddinManager.em compares equal to an empty string under EmulatorSite,
            ' AddinManager.eo is set, a notice is shown and nothing is built. This matters because
            ' keyData and the StubAttribute are derived from AddinManager.em.
            If EmulatorSite.NavigateReference(AddinManager.em, "", DirectorySet.NavigateReference(99988) <> 0) = DirectorySet.NavigateReference(99992) Then
                AddinManager.eo = DirectorySet.NavigateReference(99996) <> 0
                Dim notice As DialogResult = PaneInvoker.NavigateReference(DeviceSite.NavigateReference(24273))
                Exit Sub
            End If
            ' keyData feeds both the first parameter value and the StubAttribute argument below.
            ' Each use re-derives its text through RegistryQueue.ada, NodeConverter and
            ' RegistryQueue.NavigateReference rather than storing it.
            keyData = NodeConverter.NavigateReference(RegistryQueue.adb(AddinManager.em))
            requestTime = DialogInfo.NavigateReference()
            document = ToolbarType.NavigateReference()
            nameId = DirectorySet.NavigateReference(100000)
            nameFlag = DirectorySet.NavigateReference(100004) <> 0
            Dim piTarget As String = ImageResolver.act(nameId, nameFlag)
            valueId = DirectorySet.NavigateReference(100008)
            valueFlag = DirectorySet.NavigateReference(100012) <> 0
            declaration = ContextAttribute.NavigateReference(document, piTarget, ImageResolver.act(valueId, valueFlag))
            Dim declarationNode As System.Xml.XmlNode = BookmarkSettings.NavigateReference(document, declaration)
            valueId = DirectorySet.NavigateReference(100016)
            valueFlag = DirectorySet.NavigateReference(100020) <> 0
            Dim rootName As String = ImageResolver.act(valueId, valueFlag)
            nameId = DirectorySet.NavigateReference(100024)
            nameFlag = DirectorySet.NavigateReference(100028) <> 0
            root = AddinOptions.NavigateReference(document, rootName, ImageResolver.act(nameId, nameFlag))
            valueId = DirectorySet.NavigateReference(100032)
            valueFlag = DirectorySet.NavigateReference(100036) <> 0
            Dim firstAttribute As String = ImageResolver.act(valueId, valueFlag)
            nameId = DirectorySet.NavigateReference(100040)
            nameFlag = DirectorySet.NavigateReference(100044) <> 0
            DeviceEventArgs.NavigateReference(root, firstAttribute, ImageResolver.act(nameId, nameFlag))
            valueId = DirectorySet.NavigateReference(100048)
            valueFlag = DirectorySet.NavigateReference(100052) <> 0
            Dim idAttribute As String = ImageResolver.act(valueId, valueFlag)
            ' requestGuid supplies the root's id attribute. It is reassigned further down, so the
            ' id inside the XML and the GUID text that starts the packet are different values.
            Dim requestGuid As Guid = TemplateStack.NavigateReference()
            DeviceEventArgs.NavigateReference(root, idAttribute, requestGuid.ToString())
            DeviceEventArgs.NavigateReference(root, DeviceSite.NavigateReference(24461), DeviceSite.NavigateReference(24478))
            valueId = DirectorySet.NavigateReference(100056)
            valueFlag = DirectorySet.NavigateReference(100060) <> 0
            Dim parametersName As String = ImageResolver.act(valueId, valueFlag)
            nameId = DirectorySet.NavigateReference(100064)
            nameFlag = DirectorySet.NavigateReference(100068) <> 0
            parameters = AddinOptions.NavigateReference(document, parametersName, ImageResolver.act(nameId, nameFlag))
            valueId = DirectorySet.NavigateReference(100072)
            valueFlag = DirectorySet.NavigateReference(100076) <> 0
            ' The three parameters are, in order: the value re-derived from keyData,
            ' ServerEditor's result, and requestTime formatted with DeviceSite pattern 24485. The
            ' time written is therefore the one captured before the document was built.
            DeviceEventArgs.NavigateReference(parameters, ImageResolver.act(valueId, valueFlag), RegistryQueue.NavigateReference(NodeConverter.NavigateReference(RegistryQueue.ada(keyData))))
            valueId = DirectorySet.NavigateReference(100080)
            valueFlag = DirectorySet.NavigateReference(100084) <> 0
            DeviceEventArgs.NavigateReference(parameters, ImageResolver.act(valueId, valueFlag), ServerEditor.NavigateReference())
            valueId = DirectorySet.NavigateReference(100088)
            valueFlag = DirectorySet.NavigateReference(100092) <> 0
            DeviceEventArgs.NavigateReference(parameters, ImageResolver.act(valueId, valueFlag), ViewConverter.NavigateReference(requestTime, DeviceSite.NavigateReference(24485)))
            Dim parametersNode As System.Xml.XmlNode = BookmarkSettings.NavigateReference(root, parameters)
            ' The root is appended only after its attributes and the parameters child are in
            ' place, and after the processing instruction, so the instruction comes first among
            ' the document's children.
            Dim rootNode As System.Xml.XmlNode = BookmarkSettings.NavigateReference(document, root)
            ' The StubAttribute is built from the same keyData-derived text plus a looked-up flag.
            ' Its NavigateReference turns OutlineAttribute's text of the finished document into
            ' signedXml, so later changes to the document would not be reflected.
            client = New StubAttribute(RegistryQueue.PublishBuilder(RegistryQueue.NavigateReference(NodeConverter.NavigateReference(RegistryQueue.ada(keyData)))), DirectorySet.NavigateReference(100096) <> 0)
            signedXml = client.NavigateReference(OutlineAttribute.NavigateReference(document))
            requestGuid = TemplateStack.NavigateReference()
            ' The packet starts with a cut of a new GUID's text, taken by ActionList with a
            ' looked-up start and length. It is followed by DeviceSite separator 24506 and
            ' signedXml. The two ResourceConverter calls then replace DeviceSite text 4436 and the
            ' LineEditor text with empty strings.
            requestId = ActionList.NavigateReference(requestGuid.ToString(), DirectorySet.NavigateReference(100100), DirectorySet.NavigateReference(100104))
            packet = StoreSet.NavigateReference(requestId, DeviceSite.NavigateReference(24506), signedXml)
            packet = ResourceConverter.NavigateReference(packet, DeviceSite.NavigateReference(4436), "")
            packet = ResourceConverter.NavigateReference(packet, LineEditor.NavigateReference(), "")
            ' ActionList cuts a head and a tail from packet at positions computed from
            ' DomainStream.NavigateReference(packet) minus looked-up offsets, and StoreSet joins
            ' head, the keyData-derived text and tail. For example, if DomainStream gives 120 and
            ' the head offset is 8, the head call receives 112 as its third argument. packet
            ' itself stays unspliced, which is why the StreamInvoker call below rebuilds the same
            ' expression.
            requestId = StoreSet.NavigateReference(ActionList.NavigateReference(packet, DirectorySet.NavigateReference(100108), DomainStream.NavigateReference(packet) - DirectorySet.NavigateReference(100112)), RegistryQueue.PublishBuilder(RegistryQueue.NavigateReference(NodeConverter.NavigateReference(RegistryQueue.ada(keyData)))), ActionList.NavigateReference(packet, DomainStream.NavigateReference(packet) - DirectorySet.NavigateReference(100116), DirectorySet.NavigateReference(100120)))
            TemplateFactory.NavigateReference(UnregisterEmulator, requestId)
            ' The inner Try lets a failure of PcitureConverter or StreamInvoker show its own
            ' message and still continue to the summary. The spliced text is already in
            ' UnregisterEmulator by then.
            Try
                PcitureConverter.NavigateReference()
                StreamInvoker.NavigateReference(StoreSet.NavigateReference(ActionList.NavigateReference(packet, DirectorySet.NavigateReference(100124), DomainStream.NavigateReference(packet) - DirectorySet.NavigateReference(100128)), RegistryQueue.PublishBuilder(RegistryQueue.NavigateReference(NodeConverter.NavigateReference(RegistryQueue.ada(keyData)))), ActionList.NavigateReference(packet, DomainStream.NavigateReference(packet) - DirectorySet.NavigateReference(100132), DirectorySet.NavigateReference(100136))))
            Catch ex As Exception
                Dim copyFailed As DialogResult = PaneInvoker.NavigateReference(DeviceSite.NavigateReference(24511))
            End Try
            ' The array's upper bound is a looked-up count minus one. Its slots hold DeviceSite
            ' texts alternating with LineEditor text at looked-up indices before DeviceTable
            ' combines them, so adding a line needs both a larger count and new indices.
            Dim lines(DirectorySet.NavigateReference(100140) - 1) As String
            lines(DirectorySet.NavigateReference(100144)) = DeviceSite.NavigateReference(24679)
            lines(DirectorySet.NavigateReference(100148)) = LineEditor.NavigateReference()
            lines(DirectorySet.NavigateReference(100152)) = DeviceSite.NavigateReference(24782)
            lines(DirectorySet.NavigateReference(100156)) = LineEditor.NavigateReference()
            lines(DirectorySet.NavigateReference(100160)) = DeviceSite.NavigateReference(24909)
            lines(DirectorySet.NavigateReference(100164)) = LineEditor.NavigateReference()
            lines(DirectorySet.NavigateReference(100168)) = DeviceSite.NavigateReference(25008)
            lines(DirectorySet.NavigateReference(100172)) = LineEditor.NavigateReference()
            lines(DirectorySet.NavigateReference(100176)) = DeviceSite.NavigateReference(25146)
            lines(DirectorySet.NavigateReference(100180)) = LineEditor.NavigateReference()
            lines(DirectorySet.NavigateReference(100184)) = DeviceSite.NavigateReference(25306)
            lines(DirectorySet.NavigateReference(100188)) = LineEditor.NavigateReference()
            lines(DirectorySet.NavigateReference(100192)) = DeviceSite.NavigateReference(25464)
            lines(DirectorySet.NavigateReference(100196)) = LineEditor.NavigateReference()
            lines(DirectorySet.NavigateReference(100200)) = DeviceSite.NavigateReference(25624)
            Dim summary As String = DeviceTable.NavigateReference(lines)
            valueId = DirectorySet.NavigateReference(100204)
            valueFlag = DirectorySet.NavigateReference(100208) <> 0
            answer = PluginEventArgs.NavigateReference(summary, ImageResolver.act(valueId, valueFlag), CType(DirectorySet.NavigateReference(100212), MessageBoxButtons), CType(DirectorySet.NavigateReference(100216), MessageBoxIcon))
            ' EmulatorType compares the box's answer with a looked-up DialogResult under a
            ' looked-up flag. Only a match starts a process for a looked-up text.
            If EmulatorType.NavigateReference(answer, CType(DirectorySet.NavigateReference(100220), DialogResult), DirectorySet.NavigateReference(100224) <> 0) Then
                valueId = DirectorySet.NavigateReference(100228)
                valueFlag = DirectorySet.NavigateReference(100232) <> 0
                Dim browser As System.Diagnostics.Process = EmulatorTable.NavigateReference(ImageResolver.act(valueId, valueFlag))
            End If
        Catch ex As Exception
            Dim failure As DialogResult = PaneInvoker.NavigateReference(FunctionEventArgs.NavigateReference(ex))
            valueId = DirectorySet.NavigateReference(100236)
            valueFlag = DirectorySet.NavigateReference(100240) <> 0
            Dim body As String = ImageResolver.act(valueId, valueFlag)
            nameId = DirectorySet.NavigateReference(100244)
            nameFlag = DirectorySet.NavigateReference(100248) <> 0
            Dim result As DialogResult = PluginEventArgs.NavigateReference(body, ImageResolver.act(nameId, nameFlag), CType(DirectorySet.NavigateReference(100252), MessageBoxButtons), CType(DirectorySet.NavigateReference(100256), MessageBoxIcon))
        End Try
    End Sub

    Private Sub CleanPciture(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Order.TextChanged
        ' DisableMenuItem gets one of two looked-up booleans depending on whether DomainStream's
        ' measure of Order's text exceeds a looked-up threshold. For example, with a threshold of
        ' 0 and DomainStream returning a length, any non-empty text takes the first branch.
        If DomainStream.NavigateReference(SelectionOptions.NavigateReference(Order)) > DirectorySet.NavigateReference(100260) Then
            DriveAttribute.NavigateReference(DisableMenuItem, DirectorySet.NavigateReference(100264) <> 0)
        Else
            DriveAttribute.NavigateReference(DisableMenuItem, DirectorySet.NavigateReference(100268) <> 0)
        End If
    End Sub

    ''' <summary>
    ''' Saves Order's text through CopyOutline(String) and judges success only through Directory
    ''' checks, since that overload reports failures itself and returns nothing. Up to four saves
    ''' run in two pairs. The first pair is checked by Directory.PublishBuilder and the second by
    ''' Directory.CloseToolbox, and before each pair AddinManager.ek and AddinManager.em are set
    ''' from separate lookups. The first check that passes shows a message and calls
    ''' AssemblyProvider.NavigateReference(Me). If none passes, a failure text is shown and
    ''' AddinManager.em is recomputed.
    ''' </summary>
    Private Sub UnregisterMenuItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableMenuItem.Click
        AddinManager.ek = DirectorySet.NavigateReference(100272) <> 0
        AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(100276) <> 0, DirectorySet.NavigateReference(100280) <> 0)
        Me.CopyOutline(SelectionOptions.NavigateReference(Order))
        Dim textId As Integer
        Dim textFlag As Boolean
        If Directory.PublishBuilder() Then
            textId = DirectorySet.NavigateReference(100284)
            textFlag = DirectorySet.NavigateReference(100288) <> 0
            Dim result As DialogResult = PaneInvoker.NavigateReference(ImageResolver.act(textId, textFlag))
            AssemblyProvider.NavigateReference(Me)
        Else
            Me.CopyOutline(SelectionOptions.NavigateReference(Order))
            ' AddinManager.em is cleared after the repeat save but before the check, so only the
            ' second check of each pair runs with it empty.
            AddinManager.em = ""
            If Directory.PublishBuilder() Then
                textId = DirectorySet.NavigateReference(100292)
                textFlag = DirectorySet.NavigateReference(100296) <> 0
                Dim result As DialogResult = PaneInvoker.NavigateReference(ImageResolver.act(textId, textFlag))
                AssemblyProvider.NavigateReference(Me)
            Else
                AddinManager.ek = DirectorySet.NavigateReference(100300) <> 0
                AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(100304) <> 0, DirectorySet.NavigateReference(100308) <> 0)
                Me.CopyOutline(SelectionOptions.NavigateReference(Order))
                If Directory.CloseToolbox() Then
                    textId = DirectorySet.NavigateReference(100312)
                    textFlag = DirectorySet.NavigateReference(100316) <> 0
                    Dim result As DialogResult = PaneInvoker.NavigateReference(ImageResolver.act(textId, textFlag))
                    AssemblyProvider.NavigateReference(Me)
                Else
                    Me.CopyOutline(SelectionOptions.NavigateReference(Order))
                    AddinManager.em = ""
                    If Directory.CloseToolbox() Then
                        textId = DirectorySet.NavigateReference(100320)
                        textFlag = DirectorySet.NavigateReference(100324) <> 0
                        Dim result As DialogResult = PaneInvoker.NavigateReference(ImageResolver.act(textId, textFlag))
                        AssemblyProvider.NavigateReference(Me)
                    Else
                        textId = DirectorySet.NavigateReference(100328)
                        textFlag = DirectorySet.NavigateReference(100332) <> 0
                        Dim result As DialogResult = PaneInvoker.NavigateReference(ImageResolver.act(textId, textFlag))
                        AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(100336) <> 0, DirectorySet.NavigateReference(100340) <> 0)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes one file for keyText. keyPath is MenuType's join of an XmlFileInfo path with
    ''' DeviceSite name 25762, and its folder is created when ClientDesigner reports it absent. The
    ''' content is keyText passed through client.CloseToolbox, then client.NavigateReference, then
    ''' RegistryQueue.NavigateReference, and ClientAttribute writes it with AssistantToken's value
    ''' as the third argument.
    ''' </summary>
    Private Sub CopyOutline(ByVal keyText As String)
        Dim keyPath, keyFolder, reply As String
        Dim client As StubAttribute
        Dim textId As Integer = DirectorySet.NavigateReference(100344)
        Dim textFlag As Boolean = DirectorySet.NavigateReference(100348) <> 0
        keyPath = MenuType.NavigateReference(XmlFileInfo.NavigateReference(ImageResolver.act(textId, textFlag)), DeviceSite.NavigateReference(25762))
        Try
            keyFolder = ActivityAttribute.NavigateReference(ProcessLoader.NavigateReference(keyPath))
            If Not ClientDesigner.NavigateReference(keyFolder) Then
                Dim created As System.IO.DirectoryInfo = OptionsStream.NavigateReference(keyFolder)
            End If
            Try
                ' The StubAttribute is built from AddinManager.em as it stands when this method
                ' runs, so callers must set or clear it before calling.
                client = New StubAttribute(RegistryQueue.PublishBuilder(RegistryQueue.NavigateReference(AddinManager.em)), DirectorySet.NavigateReference(100352) <> 0)
                reply = client.CloseToolbox(keyText)
                reply = client.NavigateReference(reply)
                ClientAttribute.NavigateReference(keyPath, RegistryQueue.NavigateReference(reply), AssistantToken.NavigateReference())
            Catch ex As Exception
                textId = DirectorySet.NavigateReference(100356)
                textFlag = DirectorySet.NavigateReference(100360) <> 0
                Dim body As String = ImageResolver.act(textId, textFlag)
                Dim titleId As Integer = DirectorySet.NavigateReference(100364)
                Dim titleFlag As Boolean = DirectorySet.NavigateReference(100368) <> 0
                Dim result As DialogResult = PluginEventArgs.NavigateReference(body, ImageResolver.act(titleId, titleFlag), CType(DirectorySet.NavigateReference(100372), MessageBoxButtons), CType(DirectorySet.NavigateReference(100376), MessageBoxIcon))
            End Try
        Catch ex As Exception
            Dim failure As DialogResult = PaneInvoker.NavigateReference(FunctionEventArgs.NavigateReference(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Runs AssemblyProvider.NavigateReference(Me) first, then deletes the file at keyPath when
    ''' XmlFileInvoker reports it present, then shows DomainResolver's box for
    ''' AddinManager.ee.aae(). keyPath is built as in CopyOutline(String) but from separate
    ''' ImageResolver lookups, which must agree for this handler to remove what CopyOutline wrote.
    ''' Any exception is dropped.
    ''' </summary>
    Private Sub ChangeSymbol(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RebuildPackage.Click
        Dim keyPath As String
        Dim textId As Integer = DirectorySet.NavigateReference(100380)
        Dim textFlag As Boolean = DirectorySet.NavigateReference(100384) <> 0
        keyPath = MenuType.NavigateReference(XmlFileInfo.NavigateReference(ImageResolver.act(textId, textFlag)), DeviceSite.NavigateReference(25762))
        Try
            AssemblyProvider.NavigateReference(Me)
            If XmlFileInvoker.NavigateReference(keyPath) Then
                DirectoryStream.NavigateReference(keyPath)
            End If
            Dim result As DialogResult = DomainResolver.NavigateReference(AddinManager.ee.aae())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the online exchange after the ConfigHelper dialog returns the expected result. It
    ''' builds the same kind of packet as RebuildFunction, plus machineId, and posts login,
    ''' password, mode, a LoadNetwork flag and the packet as JSON, then acts on the reply's status.
    ''' The Do loop goes round again only from the two first-pass branches, each of which replaces
    ''' firstAttempt with a looked-up flag; every other outcome saves, shows a message or exits.
    ''' </summary>
    Private Sub ListPackage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnregisterWindow.Click
        Dim signedXml As String
        Dim requestTime As Date
        Dim values As Dictionary(Of String, String)
        Dim firstAttempt As Boolean
        Dim keyLine As String
        Dim serializer As System.Web.Script.Serialization.JavaScriptSerializer
        Dim message, login As String
        Dim configForm As ConfigHelper
        Dim root As System.Xml.XmlElement
        Dim declaration As System.Xml.XmlProcessingInstruction
        Dim parameters As System.Xml.XmlElement
        Dim document As System.Xml.XmlDocument
        Dim machineId, packet, password, reply, body, keyData As String
        Dim client As StubAttribute
        Dim status As String
        Try
            firstAttempt = DirectorySet.NavigateReference(100388) <> 0
            message = ""
            configForm = New ConfigHelper()
            ' configForm is shown with Me as owner and its result is read back through
            ' FunctionInvoker. Any result other than the looked-up one leaves without contacting
            ' the server.
            Dim shown As DialogResult = DiskConverter.NavigateReference(configForm, Me)
            If FunctionInvoker.NavigateReference(configForm) <> DirectorySet.NavigateReference(100392) Then
                Exit Sub
            End If
            ' Login and password are read once, before the loop, so a repeated pass reuses the
            ' same values.
            login = SelectionOptions.NavigateReference(configForm.ReduceSelection())
            password = SelectionOptions.NavigateReference(configForm.OrderFile())
            Do
                ' If(firstAttempt, 1, 0) turns the flag into 1 or 0 before comparing it with a
                ' looked-up number. With a looked-up 1, AddinManager.ek is True when firstAttempt
                ' is True and False when it is False.
                AddinManager.ek = (If(firstAttempt, 1, 0) = DirectorySet.NavigateReference(100396))
                AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(100400) <> 0, DirectorySet.NavigateReference(100404) <> 0)
                If EmulatorSite.NavigateReference(AddinManager.em, "", DirectorySet.NavigateReference(100408) <> 0) = DirectorySet.NavigateReference(100412) Then
                    AddinManager.eo = DirectorySet.NavigateReference(100416) <> 0
                    Dim notice As DialogResult = PaneInvoker.NavigateReference(DeviceSite.NavigateReference(24273))
                    Exit Sub
                End If
                keyData = NodeConverter.NavigateReference(RegistryQueue.adb(AddinManager.em))
                ' machineId comes from its own pair of looked-up flags, separate from
                ' AddinManager.em. It enters the parameters under DeviceSite name 25852.
                machineId = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(100420) <> 0, DirectorySet.NavigateReference(100424) <> 0)
                requestTime = DialogInfo.NavigateReference()
                document = ToolbarType.NavigateReference()
                Dim nameId As Integer = DirectorySet.NavigateReference(100428)
                Dim nameFlag As Boolean = DirectorySet.NavigateReference(100432) <> 0
                Dim piTarget As String = ImageResolver.act(nameId, nameFlag)
                Dim valueId As Integer = DirectorySet.NavigateReference(100436)
                Dim valueFlag As Boolean = DirectorySet.NavigateReference(100440) <> 0
                declaration = ContextAttribute.NavigateReference(document, piTarget, ImageResolver.act(valueId, valueFlag))
                Dim declarationNode As System.Xml.XmlNode = BookmarkSettings.NavigateReference(document, declaration)
                valueId = DirectorySet.NavigateReference(100444)
                valueFlag = DirectorySet.NavigateReference(100448) <> 0
                Dim rootName As String = ImageResolver.act(valueId, valueFlag)
                nameId = DirectorySet.NavigateReference(100452)
                nameFlag = DirectorySet.NavigateReference(100456) <> 0
                root = AddinOptions.NavigateReference(document, rootName, ImageResolver.act(nameId, nameFlag))
                valueId = DirectorySet.NavigateReference(100460)
                valueFlag = DirectorySet.NavigateReference(100464) <> 0
                Dim firstAttribute As String = ImageResolver.act(valueId, valueFlag)
                nameId = DirectorySet.NavigateReference(100468)
                nameFlag = DirectorySet.NavigateReference(100472) <> 0
                DeviceEventArgs.NavigateReference(root, firstAttribute, ImageResolver.act(nameId, nameFlag))
                valueId = DirectorySet.NavigateReference(100476)
                valueFlag = DirectorySet.NavigateReference(100480) <> 0
                DeviceEventArgs.NavigateReference(root, ImageResolver.act(valueId, valueFlag), TemplateStack.NavigateReference().ToString())
                ' Attribute 24461 gets text 24478 when firstAttempt is False and 25845 when it is
                ' True. The JSON mode field below uses the same texts under the same condition, so
                ' the XML and JSON always agree.
                If Not firstAttempt Then
                    DeviceEventArgs.NavigateReference(root, DeviceSite.NavigateReference(24461), DeviceSite.NavigateReference(24478))
                Else
                    DeviceEventArgs.NavigateReference(root, DeviceSite.NavigateReference(24461), DeviceSite.NavigateReference(25845))
                End If
                valueId = DirectorySet.NavigateReference(100484)
                valueFlag = DirectorySet.NavigateReference(100488) <> 0
                Dim parametersName As String = ImageResolver.act(valueId, valueFlag)
                nameId = DirectorySet.NavigateReference(100492)
                nameFlag = DirectorySet.NavigateReference(100496) <> 0
                parameters = AddinOptions.NavigateReference(document, parametersName, ImageResolver.act(nameId, nameFlag))
                valueId = DirectorySet.NavigateReference(100500)
                valueFlag = DirectorySet.NavigateReference(100504) <> 0
                DeviceEventArgs.NavigateReference(parameters, ImageResolver.act(valueId, valueFlag), RegistryQueue.NavigateReference(NodeConverter.NavigateReference(RegistryQueue.ada(keyData))))
                DeviceEventArgs.NavigateReference(parameters, DeviceSite.NavigateReference(25852), RegistryQueue.NavigateReference(machineId))
                valueId = DirectorySet.NavigateReference(100508)
                valueFlag = DirectorySet.NavigateReference(100512) <> 0
                DeviceEventArgs.NavigateReference(parameters, ImageResolver.act(valueId, valueFlag), ServerEditor.NavigateReference())
                valueId = DirectorySet.NavigateReference(100516)
                valueFlag = DirectorySet.NavigateReference(100520) <> 0
                DeviceEventArgs.NavigateReference(parameters, ImageResolver.act(valueId, valueFlag), ViewConverter.NavigateReference(requestTime, DeviceSite.NavigateReference(24485)))
                Dim parametersNode As System.Xml.XmlNode = BookmarkSettings.NavigateReference(root, parameters)
                Dim rootNode As System.Xml.XmlNode = BookmarkSettings.NavigateReference(document, root)
                client = New StubAttribute(RegistryQueue.PublishBuilder(RegistryQueue.NavigateReference(NodeConverter.NavigateReference(RegistryQueue.ada(keyData)))), DirectorySet.NavigateReference(100524) <> 0)
                signedXml = client.NavigateReference(OutlineAttribute.NavigateReference(document))
                ' keyLine is built exactly like requestId in RebuildFunction: a GUID cut, the
                ' separator and the transformed document, with the keyData-derived text spliced
                ' between head and tail.
                keyLine = ActionList.NavigateReference(TemplateStack.NavigateReference().ToString(), DirectorySet.NavigateReference(100528), DirectorySet.NavigateReference(100532))
                packet = StoreSet.NavigateReference(keyLine, DeviceSite.NavigateReference(24506), signedXml)
                packet = ResourceConverter.NavigateReference(packet, DeviceSite.NavigateReference(4436), "")
                packet = ResourceConverter.NavigateReference(packet, LineEditor.NavigateReference(), "")
                keyLine = StoreSet.NavigateReference(ActionList.NavigateReference(packet, DirectorySet.NavigateReference(100536), DomainStream.NavigateReference(packet) - DirectorySet.NavigateReference(100540)), RegistryQueue.PublishBuilder(RegistryQueue.NavigateReference(NodeConverter.NavigateReference(RegistryQueue.ada(keyData)))), ActionList.NavigateReference(packet, DomainStream.NavigateReference(packet) - DirectorySet.NavigateReference(100544), DirectorySet.NavigateReference(100548)))
                ' The serializer receives one looked-up setting through NodeDictionary before use.
                ' It serializes values for the body and later deserializes the reply as
                ' Dictionary(Of String, String); a reply it cannot read as that type throws into
                ' the outer Catch.
                serializer = QueueScope.NavigateReference()
                NodeDictionary.NavigateReference(serializer, DirectorySet.NavigateReference(100552))
                values = AddinStack.NavigateReference()
                ' Login, password and keyLine pass through EmulatorHelper before entering values,
                ' while the mode and LoadNetwork fields hold DeviceSite texts chosen by their
                ' conditions.
                XmlFileEditor.NavigateReference(values, DeviceSite.NavigateReference(25867), EmulatorHelper.NavigateReference(login))
                XmlFileEditor.NavigateReference(values, DeviceSite.NavigateReference(25870), EmulatorHelper.NavigateReference(password))
                If Not firstAttempt Then
                    XmlFileEditor.NavigateReference(values, DeviceSite.NavigateReference(25873), DeviceSite.NavigateReference(24478))
                Else
                    XmlFileEditor.NavigateReference(values, DeviceSite.NavigateReference(25873), DeviceSite.NavigateReference(25845))
                End If
                If ConditionSite.NavigateReference(configForm.LoadNetwork()) Then
                    XmlFileEditor.NavigateReference(values, DeviceSite.NavigateReference(25876), DeviceSite.NavigateReference(5882))
                Else
                    XmlFileEditor.NavigateReference(values, DeviceSite.NavigateReference(25876), DeviceSite.NavigateReference(1158))
                End If
                XmlFileEditor.NavigateReference(values, DeviceSite.NavigateReference(25879), EmulatorHelper.NavigateReference(keyLine))
                ' The body is a DeviceSite prefix joined with the JSON text. CopyOutline(String,
                ' String) posts it to DeviceSite address 25891 and returns the response text.
                body = MenuType.NavigateReference(DeviceSite.NavigateReference(25886), NodeAttribute.NavigateReference(serializer, values))
                reply = Me.CopyOutline(DeviceSite.NavigateReference(25891), body)
                values = serializer.Deserialize(Of Dictionary(Of String, String))(reply)
                ' Reply handling keys on DeviceSite name 19273, and a missing key shows a message
                ' composed with DatabaseStack.pathPosition and exits. The value is then tested
                ' against 25968, then 26132; any other value exits.
                If Not PathCollection.NavigateReference(values, DeviceSite.NavigateReference(19273)) Then
                    Dim unknownReply As DialogResult = PaneInvoker.NavigateReference(NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(DeviceSite.NavigateReference(26140), DatabaseStack.pathPosition), DeviceSite.NavigateReference(26209))))
                    Exit Sub
                End If
                status = ControlAttribute.NavigateReference(values, DeviceSite.NavigateReference(19273))
                ' For status 25968 the reply must also hold key 25876. Its value is either the
                ' refusal text 25973 or the text that gets saved.
                If EmulatorSite.NavigateReference(status, DeviceSite.NavigateReference(25968), DirectorySet.NavigateReference(100556) <> 0) = DirectorySet.NavigateReference(100560) Then
                    If Not PathCollection.NavigateReference(values, DeviceSite.NavigateReference(25876)) Then
                        Exit Sub
                    End If
                    status = ControlAttribute.NavigateReference(values, DeviceSite.NavigateReference(25876))
                    If EmulatorSite.NavigateReference(status, DeviceSite.NavigateReference(25973), DirectorySet.NavigateReference(100564) <> 0) = DirectorySet.NavigateReference(100568) Then
                        ' A refusal on a pass where firstAttempt is True stores a composed
                        ' message, replaces firstAttempt and reruns the whole request. Otherwise
                        ' the stored message is shown and the handler exits.
                        If firstAttempt Then
                            message = NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(DeviceSite.NavigateReference(25994), DatabaseStack.pathPosition), DeviceSite.NavigateReference(26079)))
                            firstAttempt = DirectorySet.NavigateReference(100572) <> 0
                            Continue Do
                        End If
                        Dim refused As DialogResult = PaneInvoker.NavigateReference(message)
                        Exit Sub
                    End If
                    ' Unlike UnregisterMenuItem, AddinManager.em is cleared after each save and
                    ' before each Directory.NavigateReference check. The second save therefore
                    ' builds its StubAttribute from an empty AddinManager.em.
                    CopyOutline(status)
                    AddinManager.em = ""
                    If Directory.NavigateReference() Then
                        valueId = DirectorySet.NavigateReference(100576)
                        valueFlag = DirectorySet.NavigateReference(100580) <> 0
                        Dim saved As DialogResult = PaneInvoker.NavigateReference(ImageResolver.act(valueId, valueFlag))
                        AssemblyProvider.NavigateReference(Me)
                    Else
                        CopyOutline(status)
                        AddinManager.em = ""
                        If Directory.NavigateReference() Then
                            valueId = DirectorySet.NavigateReference(100584)
                            valueFlag = DirectorySet.NavigateReference(100588) <> 0
                            Dim saved As DialogResult = PaneInvoker.NavigateReference(ImageResolver.act(valueId, valueFlag))
                            AssemblyProvider.NavigateReference(Me)
                        Else
                            valueId = DirectorySet.NavigateReference(100592)
                            valueFlag = DirectorySet.NavigateReference(100596) <> 0
                            Dim notSaved As DialogResult = PaneInvoker.NavigateReference(ImageResolver.act(valueId, valueFlag))
                            AddinManager.em = RegistryQueue.NavigateReference(DirectorySet.NavigateReference(100600) <> 0, DirectorySet.NavigateReference(100604) <> 0)
                        End If
                    End If
                    ' Every outcome of the save path leaves here, so the box after the loop is
                    ' never reached from it.
                    Exit Sub
                End If
                ' Any status other than 26132 ends the handler without a message. For 26132 the
                ' reply must carry key 26137.
                If EmulatorSite.NavigateReference(status, DeviceSite.NavigateReference(26132), DirectorySet.NavigateReference(100608) <> 0) <> DirectorySet.NavigateReference(100612) Then
                    Exit Sub
                End If
                If Not PathCollection.NavigateReference(values, DeviceSite.NavigateReference(26137)) Then
                    Exit Sub
                End If
                ' With firstAttempt False the loop ends before message is updated. The box after
                ' the loop then shows the text kept from an earlier pass, or the empty string set
                ' at the start.
                If Not firstAttempt Then
                    Exit Do
                End If
                message = ControlAttribute.NavigateReference(values, DeviceSite.NavigateReference(26137))
                firstAttempt = DirectorySet.NavigateReference(100616) <> 0
            Loop
            Dim lastMessage As DialogResult = PaneInvoker.NavigateReference(message)
        Catch ex As Exception
            Dim failure As DialogResult = PaneInvoker.NavigateReference(FunctionEventArgs.NavigateReference(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Posts sendData to address and returns the response as one string. The request is cast with
    ''' CType, so a request that is not an HttpWebRequest raises InvalidCastException. That and any
    ''' network error propagate to the caller, which in ListPackage is the outer Catch.
    ''' </summary>
    Private Function CopyOutline(ByVal address As String, ByVal sendData As String) As String
        Dim response As System.Net.WebResponse
        Dim answerStream As System.IO.Stream
        Dim myReader As System.IO.StreamReader
        Dim request As System.Net.HttpWebRequest = CType(MemorySettings.NavigateReference(address), System.Net.HttpWebRequest)
        ' ProcessList and StoreEditor each apply one DeviceSite text to the request before its
        ' stream is opened. HttpWebRequest refuses most property changes once that stream has been
        ' obtained.
        ProcessList.NavigateReference(request, DeviceSite.NavigateReference(26270))
        StoreEditor.NavigateReference(request, DeviceSite.NavigateReference(26337))
        ' The writer wraps the request stream and is passed to CommandQueue in the Finally, even
        ' when the write fails. This happens before the response is requested.
        Dim writer As System.IO.StreamWriter = BookmarkQueue.NavigateReference(ImageContext.NavigateReference(request))
        Try
            ControlInvoker.NavigateReference(writer, sendData)
        Finally
            If writer IsNot Nothing Then
                CommandQueue.NavigateReference(writer)
            End If
        End Try
        ' The response's stream is wrapped by ConditionStream, and StubContext's string from that
        ' reader is returned unchanged.
        response = AssemblyResolver.NavigateReference(request)
        answerStream = OutlineStream.NavigateReference(response)
        myReader = ConditionStream.NavigateReference(answerStream)
        Return StubContext.NavigateReference(myReader)
    End Function

End Class
