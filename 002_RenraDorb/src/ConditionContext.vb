' A Windows Forms registration form: the constructor shows either filled account labels or a
' message with adjusted controls, depending on ClientEventArgs.NavigateCondition(). Command1 and
' Button4 build the same kind of XmlDocument from a machine-derived value, a GUID and a timestamp,
' then pass it through a DiskToken to get a code. Command1 shows that code locally, while Button4
' posts it with a login and password as JSON through PostRequest and reads a JSON reply. Command3
' and Button4 write a key with SaveLicense and then re-run a ClientEventArgs check, resetting the
' shared AssemblySet.em between tries. SaveLicense reads AssemblySet.em at the moment of each
' call, so every assignment to em before a SaveLicense call decides which DiskToken the file is
' written with.
Imports System.IO
Imports System.Net
Imports System.Web.Script.Serialization
Imports System.Xml

Partial Public Class ConditionContext

    ''' <summary>
    ''' Work after InitializeComponent assumes every designer control (labels, buttons, frames, text
    ''' boxes) already exists, so it must stay below that call.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim parts As String()
        Dim licenseLine As String
        Dim keyIndex As Integer
        Dim keyFlag As Boolean
        ' Only this check decides the branch: on success the three labels are filled from
        ' AssemblySet values; otherwise a message is shown and five controls are toggled.
        If ClientEventArgs.NavigateCondition() Then
            ' Every StreamInvoker.acu call in this class takes an Integer and a Boolean read from
            ' two neighbouring ConditionFactory values (here 100620 and 100624). Changing one of a
            ' pair without the other changes which string acu returns.
            keyIndex = ConditionFactory.NavigateCondition(100620)
            keyFlag = ConditionFactory.NavigateCondition(100624) <> 0
            ActionStack.NavigateCondition(Me.LblUser, StreamInvoker.acu(keyIndex, keyFlag))
            ActionStack.NavigateCondition(Me.LblData, ConnectionSet.NavigateCondition(AssemblySet.en))
            ActionStack.NavigateCondition(Me.DaysOfEnd, PackageCollection.NavigateCondition(AssemblySet.cancelCache))
        Else
            keyIndex = ConditionFactory.NavigateCondition(100628)
            keyFlag = ConditionFactory.NavigateCondition(100632) <> 0
            Dim message As String = StreamInvoker.acu(keyIndex, keyFlag)
            Dim titleIndex As Integer = ConditionFactory.NavigateCondition(100636)
            Dim titleFlag As Boolean = ConditionFactory.NavigateCondition(100640) <> 0
            ' The message text and its title both come from StreamInvoker.acu, and two further
            ' numeric ConditionFactory values go along as extra arguments.
            ' PaneTable.NavigateCondition is called the same way for error messages in Command1
            ' and SaveLicense.
            PaneTable.NavigateCondition(message, StreamInvoker.acu(titleIndex, titleFlag), ConditionFactory.NavigateCondition(100644), ConditionFactory.NavigateCondition(100648))
            ViewFactory.NavigateCondition(Me.Command1, ConditionFactory.NavigateCondition(100652) <> 0)
            ViewFactory.NavigateCondition(Me.RegistrGr, ConditionFactory.NavigateCondition(100656) <> 0)
            SelectionLayout.NavigateCondition(Me.Info, ConditionFactory.NavigateCondition(100660) <> 0)
            SelectionLayout.NavigateCondition(Me.Frame1, ConditionFactory.NavigateCondition(100664) <> 0)
            ' RegistrGr is set from a value StubLayout reads off Frame1, so it depends on the
            ' state Frame1 was given on the line before; swapping these lines changes the result.
            DockingPaneTable.NavigateCondition(Me.RegistrGr, StubLayout.NavigateCondition(Me.Frame1))
            ViewFactory.NavigateCondition(Me.Button4, ConditionFactory.NavigateCondition(100668) <> 0)
        End If
        ' The text box values come from AssemblySet.el, whatever branch ran above.
        licenseLine = AssemblySet.el
        ' parts is the array that DockingPaneType makes from licenseLine, a TreeNodeSerializer
        ' string and a numeric ConditionFactory value. Each element index used below is also a
        ' ConditionFactory value, and nothing checks them against the array length.
        parts = DockingPaneType.NavigateCondition(licenseLine, PageContext.NavigateCondition(TreeNodeSerializer.NavigateCondition(15630)), ConditionFactory.NavigateCondition(100672))
        ' If an index is past the end of parts, the exception goes to the empty Catch. The
        ' remaining text boxes are then left as the designer set them, and construction goes on.
        Try
            ' Each of the five blocks follows one pattern: an element goes through
            ' TextFileConverter with TreeNodeSerializer string 4436 and "", the result is compared
            ' against "" by TemplateQueue, and the element is copied only when the comparison
            ' result differs from the constant. The test reads the element through one
            ' ConditionFactory value (100676) and the copy through another (100688). If only one
            ' of them is edited, one element is tested while a different one is copied.
            If TemplateQueue.NavigateCondition(TextFileConverter.NavigateCondition(parts(ConditionFactory.NavigateCondition(100676)), TreeNodeSerializer.NavigateCondition(4436), ""), "", ConditionFactory.NavigateCondition(100680) <> 0) <> ConditionFactory.NavigateCondition(100684) Then
                WindowFactory.NavigateCondition(Me.textBox1, parts(ConditionFactory.NavigateCondition(100688)))
            End If

            If TemplateQueue.NavigateCondition(TextFileConverter.NavigateCondition(parts(ConditionFactory.NavigateCondition(100692)), TreeNodeSerializer.NavigateCondition(4436), ""), "", ConditionFactory.NavigateCondition(100696) <> 0) <> ConditionFactory.NavigateCondition(100700) Then
                WindowFactory.NavigateCondition(Me.textBox2, parts(ConditionFactory.NavigateCondition(100704)))
            End If

            If TemplateQueue.NavigateCondition(TextFileConverter.NavigateCondition(parts(ConditionFactory.NavigateCondition(100708)), TreeNodeSerializer.NavigateCondition(4436), ""), "", ConditionFactory.NavigateCondition(100712) <> 0) <> ConditionFactory.NavigateCondition(100716) Then
                WindowFactory.NavigateCondition(Me.textBox3, parts(ConditionFactory.NavigateCondition(100720)))
            End If

            If TemplateQueue.NavigateCondition(TextFileConverter.NavigateCondition(parts(ConditionFactory.NavigateCondition(100724)), TreeNodeSerializer.NavigateCondition(4436), ""), "", ConditionFactory.NavigateCondition(100728) <> 0) <> ConditionFactory.NavigateCondition(100732) Then
                WindowFactory.NavigateCondition(Me.textBox5, parts(ConditionFactory.NavigateCondition(100736)))
            End If

            If TemplateQueue.NavigateCondition(TextFileConverter.NavigateCondition(parts(ConditionFactory.NavigateCondition(100740)), TreeNodeSerializer.NavigateCondition(4436), ""), "", ConditionFactory.NavigateCondition(100744) <> 0) <> ConditionFactory.NavigateCondition(100748) Then
                WindowFactory.NavigateCondition(Me.textBox6, parts(ConditionFactory.NavigateCondition(100752)))
            End If

        Catch ex As Exception
        End Try

        ' em is recomputed last, after the labels have been filled from AssemblySet values.
        ' Command1, Command3 and Button4 each assign it again before using it.
        AssemblySet.em = QueueManager.NavigateCondition(ConditionFactory.NavigateCondition(100756) <> 0, ConditionFactory.NavigateCondition(100760) <> 0)
    End Sub

#Region "1As"
    ''' <summary>
    ''' Public string field; no code shown here reads or writes it.
    ''' </summary>
    Public variristion As String
#End Region

    ''' <summary>
    ''' RegistryDictionary.NavigateCondition(Me) is the same call made after a successful
    ''' registration in Command3 and Button4, and before anything else in Button2.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        RegistryDictionary.NavigateCondition(Me)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' folder is derived through a chain of four calls. helpFolder then comes from it, and a
        ' file name from StreamInvoker.acu is combined with helpFolder to give helpFile.
        Dim folder As String = AspectResolver.NavigateCondition(SymbolAttribute.NavigateCondition(OptionsInvoker.NavigateCondition(RenraDor.b.Icon.NavigateCondition())))
        Dim helpFolder As String = PageList.NavigateCondition(folder)
        Dim helpFile As String
        Dim keyIndex As Integer = ConditionFactory.NavigateCondition(99956)
        Dim keyFlag As Boolean = ConditionFactory.NavigateCondition(99960) <> 0
        helpFile = QueueLayout.NavigateCondition(helpFolder, StreamInvoker.acu(keyIndex, keyFlag))
        Dim navigator As Integer = ConditionFactory.NavigateCondition(99964)
        keyIndex = ConditionFactory.NavigateCondition(99968)
        keyFlag = ConditionFactory.NavigateCondition(99972) <> 0
        ' The form, the combined help path, a numeric value and a second acu string go to
        ' DriveConverter together; no result is checked.
        DriveConverter.NavigateCondition(Me, helpFile, navigator, StreamInvoker.acu(keyIndex, keyFlag))
    End Sub

    ''' <summary>
    ''' A TreeNodeSerializer prefix is joined by QueueLayout with the value MenuItemStream reads
    ''' from this link label, and the result goes to EditorStack, the same target used after the
    ''' dialog check in Command1.
    ''' </summary>
    Private Sub linkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkLabel1.LinkClicked
        EditorStack.NavigateCondition(QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(24235), MenuItemStream.NavigateCondition(Me.linkLabel1)))
    End Sub

    ''' <summary>
    ''' Same as linkLabel1, with a different TreeNodeSerializer prefix and linkLabel2 as the source.
    ''' </summary>
    Private Sub linkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkLabel2.LinkClicked
        EditorStack.NavigateCondition(QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(24258), MenuItemStream.NavigateCondition(Me.linkLabel2)))
    End Sub

    ''' <summary>
    ''' Builds the local request code: XML document, DiskToken pass, trimming, then a code
    ''' reassembled around the machine-derived value. The code is shown in AutorizeKey and handed to
    ''' PageDesigner, and a multi-part message is offered. Any failure outside the PageDesigner
    ''' block goes to the outer Catch.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command1.Click
        Dim encoded As String
        Dim requestTime As DateTime
        Dim shortCode As String
        Dim answer As Object
        Dim root As XmlElement
        Dim declaration As XmlProcessingInstruction
        Dim userNode As XmlElement
        Dim document As XmlDocument
        Dim code As String
        Dim machineId As String
        Dim cipher As DiskToken
        Dim keyIndex As Integer
        Dim keyFlag As Boolean
        Dim valueIndex As Integer
        Dim valueFlag As Boolean
        Try
            ' ek and em are reset before every request, so the values left over from the
            ' constructor or an earlier click are not reused.
            AssemblySet.ek = ConditionFactory.NavigateCondition(99976) <> 0
            AssemblySet.em = QueueManager.NavigateCondition(ConditionFactory.NavigateCondition(99980) <> 0, ConditionFactory.NavigateCondition(99984) <> 0)
            ' Guard: when TemplateQueue's comparison of em with "" equals the constant, eo is set,
            ' a message is shown and nothing is built. machineId below is derived from em, so it
            ' is only computed once em has passed this test.
            If TemplateQueue.NavigateCondition(AssemblySet.em, "", ConditionFactory.NavigateCondition(99988) <> 0) = ConditionFactory.NavigateCondition(99992) Then
                AssemblySet.eo = ConditionFactory.NavigateCondition(99996) <> 0
                GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(24273))
                Return
            End If
            ' machineId comes from em through QueueManager.adc and Emulator. Every later
            ' machine-derived value in this handler is recomputed from machineId with the same
            ' QueueManager/Emulator chain.
            machineId = Emulator.NavigateCondition(QueueManager.adc(AssemblySet.em))
            ' requestTime is captured once and later written into the user node, formatted by
            ' IconManager with TreeNodeSerializer string 24485.
            requestTime = Plugin.NavigateCondition()
            document = LineSite.NavigateCondition()
            keyIndex = ConditionFactory.NavigateCondition(100000)
            keyFlag = ConditionFactory.NavigateCondition(100004) <> 0
            Dim piName As String = StreamInvoker.acu(keyIndex, keyFlag)
            valueIndex = ConditionFactory.NavigateCondition(100008)
            valueFlag = ConditionFactory.NavigateCondition(100012) <> 0
            declaration = CommandHelper.NavigateCondition(document, piName, StreamInvoker.acu(valueIndex, valueFlag))
            EditorEventArgs.NavigateCondition(document, declaration)
            valueIndex = ConditionFactory.NavigateCondition(100016)
            valueFlag = ConditionFactory.NavigateCondition(100020) <> 0
            Dim rootName As String = StreamInvoker.acu(valueIndex, valueFlag)
            keyIndex = ConditionFactory.NavigateCondition(100024)
            keyFlag = ConditionFactory.NavigateCondition(100028) <> 0
            ' AssistantToken creates each element from a name and a second acu string. The same
            ' call builds userNode later.
            root = AssistantToken.NavigateCondition(document, rootName, StreamInvoker.acu(keyIndex, keyFlag))
            valueIndex = ConditionFactory.NavigateCondition(100032)
            valueFlag = ConditionFactory.NavigateCondition(100036) <> 0
            Dim attributeName As String = StreamInvoker.acu(valueIndex, valueFlag)
            keyIndex = ConditionFactory.NavigateCondition(100040)
            keyFlag = ConditionFactory.NavigateCondition(100044) <> 0
            LineStream.NavigateCondition(root, attributeName, StreamInvoker.acu(keyIndex, keyFlag))
            valueIndex = ConditionFactory.NavigateCondition(100048)
            valueFlag = ConditionFactory.NavigateCondition(100052) <> 0
            attributeName = StreamInvoker.acu(valueIndex, valueFlag)
            Dim requestId As Guid = PageScope.NavigateCondition()
            LineStream.NavigateCondition(root, attributeName, requestId.ToString())
            ' The attribute named by TreeNodeSerializer 24461 always gets 24478 here. Button4
            ' writes either 24478 or 25845 depending on firstAttempt.
            LineStream.NavigateCondition(root, TreeNodeSerializer.NavigateCondition(24461), TreeNodeSerializer.NavigateCondition(24478))
            valueIndex = ConditionFactory.NavigateCondition(100056)
            valueFlag = ConditionFactory.NavigateCondition(100060) <> 0
            Dim elementName As String = StreamInvoker.acu(valueIndex, valueFlag)
            keyIndex = ConditionFactory.NavigateCondition(100064)
            keyFlag = ConditionFactory.NavigateCondition(100068) <> 0
            userNode = AssistantToken.NavigateCondition(document, elementName, StreamInvoker.acu(keyIndex, keyFlag))
            valueIndex = ConditionFactory.NavigateCondition(100072)
            valueFlag = ConditionFactory.NavigateCondition(100076) <> 0
            LineStream.NavigateCondition(userNode, StreamInvoker.acu(valueIndex, valueFlag), QueueManager.NavigateCondition(Emulator.NavigateCondition(QueueManager.adb(machineId))))
            valueIndex = ConditionFactory.NavigateCondition(100080)
            valueFlag = ConditionFactory.NavigateCondition(100084) <> 0
            LineStream.NavigateCondition(userNode, StreamInvoker.acu(valueIndex, valueFlag), XmlFileConverter.NavigateCondition())
            valueIndex = ConditionFactory.NavigateCondition(100088)
            valueFlag = ConditionFactory.NavigateCondition(100092) <> 0
            LineStream.NavigateCondition(userNode, StreamInvoker.acu(valueIndex, valueFlag), IconManager.NavigateCondition(requestTime, TreeNodeSerializer.NavigateCondition(24485)))
            ' userNode is attached to root only after all its attributes are set, and root is
            ' attached to the document last.
            EditorEventArgs.NavigateCondition(root, userNode)
            EditorEventArgs.NavigateCondition(document, root)
            ' The DiskToken is built from QueueManager.HideTreeNode of the machine-derived value
            ' plus a Boolean flag. The serialized document from Node.NavigateCondition is then
            ' passed through it to give encoded.
            cipher = New DiskToken(QueueManager.HideTreeNode(QueueManager.NavigateCondition(Emulator.NavigateCondition(QueueManager.adb(machineId)))), ConditionFactory.NavigateCondition(100096) <> 0)
            encoded = cipher.NavigateCondition(Node.NavigateCondition(document))
            requestId = PageScope.NavigateCondition()
            ' shortCode is a piece of the new GUID string, selected by two ConditionFactory
            ' values. FormCollection then joins it, a TreeNodeSerializer separator and encoded
            ' into one string.
            shortCode = DeviceHelper.NavigateCondition(requestId.ToString(), ConditionFactory.NavigateCondition(100100), ConditionFactory.NavigateCondition(100104))
            code = FormCollection.NavigateCondition(shortCode, TreeNodeSerializer.NavigateCondition(24506), encoded)
            ' Two strings are then stripped from code: TreeNodeSerializer 4436 (also used on the
            ' constructor's parts) and the DriveAttribute value.
            code = TextFileConverter.NavigateCondition(code, TreeNodeSerializer.NavigateCondition(4436), "")
            code = TextFileConverter.NavigateCondition(code, DriveAttribute.NavigateCondition(), "")
            ' The code shown to the user has three pieces: one taken from code with a length
            ' argument of PartitionService(code) minus a constant, the machine-derived
            ' HideTreeNode value in the middle, and one taken from a start of
            ' PartitionService(code) minus another constant. For example, if PartitionService
            ' gives 300 and the subtracted value is 12, the argument is 288, so both ends track
            ' the length of code.
            shortCode = FormCollection.NavigateCondition(DeviceHelper.NavigateCondition(code, ConditionFactory.NavigateCondition(100108), PartitionService.NavigateCondition(code) - ConditionFactory.NavigateCondition(100112)), QueueManager.HideTreeNode(QueueManager.NavigateCondition(Emulator.NavigateCondition(QueueManager.adb(machineId)))), DeviceHelper.NavigateCondition(code, PartitionService.NavigateCondition(code) - ConditionFactory.NavigateCondition(100116), ConditionFactory.NavigateCondition(100120)))
            WindowFactory.NavigateCondition(Me.AutorizeKey, shortCode)
            Try
                ' The PageDesigner step has its own Try. If OptionsService or PageDesigner fails,
                ' only a short message is shown, and the explanatory dialog below still appears.
                OptionsService.NavigateCondition()
                PageDesigner.NavigateCondition(FormCollection.NavigateCondition(DeviceHelper.NavigateCondition(code, ConditionFactory.NavigateCondition(100124), PartitionService.NavigateCondition(code) - ConditionFactory.NavigateCondition(100128)), QueueManager.HideTreeNode(QueueManager.NavigateCondition(Emulator.NavigateCondition(QueueManager.adb(machineId)))), DeviceHelper.NavigateCondition(code, PartitionService.NavigateCondition(code) - ConditionFactory.NavigateCondition(100132), ConditionFactory.NavigateCondition(100136))))
            Catch innerEx As Exception
                GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(24511))
            End Try
            ' In VB, New String(n - 1) {} makes n elements, indices 0 to n - 1. Fifteen slots are
            ' filled below, so the value from 100140 and every index value must fit that range. An
            ' index out of range ends in the outer Catch.
            Dim messageParts As String() = New String(ConditionFactory.NavigateCondition(100140) - 1) {}
            ' Text pieces from TreeNodeSerializer alternate with DriveAttribute values, so the
            ' joined message has a DriveAttribute value between each pair of text pieces.
            messageParts(ConditionFactory.NavigateCondition(100144)) = TreeNodeSerializer.NavigateCondition(24679)
            messageParts(ConditionFactory.NavigateCondition(100148)) = DriveAttribute.NavigateCondition()
            messageParts(ConditionFactory.NavigateCondition(100152)) = TreeNodeSerializer.NavigateCondition(24782)
            messageParts(ConditionFactory.NavigateCondition(100156)) = DriveAttribute.NavigateCondition()
            messageParts(ConditionFactory.NavigateCondition(100160)) = TreeNodeSerializer.NavigateCondition(24909)
            messageParts(ConditionFactory.NavigateCondition(100164)) = DriveAttribute.NavigateCondition()
            messageParts(ConditionFactory.NavigateCondition(100168)) = TreeNodeSerializer.NavigateCondition(25008)
            messageParts(ConditionFactory.NavigateCondition(100172)) = DriveAttribute.NavigateCondition()
            messageParts(ConditionFactory.NavigateCondition(100176)) = TreeNodeSerializer.NavigateCondition(25146)
            messageParts(ConditionFactory.NavigateCondition(100180)) = DriveAttribute.NavigateCondition()
            messageParts(ConditionFactory.NavigateCondition(100184)) = TreeNodeSerializer.NavigateCondition(25306)
            messageParts(ConditionFactory.NavigateCondition(100188)) = DriveAttribute.NavigateCondition()
            messageParts(ConditionFactory.NavigateCondition(100192)) = TreeNodeSerializer.NavigateCondition(25464)
            messageParts(ConditionFactory.NavigateCondition(100196)) = DriveAttribute.NavigateCondition()
            messageParts(ConditionFactory.NavigateCondition(100200)) = TreeNodeSerializer.NavigateCondition(25624)
            ' PageToken turns the fifteen parts into the single message string.
            Dim message As String = PageToken.NavigateCondition(messageParts)
            valueIndex = ConditionFactory.NavigateCondition(100204)
            valueFlag = ConditionFactory.NavigateCondition(100208) <> 0
            ' answer holds what PaneTable returns. It is compared with a DialogResult on the next
            ' line.
            answer = PaneTable.NavigateCondition(message, StreamInvoker.acu(valueIndex, valueFlag), ConditionFactory.NavigateCondition(100212), ConditionFactory.NavigateCondition(100216))
            ' ConditionFactory 100220 is cast to DialogResult. EditorStack is called only when
            ' VectorConverter reports a match under the given flag; any other answer ends the
            ' handler.
            If VectorConverter.NavigateCondition(answer, CType(ConditionFactory.NavigateCondition(100220), DialogResult), ConditionFactory.NavigateCondition(100224) <> 0) Then
                valueIndex = ConditionFactory.NavigateCondition(100228)
                valueFlag = ConditionFactory.NavigateCondition(100232) <> 0
                EditorStack.NavigateCondition(StreamInvoker.acu(valueIndex, valueFlag))
            End If
        Catch ex As Exception
            ' Any exception is first reported through GroupSite with the text DeviceEventArgs
            ' gives for it, then a fixed acu message and title are shown through PaneTable.
            GroupSite.NavigateCondition(DeviceEventArgs.NavigateCondition(ex))
            valueIndex = ConditionFactory.NavigateCondition(100236)
            valueFlag = ConditionFactory.NavigateCondition(100240) <> 0
            Dim errorText As String = StreamInvoker.acu(valueIndex, valueFlag)
            keyIndex = ConditionFactory.NavigateCondition(100244)
            keyFlag = ConditionFactory.NavigateCondition(100248) <> 0
            PaneTable.NavigateCondition(errorText, StreamInvoker.acu(keyIndex, keyFlag), ConditionFactory.NavigateCondition(100252), ConditionFactory.NavigateCondition(100256))
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every text change in RegistetionKey, so Command3's enabled state always follows the
    ''' current text.
    ''' </summary>
    Private Sub RegistetionKey_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RegistetionKey.TextChanged
        ' The text's PartitionService value is compared with the threshold from 100260. Only a
        ' value strictly above it takes the first branch; equal counts as below. Each branch
        ' passes its own Boolean to ViewFactory for Command3.
        If PartitionService.NavigateCondition(ConnectionOptions.NavigateCondition(Me.RegistetionKey)) > ConditionFactory.NavigateCondition(100260) Then
            ViewFactory.NavigateCondition(Me.Command3, ConditionFactory.NavigateCondition(100264) <> 0)
        Else
            ViewFactory.NavigateCondition(Me.Command3, ConditionFactory.NavigateCondition(100268) <> 0)
        End If
    End Sub

    ''' <summary>
    ''' Tries up to four SaveLicense writes, each followed by a check, with em set differently
    ''' before each. The first check to succeed shows its message and calls RegistryDictionary. If
    ''' all four fail, a message is shown and em is recomputed.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3.Click
        AssemblySet.ek = ConditionFactory.NavigateCondition(100272) <> 0
        AssemblySet.em = QueueManager.NavigateCondition(ConditionFactory.NavigateCondition(100276) <> 0, ConditionFactory.NavigateCondition(100280) <> 0)
        ' This write uses the em computed on the line above, because SaveLicense builds its
        ' DiskToken from AssemblySet.em.
        Me.SaveLicense(ConnectionOptions.NavigateCondition(Me.RegistetionKey))
        Dim keyIndex As Integer
        Dim keyFlag As Boolean
        ' Both tries in this branch are judged by ClientEventArgs.HideTreeNode; the two later
        ' tries use SearchServer instead.
        If ClientEventArgs.HideTreeNode() Then
            keyIndex = ConditionFactory.NavigateCondition(100284)
            keyFlag = ConditionFactory.NavigateCondition(100288) <> 0
            GroupSite.NavigateCondition(StreamInvoker.acu(keyIndex, keyFlag))
            RegistryDictionary.NavigateCondition(Me)
        Else
            ' The same key is written again, and em is cleared right after. The next HideTreeNode
            ' check therefore runs with em empty.
            Me.SaveLicense(ConnectionOptions.NavigateCondition(Me.RegistetionKey))
            AssemblySet.em = ""
            If ClientEventArgs.HideTreeNode() Then
                keyIndex = ConditionFactory.NavigateCondition(100292)
                keyFlag = ConditionFactory.NavigateCondition(100296) <> 0
                GroupSite.NavigateCondition(StreamInvoker.acu(keyIndex, keyFlag))
                RegistryDictionary.NavigateCondition(Me)
            Else
                AssemblySet.ek = ConditionFactory.NavigateCondition(100300) <> 0
                ' ek and em are set back from ConditionFactory values before the third write, so
                ' it does not use the cleared em.
                AssemblySet.em = QueueManager.NavigateCondition(ConditionFactory.NavigateCondition(100304) <> 0, ConditionFactory.NavigateCondition(100308) <> 0)
                Me.SaveLicense(ConnectionOptions.NavigateCondition(Me.RegistetionKey))
                If ClientEventArgs.SearchServer() Then
                    keyIndex = ConditionFactory.NavigateCondition(100312)
                    keyFlag = ConditionFactory.NavigateCondition(100316) <> 0
                    GroupSite.NavigateCondition(StreamInvoker.acu(keyIndex, keyFlag))
                    RegistryDictionary.NavigateCondition(Me)
                Else
                    Me.SaveLicense(ConnectionOptions.NavigateCondition(Me.RegistetionKey))
                    AssemblySet.em = ""
                    If ClientEventArgs.SearchServer() Then
                        keyIndex = ConditionFactory.NavigateCondition(100320)
                        keyFlag = ConditionFactory.NavigateCondition(100324) <> 0
                        GroupSite.NavigateCondition(StreamInvoker.acu(keyIndex, keyFlag))
                        RegistryDictionary.NavigateCondition(Me)
                    Else
                        ' Reached only when all four checks fail. After the message, em is
                        ' recomputed so later code does not see the cleared value.
                        keyIndex = ConditionFactory.NavigateCondition(100328)
                        keyFlag = ConditionFactory.NavigateCondition(100332) <> 0
                        GroupSite.NavigateCondition(StreamInvoker.acu(keyIndex, keyFlag))
                        AssemblySet.em = QueueManager.NavigateCondition(ConditionFactory.NavigateCondition(100336) <> 0, ConditionFactory.NavigateCondition(100340) <> 0)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes licenseKey to the file at licensePath, creating its folder first if needed. Failures
    ''' are reported and never thrown back to the caller, so Command3 and Button4 always go on to
    ''' their checks.
    ''' </summary>
    Private Sub SaveLicense(ByVal licenseKey As String)
        Dim licensePath As String
        Dim licenseFolder As String
        Dim content As String
        Dim cipher As DiskToken
        Dim keyIndex As Integer = ConditionFactory.NavigateCondition(100344)
        Dim keyFlag As Boolean = ConditionFactory.NavigateCondition(100348) <> 0
        ' The path is a folder from DriveFactory plus TreeNodeSerializer name 25762. Button2
        ' builds exactly the same path, so both places must change together.
        licensePath = QueueLayout.NavigateCondition(DriveFactory.NavigateCondition(StreamInvoker.acu(keyIndex, keyFlag)), TreeNodeSerializer.NavigateCondition(25762))
        Try
            ' licenseFolder is derived from licensePath. It is created only when FormInfo reports
            ' false for it.
            licenseFolder = TextFileStream.NavigateCondition(QueueOptions.NavigateCondition(licensePath))
            If Not FormInfo.NavigateCondition(licenseFolder) Then
                SymbolContext.NavigateCondition(licenseFolder)
            End If
            Try
                ' The DiskToken's key material comes from AssemblySet.em at call time. Callers set
                ' or clear em before each call to choose it.
                cipher = New DiskToken(QueueManager.HideTreeNode(QueueManager.NavigateCondition(AssemblySet.em)), ConditionFactory.NavigateCondition(100352) <> 0)
                ' The key passes through two DiskToken calls, SearchServer and then
                ' NavigateCondition. The result goes through QueueManager before DockingPaneLoader
                ' writes it, together with the value from PartitionHelper.
                content = cipher.SearchServer(licenseKey)
                content = cipher.NavigateCondition(content)
                DockingPaneLoader.NavigateCondition(licensePath, QueueManager.NavigateCondition(content), PartitionHelper.NavigateCondition())
                Return
            Catch innerEx As Exception
                keyIndex = ConditionFactory.NavigateCondition(100356)
                keyFlag = ConditionFactory.NavigateCondition(100360) <> 0
                Dim errorText As String = StreamInvoker.acu(keyIndex, keyFlag)
                Dim titleIndex As Integer = ConditionFactory.NavigateCondition(100364)
                Dim titleFlag As Boolean = ConditionFactory.NavigateCondition(100368) <> 0
                PaneTable.NavigateCondition(errorText, StreamInvoker.acu(titleIndex, titleFlag), ConditionFactory.NavigateCondition(100372), ConditionFactory.NavigateCondition(100376))
                Return
            End Try
        Catch ex As Exception
            ' Errors from the path and folder steps are only reported through GroupSite; nothing
            ' is written.
            GroupSite.NavigateCondition(DeviceEventArgs.NavigateCondition(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Calls RegistryDictionary first, then acts on the file path SaveLicense uses, then calls
    ''' XmlFileManager with a value from AssemblySet. Every error is swallowed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim licensePath As String
        Dim keyIndex As Integer = ConditionFactory.NavigateCondition(100380)
        Dim keyFlag As Boolean = ConditionFactory.NavigateCondition(100384) <> 0
        licensePath = QueueLayout.NavigateCondition(DriveFactory.NavigateCondition(StreamInvoker.acu(keyIndex, keyFlag)), TreeNodeSerializer.NavigateCondition(25762))
        Try
            ' RegistryDictionary runs before the file step, so it happens even if the file step
            ' throws.
            RegistryDictionary.NavigateCondition(Me)
            ' MenuService is called on the path only when NetworkContext reports true for it.
            If NetworkContext.NavigateCondition(licensePath) Then
                MenuService.NavigateCondition(licensePath)
            End If
            XmlFileManager.NavigateCondition(AssemblySet.ee.aaf())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Online request: gets credentials from a ServerCollection dialog, builds the same kind of XML
    ''' code as Command1, and posts login, password and code as JSON. The JSON reply decides what
    ''' happens: save the returned key, retry once with firstAttempt changed, or show a message.
    ''' Exceptions, including network and JSON errors, end in the Catch.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Dim encoded As String
        Dim requestTime As DateTime
        Dim fields As Dictionary(Of String, String)
        Dim firstAttempt As Boolean
        Dim shortCode As String
        Dim serializer As JavaScriptSerializer
        Dim message As String
        Dim login As String
        Dim dialog As ServerCollection
        Dim root As XmlElement
        Dim declaration As XmlProcessingInstruction
        Dim userNode As XmlElement
        Dim document As XmlDocument
        Dim extraKey As String
        Dim code As String
        Dim password As String
        Dim responseText As String
        Dim postData As String
        Dim machineId As String
        Dim cipher As DiskToken
        Dim status As String
        Try
            ' firstAttempt starts from a ConditionFactory value. Several steps below branch on it,
            ' and it is reassigned before a second pass.
            firstAttempt = ConditionFactory.NavigateCondition(100388) <> 0
            message = ""
            dialog = New ServerCollection()
            ComponentInfo.NavigateCondition(dialog, Me)
            ' Only one dialog result value, from 100392, lets the request go ahead; any other
            ' result returns with nothing sent.
            If PartitionCollection.NavigateCondition(dialog) <> ConditionFactory.NavigateCondition(100392) Then
                Return
            End If
            ' login and password are read once, outside the loop, so a second pass sends the same
            ' credentials.
            login = ConnectionOptions.NavigateCondition(dialog.ShowPath())
            password = ConnectionOptions.NavigateCondition(dialog.RebuildLine())
            Do
                ' ek becomes True only when firstAttempt as 0/1 equals the 100396 value. For
                ' example, with a value of 1, ek is True while firstAttempt is True and False once
                ' it has been cleared.
                AssemblySet.ek = (If(firstAttempt, 1, 0) = ConditionFactory.NavigateCondition(100396))
                AssemblySet.em = QueueManager.NavigateCondition(ConditionFactory.NavigateCondition(100400) <> 0, ConditionFactory.NavigateCondition(100404) <> 0)
                ' Same em guard as in Command1: a failed check sets eo, shows a message and leaves
                ' the loop and the handler.
                If TemplateQueue.NavigateCondition(AssemblySet.em, "", ConditionFactory.NavigateCondition(100408) <> 0) = ConditionFactory.NavigateCondition(100412) Then
                    AssemblySet.eo = ConditionFactory.NavigateCondition(100416) <> 0
                    GroupSite.NavigateCondition(TreeNodeSerializer.NavigateCondition(24273))
                    Return
                End If
                machineId = Emulator.NavigateCondition(QueueManager.adc(AssemblySet.em))
                ' extraKey exists only in this handler. It adds an attribute (TreeNodeSerializer
                ' 25852) that Command1's document does not have.
                extraKey = QueueManager.NavigateCondition(ConditionFactory.NavigateCondition(100420) <> 0, ConditionFactory.NavigateCondition(100424) <> 0)
                requestTime = Plugin.NavigateCondition()
                document = LineSite.NavigateCondition()
                Dim nameIndex As Integer = ConditionFactory.NavigateCondition(100428)
                Dim nameFlag As Boolean = ConditionFactory.NavigateCondition(100432) <> 0
                Dim piName As String = StreamInvoker.acu(nameIndex, nameFlag)
                Dim valueIndex As Integer = ConditionFactory.NavigateCondition(100436)
                Dim valueFlag As Boolean = ConditionFactory.NavigateCondition(100440) <> 0
                declaration = CommandHelper.NavigateCondition(document, piName, StreamInvoker.acu(valueIndex, valueFlag))
                EditorEventArgs.NavigateCondition(document, declaration)
                valueIndex = ConditionFactory.NavigateCondition(100444)
                valueFlag = ConditionFactory.NavigateCondition(100448) <> 0
                Dim rootName As String = StreamInvoker.acu(valueIndex, valueFlag)
                nameIndex = ConditionFactory.NavigateCondition(100452)
                nameFlag = ConditionFactory.NavigateCondition(100456) <> 0
                root = AssistantToken.NavigateCondition(document, rootName, StreamInvoker.acu(nameIndex, nameFlag))
                valueIndex = ConditionFactory.NavigateCondition(100460)
                valueFlag = ConditionFactory.NavigateCondition(100464) <> 0
                Dim attributeName As String = StreamInvoker.acu(valueIndex, valueFlag)
                nameIndex = ConditionFactory.NavigateCondition(100468)
                nameFlag = ConditionFactory.NavigateCondition(100472) <> 0
                LineStream.NavigateCondition(root, attributeName, StreamInvoker.acu(nameIndex, nameFlag))
                valueIndex = ConditionFactory.NavigateCondition(100476)
                valueFlag = ConditionFactory.NavigateCondition(100480) <> 0
                LineStream.NavigateCondition(root, StreamInvoker.acu(valueIndex, valueFlag), PageScope.NavigateCondition().ToString())
                ' The attribute named 24461 gets 24478 when firstAttempt is cleared and 25845 when
                ' it is set. The JSON field 25873 below follows the same rule.
                If Not firstAttempt Then
                    LineStream.NavigateCondition(root, TreeNodeSerializer.NavigateCondition(24461), TreeNodeSerializer.NavigateCondition(24478))
                Else
                    LineStream.NavigateCondition(root, TreeNodeSerializer.NavigateCondition(24461), TreeNodeSerializer.NavigateCondition(25845))
                End If
                valueIndex = ConditionFactory.NavigateCondition(100484)
                valueFlag = ConditionFactory.NavigateCondition(100488) <> 0
                Dim elementName As String = StreamInvoker.acu(valueIndex, valueFlag)
                nameIndex = ConditionFactory.NavigateCondition(100492)
                nameFlag = ConditionFactory.NavigateCondition(100496) <> 0
                userNode = AssistantToken.NavigateCondition(document, elementName, StreamInvoker.acu(nameIndex, nameFlag))
                valueIndex = ConditionFactory.NavigateCondition(100500)
                valueFlag = ConditionFactory.NavigateCondition(100504) <> 0
                LineStream.NavigateCondition(userNode, StreamInvoker.acu(valueIndex, valueFlag), QueueManager.NavigateCondition(Emulator.NavigateCondition(QueueManager.adb(machineId))))
                LineStream.NavigateCondition(userNode, TreeNodeSerializer.NavigateCondition(25852), QueueManager.NavigateCondition(extraKey))
                valueIndex = ConditionFactory.NavigateCondition(100508)
                valueFlag = ConditionFactory.NavigateCondition(100512) <> 0
                LineStream.NavigateCondition(userNode, StreamInvoker.acu(valueIndex, valueFlag), XmlFileConverter.NavigateCondition())
                valueIndex = ConditionFactory.NavigateCondition(100516)
                valueFlag = ConditionFactory.NavigateCondition(100520) <> 0
                LineStream.NavigateCondition(userNode, StreamInvoker.acu(valueIndex, valueFlag), IconManager.NavigateCondition(requestTime, TreeNodeSerializer.NavigateCondition(24485)))
                EditorEventArgs.NavigateCondition(root, userNode)
                EditorEventArgs.NavigateCondition(document, root)
                cipher = New DiskToken(QueueManager.HideTreeNode(QueueManager.NavigateCondition(Emulator.NavigateCondition(QueueManager.adb(machineId)))), ConditionFactory.NavigateCondition(100524) <> 0)
                encoded = cipher.NavigateCondition(Node.NavigateCondition(document))
                shortCode = DeviceHelper.NavigateCondition(PageScope.NavigateCondition().ToString(), ConditionFactory.NavigateCondition(100528), ConditionFactory.NavigateCondition(100532))
                code = FormCollection.NavigateCondition(shortCode, TreeNodeSerializer.NavigateCondition(24506), encoded)
                code = TextFileConverter.NavigateCondition(code, TreeNodeSerializer.NavigateCondition(4436), "")
                code = TextFileConverter.NavigateCondition(code, DriveAttribute.NavigateCondition(), "")
                shortCode = FormCollection.NavigateCondition(DeviceHelper.NavigateCondition(code, ConditionFactory.NavigateCondition(100536), PartitionService.NavigateCondition(code) - ConditionFactory.NavigateCondition(100540)), QueueManager.HideTreeNode(QueueManager.NavigateCondition(Emulator.NavigateCondition(QueueManager.adb(machineId)))), DeviceHelper.NavigateCondition(code, PartitionService.NavigateCondition(code) - ConditionFactory.NavigateCondition(100544), ConditionFactory.NavigateCondition(100548)))
                ' OutlineSettings provides the JavaScriptSerializer, and Solution applies a
                ' numeric setting from 100552 to it before it is used for both the request and the
                ' reply.
                serializer = OutlineSettings.NavigateCondition()
                Solution.NavigateCondition(serializer, ConditionFactory.NavigateCondition(100552))
                fields = FileSet.NavigateCondition()
                ' Login and password each pass through VectorFactory before being stored under
                ' their TreeNodeSerializer keys.
                TemplateHelper.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(25867), VectorFactory.NavigateCondition(login))
                TemplateHelper.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(25870), VectorFactory.NavigateCondition(password))
                If Not firstAttempt Then
                    TemplateHelper.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(25873), TreeNodeSerializer.NavigateCondition(24478))
                Else
                    TemplateHelper.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(25873), TreeNodeSerializer.NavigateCondition(25845))
                End If
                ' The 25876 field gets string 5882 or 1158, depending on what DeploymentDesigner
                ' reports for the dialog's RemoveProject value.
                If DeploymentDesigner.NavigateCondition(dialog.RemoveProject()) Then
                    TemplateHelper.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(25876), TreeNodeSerializer.NavigateCondition(5882))
                Else
                    TemplateHelper.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(25876), TreeNodeSerializer.NavigateCondition(1158))
                End If
                TemplateHelper.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(25879), VectorFactory.NavigateCondition(shortCode))
                ' The body is TreeNodeSerializer prefix 25886 followed by the serialized fields.
                ' It is posted to the address from TreeNodeSerializer 25891.
                postData = QueueLayout.NavigateCondition(TreeNodeSerializer.NavigateCondition(25886), StoreLayout.NavigateCondition(serializer, fields))
                responseText = Me.PostRequest(TreeNodeSerializer.NavigateCondition(25891), postData)
                ' fields is replaced by the reply. Invalid JSON makes Deserialize throw, which
                ' ends in the Catch.
                fields = serializer.Deserialize(Of Dictionary(Of String, String))(responseText)
                ' A reply without key 19273 shows a message built by DomainConverter around
                ' PageLayout.pathHeader and ends the handler.
                If Not DeviceProvider.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(19273)) Then
                    GroupSite.NavigateCondition(Emulator.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(TreeNodeSerializer.NavigateCondition(26140), PageLayout.pathHeader), TreeNodeSerializer.NavigateCondition(26209))))
                    Return
                End If
                status = CommandSet.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(19273))
                If TemplateQueue.NavigateCondition(status, TreeNodeSerializer.NavigateCondition(25968), ConditionFactory.NavigateCondition(100556) <> 0) = ConditionFactory.NavigateCondition(100560) Then
                    If Not DeviceProvider.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(25876)) Then
                        Return
                    End If
                    ' status is overwritten with the 25876 field. From here on it holds the
                    ' returned key value, not the status.
                    status = CommandSet.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(25876))
                    ' If the returned value matches 25973, the first pass only stores a
                    ' DomainConverter message and retries with firstAttempt reassigned. A later
                    ' pass shows whatever message holds and stops.
                    If TemplateQueue.NavigateCondition(status, TreeNodeSerializer.NavigateCondition(25973), ConditionFactory.NavigateCondition(100564) <> 0) = ConditionFactory.NavigateCondition(100568) Then
                        If firstAttempt Then
                            message = Emulator.NavigateCondition(DomainConverter.NavigateCondition(DomainConverter.NavigateCondition(TreeNodeSerializer.NavigateCondition(25994), PageLayout.pathHeader), TreeNodeSerializer.NavigateCondition(26079)))
                            firstAttempt = ConditionFactory.NavigateCondition(100572) <> 0
                            Continue Do
                        End If
                        GroupSite.NavigateCondition(message)
                        Return
                    End If
                    ' Same retry pattern as Command3: write the key with the current em, clear em,
                    ' check, and try once more before giving up. After either outcome the handler
                    ' returns.
                    SaveLicense(status)
                    AssemblySet.em = ""
                    If ClientEventArgs.NavigateCondition() Then
                        valueIndex = ConditionFactory.NavigateCondition(100576)
                        valueFlag = ConditionFactory.NavigateCondition(100580) <> 0
                        GroupSite.NavigateCondition(StreamInvoker.acu(valueIndex, valueFlag))
                        RegistryDictionary.NavigateCondition(Me)
                    Else
                        SaveLicense(status)
                        AssemblySet.em = ""
                        If ClientEventArgs.NavigateCondition() Then
                            valueIndex = ConditionFactory.NavigateCondition(100584)
                            valueFlag = ConditionFactory.NavigateCondition(100588) <> 0
                            GroupSite.NavigateCondition(StreamInvoker.acu(valueIndex, valueFlag))
                            RegistryDictionary.NavigateCondition(Me)
                        Else
                            valueIndex = ConditionFactory.NavigateCondition(100592)
                            valueFlag = ConditionFactory.NavigateCondition(100596) <> 0
                            GroupSite.NavigateCondition(StreamInvoker.acu(valueIndex, valueFlag))
                            ' After both checks fail, em is recomputed so the cleared value does
                            ' not stay in AssemblySet.
                            AssemblySet.em = QueueManager.NavigateCondition(ConditionFactory.NavigateCondition(100600) <> 0, ConditionFactory.NavigateCondition(100604) <> 0)
                        End If
                    End If
                    Return
                End If
                ' A status matching neither test ends the handler without a message.
                If TemplateQueue.NavigateCondition(status, TreeNodeSerializer.NavigateCondition(26132), ConditionFactory.NavigateCondition(100608) <> 0) <> ConditionFactory.NavigateCondition(100612) Then
                    Return
                End If
                If Not DeviceProvider.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(26137)) Then
                    Return
                End If
                If Not firstAttempt Then
                    Exit Do
                End If
                ' On the first pass the reply's 26137 field is kept as message, and firstAttempt
                ' is reassigned so the next pass sends the other 24461/25873 values.
                message = CommandSet.NavigateCondition(fields, TreeNodeSerializer.NavigateCondition(26137))
                firstAttempt = ConditionFactory.NavigateCondition(100616) <> 0
            Loop
            GroupSite.NavigateCondition(message)
        Catch ex As Exception
            ' Exceptions from any step, including PostRequest, which has no handler of its own,
            ' are reported here with DeviceEventArgs' text for them.
            GroupSite.NavigateCondition(DeviceEventArgs.NavigateCondition(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Sends data to url and returns the whole response body as a string. Errors are not caught
    ''' here and go up to Button4's Catch.
    ''' </summary>
    Private Function PostRequest(ByVal url As String, ByVal data As String) As String
        Dim response As WebResponse
        Dim responseStream As System.IO.Stream
        Dim reader As StreamReader
        ' The cast to HttpWebRequest throws InvalidCastException if Dialog.NavigateCondition
        ' returns a request of another kind.
        Dim request As HttpWebRequest = CType(Dialog.NavigateCondition(url), HttpWebRequest)
        ' Two request properties are set from TreeNodeSerializer strings 26270 and 26337 before
        ' the body is written; the body cannot be written until they are set.
        DockingPaneSite.NavigateCondition(request, TreeNodeSerializer.NavigateCondition(26270))
        MethodContext.NavigateCondition(request, TreeNodeSerializer.NavigateCondition(26337))
        Using writer As StreamWriter = SymbolSet.NavigateCondition(AssistantSite.NavigateCondition(request))
            PathSite.NavigateCondition(writer, data)
        End Using
        ' Getting the response happens only after the body is complete. A failed request throws
        ' here, for Button4 to handle.
        response = ServerFactory.NavigateCondition(request)
        responseStream = FileLayout.NavigateCondition(response)
        reader = ViewSettings.NavigateCondition(responseStream)
        ' TextFileContext reads the response through the reader, and its result is returned as the
        ' body string that Button4 deserializes.
        Return TextFileContext.NavigateCondition(reader)
    End Function

End Class
