Imports System.Web.Script.Serialization
Imports System.Web
Imports CyroLia

Namespace DaldaTor
''' <summary>
''' Registration form: the constructor fills the status labels and text boxes from stored values.
''' Command1 builds an offline request key, Command3 installs a key the user pastes in, and Button4
''' sends the request to a server through SendRequest. All of them share state through the object c
''' and its NetworkToken fields. They recompute or empty cn before each encryption step, because
''' SaveRegistrationData and both request builders derive their Simple3Des key from it.
''' </summary>
Public Class frmRegistration

    Public UserString As String
    ''' <summary>
    ''' InitializeComponent must run first, since every later step writes into controls it creates.
    ''' </summary>
    Sub New()
        InitializeComponent() 'Создаем форму


        Dim sessResult As Boolean
        ' The Boolean from Connection.BatchBuildCommand picks one of two layouts: True shows the
        ' stored registration details, False unlocks the controls used to register.
        sessResult = c.Connection.BatchBuildCommand() 'Проверяем интернет соединение
        If sessResult = True Then
            'Интернет соединение активно
            LblUser.Text = c.ConfigStream.yr(29, True) 'Программа зарегистрирована на...
            LblData.Text = c.NetworkToken.co.ToShortDateString() 'Отображаем дату завершения лицензии.
            DaysOfEnd.Text = c.NetworkToken.idAvailable.ToString() 'Отображаем серийный номер.
        Else 'Интернет соединение не активно
            ' The message box result is not used. The box only blocks until it is closed, and then
            ' the registration controls are enabled.
            Dim result As DialogResult = MessageBox.Show(c.ConfigStream.yr(32, True), c.ConfigStream.yr(27, False), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Command1.Enabled = True
            RegistrGr.Enabled = True
            Info.Visible = False
            Frame1.Visible = False
            ' RegistrGr takes Frame1's location after Frame1 is hidden, so the registration group
            ' appears where the status frame was.
            RegistrGr.Location = Frame1.Location
            Button4.Enabled = True
        End If


        Dim encstr As String
        encstr = c.NetworkToken.cm
        ' cm is split on every character of the decoded separator string, and RemoveEmptyEntries
        ' drops empty pieces. An empty field therefore shifts later fields down one index instead
        ' of leaving a blank slot: with ';' as separator, "a;;b" yields {"a","b"}.
        Dim session_data() As String = encstr.Split(c.SolutionStream.BatchBuildCommand(15630).ToCharArray(), StringSplitOptions.RemoveEmptyEntries) 'Разбиваем шифрованную строку 
        ' If fewer than five pieces come back, indexing past the end throws and the empty Catch
        ' stops filling. Boxes already filled keep their values and the rest stay as they were.
        Try
            ' A piece counts as present only if something remains after the
            ' BatchBuildCommand(4436) string is removed from it. A piece made only of that string
            ' leaves its box untouched.
            If session_data(0).Replace(c.SolutionStream.BatchBuildCommand(4436), "") <> "" Then 'Проверяем есть ли код
                textBox1.Text = session_data(0) 'Присваиваем код рег. пользователя
            End If

            If session_data(1).Replace(c.SolutionStream.BatchBuildCommand(4436), "") <> "" Then 'Проверяем есть ли код
                textBox2.Text = session_data(1) 'Присваиваем имя

            End If
            If session_data(2).Replace(c.SolutionStream.BatchBuildCommand(4436), "") <> "" Then 'Проверяем есть ли код
                textBox3.Text = session_data(2) 'Присваиваем Фамилию
            End If
            If session_data(3).Replace(c.SolutionStream.BatchBuildCommand(4436), "") <> "" Then 'Проверяем есть ли код

                textBox5.Text = session_data(3) 'Присваиваем Мейл
            End If
            If session_data(4).Replace(c.SolutionStream.BatchBuildCommand(4436), "") <> "" Then 'Проверяем есть ли код
                textBox6.Text = session_data(4) 'Присваиваем название программы


            End If
        Catch
        End Try
        'Определяем тип лицензии
        c.NetworkToken.cn = c.ConditionSite.BatchBuildCommand(False, True) 'Определяем лицензия 
    End Sub

    Private Sub button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles button3.Click
        'Нажатие кнопки закрыть
        Me.Close()
    End Sub


    ''' <summary>
    ''' The help path starts from the running assembly's CodeBase, converted through Uri.LocalPath
    ''' so that a file URI becomes a normal filesystem path before GetDirectoryName.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Нажатие кнопки "Помощь"
        Dim codeBase As New Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase)
        Dim pathFileName As String = codeBase.LocalPath
        Dim pathDirName As String = IO.Path.GetDirectoryName(pathFileName)
        Dim pathToHelpFile As String
        ' The configured suffix is joined with & and no separator, so it must carry its own
        ' leading path separator for the path to resolve.
        pathToHelpFile = pathDirName & c.ConfigStream.yr(39, False) 'Путь к файлу помощи
        System.Windows.Forms.Help.ShowHelp(Me, pathToHelpFile, HelpNavigator.Topic, c.ConfigStream.yr(40, False))
    End Sub

    ''' <summary>
    ''' Both link handlers join a decoded prefix with the label's own text and pass the result to
    ''' Process.Start, which opens it with the shell's default handler.
    ''' </summary>
    Private Sub linkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel1.LinkClicked
        'Переход по ссылке на страницу сайта
        System.Diagnostics.Process.Start(c.SolutionStream.BatchBuildCommand(24155) & linkLabel1.Text)
    End Sub

    Private Sub linkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabel2.LinkClicked
        'Переход по ссылке на страницу описания лицензии
        System.Diagnostics.Process.Start(c.SolutionStream.BatchBuildCommand(24178) & linkLabel2.Text)
    End Sub

    ''' <summary>
    ''' Builds an offline request key. An XML document is encrypted with a key derived from the
    ''' current license code, then wrapped with a random prefix and the key material. The result is
    ''' shown in AutorizeKey and copied to the clipboard, and then a configured address is opened.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.Click
        Try

            Dim session_data_value As String
            Dim encryptionKey As String
            ' cl is set and then cn is recomputed. Command3 and Button4 follow the same order: set
            ' cl first, then recompute cn.
            c.NetworkToken.cl = True 'Переводим в не локальную версию 
            c.NetworkToken.cn = c.ConditionSite.BatchBuildCommand(False, True) 'Определяем лицензия 
            ' An empty cn stops the method here: cp is cleared, a decoded message is shown and no
            ' key is produced.
            If c.NetworkToken.cn = "" Then 'Проверяем тип лиценезии крашнутой(отказ) или нету
                c.NetworkToken.cp = False
                Dim msgResult As DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(24193)) 'Если с хеш таблицы вернулось пусто
                Exit Sub
            End If
            Dim licenseCode As String
            ' licenseCode feeds both the encoded attribute value below and the Simple3Des key.
            licenseCode = c.ConditionSite.yz(c.NetworkToken.cn)
            Dim sessDate As Date = Date.Now
            Dim session_data_xml As New Xml.XmlDocument()


            'create a processing instruction
            Dim sessProcess As Xml.XmlProcessingInstruction = session_data_xml.CreateProcessingInstruction(c.ConfigStream.yr(87, False), c.ConfigStream.yr(88, False))


            session_data_xml.AppendChild(sessProcess)


            'create a node
            Dim sessNewElem As Xml.XmlElement = session_data_xml.CreateElement(c.ConfigStream.yr(89, False), c.ConfigStream.yr(31, False))

            sessNewElem.SetAttribute(c.ConfigStream.yr(90, False), c.ConfigStream.yr(91, False))
            ' A new GUID on each call makes every generated request different, even for the same
            ' machine and time.
            sessNewElem.SetAttribute(c.ConfigStream.yr(92, False), System.Guid.NewGuid().ToString())

            ' Command1 always writes the BatchBuildCommand(24398) value here. Button4 writes the
            ' same attribute but chooses its value by sessUserLogin.
            sessNewElem.SetAttribute(c.SolutionStream.BatchBuildCommand(24381), c.SolutionStream.BatchBuildCommand(24398))

            'create second level child nodes
            Dim sessQuotes As Xml.XmlElement = session_data_xml.CreateElement(c.ConfigStream.yr(93, False), c.ConfigStream.yr(31, False))
            sessQuotes.SetAttribute(c.ConfigStream.yr(94, False), c.ConditionSite.BatchBuildCommand(CStr(c.ConditionSite.yy(licenseCode))))
            sessQuotes.SetAttribute(c.ConfigStream.yr(95, False), Environment.MachineName)
            ' The timestamp uses the local clock, formatted with the pattern from
            ' BatchBuildCommand(24405).
            sessQuotes.SetAttribute(c.ConfigStream.yr(96, False), sessDate.ToString(c.SolutionStream.BatchBuildCommand(24405)))

            'add to doc level
            Dim appendedNode As Xml.XmlNode = sessNewElem.AppendChild(sessQuotes)
            session_data_xml.AppendChild(sessNewElem)

            ' The cipher key runs licenseCode through the same yy and BatchBuildCommand chain as
            ' the attribute above, then through ChangeMethod.
            Dim decrypted As Simple3Des = New Simple3Des(c.ConditionSite.ChangeMethod(c.ConditionSite.BatchBuildCommand(CStr(c.ConditionSite.yy(licenseCode)))), False)

            Dim enc_pass As String = decrypted.EncryptData(session_data_xml.InnerXml)


            ' Substring(1, 5) takes five GUID characters starting at the second one, so
            ' "3f2504e0-..." gives "f2504". This makes a random prefix.
            encryptionKey = System.Guid.NewGuid().ToString().Substring(1, 5)
            session_data_value = encryptionKey & c.SolutionStream.BatchBuildCommand(24426) & enc_pass
            ' After the prefix, decoded separator and ciphertext are joined, the filler string and
            ' all line breaks are removed, so the value becomes one unbroken line.
            session_data_value = session_data_value.Replace(c.SolutionStream.BatchBuildCommand(4436), "")
            session_data_value = session_data_value.Replace(Environment.NewLine, "")
            ' The key material is inserted 30 characters before the end. For a 100-character value
            ' the result is characters 0–69, then the key text, then characters 70–99. A value
            ' shorter than 30 characters makes Substring throw, and the outer Catch reports it.
            encryptionKey = session_data_value.Substring(0, session_data_value.Length - 30) & c.ConditionSite.ChangeMethod(c.ConditionSite.BatchBuildCommand(CStr(c.ConditionSite.yy(licenseCode)))) & session_data_value.Substring(session_data_value.Length - 30, 30)
            ' AutorizeKey shows the same string that the clipboard call below rebuilds.
            AutorizeKey.Text = encryptionKey

            ' Clipboard errors are caught on their own, so a failed copy only shows a message and
            ' the method still goes on to the instructions.
            Try
                Windows.Forms.Clipboard.Clear()
                Windows.Forms.Clipboard.SetText(session_data_value.Substring(0, session_data_value.Length - 30) & c.ConditionSite.ChangeMethod(c.ConditionSite.BatchBuildCommand(CStr(c.ConditionSite.yy(licenseCode)))) & session_data_value.Substring(session_data_value.Length - 30, 30))

            Catch ex As Exception
                Dim result As DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(24431))
            End Try


            ' The instruction text is eight decoded lines joined with line breaks. The address
            ' from yr(38) opens only when the box returns OK.
            Dim sessResult As Object = MessageBox.Show(c.SolutionStream.BatchBuildCommand(24599) & Environment.NewLine & c.SolutionStream.BatchBuildCommand(24702) & Environment.NewLine & c.SolutionStream.BatchBuildCommand(24829) & Environment.NewLine & c.SolutionStream.BatchBuildCommand(24928) & Environment.NewLine & c.SolutionStream.BatchBuildCommand(25066) & Environment.NewLine & c.SolutionStream.BatchBuildCommand(25226) & Environment.NewLine & c.SolutionStream.BatchBuildCommand(25384) & Environment.NewLine & c.SolutionStream.BatchBuildCommand(25544), c.ConfigStream.yr(27, False), MessageBoxButtons.OK, MessageBoxIcon.Information) 'Предупреждение 
            If sessResult = DialogResult.OK Then
                'Пользователь нажал окей запускаем браузер
                System.Diagnostics.Process.Start(c.ConfigStream.yr(38, False))
            End If
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show(ex.Message) 'Ошибка
            ' Any failure shows the exception text and then jumps to conPoint, so a second
            ' configured message follows every error. The normal path leaves at Exit Sub and never
            ' reaches conPoint.
            GoTo conPoint
        End Try
        Exit Sub
conPoint:
        Dim response As DialogResult = MessageBox.Show(c.ConfigStream.yr(28, True), c.ConfigStream.yr(27, False), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Command3 is enabled only while the key is longer than 50 characters; a key of exactly 50
    ''' leaves it disabled.
    ''' </summary>
    Private Sub RegistetionKey_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegistetionKey.TextChanged
        If RegistetionKey.Text.Length > 50 Then
            Command3.Enabled = True 'делаем кнопку активной
        Else
            Command3.Enabled = False 'Делаем кнопку не активной

        End If
    End Sub

    ''' <summary>
    ''' Tries up to four checks: two with cl False judged by Connection.ChangeMethod, then two with
    ''' cl True judged by Connection.UncheckAspect. The first check that passes shows thanks and
    ''' closes the form.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.Click
        c.NetworkToken.cl = False
        c.NetworkToken.cn = c.ConditionSite.BatchBuildCommand(False, True) 'Определяем лицензия 
        ' The file is saved using the freshly recomputed cn, since SaveRegistrationData derives
        ' its cipher key from cn.
        SaveRegistrationData(RegistetionKey.Text) 'Сохраняем в файл полученные из сервера данные
        If c.Connection.ChangeMethod() = True Then
            Dim result As DialogResult = MessageBox.Show(c.ConfigStream.yr(34, True)) 'Благодарность
            Me.Close()
        Else
            SaveRegistrationData(RegistetionKey.Text) 'Сохраняем в файл полученные из сервера данные 
            ' cn is emptied after the save, not before it. The file written just above still uses
            ' the recomputed cn, while this check runs with cn empty.
            c.NetworkToken.cn = ""
            If c.Connection.ChangeMethod() = True Then
                Dim result As DialogResult = MessageBox.Show(c.ConfigStream.yr(34, True)) 'Благодарность
                Me.Close()
            Else
                ' The second pair repeats the same pattern with cl True: recompute cn, save,
                ' check, then save again, empty cn and check again.
                c.NetworkToken.cl = True 'Переводим в не локальную версию 
                c.NetworkToken.cn = c.ConditionSite.BatchBuildCommand(False, True) 'Определяем лицензия 
                SaveRegistrationData(RegistetionKey.Text) ' сохраняем в файл полученные из сервера данные 
                If c.Connection.UncheckAspect Then
                    Dim result As DialogResult = MessageBox.Show(c.ConfigStream.yr(34, True)) 'Благодарность
                    Me.Close()
                Else
                    SaveRegistrationData(RegistetionKey.Text) 'Сохраняем в файл полученные из сервера данные
                    c.NetworkToken.cn = ""
                    If c.Connection.UncheckAspect Then
                        Dim result As DialogResult = MessageBox.Show(c.ConfigStream.yr(34, True)) 'Благодарность 
                        Me.Close()
                    Else
                        ' When all four checks fail, a message is shown and cn is recomputed, and
                        ' the form stays open for another try.
                        Dim result As DialogResult = MessageBox.Show(c.ConfigStream.yr(35, False))
                        c.NetworkToken.cn = c.ConditionSite.BatchBuildCommand(False, True) 'Определяем лицензия 

                    End If

                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' The target path is the environment variable named by yr(48) plus a decoded suffix. Environ
    ''' returns an empty string for an unset variable, which leaves only the suffix.
    ''' </summary>
    Private Sub SaveRegistrationData(ByVal data As String) 'Сохраняем в файл полученные из сервера данные
        Dim appData As String = Environ(c.ConfigStream.yr(48, False)) & c.SolutionStream.BatchBuildCommand(25682)

        Try

            'Проверяем папку
            Dim fi As System.IO.FileInfo = New IO.FileInfo((appData))

            'Определяем папку
            Dim appData1 As String = fi.DirectoryName
            'проверяем наличие папки
            If Not IO.Directory.Exists(appData1) Then 'Проверяем папку
                Dim di As IO.DirectoryInfo = IO.Directory.CreateDirectory(appData1) 'Создаем папку
            End If
            Try
                ' The key comes from cn as it stands at call time, which is why callers change cn
                ' between calls.
                Dim decrypted As Simple3Des = New Simple3Des(c.ConditionSite.ChangeMethod(c.ConditionSite.BatchBuildCommand(c.NetworkToken.cn)), False)


                ' Decrypting first means text that does not open under the current key lands in
                ' the inner Catch, which shows a configured message and writes nothing. On
                ' success, the file stores this cipher's own encryption of the plaintext, not the
                ' text as pasted.
                Dim data2 As String = decrypted.DecryptData(data)
                data2 = decrypted.EncryptData(data2)
                ' The re-encrypted text passes through ConditionSite.BatchBuildCommand and is
                ' written as UTF-8, replacing any existing file.
                IO.File.WriteAllText(appData, c.ConditionSite.BatchBuildCommand(data2), System.Text.Encoding.UTF8)
            Catch
                Dim response As DialogResult = MessageBox.Show(c.ConfigStream.yr(33, True), c.ConfigStream.yr(27, False), MessageBoxButtons.OK, MessageBoxIcon.Information) 'Предупреждение
            End Try
        Catch ex3 As Exception
            ' The outer Catch covers path and folder errors and shows the raw exception message.
            Dim result As DialogResult = MessageBox.Show(ex3.Message) 'Ошибка
        End Try
    End Sub

    ''' <summary>
    ''' Closes this form, deletes the saved file if it exists, then opens the dialog from
    ''' cf.frmRegistrationShow through the host's ShowModalDialog. Every exception here is caught
    ''' with no message.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim appData As String = Environ(c.ConfigStream.yr(48, False)) & c.SolutionStream.BatchBuildCommand(25682)
        Try
            Me.Close()
            If IO.File.Exists(appData) Then
                IO.File.Delete(appData) 'Удаляем XML файл
            End If
            HostMgd.ApplicationServices.Application.ShowModalDialog(c.NetworkToken.cf.frmRegistrationShow())
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Registers online. Once frmLogin returns OK, it builds the same encrypted key as Command1,
    ''' adds name, company, a mode value and a checkbox flag to a JSON body, posts it through
    ''' SendRequest and acts on the reply.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            ' sessUserLogin starts True and can be set False once before the jump back to
            ' retryRequest, so the request is sent at most twice. On the second pass cl becomes
            ' True and the mode values switch to the ones Command1 uses.
            Dim sessUserLogin As Boolean = True 'Для указания типа пользователя
            Dim resText As String = ""
            Dim sessDialog As New frmLogin()
            Dim sessResult As DialogResult = sessDialog.ShowDialog(Me)

            If sessDialog.DialogResult <> DialogResult.OK Then
                Exit Sub
            End If
            ' Both texts are URL-encoded before they go into the JSON body.
            Dim userName As String = sessDialog.ChangeMethod.Text
            Dim userCompany As String = sessDialog.ExitDialog.Text
retryRequest:
            c.NetworkToken.cl = Not (sessUserLogin) 'Переводим в не локальную версию 
            c.NetworkToken.cn = c.ConditionSite.BatchBuildCommand(False, True) 'Определяем лицензия 
            If c.NetworkToken.cn = "" Then 'Проверяем тип лиценезии крашнутой(отказ) или нету

                c.NetworkToken.cp = False
                Dim sessResult2 As DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(24193)) 'Если с хеш таблицы вернулось пусто
                Exit Sub
            End If
            Dim licenseCode As String
            licenseCode = c.ConditionSite.yz(c.NetworkToken.cn)
            ' userCode is an extra value that only this online request adds. It is encoded again
            ' before being set as an attribute.
            Dim userCode As String = c.ConditionSite.BatchBuildCommand(True, False)
            Dim sessDate As Date = Date.Now
            Dim session_data_xml As New Xml.XmlDocument()
            'create a processing instruction
            Dim sessProcess As Xml.XmlProcessingInstruction = session_data_xml.CreateProcessingInstruction(c.ConfigStream.yr(87, False), c.ConfigStream.yr(88, False))

            session_data_xml.AppendChild(sessProcess)

            'create a node
            Dim sessNewElem As Xml.XmlElement = session_data_xml.CreateElement(c.ConfigStream.yr(89, False), c.ConfigStream.yr(31, False))

            sessNewElem.SetAttribute(c.ConfigStream.yr(90, False), c.ConfigStream.yr(91, False))
            sessNewElem.SetAttribute(c.ConfigStream.yr(92, False), System.Guid.NewGuid().ToString())

            If sessUserLogin = False Then
                sessNewElem.SetAttribute(c.SolutionStream.BatchBuildCommand(24381), c.SolutionStream.BatchBuildCommand(24398))
            Else
                sessNewElem.SetAttribute(c.SolutionStream.BatchBuildCommand(24381), c.SolutionStream.BatchBuildCommand(25765))
            End If
            'create second level child nodes
            Dim sessQuotes As Xml.XmlElement = session_data_xml.CreateElement(c.ConfigStream.yr(93, False), c.ConfigStream.yr(31, False))


            sessQuotes.SetAttribute(c.ConfigStream.yr(94, False), c.ConditionSite.BatchBuildCommand(CStr(c.ConditionSite.yy(licenseCode))))

            sessQuotes.SetAttribute(c.SolutionStream.BatchBuildCommand(25772), c.ConditionSite.BatchBuildCommand(userCode))
            sessQuotes.SetAttribute(c.ConfigStream.yr(95, False), Environment.MachineName)
            sessQuotes.SetAttribute(c.ConfigStream.yr(96, False), sessDate.ToString(c.SolutionStream.BatchBuildCommand(24405)))

            'add to doc level
            Dim appendedNode As Xml.XmlNode = sessNewElem.AppendChild(sessQuotes)
            Dim rootNode As Xml.XmlNode = session_data_xml.AppendChild(sessNewElem)

            Dim decrypted As Simple3Des = New Simple3Des(c.ConditionSite.ChangeMethod(c.ConditionSite.BatchBuildCommand(CStr(c.ConditionSite.yy(licenseCode)))), False)

            Dim enc_pass As String = decrypted.EncryptData(session_data_xml.InnerXml)
            Dim session_data_value As String
            Dim encryptionKey As String
            encryptionKey = System.Guid.NewGuid().ToString().Substring(1, 5)
            session_data_value = encryptionKey & c.SolutionStream.BatchBuildCommand(24426) & enc_pass
            session_data_value = session_data_value.Replace(c.SolutionStream.BatchBuildCommand(4436), "")
            session_data_value = session_data_value.Replace(Environment.NewLine, "")
            ' Unlike Command1, the combined key goes only into the request body and is neither
            ' shown nor copied.
            encryptionKey = session_data_value.Substring(0, session_data_value.Length - 30) & c.ConditionSite.ChangeMethod(c.ConditionSite.BatchBuildCommand(CStr(c.ConditionSite.yy(licenseCode)))) & session_data_value.Substring(session_data_value.Length - 30, 30)

            Dim serializer As New JavaScriptSerializer()
            ' MaxJsonLength is raised to Int32.MaxValue so that a long reply does not make
            ' Deserialize throw on the default limit.
            serializer.MaxJsonLength = Int32.MaxValue
            Dim request As New Dictionary(Of String, String)
            request.Add(c.SolutionStream.BatchBuildCommand(25787), HttpUtility.UrlEncode(userName))
            request.Add(c.SolutionStream.BatchBuildCommand(25790), HttpUtility.UrlEncode(userCompany))
            If sessUserLogin = False Then
                request.Add(c.SolutionStream.BatchBuildCommand(25793), c.SolutionStream.BatchBuildCommand(24398))
            Else
                request.Add(c.SolutionStream.BatchBuildCommand(25793), c.SolutionStream.BatchBuildCommand(25765))
            End If
            If sessDialog.BatchBuildForm.Checked Then
                request.Add(c.SolutionStream.BatchBuildCommand(25796), c.SolutionStream.BatchBuildCommand(5882))
            Else
                request.Add(c.SolutionStream.BatchBuildCommand(25796), c.SolutionStream.BatchBuildCommand(1158))
            End If
            request.Add(c.SolutionStream.BatchBuildCommand(25799), HttpUtility.UrlEncode(encryptionKey))
            ' The body is a decoded prefix followed by the serialized dictionary, not bare JSON.
            Dim OBJ As String = c.SolutionStream.BatchBuildCommand(25806) & serializer.Serialize(request)

            Dim var_start As String

            var_start = Me.SendRequest(c.SolutionStream.BatchBuildCommand(25811), OBJ)
            ' The reply must be a flat JSON object of string values. Anything else throws, and the
            ' outer Catch shows the message.
            Dim thing As Dictionary(Of String, String) = serializer.Deserialize(Of Dictionary(Of String, String))(var_start)
            ' Without the status key, the error below is shown. With the first status value and a
            ' value under the checkbox key, the value is saved unless it equals the retry value.
            ' The second status value with a message key triggers one retry. Any other reply ends
            ' silently.
            If thing.ContainsKey(c.SolutionStream.BatchBuildCommand(19273)) Then
                session_data_value = thing(c.SolutionStream.BatchBuildCommand(19273))
                If session_data_value = c.SolutionStream.BatchBuildCommand(25888) Then
                    If thing.ContainsKey(c.SolutionStream.BatchBuildCommand(25796)) Then
                        session_data_value = thing(c.SolutionStream.BatchBuildCommand(25796))
                        ' On the first pass a message built around MenuSettings.userData is
                        ' prepared and the request is sent again. On the second pass that prepared
                        ' text is shown instead.
                        If session_data_value = c.SolutionStream.BatchBuildCommand(25893) Then
                            If sessUserLogin = True Then
                                resText = c.SolutionStream.BatchBuildCommand(25914) + c.MenuSettings.userData + c.SolutionStream.BatchBuildCommand(25999)
                                sessUserLogin = False
                                GoTo retryRequest
                            Else
                                Dim sessResult2 As DialogResult = MessageBox.Show(resText)
                                Exit Sub
                            End If
                        End If
                        ' The reply is saved with the current cn, then cn is emptied and
                        ' Connection.BatchBuildCommand is checked. On failure the save and check
                        ' run once more before a configured message is shown and cn is recomputed.
                        SaveRegistrationData(session_data_value)
                        c.NetworkToken.cn = ""
                        If c.Connection.BatchBuildCommand() = True Then
                            Dim sessResult2 As DialogResult = MessageBox.Show(c.ConfigStream.yr(34, True)) 'Благодарность
                            Me.Close()
                        Else
                            SaveRegistrationData(session_data_value)
                            c.NetworkToken.cn = ""
                            If c.Connection.BatchBuildCommand() = True Then
                                Dim result2 As DialogResult = MessageBox.Show(c.ConfigStream.yr(34, True)) 'Благодарность
                                Me.Close()
                            Else
                                Dim result2 As DialogResult = MessageBox.Show(c.ConfigStream.yr(35, False))
                                c.NetworkToken.cn = c.ConditionSite.BatchBuildCommand(False, True) 'Определяем лицензия 
                            End If
                        End If
                        Exit Sub
                    End If
                ElseIf session_data_value = c.SolutionStream.BatchBuildCommand(26052) Then
                    If thing.ContainsKey(c.SolutionStream.BatchBuildCommand(26057)) Then
                        If sessUserLogin = True Then
                            ' resText is declared above retryRequest, so the server text kept on
                            ' the first pass is what the second pass shows.
                            resText = thing(c.SolutionStream.BatchBuildCommand(26057))
                            sessUserLogin = False
                            GoTo retryRequest
                        Else
                            Dim sessResult2 As DialogResult = MessageBox.Show(resText)
                        End If
                        Exit Sub
                    End If
                End If
                Exit Sub
            End If
            ' Reached only when the reply lacks the status key.
            Dim errorResult As DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(26060) + c.MenuSettings.userData + c.SolutionStream.BatchBuildCommand(26129))
        Catch ex As Exception
            Dim sessResult2 As DialogResult = MessageBox.Show(ex.Message) 'Ошибка
        End Try
    End Sub

    ''' <summary>
    ''' Sends body to url using a decoded content type and method, and returns the whole response as
    ''' text. A non-success status makes GetResponse throw, which the caller's Catch reports.
    ''' </summary>
    Private Function SendRequest(ByVal url As String, ByVal body As String) As String
        Dim baseRequest As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        ' The assignment converts WebRequest to HttpWebRequest and throws if url's scheme does not
        ' create an HTTP request.
        Dim httpRequest As System.Net.HttpWebRequest = baseRequest

        httpRequest.ContentType = c.SolutionStream.BatchBuildCommand(26190)

        httpRequest.Method = c.SolutionStream.BatchBuildCommand(26257)
        ' The Using block closes the request stream, which completes the body before GetResponse
        ' is called.
        Using requestWriter As New IO.StreamWriter(httpRequest.GetRequestStream())
            requestWriter.Write(body)
        End Using

        Dim response As Net.WebResponse = httpRequest.GetResponse()

        Dim responseStream As IO.Stream = response.GetResponseStream()
        Dim responseReader As New IO.StreamReader(responseStream)
        Dim responseText As String = responseReader.ReadToEnd()
        Return responseText

    End Function

End Class
End Namespace
