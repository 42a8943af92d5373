' Builds the abut-and-owner form, checking registration first and offering the ProjectService
' dialog once before giving up. It then ensures the first layer in GlobalData.LayerList exists,
' gathers that layer's object ids, opens each for read in one transaction on the active document,
' and fills the land category list. The public test flag is set false on construction, true by
' btnAbutOwnClose and false by btnAbutOwnOK, so a caller can read it after the form closes to tell
' which button closed it.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

Public Class frmAbutOwn
    Public test = False
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        test = False

        Dim selAll As New List(Of ObjectId)
        Dim points As New List(Of Integer)
        Dim pointSequence As New List(Of Object)
        Dim layerName As String

        If Not Registration.CheckRegistration() Then
            Dim qry As DialogResult
            qry = MessageBox.Show("No lines added in KAD file. " & Registration.StatusText & ".", _
                                 "Information", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
            If qry <> DialogResult.OK Then
                Exit Sub
            End If
            Dim regResult As DialogResult = New ProjectService().ShowDialog()
        End If

        ' Registration is checked again after the dialog; if it still fails, the constructor
        ' returns before the combo box is filled, so the list stays empty.
        If Not Registration.CheckRegistration() Then
            Exit Sub
        End If

        ' LayerList must hold at least one entry, or indexing 0 throws.
        layerName = CStr(GlobalData.LayerList(0))
        AssistantCollection.CreateLayer(layerName)
        selAll = LayerTools.GetLayerObjects(layerName)

        Dim Kadid(), NamaSebelum(), NamaSelepas(), Pemilik(), Alamat(), Kadid1() As String
        Kadid = New String() {}
        NamaSebelum = New String() {}
        NamaSelepas = New String() {}
        Pemilik = New String() {}
        Alamat = New String() {}
        Kadid1 = New String() {}
        Dim sld As Boolean = True
        Dim Pamparan As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = Pamparan.Database
        Using acTrans As Transaction = db.TransactionManager.StartTransaction()
            For Each ID As ObjectId In selAll
                Dim ent1 As Entity = CType(acTrans.GetObject(ID, OpenMode.ForRead), Entity)
            Next
            acTrans.Commit()
        End Using

        cboLandCategory.Items.Add("")
        cboLandCategory.Items.Add("ROW")
        cboLandCategory.Items.Add("EDA/RDA")
        cboLandCategory.Items.Add("NAD")
        cboLandCategory.Items.Add("SWA/WA")
        cboLandCategory.Items.Add("RWA/NWA")
        cboLandCategory.Items.Add("LCA")
        cboLandCategory.Items.Add("OSGA")
        cboLandCategory.Items.Add("RSV")
        cboLandCategory.Items.Add("OTHERS")
        ' Index 0 is the blank entry, so no category starts selected.
        cboLandCategory.SelectedIndex = 0
    End Sub

    Private Sub GetEntityPoints(ByVal Idss As ObjectId, ByRef points As List(Of Integer), ByRef pointSequence As List(Of Object))
    End Sub

    Private Sub AbutAndOwner(ByVal sender As Object, ByVal e As EventArgs) Handles btnAbutOwnClose.Click
        test = True
        Me.Close()
    End Sub

    Private Sub BtnAbutOwnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAbutOwnOK.Click
        test = False
        Me.Close()
    End Sub

End Class
