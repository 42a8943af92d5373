Imports System.IO
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates

Partial Public Class frmEncryptedData
    ''' <summary>
    ''' Shared by the constructor, button1_Click and ButNext_Click; its item order must match
    ''' ListSertificates, since signing looks up a certificate by the selected list index.
    ''' </summary>
    Private collectionCertificates As X509Certificate2Collection = New X509Certificate2Collection()

    Public Sub New()
        InitializeComponent()

        Try

            '' Открываем доступ к списку сертификатов.
            Dim certStore As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
            ' OpenExistingOnly makes Open throw if the store does not exist; the outer Catch then
            ' shows the raw exception message.
            certStore.Open(OpenFlags.ReadOnly Or OpenFlags.OpenExistingOnly)

            Try

                collectionCertificates = certStore.Certificates
                certStore.Close()

                Dim objEnumerator As X509Certificate2Enumerator = collectionCertificates.GetEnumerator()
                Dim objCert As X509Certificate2
                While objEnumerator.MoveNext()
                    objCert = objEnumerator.Current
                    Dim sAlert As String
                    ' The list text joins subject, issuer and both dates with no separator, so it
                    ' is for display only and is never parsed back.
                    sAlert = (objCert.Subject & objCert.Issuer &
                              objCert.GetEffectiveDateString() & objCert.GetExpirationDateString())

                    Dim int As Integer = ListSertificates.Items.Add(sAlert)
                End While
                ' With an empty store, index 0 is out of range, so this throws and the inner Catch
                ' shows the certificate-list error instead.
                ListSertificates.SelectedIndex = 0

            Catch ex As Exception
                MessageBox.Show("Не удалось получить список сертификатов.", MESSAGE_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            Dim objErr As Exception = CType(ex, Exception)
            Dim DialogResult1 As DialogResult = MessageBox.Show(objErr.Message)
        End Try
    End Sub

    Private Sub ButDeleteAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButDeleteAll.Click
        ListFiles.Items.Clear()
        UpdateButtons()
    End Sub

    Private Sub UpdateButtons()
        If ListFiles.Items.Count >= 1 Then
            ButDeleteAll.Enabled = True
        Else
            ButDeleteAll.Enabled = False
        End If
        ' Reduces to "at least one file and at least one certificate": for example, 2 files and 0
        ' certificates leave ButNext disabled.
        If (ListFiles.Items.Count < 1) = False And ListSertificates.Items.Count > 0 And (ListSertificates.Items.Count < 1) = False Then
            ButNext.Enabled = True
        Else
            ButNext.Enabled = False
        End If
        If ListFiles.Items.Count > 0 Then
            ButDelete.Enabled = True
        Else
            ButDelete.Enabled = False
        End If
    End Sub

    Private Sub ButDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButDelete.Click
        If ListFiles.SelectedIndex <> -1 Then
            ListFiles.Items.RemoveAt(ListFiles.SelectedIndex)
            UpdateButtons()
        End If
    End Sub

    Private Sub ButAddDirectory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButAddDirectory.Click
        ' Clearing the path first lets an empty SelectedPath after OK be treated as no folder
        ' chosen.
        folderBrowserDialog1.SelectedPath = ""
        If folderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Dim folderPath As String = folderBrowserDialog1.SelectedPath
            If folderPath <> "" Then
                ' Only files directly in the folder are added, not subfolders; the Contains check
                ' skips any path that is already listed as exactly the same string.
                Dim files As String() = Directory.GetFiles(folderPath & "\", "*.*", SearchOption.TopDirectoryOnly)
                For Each fileName As String In files
                    If Not ListFiles.Items.Contains(fileName) Then
                        Dim index As Integer = ListFiles.Items.Add(fileName)
                    End If
                Next
            End If
        End If
        UpdateButtons()
    End Sub

    Private Sub ButAddFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButAddFiles.Click
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            For Each fileName As String In openFileDialog1.FileNames
                If Not ListFiles.Items.Contains(fileName) Then
                    Dim index As Integer = ListFiles.Items.Add(fileName)
                End If
            Next
        End If
        UpdateButtons()
    End Sub

    Private Sub button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub

    Private Sub button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        Dim tokenText As String = "Токен"
        Dim storeText As String = "button1"
        Try
            ' Toggles on the button's current caption: "button1" empties the collection, while
            ' "Токен" reloads it from the store; any other caption changes nothing, and the list
            ' is rebuilt either way.
            If button1.Text = storeText Then
                collectionCertificates = New X509Certificate2Collection()
                button1.Text = tokenText
            ElseIf button1.Text = tokenText Then
                Dim certStore As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                certStore.Open(OpenFlags.ReadOnly Or OpenFlags.OpenExistingOnly)
                collectionCertificates = certStore.Certificates
                certStore.Close()
                button1.Text = storeText
            End If
        Catch ex As Exception
            Dim objErr As Exception = ex
            Dim DialogResult1 As DialogResult = MessageBox.Show(objErr.Message)
        End Try

        ListSertificates.Items.Clear()
        Try
            Dim objCert As X509Certificate
            Dim sAlert As String
            Dim objEnumerator As X509Certificate2Enumerator = collectionCertificates.GetEnumerator()
            While objEnumerator.MoveNext()
                objCert = objEnumerator.Current
                sAlert = (objCert.Subject & objCert.Issuer &
                          objCert.GetEffectiveDateString() & objCert.GetExpirationDateString())
                Dim int As Integer = ListSertificates.Items.Add(sAlert)
            End While
            ' If the collection was just emptied, this throws and the error message is shown,
            ' leaving ListSertificates empty.
            ListSertificates.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show("Не удалось получить список сертификатов.", MESSAGE_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        UpdateButtons()
    End Sub

    Private Sub ButNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButNext.Click
        progressBar1.Visible = True
        progressBar1.Minimum = 0
        progressBar1.Maximum = ListFiles.Items.Count
        progressBar1.Value = 0
        progressBar1.Visible = True
        ' These buttons are disabled because Application.DoEvents inside the loop still processes
        ' clicks; UpdateButtons restores them at the end.
        ButNext.Enabled = False
        ButDeleteAll.Enabled = False
        ButDelete.Enabled = False
        Dim signedCount As Long = 0

        For i As Integer = 0 To ListFiles.Items.Count - 1
            Dim certificates As X509Certificate2Collection
            Dim signer As CmsSigner
            Dim content As ContentInfo
            Dim encoded As Byte()
            Dim thumbprint As String
            Dim fileBytes As Byte()
            Dim signedCms As SignedCms
            Dim certStore As X509Store
            Dim answer As Object
            Dim objErr As Exception
            Try
                Application.DoEvents()
                fileBytes = File.ReadAllBytes(CStr(ListFiles.Items(i)))
                certStore = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                certStore.Open(OpenFlags.ReadOnly Or OpenFlags.OpenExistingOnly)
                ' The thumbprint is found by list position; the store is then searched again, with
                ' validOnly False, so expired or untrusted certificates still match. If nothing is
                ' selected or found, indexing throws and the Catch below handles it.
                thumbprint = collectionCertificates(ListSertificates.SelectedIndex).Thumbprint
                certificates = certStore.Certificates.Find(X509FindType.FindByThumbprint, thumbprint, False)
                certStore.Close()
                content = New ContentInfo(fileBytes)
                ' Detached mode: the .sig file holds only the signature, and the original file is
                ' needed to verify it.
                signedCms = New SignedCms(content, True)
                signer = New CmsSigner(certificates(0))
                ' Adds the signing time to the signed attributes, so it is covered by the
                ' signature.
                Dim attributeIndex As Integer = signer.SignedAttributes.Add(New Pkcs9SigningTime())
                ' Passing False for silent allows the provider to show its own prompt, such as a
                ' PIN request, if it needs one.
                signedCms.ComputeSignature(signer, False)
                encoded = signedCms.Encode()
                File.WriteAllBytes(CStr(ListFiles.Items(i)) & ".sig", encoded)
                signedCount = signedCount + 1
            Catch ex As Exception
                objErr = ex
                answer = MessageBox.Show(objErr.Message, MESSAGE_TITLE, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                ' Cancel stops the whole run and skips the progress increment for this file; OK
                ' moves on to the next file.
                If answer = DialogResult.Cancel Then
                    Exit For
                End If
            End Try
            progressBar1.Value += 1
        Next

        ' Any failure makes the counts differ: for example, with 3 files where one fails and the
        ' user presses OK, signedCount is 2 and the warning is shown.
        If signedCount = ListFiles.Items.Count Then
            Dim DialogResult1 As DialogResult = MessageBox.Show("Все файлы подписаны. Подписант: " & SharedState.UserName & ". Количество файлов: " & signedCount.ToString(), MESSAGE_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim DialogResult2 As DialogResult = MessageBox.Show("Подписаны не все файлы. Подписант: " & SharedState.UserName & ". Количество файлов: " & signedCount.ToString(), MESSAGE_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        progressBar1.Visible = False
        UpdateButtons()
    End Sub

    ''' <summary>
    ''' The tooltip shows the full path under the cursor, since long entries may be cut off;
    ''' IndexFromPoint returns -1 outside items, which clears the tooltip.
    ''' </summary>
    Private Sub ListFiles_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListFiles.MouseMove
        Dim index As Integer
        Dim tipText As String = ""
        index = ListFiles.IndexFromPoint(e.Location)
        If (index < 0) = False And index < ListFiles.Items.Count Then
            tipText = CStr(ListFiles.Items(index))
        End If
        ToolTip1.SetToolTip(ListFiles, tipText)
    End Sub

    ''' <summary>
    ''' Works the same way as the file list, so the full concatenated certificate text can be read
    ''' on hover.
    ''' </summary>
    Private Sub ListSertificates_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListSertificates.MouseMove
        Dim index As Integer
        Dim tipText As String = ""
        index = ListSertificates.IndexFromPoint(e.Location)
        If (index < 0) = False And index < ListSertificates.Items.Count Then
            tipText = CStr(ListSertificates.Items(index))
        End If
        ToolTip1.SetToolTip(ListSertificates, tipText)
    End Sub

End Class
