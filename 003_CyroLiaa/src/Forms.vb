' Small forms that the files open.

''' <summary>The dialog shown where a job needs the licence and it is not there.</summary>
Friend Class ToolboxSite
    Inherits System.Windows.Forms.Form
    Friend WithEvents OkButton As System.Windows.Forms.Button

    Public Sub New()
        OkButton = New System.Windows.Forms.Button With {.Text = "OK", .DialogResult = System.Windows.Forms.DialogResult.OK, .Dock = System.Windows.Forms.DockStyle.Bottom}
        Controls.Add(OkButton)
        AcceptButton = OkButton
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        ClientSize = New System.Drawing.Size(300, 80)
    End Sub
End Class

''' <summary>The report of a job: a caption over a read-only text.</summary>
Friend Class FormContext
    Inherits System.Windows.Forms.Form
    Private ReadOnly caption As System.Windows.Forms.Label
    Private ReadOnly report As System.Windows.Forms.TextBox

    Public Sub New()
        report = New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = System.Windows.Forms.ScrollBars.Both, .Dock = System.Windows.Forms.DockStyle.Fill}
        caption = New System.Windows.Forms.Label With {.Dock = System.Windows.Forms.DockStyle.Top, .AutoSize = False, .Height = 40}
        Controls.Add(report)
        Controls.Add(caption)
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        ClientSize = New System.Drawing.Size(480, 360)
    End Sub

    ''' <summary>The text box that holds the report.</summary>
    Friend Function UncheckView() As System.Windows.Forms.TextBox
        Return report
    End Function

    ''' <summary>The caption above the report.</summary>
    Friend Function ReduceProject() As System.Windows.Forms.Label
        Return caption
    End Function
End Class

''' <summary>Rumb_clean_param's form: no form of the project fits it, so opening it says so.</summary>
Friend Class DeviceConverter
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Throw New NotSupportedException("Rumb_clean_param")
    End Sub
End Class

''' <summary>The progress window of long jobs: a bar, and a Cancel button that sets ve.</summary>
Friend Class SymbolContext
    Inherits System.Windows.Forms.Form
    Friend ve As Boolean
    Private ReadOnly bar As System.Windows.Forms.ProgressBar
    Private WithEvents CancelButton1 As System.Windows.Forms.Button

    Public Sub New()
        bar = New System.Windows.Forms.ProgressBar With {.Dock = System.Windows.Forms.DockStyle.Top}
        CancelButton1 = New System.Windows.Forms.Button With {.Text = "Cancel", .Dock = System.Windows.Forms.DockStyle.Bottom}
        Controls.Add(bar)
        Controls.Add(CancelButton1)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        ClientSize = New System.Drawing.Size(320, 60)
    End Sub

    ''' <summary>The progress bar.</summary>
    Friend Function CloneMemory() As System.Windows.Forms.ProgressBar
        Return bar
    End Function

    Private Sub CancelButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton1.Click
        ve = True
    End Sub
End Class
