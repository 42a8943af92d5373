Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Security.Cryptography.XML
Imports System.Security.Cryptography.Pkcs
Imports RenraDor.Mod
Imports System.Runtime.InteropServices

Partial Public Class ControlTable

    Private certs As X509Certificate2Collection = New X509Certificate2Collection()

    Sub New()

        MyBase.New()

        '此调用是Windows窗体设计器所必需的。
        InitializeComponent()

        '请在InitializeComponent()调用之后添加所有初始化
        Dim store As X509Store
        Try
            store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
            store.Open(OpenFlags.ReadOnly)

            Try
                certs = store.Certificates
                For Each cert As X509Certificate2 In certs
                    Dim certstr2 As String = cert.FriendlyName & cert.SerialNumber & cert.SubjectName.Name & cert.IssuerName.Name
                    Me.ListSertificates.Items.Add(certstr2)
                Next
                Me.ListSertificates.SelectedIndex = 0
            Catch e As Exception

                Dim exUIResult As DialogResult = MessageBox.Show("未找到可用的数字证书", "QuaberiaCAD", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

            End Try
            store.Close()

        Catch ex As Exception

            Dim exUIResult As DialogResult = MessageBox.Show(ex.ToString)

        End Try

    End Sub

    Private Sub button2_Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub

    Private Sub ButDeleteAll_Click(sender As Object, e As EventArgs) Handles ButDeleteAll.Click
        ListFiles.Items.Clear()
        UpdateButtons()
    End Sub

    Private Sub UpdateButtons()
        If ListFiles.Items.Count >= 1 Then
            ButDeleteAll.Enabled = True
        Else
            ButDeleteAll.Enabled = False
        End If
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

    Private Sub ButDelete_Click(sender As Object, e As EventArgs) Handles ButDelete.Click
        If ListFiles.SelectedIndex <> -1 Then
            ListFiles.Items.RemoveAt(ListFiles.SelectedIndex)
            UpdateButtons()
        End If
    End Sub

    Private Sub ButAddDirectory_Click(sender As Object, e As EventArgs) Handles ButAddDirectory.Click
        folderBrowserDialog1.SelectedPath = ""
        If folderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Dim folderPath As String = folderBrowserDialog1.SelectedPath
            If folderPath <> "" Then
                Dim files As String() = System.IO.Directory.GetFiles(folderPath & "\", "*.*", SearchOption.AllDirectories)
                For Each fileName As String In files
                    If Not ListFiles.Items.Contains(fileName) Then
                        ListFiles.Items.Add(fileName)
                    End If
                Next
            End If
        End If
        UpdateButtons()
    End Sub

    Private Sub ButAddFiles_Click(sender As Object, e As EventArgs) Handles ButAddFiles.Click
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            For Each fileName As String In openFileDialog1.FileNames
                If Not ListFiles.Items.Contains(fileName) Then
                    ListFiles.Items.Add(fileName)
                End If
            Next
        End If
        UpdateButtons()
    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        Dim loadText As String = "加载证书"
        Dim cancelText As String = "取消"
        Try
            If button1.Text = cancelText Then
                certs = New X509Certificate2Collection()
                button1.Text = loadText
            ElseIf button1.Text = loadText Then
                Dim store As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                store.Open(OpenFlags.ReadOnly)
                certs = store.Certificates
                store.Close()
                button1.Text = cancelText
            End If
        Catch ex As Exception
            Dim exUIResult As DialogResult = MessageBox.Show(ex.ToString)
        End Try

        ListSertificates.Items.Clear()
        Try
            Dim cert As X509Certificate2
            Dim certstr2 As String
            For Each cert In certs
                certstr2 = cert.FriendlyName & cert.SerialNumber & cert.SubjectName.Name & cert.IssuerName.Name
                ListSertificates.Items.Add(certstr2)
            Next
            ListSertificates.SelectedIndex = 0
        Catch ex As Exception
            Dim exUIResult As DialogResult = MessageBox.Show("未找到可用的数字证书", "QuaberiaCAD", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
        End Try
        UpdateButtons()
    End Sub

    Private Sub ButNext_Click(sender As Object, e As EventArgs) Handles ButNext.Click
        progressBar1.Visible = True
        progressBar1.Minimum = 0
        progressBar1.Maximum = ListFiles.Items.Count
        progressBar1.Value = 0
        progressBar1.Visible = True
        ButNext.Enabled = False
        ButDeleteAll.Enabled = False
        ButDelete.Enabled = False
        Dim signedCount As Long = 0

        Dim certsFound As X509Certificate2Collection
        Dim signer As CmsSigner
        Dim content As ContentInfo
        Dim encodedMessage As Byte()
        Dim thumbprint As String
        Dim fileData As Byte()
        Dim signedMessage As SignedCms
        Dim store As X509Store
        Dim result As Object
        For i As Integer = 0 To ListFiles.Items.Count - 1
            Try
                System.Windows.Forms.Application.DoEvents()
                fileData = System.IO.File.ReadAllBytes(ConfigTable.OrderBookmark(ListFiles.Items(i)))
                store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                store.Open(OpenFlags.ReadOnly)
                thumbprint = certs(ListSertificates.SelectedIndex).Thumbprint
                certsFound = store.Certificates.Find(X509FindType.FindByThumbprint, thumbprint, False)
                store.Close()
                content = New ContentInfo(fileData)
                signedMessage = New SignedCms(content, True)
                signer = New CmsSigner(certsFound(0))
                signer.SignedAttributes.Add(New Pkcs9SigningTime())
                signedMessage.ComputeSignature(signer, False)
                encodedMessage = signedMessage.Encode()
                System.IO.File.WriteAllBytes(ConfigTable.OrderBookmark(ListFiles.Items(i)) & ".p7s", encodedMessage)
                signedCount = signedCount + 1
            Catch ex As Exception
                result = MessageBox.Show(ex.ToString, "QuaberiaCAD", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                If result = DialogResult.Cancel Then
                    Exit For
                End If
            End Try
            progressBar1.Value += 1
        Next

        If signedCount = ListFiles.Items.Count Then
            Dim doneResult As DialogResult = MessageBox.Show("全部文件签名完成 " & TemplateScope.lockInitialized & " 已签名文件数：" & signedCount.ToString, "QuaberiaCAD", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim partResult As DialogResult = MessageBox.Show("部分文件签名失败 " & TemplateScope.lockInitialized & " 已签名文件数：" & signedCount.ToString, "QuaberiaCAD", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        progressBar1.Visible = False
        UpdateButtons()
    End Sub

    Private Sub ListFiles_MouseDown(sender As Object, e As MouseEventArgs) Handles ListFiles.MouseUp
        Dim selectedIndex As Integer
        Dim selectedFileName As String = ""
        selectedIndex = ListFiles.IndexFromPoint(e.Location)

        If (selectedIndex < 0) = False And selectedIndex < ListFiles.Items.Count Then
            selectedFileName = ConfigTable.OrderBookmark(ListFiles.Items(selectedIndex))
        End If
        ToolTip1.SetToolTip(ListFiles, selectedFileName)

    End Sub

    Private Sub ListSertificates_MouseDown(sender As Object, e As MouseEventArgs) Handles ListSertificates.MouseUp
        Dim selectedIndex As Integer
        Dim selectedFileName As String = ""
        selectedIndex = ListSertificates.IndexFromPoint(e.Location)

        If (selectedIndex < 0) = False And selectedIndex < ListSertificates.Items.Count Then
            selectedFileName = ConfigTable.OrderBookmark(ListSertificates.Items(selectedIndex))
        End If
        ToolTip1.SetToolTip(ListSertificates, selectedFileName)
    End Sub

End Class
