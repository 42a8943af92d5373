Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class ActivityResolver
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This starts as an empty list and is replaced when an item is confirmed.
    ''' </summary>
    Public xb As List(Of ObjectId) = New List(Of ObjectId)
    Public xc As String
    Private primaryItems As List(Of Object) = New List(Of Object)()
    Private secondaryItems As List(Of Object) = New List(Of Object)()
    Private typeItems As List(Of Object) = New List(Of Object)()
    Private outputID As List(Of Object) = New List(Of Object)()
    Private urlInstance As List(Of Object) = New List(Of Object)()
    Private optionsInstance As List(Of Object) = New List(Of Object)()
    Private wrapperSet As List(Of Object) = New List(Of Object)()
    Private urlID As List(Of Object) = New List(Of Object)()
    Private windowHeader As List(Of Object) = New List(Of Object)()
    Private placeholderText As String = OutlineProvider.ReduceProject(36238)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The handler is attached here, before Load runs, so the SelectedIndex set during Load
        ' already raises QuoteDialog.
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf QuoteDialog
    End Sub

    Private Sub EditCommand(ByVal o As Object, ByVal x As EventArgs) Handles MyBase.Load
        Dim y As Object
        If Not TemplateScope.ReduceProject() Then
            y = MessageBox.Show(CStr(OutlineProvider.ReduceProject(15238) & TemplateScope.lockInitialized & OutlineProvider.ReduceProject(14951)), OutlineProvider.ReduceProject(13905), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If y = DialogResult.Yes Then
                Dim result As DialogResult = New StreamLayout().ShowDialog()
            Else
                Exit Sub
            End If

        End If
        ContextDictionary.acm()
        ' This is checked again because the registration dialog may have changed the state. If the
        ' add-in is still unregistered, the lists stay empty and no type is selected.
        If TemplateScope.ReduceProject() Then
            ' The seven entries must be added in this order, before any SelectedIndex is set.
            ' Their positions 0 to 6 are the type numbers that DeployNode tests.
            Dim item0 As Integer = TypeParcel.Items.Add(OutlineProvider.ReduceProject(35978))
            Dim item1 As Integer = TypeParcel.Items.Add(OutlineProvider.ReduceProject(36021))
            Dim item2 As Integer = TypeParcel.Items.Add(OutlineProvider.ReduceProject(36038))
            Dim item3 As Integer = TypeParcel.Items.Add(OutlineProvider.ReduceProject(36115))
            Dim item4 As Integer = TypeParcel.Items.Add(OutlineProvider.ReduceProject(48407))
            Dim item5 As Integer = TypeParcel.Items.Add(OutlineProvider.ReduceProject(47612))
            Dim item6 As Integer = TypeParcel.Items.Add(OutlineProvider.ReduceProject(36168))

            Me.primaryItems = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ContextDictionary.fp(0))
            Me.secondaryItems = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ContextDictionary.fp(0), True)
            Me.wrapperSet = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13377), ContextDictionary.fp(0))
            Me.urlID = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13402), ContextDictionary.fp(0))
            Me.typeItems = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ContextDictionary.fp(0))
            Me.outputID = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ContextDictionary.fp(0), True)
            Me.windowHeader = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(58506), ContextDictionary.fp(0), True)
            Me.urlInstance = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ContextDictionary.fp(0), True)
            Me.optionsInstance = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ContextDictionary.fp(0), True)

            ' The first non-empty group decides the initial type, and type 0 is the fallback.
            ' Pairs that share a query key, such as primary and secondary, map to the same type.
            If Me.primaryItems.Count > 0 Or Me.secondaryItems.Count > 0 Then
                TypeParcel.SelectedIndex = 0

            ElseIf Me.typeItems.Count > 0 Then

                TypeParcel.SelectedIndex = 1

            ElseIf Me.outputID.Count > 0 Then

                TypeParcel.SelectedIndex = 1
            ElseIf Me.wrapperSet.Count > 0 Then

                TypeParcel.SelectedIndex = 2

            ElseIf Me.urlID.Count > 0 Then

                TypeParcel.SelectedIndex = 3
            ElseIf Me.windowHeader.Count > 0 Then

                TypeParcel.SelectedIndex = 4
            ElseIf Me.urlInstance.Count > 0 Then

                TypeParcel.SelectedIndex = 5
            ElseIf Me.optionsInstance.Count > 0 Then

                TypeParcel.SelectedIndex = 6
            Else
                TypeParcel.SelectedIndex = 0

            End If

        End If
    End Sub

    Private Sub DisableServer(ByVal o As Object, ByVal x As EventArgs) Handles CommandButton2.Click
        DriveContext.ReduceProject(Me, xb)

        DeviceAttribute.ReduceProject(Me)
    End Sub

    Private Sub Attach(ByVal o As Object, ByVal x As EventArgs) Handles Button3.Click
        DeviceAttribute.ReduceProject(Me)
    End Sub

    Private Sub DeployNode(ByVal o As Object, ByVal x As EventArgs) Handles CommandButton1.Click
        ' Choosing the placeholder returns before any item is recorded, so the dialog stays open
        ' and xb and xc keep their earlier values.
        If cboNumbers.SelectedItem = placeholderText Then Return
        If cboNumbers.SelectedIndex < 0 Then Return

        If TypeParcel.SelectedIndex = 0 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.xb = Me.EditCommand(ContextDictionary.fp(0))

            ElseIf Me.primaryItems.Count >= cboNumbers.SelectedIndex Then
                Me.xb = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ContextDictionary.fp(0), ProjectManager.ReduceProject(primaryItems(cboNumbers.SelectedIndex - 1)))

            Else
                Me.xb = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ContextDictionary.fp(0), True, CStr(secondaryItems(cboNumbers.SelectedIndex - 1 - Me.primaryItems.Count)))
            End If
            ' This records the current item that goes with the objects gathered in xb.
            Me.xc = CStr(ContextDictionary.fp(0))
        End If

        If TypeParcel.SelectedIndex = 1 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.xb = Me.EditCommand(ContextDictionary.fp(0))

            ElseIf Me.typeItems.Count >= cboNumbers.SelectedIndex Then
                Me.xb = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ContextDictionary.fp(0), ProjectManager.ReduceProject(typeItems(cboNumbers.SelectedIndex - 1)))

            Else
                Me.xb = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13393), ContextDictionary.fp(0), True, CStr(outputID(cboNumbers.SelectedIndex - 1 - Me.typeItems.Count)))
            End If
            Me.xc = CStr(ContextDictionary.fp(0))
        End If

        If TypeParcel.SelectedIndex = 2 Then
            ' For type 2, only index 0 loads objects. Any other index leaves xb unchanged but
            ' still sets xc.
            If cboNumbers.SelectedIndex = 0 Then
                Me.xb = Me.EditCommand(ContextDictionary.fp(0))
            End If
            Me.xc = CStr(ContextDictionary.fp(0))
        End If

        If TypeParcel.SelectedIndex = 3 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.xb = Me.EditCommand(ContextDictionary.fp(0))
            Else
                Me.xb = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13402), ContextDictionary.fp(0), ProjectManager.ReduceProject(urlID(cboNumbers.SelectedIndex - 1)))
            End If
            Me.xc = CStr(ContextDictionary.fp(0))
        End If

        ' Types 4, 5 and 6 each query with the key their list was loaded with, 58506 for
        ' windowHeader and 13386 for urlInstance and optionsInstance.
        If TypeParcel.SelectedIndex = 4 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.xb = Me.EditCommand(ContextDictionary.fp(0))
            Else
                Me.xb = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(58506), ContextDictionary.fp(0), True, CStr(windowHeader(cboNumbers.SelectedIndex - 1)))
            End If
            Me.xc = CStr(ContextDictionary.fp(0))
        End If

        If TypeParcel.SelectedIndex = 5 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.xb = Me.EditCommand(ContextDictionary.fp(0))
            Else
                Me.xb = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ContextDictionary.fp(0), True, CStr(urlInstance(cboNumbers.SelectedIndex - 1)))
            End If
            Me.xc = CStr(ContextDictionary.fp(0))
        End If

        If TypeParcel.SelectedIndex = 6 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.xb = Me.EditCommand(ContextDictionary.fp(0))
            Else
                Me.xb = RegistryFactory.ReduceProject(OutlineProvider.ReduceProject(13386), ContextDictionary.fp(0), True, CStr(optionsInstance(cboNumbers.SelectedIndex - 1)))
            End If
            Me.xc = CStr(ContextDictionary.fp(0))
        End If

        ' This runs after every branch. If no type is selected, none of the branches above run and
        ' xb keeps its previous contents.
        DeviceAttribute.ReduceProject(Me)
    End Sub

    Private Sub OpenServer(ByVal o As Object, ByVal x As EventArgs) Handles Label2.Click

    End Sub

    Private Sub FormatActivator(ByVal o As Object, ByVal x As EventArgs) Handles cboNumbers.SelectedIndexChanged

    End Sub

    Private Sub BuildPackage(ByVal o As Object, ByVal x As EventArgs) Handles Label1.Click

    End Sub
End Class
