' A Windows Forms dialog lets the user pick a package type and an activity, then turns that choice
' into a list of drawing object ids and an output string for the caller. On load it checks
' DatabaseStack and may show the XmlFileDictionary dialog. It then calls AddinManager.acd, fills
' TypeParcel with seven entries, fetches nine activity lists through RegistryContext and
' preselects the first type whose list is large enough. The CommandButton1 handler maps both combo
' positions back onto those stored lists to build objectIds and output, and CommandButton2 hands
' objectIds to MethodLoader.PickEntities. The activity lists must be loaded before CommandButton1
' is used, since its index arithmetic reads their counts.
Imports Teigha.Runtime
Imports Teigha.DatabaseServices
Imports Teigha.BoundaryRepresentation
Imports Teigha.GraphicsInterface
Imports Teigha.Geometry
Imports Teigha.Colors
Imports System.Data.Common
Imports System.Data.OleDb
Public Class PartitionType
    ''' <summary>
    ''' The dialog's result: replaced whole by the CommandButton1 handler and passed unchanged to
    ''' MethodLoader.PickEntities by CommandButton2; it starts as an empty list rather than Nothing.
    ''' </summary>
    Public objectIds As List(Of ObjectId) = New List(Of ObjectId)

    ''' <summary>
    ''' Set only by the CommandButton1 handler when one of its type blocks runs; stays Nothing if
    ''' the form closes any other way.
    ''' </summary>
    Public output As String

    ''' <summary>
    ''' Activity lists fetched once in the Load handler; the CommandButton1 handler indexes them by
    ''' cboNumbers position, so their order is taken to match the order of entries in that combo.
    ''' </summary>
    Private package1Activities As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Extra lists hold activities that come after the standard ones of the same package in
    ''' cboNumbers, which is why their index also subtracts the standard list's Count.
    ''' </summary>
    Private package1ExtraActivities As List(Of Object) = New List(Of Object)
    Private package2Activities As List(Of Object) = New List(Of Object)
    Private package2ExtraActivities As List(Of Object) = New List(Of Object)
    Private package6Activities As List(Of Object) = New List(Of Object)
    Private package7Activities As List(Of Object) = New List(Of Object)
    Private package3Activities As List(Of Object) = New List(Of Object)
    Private package4Activities As List(Of Object) = New List(Of Object)
    Private package5Activities As List(Of Object) = New List(Of Object)

    ''' <summary>
    ''' Read once when the form is built; a cboNumbers entry equal to this text counts as no choice
    ''' and keeps the form open.
    ''' </summary>
    Private promptText As String = DeviceSite.NavigateReference(36431)

    ''' <summary>
    ''' TypeParcel's selection handler is attached after InitializeComponent because the control
    ''' only exists once the designer code has run.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf ResolveDirectory

    End Sub

    ''' <summary>
    ''' Load handler: gate on DatabaseStack, then fill the type list and the activity lists, then
    ''' preselect a type.
    ''' </summary>
    Private Sub ExitCommand(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        If Not DatabaseStack.NavigateReference() Then
            ' The user's answer decides whether the XmlFileDictionary dialog is offered; any other
            ' answer abandons loading and leaves TypeParcel empty.
            Dim userResults As Object = MessageBox.Show(DeviceSite.NavigateReference(10626) & DatabaseStack.pathPosition & DeviceSite.NavigateReference(10339), DeviceSite.NavigateReference(9280), CType(DirectorySet.NavigateReference(151804), MessageBoxButtons), CType(DirectorySet.NavigateReference(151808), MessageBoxIcon))

            If userResults = CType(DirectorySet.NavigateReference(151812), DialogResult) Then
                ' The Using block disposes the dialog once ShowDialog returns; the second
                ' DatabaseStack check below decides whether loading goes on.
                Using loginForm As New XmlFileDictionary()
                    Dim loginResult As DialogResult = loginForm.ShowDialog()
                End Using
            Else
                Exit Sub
            End If
        End If

        AddinManager.acd()

        ' Rechecked after the dialog and acd, so loading stops unless the check now passes.
        If Not DatabaseStack.NavigateReference() Then
            Exit Sub
        End If

        ' The seven entries are added in a fixed order; every index compared against TypeParcel in
        ' this form is a looked-up value and has to stay in step with this order.
        Dim package1Index As Integer = TypeParcel.Items.Add(DeviceSite.NavigateReference(36171))
        Dim package2Index As Integer = TypeParcel.Items.Add(DeviceSite.NavigateReference(36214))
        Dim package3Index As Integer = TypeParcel.Items.Add(DeviceSite.NavigateReference(36231))
        Dim package4Index As Integer = TypeParcel.Items.Add(DeviceSite.NavigateReference(36308))
        Dim package5Index As Integer = TypeParcel.Items.Add(DeviceSite.NavigateReference(48585))
        Dim package6Index As Integer = TypeParcel.Items.Add(DeviceSite.NavigateReference(47790))
        Dim package7Index As Integer = TypeParcel.Items.Add(DeviceSite.NavigateReference(36361))

        ' Lists come from two- or three-argument RegistryContext calls; the three-argument form
        ' takes a Boolean made by comparing a looked-up number with zero.
        Me.package1Activities = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8761), AddinManager.ep(DirectorySet.NavigateReference(151828)))
        Me.package1ExtraActivities = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8761), AddinManager.ep(DirectorySet.NavigateReference(151840)), DirectorySet.NavigateReference(151844) <> 0)
        Me.package3Activities = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8752), AddinManager.ep(DirectorySet.NavigateReference(151856)))
        Me.package4Activities = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8777), AddinManager.ep(DirectorySet.NavigateReference(151868)))
        Me.package2Activities = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8768), AddinManager.ep(DirectorySet.NavigateReference(151880)))
        Me.package2ExtraActivities = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8768), AddinManager.ep(DirectorySet.NavigateReference(151892)), DirectorySet.NavigateReference(151896) <> 0)
        Me.package5Activities = RegistryContext.NavigateReference(DeviceSite.NavigateReference(58684), AddinManager.ep(DirectorySet.NavigateReference(151908)), DirectorySet.NavigateReference(151912) <> 0)
        Me.package6Activities = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8761), AddinManager.ep(DirectorySet.NavigateReference(151924)), DirectorySet.NavigateReference(151928) <> 0)
        Me.package7Activities = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8761), AddinManager.ep(DirectorySet.NavigateReference(151940)), DirectorySet.NavigateReference(151944) <> 0)

        ' The first list in this fixed order whose count exceeds its looked-up limit sets the
        ' initial type, and the Else branch supplies a fallback. Or evaluates both counts.
        ' Changing SelectedIndex raises SelectedIndexChanged, so the handler wired in the
        ' constructor runs here.
        If package1Activities.Count > DirectorySet.NavigateReference(151948) Or package1ExtraActivities.Count > DirectorySet.NavigateReference(151952) Then

            TypeParcel.SelectedIndex = DirectorySet.NavigateReference(151956)

        ElseIf package2Activities.Count > DirectorySet.NavigateReference(151960) Then

            TypeParcel.SelectedIndex = DirectorySet.NavigateReference(151964)

        ElseIf package2ExtraActivities.Count > DirectorySet.NavigateReference(151968) Then

            TypeParcel.SelectedIndex = DirectorySet.NavigateReference(151972)

        ElseIf package3Activities.Count > DirectorySet.NavigateReference(151976) Then

            TypeParcel.SelectedIndex = DirectorySet.NavigateReference(151980)

        ElseIf package4Activities.Count > DirectorySet.NavigateReference(151984) Then

            TypeParcel.SelectedIndex = DirectorySet.NavigateReference(151988)

        ElseIf package5Activities.Count > DirectorySet.NavigateReference(151992) Then

            TypeParcel.SelectedIndex = DirectorySet.NavigateReference(151996)

        ElseIf package6Activities.Count > DirectorySet.NavigateReference(152000) Then

            TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152004)

        ElseIf package7Activities.Count > DirectorySet.NavigateReference(152008) Then

            TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152012)

        Else

            TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152016)

        End If

    End Sub

    Private Sub CopyResource(sender As System.Object, e As System.EventArgs) Handles CommandButton2.Click

        ' Passes the form and the current objectIds, which is still the initial empty list unless
        ' something else filled it.
        MethodLoader.PickEntities(Me, objectIds)
        Me.Close()

    End Sub

    'abort function
    Private Sub Order(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        ' Closes without touching objectIds or output.
        Me.Close()
    End Sub

    Private Sub DisposeEmulator(sender As System.Object, e As System.EventArgs) Handles CommandButton1.Click
        Dim writer As String
        writer = promptText
        ' Comparing the selected item with the prompt text stops the handler before any lookup,
        ' leaving the form open so the user can pick a real entry.
        If cboNumbers.SelectedItem = writer Then

            Exit Sub

        End If

        ' Each type block tests TypeParcel's index on its own instead of through ElseIf; if two
        ' lookups yielded the same index, the later block would overwrite objectIds and output.
        If TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152664) Then 'package 1
            If cboNumbers.SelectedIndex = DirectorySet.NavigateReference(152668) Then ' all
                ' The all choice builds the ids through the one-argument ExitCommand overload
                ' instead of a RegistryContext query.
                objectIds = Me.ExitCommand(AddinManager.ep(DirectorySet.NavigateReference(152680)))
            ElseIf Me.package1Activities.Count >= cboNumbers.SelectedIndex Then
                ' Used while the combo position does not exceed the standard list's Count; the
                ' position minus the looked-up offset selects the activity passed as the last
                ' argument.
                objectIds = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8761), AddinManager.ep(DirectorySet.NavigateReference(152692)), Me.package1Activities(cboNumbers.SelectedIndex - DirectorySet.NavigateReference(152696)))
            Else
                ' Positions past the standard entries index the extra list. For example, if the
                ' offset were 1 and package1Activities held 3 items, position 5 gives 5 - 1 - 3 =
                ' 1, the second extra activity.
                objectIds = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8761), AddinManager.ep(DirectorySet.NavigateReference(152708)), DirectorySet.NavigateReference(152712) <> 0, Me.package1ExtraActivities(cboNumbers.SelectedIndex - DirectorySet.NavigateReference(152716) - Me.package1Activities.Count))
            End If

            ' output is set after the ids, whichever inner branch ran.
            output = AddinManager.ep(DirectorySet.NavigateReference(152728))

        End If

        If TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152732) Then 'package 2
            If cboNumbers.SelectedIndex = DirectorySet.NavigateReference(152736) Then ' all
                objectIds = Me.ExitCommand(AddinManager.ep(DirectorySet.NavigateReference(152748)))
            ElseIf Me.package2Activities.Count >= cboNumbers.SelectedIndex Then
                ' Same mapping as the first package, applied to package2Activities and
                ' package2ExtraActivities.
                objectIds = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8768), AddinManager.ep(DirectorySet.NavigateReference(152760)), Me.package2Activities(cboNumbers.SelectedIndex - DirectorySet.NavigateReference(152764)))
            Else
                objectIds = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8768), AddinManager.ep(DirectorySet.NavigateReference(152776)), DirectorySet.NavigateReference(152780) <> 0, Me.package2ExtraActivities(cboNumbers.SelectedIndex - DirectorySet.NavigateReference(152784) - Me.package2Activities.Count))
            End If

            output = AddinManager.ep(DirectorySet.NavigateReference(152796))

        End If

        ' Only the all choice rebuilds the ids for this type; any other choice keeps objectIds as
        ' it stood, while output is still replaced.
        If TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152800) Then 'package 3
            If cboNumbers.SelectedIndex = DirectorySet.NavigateReference(152804) Then ' all
                objectIds = Me.ExitCommand(AddinManager.ep(DirectorySet.NavigateReference(152816)))
            End If

            output = AddinManager.ep(DirectorySet.NavigateReference(152828))

        End If

        If TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152832) Then
            If cboNumbers.SelectedIndex = DirectorySet.NavigateReference(152836) Then ' all
                objectIds = Me.ExitCommand(AddinManager.ep(DirectorySet.NavigateReference(152848)))
            Else
                ' This type has no extra list, so the offset alone maps the combo position, and
                ' the RegistryContext call takes no Boolean argument.
                objectIds = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8777), AddinManager.ep(DirectorySet.NavigateReference(152860)), Me.package4Activities(cboNumbers.SelectedIndex - DirectorySet.NavigateReference(152864)))
            End If
            output = AddinManager.ep(DirectorySet.NavigateReference(152876))

        End If

        If TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152880) Then
            If cboNumbers.SelectedIndex = DirectorySet.NavigateReference(152884) Then ' all
                objectIds = Me.ExitCommand(AddinManager.ep(DirectorySet.NavigateReference(152896)))
            Else
                ' The remaining single-list types pass the extra Boolean flag, matching how their
                ' lists were fetched in the Load handler.
                objectIds = RegistryContext.NavigateReference(DeviceSite.NavigateReference(58684), AddinManager.ep(DirectorySet.NavigateReference(152908)), DirectorySet.NavigateReference(152912) <> 0, Me.package5Activities(cboNumbers.SelectedIndex - DirectorySet.NavigateReference(152916)))
            End If
            output = AddinManager.ep(DirectorySet.NavigateReference(152928))

        End If

        If TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152932) Then
            If cboNumbers.SelectedIndex = DirectorySet.NavigateReference(152936) Then ' all
                objectIds = Me.ExitCommand(AddinManager.ep(DirectorySet.NavigateReference(152948)))
            Else
                objectIds = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8761), AddinManager.ep(DirectorySet.NavigateReference(152960)), DirectorySet.NavigateReference(152964) <> 0, Me.package6Activities(cboNumbers.SelectedIndex - DirectorySet.NavigateReference(152968)))
            End If
            output = AddinManager.ep(DirectorySet.NavigateReference(152980))

        End If

        If TypeParcel.SelectedIndex = DirectorySet.NavigateReference(152984) Then
            If cboNumbers.SelectedIndex = DirectorySet.NavigateReference(152988) Then ' all
                objectIds = Me.ExitCommand(AddinManager.ep(DirectorySet.NavigateReference(153000)))
            Else
                objectIds = RegistryContext.NavigateReference(DeviceSite.NavigateReference(8761), AddinManager.ep(DirectorySet.NavigateReference(153012)), DirectorySet.NavigateReference(153016) <> 0, Me.package7Activities(cboNumbers.SelectedIndex - DirectorySet.NavigateReference(153020)))
            End If
            output = AddinManager.ep(DirectorySet.NavigateReference(153032))

        End If

        ' Reached after all type blocks, even when none matched; only the prompt check above
        ' leaves the form open.
        Me.Close()

    End Sub

    Private Sub GenerateEditor(sender As System.Object, e As System.EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' Selection changes in cboNumbers trigger nothing here; the choice is read only when
    ''' CommandButton1 is clicked.
    ''' </summary>
    Private Sub UnregisterEmulator(sender As System.Object, e As System.EventArgs) Handles cboNumbers.SelectedIndexChanged

    End Sub


    Private Sub ExtractComponent(sender As System.Object, e As EventArgs) Handles Label1.Click

    End Sub

End Class
