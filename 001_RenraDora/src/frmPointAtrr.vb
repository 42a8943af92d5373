''' <summary>
''' Dialog form that fills three combo boxes with fixed choices, pre-selects the first entry in
''' each, and records in va which of its two buttons closed it.
''' </summary>
Public Class frmPointAtrr

    ''' <summary>
    ''' Stays False unless Button1 closes the form.
    ''' </summary>
    Public va As Boolean = False

    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        InitializeComponent()

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        Cbo_Geopoint_Opred.Items.Add("Определяется по углам поворота")
        Cbo_Geopoint_Opred.Items.Add("Определяется по табличным координатам")
        Cbo_Geopoint_Opred.Items.Add("Записывается координаты в табличной части журнала работ")
        Cbo_Geopoint_Opred.Items.Add("Записывается координаты исходного пункта мерзлоты")
        Cbo_Geopoint_Opred.Items.Add("")
        Cbo_Geopoint_Opred.Items.Add("")
        ' Selecting index 0 right after filling shows the first choice rather than a blank box.
        Cbo_Geopoint_Opred.SelectedIndex = 0
        CboPatrZakr.Items.Add("")
        CboPatrZakr.Items.Add("")
        CboPatrZakr.Items.Add("")
        CboPatrZakr.SelectedIndex = 0
        CboPatrType.Items.Add("")
        CboPatrType.Items.Add("")
        CboPatrType.SelectedIndex = 0
        va = False

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        ' Close does not end this handler, so va is still set after it returns.
        va = True
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        va = False
    End Sub

End Class
