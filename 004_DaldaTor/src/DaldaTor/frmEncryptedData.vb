Imports System.IO
Imports System.Security
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography.X509Certificates
Imports CyroLia.c

Namespace DaldaTor
Public Class frmEncryptedData

    ''' <summary>
    ''' Item i of ListSertificates must always describe item i of this collection, because signing
    ''' reads the thumbprint by the list's SelectedIndex. Both lists must therefore be rebuilt
    ''' together.
    ''' </summary>
    Dim certCollection As X509Certificate2Collection = New X509Certificate2Collection()

    Sub New()
        MyBase.New()
        '---Call the localinitialization method
        Call InitializeComponent()
        Try
            ' Create the store.
            Dim store As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
            store.Open(OpenFlags.ReadOnly)

            Try
                ''GET MY CURRENT USER
                ''GET all the certificates
                certCollection = store.Certificates()
                Dim lue As X509Certificate2
                Dim rlue As String
                ''STORE ALL THE CERTIFICAT IN THE LISTBOX
                For Each lue In certCollection
                    ' CDate parses the date strings with the current culture, the same culture
                    ' they were formatted in.
                    rlue = StoreScope.BatchBuildCommand(lue.Issuer, lue.Subject, CDate(lue.GetEffectiveDateString()), CDate(lue.GetExpirationDateString()))
                    Dim itemIndex As Integer = Me.ListSertificates.Items.Add(rlue)
                Next
                ' On an empty store this throws, and the catch below reports the missing
                ' certificate. This is how the empty case is detected.
                ListSertificates.SelectedIndex = 0
            Catch ex As Exception
                '' ASK HIM TO INSTALL THE CERTIFICAT IN THE WINDOWS CAPI STORE
                MessageBox.Show(SolutionStream.BatchBuildCommand(37373), SolutionStream.BatchBuildCommand(37450), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            Finally
                store.Close()
            End Try
        Catch ex As Exception
            ''  EXIT IF NO CERT FOUND FOR MY CURRENT
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' REMOVE ALL ITEMS
    ''' </summary>
    Private Sub ButDeleteAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButDeleteAll.Click
        Me.ListFiles.Items.Clear()
        EnableControls()
    End Sub

    ''' <summary>
    ''' LOOK IF ITEM HAVE CHANGE AND SET THE CONTROL THAT ARE AVAILABLE
    ''' </summary>

    Private Sub EnableControls()
        '' IF ITEM IN LISTBOX >0
        If (ListFiles.Items.Count >= 1) Then
            ButDeleteAll.Enabled = True
        Else
            ButDeleteAll.Enabled = False
        End If
        ' Signing needs at least one file and at least one certificate.
        If ((ListFiles.Items.Count >= 1) And (ListSertificates.Items.Count > 0) And (ListSertificates.Items.Count >= 0)) Then
            ButNext.Enabled = True
        Else
            ButNext.Enabled = False
        End If
        If (ListFiles.Items.Count > 0) Then
            ButDelete.Enabled = True
        Else
            ButDelete.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' REMOVE AN ITEM
    ''' </summary>
    Private Sub ButDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButDelete.Click
        '' IF ITEM IS SELECTED REMOVE FROM LISTBOX
        If (Not (ListFiles.SelectedIndex = -1)) Then
            ''REMOVE
            ListFiles.Items.RemoveAt(ListFiles.SelectedIndex)
            Call EnableControls()
        End If
    End Sub


    ''' <summary>
    ''' BROWSE DIRECTORY TO ADD FILE(S) TO LISTBOX
    ''' </summary>
    Private Sub ButAddDirectory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButAddDirectory.Click
        '' FOLDERBROWSE DIALOG PLAF
        folderBrowserDialog1.SelectedPath = ""

        '' PICK ONE FOLDER
        If folderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim path As String = folderBrowserDialog1.SelectedPath
            ''FILE LOADER
            If (Not (path = "")) Then

                ' Obtain array of files in the specified directory.
                Dim fileEntries As String() = Directory.GetFiles(path + SolutionStream.BatchBuildCommand(3107), SolutionStream.BatchBuildCommand(37317), SearchOption.AllDirectories)

                Dim value As String
                '' ADD ALL FILE ON THE GIVEN DIR AFTER A STRING CHECK TO AVOID REPLICATING
                For Each value In fileEntries
                    ' Contains compares strings exactly, so the same path spelled with different
                    ' letter case is added twice.
                    If Not ListFiles.Items.Contains(value) Then ListFiles.Items.Add(value)
                Next
            End If
            ''LOAD FILE DONE
        End If
        '' CHECK IF WE CAN ENABLE
        Call EnableControls()
    End Sub

    ''' <summary>
    ''' BROWSE DIALOGBOX FOR A FILE BY ADD BUTTON
    ''' </summary>
    Private Sub ButAddFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButAddFiles.Click
        '' SIMPLE OPEN FILE DIALOG
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim value As String
            ''LISTFILE
            ''IF ITEM EXIST CHECK DONE
            For Each value In openFileDialog1.FileNames
                ''ADD
                If Not ListFiles.Items.Contains(value) Then Dim itemIndex As Integer = Me.ListFiles.Items.Add(value)

            Next
        End If
        '' VERIFY IF TOOLBITEM IS EDABLE
        Call EnableControls()
    End Sub


    ''' <summary>
    ''' Closing Form
    ''' </summary>
    Private Sub button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        '' JUST KILL THE DIALOG BOX FORMS
        Me.Close()
    End Sub


    ''' <summary>
    ''' VIEW CERTIFICATE
    ''' </summary>
    Private Sub button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        Dim strOther As String = SolutionStream.BatchBuildCommand(37324)
        Dim strDefault As String = SolutionStream.BatchBuildCommand(37042)

        Try
            ''VERIFY SELECTED ITEM AND SET THE RIGHT ACTION TO BE DONE
            If button1.Text = strDefault Then
                ' Switches the source of the listed certificates. The button text records which
                ' source is active and flips between the two.
                certCollection = StoreScope.BatchBuildCommand()
                button1.Text = strOther
            ElseIf button1.Text = strOther Then
                '''''Create myscope
                Dim store As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                store.Open(OpenFlags.ReadOnly)
                ''GET MY CURRENT USER
                ''GET all the certificates
                certCollection = store.Certificates()
                store.Close()
                button1.Text = strDefault

            End If
        Catch ex As Exception
            Dim lgResult As DialogResult = MessageBox.Show(ex.Message)
        End Try
        ' The list is rebuilt even after a failed switch, so it reflects whatever certCollection
        ' now holds.
        ListSertificates.Items.Clear()
        Try
            Dim lue As X509Certificate
            Dim rlue As String
            ''STORE ALL THE CERTIFICAT IN THE LISTBOX
            For Each lue In certCollection
                rlue = StoreScope.BatchBuildCommand(lue.Issuer, lue.Subject, CDate(lue.GetEffectiveDateString()), CDate(lue.GetExpirationDateString()))
                ListSertificates.Items.Add(rlue)
            Next

            ' Throws when certCollection is empty, which routes to the same missing certificate
            ' message.
            ListSertificates.SelectedIndex = 0
        Catch ex As Exception
            '''' IF ITEM ADD OK BUT FAIL TO SET BACK  SHOW ERROR
            Dim lgResult As DialogResult = MessageBox.Show(SolutionStream.BatchBuildCommand(37373), SolutionStream.BatchBuildCommand(37450), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        '' VERIFY IF FUNCTION CAN BE ACTIVE
        Call EnableControls()
    End Sub


    ''' <summary>
    ''' Sign the files
    ''' </summary>
    Private Sub ButNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButNext.Click
        progressBar1.Visible = True
        progressBar1.Minimum = 0
        ' Each file advances the bar by one whether it succeeds or fails, so Maximum equals the
        ' file count.
        progressBar1.Maximum = ListFiles.Items.Count
        progressBar1.Value = 0
        progressBar1.Visible = True
        ButNext.Enabled = False
        ButDeleteAll.Enabled = False
        ButDelete.Enabled = False
        Dim signedfile As Long = 0
        For j As Integer = 0 To ListFiles.Items.Count - 1

            Try

                ' Lets the form repaint the progress bar between files, since signing runs on the
                ' UI thread.
                System.Windows.Forms.Application.DoEvents()
                ' The whole file is read into memory, because ContentInfo needs the bytes.
                Dim lue As Byte() = System.IO.File.ReadAllBytes(ListFiles.Items(j).ToString)

                ' Create the signer certificate using the MY store.
                '''' hash of cert
                Dim rlue As String = certCollection(ListSertificates.SelectedIndex).Thumbprint
                ''Create myscope
                Dim store As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                ''open
                store.Open(OpenFlags.ReadOnly)
                ' Signing always looks the certificate up again in the current user's My store by
                ' thumbprint. A certificate listed from the other source but absent there leaves
                ' cct empty, so cct(0) throws and every file fails with the error dialog. False
                ' keeps expired or untrusted certificates in the result.
                Dim cct As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByThumbprint, rlue, False)
                ''' close tore
                store.Close()

                Dim lgCmsmsg As ContentInfo = New ContentInfo(lue)
                ' True makes the signature detached: the file content is not embedded, so the
                ' written signature only verifies together with the unchanged original file.
                Dim lgSignedCms As New SignedCms(lgCmsmsg, True)
                Dim lgCmsSigner As New CmsSigner(cct(0))
                lgCmsSigner.SignedAttributes.Add(New Pkcs9SigningTime())

                ' False lets Windows show a prompt, such as a PIN or private key access dialog,
                ' during signing instead of failing.
                lgSignedCms.ComputeSignature(lgCmsSigner, False)
                Dim signature As Byte()
                signature = lgSignedCms.Encode()
                ' The signature goes beside the source file under an added suffix. WriteAllBytes
                ' overwrites any earlier signature of the same name.
                System.IO.File.WriteAllBytes((ListFiles.Items(j).ToString + SolutionStream.BatchBuildCommand(37505)), signature)

                signedfile = signedfile + 1
            Catch ex As Exception
                ' OK moves on to the next file. Cancel stops the remaining files, so the counter
                ' ends below the list count.
                Dim lgResult As Object = MessageBox.Show(ex.Message, SolutionStream.BatchBuildCommand(37450), MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

                '' ON ERROR STOP EXIT ON CANCEL
                If lgResult = DialogResult.Cancel Then
                    Exit For
                End If

            End Try
            '' IF ITEM IN LIST GO FOR NEXT
            progressBar1.Value += 1
        Next

        ' The success message appears only when every listed file was signed. For example, with 5
        ' files and 1 failure, signedfile is 4 and the error variant shows 4.
        If (signedfile = ListFiles.Items.Count) Then
            Dim lgResult As DialogResult = MessageBox.Show(SolutionStream.BatchBuildCommand(37514) + MenuSettings.userData + SolutionStream.BatchBuildCommand(37581) + signedfile.ToString(), SolutionStream.BatchBuildCommand(37450), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim lgResult As DialogResult = MessageBox.Show(SolutionStream.BatchBuildCommand(37618) + MenuSettings.userData + SolutionStream.BatchBuildCommand(37581) + signedfile.ToString(), SolutionStream.BatchBuildCommand(37450), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        progressBar1.Visible = False
        Call EnableControls()
    End Sub
    ''' <summary>
    ''' SHOWS MORE INFO ON DOSSIERS THROUGH TOOLTIP ON FILES LISTBOX
    ''' </summary>
    Private Sub ListFiles_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListFiles.MouseMove

        Dim Text As String = ""
        Dim Index As Integer = Me.ListFiles.IndexFromPoint(e.Location)
        ' IndexFromPoint returns -1 when the pointer is past the last item, and the empty text
        ' then clears the tooltip.
        If ((Index >= 0) And (Index < Me.ListFiles.Items.Count)) Then
            Text = ListFiles.Items.Item(Index).ToString
        End If
        ToolTip1.SetToolTip(ListFiles, Text)
    End Sub

    ''' <summary>
    ''' MORE INFO TOOL TIP ON CERTIFICATES
    ''' </summary>
    Private Sub ListSertificates_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListSertificates.MouseMove

        Dim Text As String = ""

        Dim Index As Integer = Me.ListSertificates.IndexFromPoint(e.Location)
        If ((Index >= 0) And (Index < Me.ListSertificates.Items.Count)) Then
            Text = ListSertificates.Items.Item(Index).ToString
        End If

        ToolTip1.SetToolTip(ListSertificates, Text)

    End Sub

End Class
End Namespace
