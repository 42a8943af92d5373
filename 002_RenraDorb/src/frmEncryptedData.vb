' Lets the user pick files and one certificate from the current user's personal store, then writes
' a detached CMS signature for each file beside it as a .sgn file. The form-level certificates
' collection is filled by the constructor and by button1. ListSertificates shows one row per
' element in the same order, so its SelectedIndex is used directly as an index into that
' collection. CheckButtons recomputes the button states after every change to either list.
' ButNext_Click signs the files one at a time, shows progress and lets the user stop after a
' failure.
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.Xml
Imports System.IO
Public Class frmEncryptedData
    ''' <summary>
    ''' Shared by the constructor, button1_Click and ButNext_Click; its order must match the rows of
    ''' ListSertificates, because signing indexes it with the list's SelectedIndex.
    ''' </summary>
    Dim certificates As New X509Certificate2Collection

    Public Sub New()
        Me.InitializeComponent()
        Try
            Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
            store.Open(OpenFlags.MaxAllowed)
            Try
                certificates = store.Certificates
                For Each element As X509Certificate2 In certificates

                    ' Each row joins the key algorithm parameters, serial number, subject and
                    ' issuer with no separator; rows are added in collection order to keep the
                    ' index mapping.
                    Dim line As String = element.GetKeyAlgorithmParametersString & element.SerialNumber & element.SubjectName.Name & element.IssuerName.Name
                    Dim elmat As Integer = Me.ListSertificates.Items.Add(line)
                Next

                ' No certificate is preselected, so the user must choose one before signing.
                Me.ListSertificates.SelectedIndex = -1

            Catch ei As Exception
                System.Windows.Forms.MessageBox.Show("Не удалось прочитать сертификаты", "4 - Ошибка шифропровайдера", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Closes the store whether or not reading succeeded; the outer Catch handles a
                ' failure to create or open it.
                store.Close()
            End Try

        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show(ex.Message)
        End Try

    End Sub 'Конструктор

    Private Sub ButDeleteAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButDeleteAll.Click
        Me.ListFiles.Items.Clear()
        Me.CheckButtons()
    End Sub

    ''' <summary>
    ''' Delete and DeleteAll need at least one file, and Next needs at least one file and at least
    ''' one certificate row; whether a certificate is actually selected is not checked here.
    ''' </summary>
    Private Sub CheckButtons()
        If Me.ListFiles.Items.Count >= 1 Then
            Me.ButDeleteAll.Enabled = True
        Else
            Me.ButDeleteAll.Enabled = False
        End If
        If (Me.ListFiles.Items.Count < 1) = False And Me.ListSertificates.Items.Count > 0 And (Me.ListSertificates.Items.Count < 1) = False Then
            Me.ButNext.Enabled = True
        Else
            Me.ButNext.Enabled = False
        End If
        If Me.ListFiles.Items.Count > 0 Then
            Me.ButDelete.Enabled = True
        Else
            Me.ButDelete.Enabled = False
        End If
    End Sub

    Private Sub ButDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButDelete.Click
        ' Does nothing when no file is selected (SelectedIndex -1).
        If Me.ListFiles.SelectedIndex <> -1 Then
            Me.ListFiles.Items.RemoveAt(Me.ListFiles.SelectedIndex)
            Me.CheckButtons()
        End If
    End Sub

    Private Sub ButAddDirectory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButAddDirectory.Click
        Me.folderBrowserDialog1.SelectedPath = ""
        If Me.folderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Dim folderPath As String = Me.folderBrowserDialog1.SelectedPath
            If folderPath <> "" Then
                ' Takes only files directly in the chosen folder; a backslash is appended, so
                ' C:\Data yields paths such as C:\Data\a.txt. Paths already in the list are
                ' skipped by exact string comparison.
                Dim files As String() = System.IO.Directory.GetFiles(folderPath & "\", "*.*", SearchOption.TopDirectoryOnly)
                For Each fileName As String In files
                    If Not Me.ListFiles.Items.Contains(fileName) Then
                        Me.ListFiles.Items.Add(fileName)
                    End If
                Next
            End If
        End If
        Me.CheckButtons()
    End Sub

    Private Sub ButAddFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButAddFiles.Click
        If Me.openFileDialog1.ShowDialog() = DialogResult.OK Then
            For Each fileName As String In Me.openFileDialog1.FileNames
                If Not Me.ListFiles.Items.Contains(fileName) Then
                    Me.ListFiles.Items.Add(fileName)
                End If
            Next
        End If
        Me.CheckButtons()
    End Sub

    Private Sub button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub

    Private Sub button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        Dim loadText As String = "Показать сертификаты"
        Dim clearText As String = "Очистка емулятора"
        Try
            ' The caption acts as the state: the clear caption empties the collection, and the
            ' load caption rereads the store read-only; each then switches to the other caption.
            ' With any other caption the collection is kept, and the list is always rebuilt from
            ' it below.
            If Me.button1.Text = clearText Then
                certificates = New X509Certificate2Collection
                Me.button1.Text = loadText
            ElseIf Me.button1.Text = loadText Then
                Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
                store.Open(OpenFlags.ReadOnly)
                certificates = store.Certificates
                store.Close()
                Me.button1.Text = clearText
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.ListSertificates.Items.Clear()
        Try
            For Each element As X509Certificate2 In certificates
                Dim line As String = element.GetKeyAlgorithmParametersString & element.SerialNumber & element.SubjectName.Name & element.IssuerName.Name
                Me.ListSertificates.Items.Add(line)
            Next
            Me.ListSertificates.SelectedIndex = -1
        Catch ex As Exception
            MessageBox.Show("Не удалось прочитать сертификаты", "4 - Ошибка шифропровайдера", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.CheckButtons()
    End Sub

    Private Sub ButNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButNext.Click
        Me.progressBar1.Visible = True
        Me.progressBar1.Minimum = 0
        Me.progressBar1.Maximum = Me.ListFiles.Items.Count
        Me.progressBar1.Value = 0
        Me.progressBar1.Visible = True
        Me.ButNext.Enabled = False
        Me.ButDeleteAll.Enabled = False
        Me.ButDelete.Enabled = False
        Dim signedCount As Long = 0
        ' Each file is signed inside its own Try, so a failure shows the error with OK to continue
        ' or Cancel to stop the loop.
        For index As Integer = 0 To Me.ListFiles.Items.Count - 1
            Try
                ' Lets the form repaint and the progress bar update between files.
                Application.DoEvents()
                Dim data As Byte() = System.IO.File.ReadAllBytes(CStr(Me.ListFiles.Items(index)))
                ' The selected certificate is found again by thumbprint in a freshly opened store.
                ' With no selection the index -1 raises an error that is reported for each file,
                ' and an empty Find result makes found(0) fail the same way.
                Dim thumbprint As String = certificates(Me.ListSertificates.SelectedIndex).Thumbprint
                Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
                store.Open(OpenFlags.ReadOnly)
                Dim found As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByThumbprint, thumbprint, False)
                store.Close()
                Dim content As New ContentInfo(data)
                ' True makes the signature detached, so the .sgn output holds the signature and
                ' signer data but not the file content; verifying it needs the original file.
                Dim cms As New SignedCms(content, True)
                Dim signer As New CmsSigner(found(0))
                ' Adds the current time as a signed attribute.
                signer.SignedAttributes.Add(New Pkcs9SigningTime())
                ' False allows the provider to show a prompt, such as a PIN request, if the
                ' private key needs one.
                cms.ComputeSignature(signer, False)
                Dim signature As Byte() = cms.Encode()
                ' Writes beside the source, so a.txt gives a.txt.sgn and any existing file of that
                ' name is overwritten.
                System.IO.File.WriteAllBytes(CStr(Me.ListFiles.Items(index)) & ".sgn", signature)
                signedCount += 1
            Catch ex As Exception
                Dim result As Object = MessageBox.Show(ex.Message, "4 - Ошибка шифропровайдера", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                If result = DialogResult.Cancel Then
                    Exit For
                End If
            End Try
            ' Failed files also advance the bar, except the one on which Cancel was chosen.
            Me.progressBar1.Value += 1
        Next
        ' Success is reported only when every listed file was signed; for example, 5 files with
        ' one failure give signedCount 4 and the warning.
        If signedCount = Me.ListFiles.Items.Count Then
            MessageBox.Show("Все файлы успешно подписаны" & DatabaseStack.pathPosition & "Подписано файлов: " & signedCount.ToString, "4 - Ошибка шифропровайдера", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Подписаны не все файлы" & DatabaseStack.pathPosition & "Подписано файлов: " & signedCount.ToString, "4 - Ошибка шифропровайдера", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Me.progressBar1.Visible = False
        Me.CheckButtons()
    End Sub

    Private Sub ListFiles_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListFiles.MouseMove
        Dim index As Integer
        Dim tipText As String = ""
        ' IndexFromPoint returns -1 when the pointer is over no item, which clears the tooltip;
        ' otherwise the tooltip shows the full path, even if it is wider than the list.
        index = Me.ListFiles.IndexFromPoint(e.Location)
        If (index < 0) = False And index < Me.ListFiles.Items.Count Then
            tipText = CStr(Me.ListFiles.Items(index))
        End If
        Me.ToolTip1.SetToolTip(Me.ListFiles, tipText)
    End Sub

    Private Sub ListSertificates_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListSertificates.MouseMove
        Dim index As Integer
        Dim tipText As String = ""
        ' Same check as for the file list, showing the full certificate row.
        index = Me.ListSertificates.IndexFromPoint(e.Location)
        If (index < 0) = False And index < Me.ListSertificates.Items.Count Then
            tipText = CStr(Me.ListSertificates.Items(index))
        End If
        Me.ToolTip1.SetToolTip(Me.ListSertificates, tipText)
    End Sub

End Class
