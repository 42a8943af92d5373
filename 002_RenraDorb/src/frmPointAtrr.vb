''' <summary>
''' Dialog that fills three combo boxes with blank entries, selects the first entry of each, and
''' reports through isOK which button closed it.
''' </summary>
Public Class frmPointAtrr
    ''' <summary>
    ''' Set to True only by Button1 and reset to False by the constructor and Button2.
    ''' </summary>
    Public isOK As Boolean = False
    Public Sub New()
        ' Этот вызов является обязательным для конструктора.
        InitializeComponent()
        ' Add returns the new item's position, so these six entries take indexes 0 through 5.
        Dim path_Index As Integer = Cbo_Geopoint_Opred.Items.Add("")
        Dim PatrulsType_Index As Integer = Cbo_Geopoint_Opred.Items.Add("")
        Dim PatrulsPeriodType_Index As Integer = Cbo_Geopoint_Opred.Items.Add("")

        Dim Dangr_Index As Integer = Cbo_Geopoint_Opred.Items.Add("")
        Dim GpO_Index As Integer = Cbo_Geopoint_Opred.Items.Add("")
        Dim GpO_KodId_Index As Integer = Cbo_Geopoint_Opred.Items.Add("")
        ' Index 0 is valid because the lines above added items first.
        Cbo_Geopoint_Opred.SelectedIndex = 0


        Dim Null_Index As Integer = CboPatrZakr.Items.Add("")
        Dim TimeS_Index As Integer = CboPatrZakr.Items.Add("")
        Dim All_Index As Integer = CboPatrZakr.Items.Add("")
        CboPatrZakr.SelectedIndex = 0


        Dim Categ_Point_Index As Integer = CboPatrType.Items.Add("")
        Dim Categ_Line_Index As Integer = CboPatrType.Items.Add("")
        CboPatrType.SelectedIndex = 0

        Me.isOK = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        ' This assignment still runs after Close returns, so the flag is set once the form has
        ' closed.
        isOK = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        isOK = False
    End Sub
End Class
