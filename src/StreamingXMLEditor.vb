Imports System.IO
Imports System.Text
Imports System.Xml
Imports FluentFTP

Public Class StreamingXMLEditor

    ''' <summary>
    ''' Shared, so every instance of this form and other code works on one document. It is created
    ''' in StreamingXMLEditor_Load before any load call.
    ''' </summary>
    Public Shared xmlDoc As XmlDocument
    Private xmlFilePath As String = String.Empty

    Private Sub StreamingXMLEditor_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            If LocalXMLRadioButton.Checked = True Then
                ' The handlers are called with Nothing to replay loading for the chosen source
                ' each time the form is shown.
                LocalXMLRadioButton_CheckedChanged(Nothing, Nothing)
            ElseIf SwitcherXMLRadioButton.Checked = True Then
                SwitcherXMLRadioButton_CheckedChanged(Nothing, Nothing)
            End If
        End If
        CheckRunningGoStreamFinder()

        If GostreamXMLEditor.ManualIPRadioButton.Checked = True Then
            Me.GSDIPAddressLabel.Text = GostreamXMLEditor.GSDManualPTextBox.Text
        ElseIf GostreamXMLEditor.LanSwitchersRadioButton.Checked = True Then
            Me.GSDIPAddressLabel.Text = CType(GostreamXMLEditor.GSDIPComboBox.SelectedItem, String)
        End If

    End Sub

    Private Sub SelectFileButton_Click(sender As Object, e As EventArgs) Handles SelectFileButton.Click
        Dim fileDialog As New OpenFileDialog()
        fileDialog.Filter = "XML fájlok (*.xml)|*.xml|Minden fájl (*.*)|*.*"

        If fileDialog.ShowDialog() = DialogResult.OK Then
            xmlFilePath = fileDialog.FileName
            Try
                xmlDoc.Load(xmlFilePath)
                LoadServices()
            Catch ex As Exception
                MessageBox.Show("Hiba történt az XML fájl betöltésekor: " & ex.Message)
            End Try
        End If

        LocalXMLRadioButton.Checked = True
        Me.XMLPathTextBox.Text = xmlFilePath
        ' Set even when the dialog was cancelled or loading failed.
        MessageLabel.Text = "XML file is loaded."

    End Sub

    Private Async Sub StreamingXMLEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CustomTitleBar.CreateCustomTitleBar(Me, "GoStream Streaming XML Editor") 'Titlebar létrehozása
        xmlDoc = New XmlDocument()
    End Sub

    Private Sub LocalXMLRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles LocalXMLRadioButton.CheckedChanged
        If LocalXMLRadioButton.Checked Then
            If xmlFilePath = "" Then
                Dim fileDialog As New OpenFileDialog()
                fileDialog.Filter = "XML fájlok (*.xml)|*.xml|Minden fájl (*.*)|*.*"
                If fileDialog.ShowDialog() = DialogResult.OK Then
                    xmlFilePath = fileDialog.FileName
                    Try
                        xmlDoc.Load(xmlFilePath)
                        LoadServices()
                    Catch ex As Exception
                        MessageBox.Show("Hiba történt az XML fájl betöltésekor: " & ex.Message)
                    End Try
                End If

                Me.XMLPathTextBox.Text = xmlFilePath
                MessageLabel.Text = "XML file is loaded."
            Else
                ' A kód, amelyet végre kell hajtani, amikor a gomb be van kapcsolva és a xmlFilePath nem üres
                xmlDoc.Load(xmlFilePath)
                LoadServices()
                MessageLabel.Text = "XML file is loaded."
            End If
        End If
    End Sub

    Private Sub SwitcherXMLRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles SwitcherXMLRadioButton.CheckedChanged
        If SwitcherXMLRadioButton.Checked Then
            If GostreamXMLEditor.ManualIPRadioButton.Checked = True Then
                Me.GSDIPAddressLabel.Text = GostreamXMLEditor.GSDManualPTextBox.Text
            ElseIf GostreamXMLEditor.LanSwitchersRadioButton.Checked = True Then
                Me.GSDIPAddressLabel.Text = CType(GostreamXMLEditor.GSDIPComboBox.SelectedItem, String)
            End If
            ' The switcher file is fetched only while no IP search is running.
            If GostreamXMLEditor.IPKereses = False Then
                'Adott IP címet letöltjük Streaming.xml-t.
                FTPReader.ReadFileFromFTP()
                LoadServices()
            End If
            MessageLabel.Text = "XML file is loaded."
        End If
    End Sub

    Public Sub LoadServices()
        ' Az összes "service"/name nevű elem kivételével az "ENTER RTMP NAME HERE" értékű összeválogatása
        Dim serviceNames As XmlNodeList = xmlDoc.SelectNodes("//service")

        ' Betűrendbe sorolás
        Dim sortedNames As New List(Of String)() ' A sortedNames változó létrehozása
        For Each serviceNode As XmlNode In serviceNames
            ' Every service must have a name child, or InnerText throws here.
            Dim serviceName As String = serviceNode.SelectSingleNode("name").InnerText.Trim()

            If serviceName <> "ENTER RTMP NAME HERE" Then ' Kihagyjuk az "ENTER RTMP NAME HERE" nevű elemeket
                sortedNames.Add(serviceName)
            End If
        Next
        sortedNames.Sort()

        ' Sorolt nevek hozzáadása a PlatformComboBox-hoz
        PlatformComboBox.Items.Clear() ' Előző elemek törlése
        For Each platformName As String In sortedNames
            PlatformComboBox.Items.Add(platformName)
        Next
        PlatformComboBox.Refresh()
        ' Az első csatorna kiválasztása
        If PlatformComboBox.Items.Count > 0 Then
            ' Clearing the items resets the selection to -1, so setting 0 raises
            ' SelectedIndexChanged.
            PlatformComboBox.SelectedIndex = 0
        End If

        ' A kiölt bitráta mezők feltöltése
        If PlatformComboBox.SelectedItem IsNot Nothing Then
            ' Fills the server list and bitrates for the selected platform. Does nothing when no
            ' platform is left.
            PlatformComboBox_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub


    Private Sub PlatformComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PlatformComboBox.SelectedIndexChanged
        ' Removing or clearing items raises this with no item selected: then there is nothing to show.
        If PlatformComboBox.SelectedItem Is Nothing Then Exit Sub
        Dim selectedPlatform As String = PlatformComboBox.SelectedItem.ToString()

        ' Az aktuális "service" csomópont megtalálása
        Dim selectedServiceNode As XmlNode = xmlDoc.SelectSingleNode(String.Format("//service[name={0}]", XPathLiteral(selectedPlatform)))

        ' A servers/server elemek lekérdezése és hozzáadása a ServerComboBox-hoz
        If selectedServiceNode IsNot Nothing Then
            ServerComboBox.Items.Clear()
            Dim serverNodes As XmlNodeList = selectedServiceNode.SelectNodes("servers/server")
            For Each serverNode As XmlNode In serverNodes
                ServerComboBox.Items.Add(serverNode.SelectSingleNode("name").InnerText.Trim())
            Next

            ' Az első szerver kiválasztása
            If ServerComboBox.Items.Count > 0 Then
                ServerComboBox.SelectedIndex = 0
            End If

            LoadBitrateValues(selectedServiceNode)
        End If
    End Sub

    ' Szöveg XPath literálként, aposztrófot tartalmazó nevekhez is
    Private Shared Function XPathLiteral(ByVal value As String) As String
        If value Is Nothing Then
            Return "''"
        End If
        ' No apostrophe: plain single quotes. It's has one, so it gets double quotes instead:
        ' "It's".
        If Not value.Contains("'") Then
            Return "'" & value & "'"
        End If
        If Not value.Contains("""") Then
            Return """" & value & """"
        End If
        ' Both quote kinds present: split on the apostrophe and join with concat. a'b"c gives
        ' concat('a',"'",'b"c').
        Return "concat('" & value.Replace("'", "',""'"",'") & "')"
    End Function

    ' Bitráta értékének beállítása a kiölt mezőkbe
    Private Sub LoadBitrateValues(ByVal serviceNode As XmlNode)
        LoadProfileBitrates(serviceNode, "High", BitrateHigh1080p60TextBox, BitrateHigh1080p30TextBox)
        LoadProfileBitrates(serviceNode, "Medium", BitrateMed1080p60TextBox, BitrateMed1080p30TextBox)
        LoadProfileBitrates(serviceNode, "Low", BitrateLow1080p60TextBox, BitrateLow1080p30TextBox)
    End Sub

    ' Bitráták beállítása külön történjen
    Private Sub LoadProfileBitrates(ByVal serviceNode As XmlNode, ByVal profileName As String, ByVal textBox1080p60 As TextBox, ByVal textBox1080p30 As TextBox)
        ' Only configs with fps exactly 60 or 30 are read, although the labels say 50-60 and
        ' 24-30. A missing config leaves the box empty.
        Dim config1080p60Node As XmlNode = serviceNode.SelectSingleNode(String.Format("profiles/profile[name='{0}']/config[@resolution='1080p' and @fps='60']", profileName))
        If config1080p60Node IsNot Nothing Then
            textBox1080p60.Text = config1080p60Node.SelectSingleNode("bitrate").InnerText.Trim()
        Else
            textBox1080p60.Text = ""
        End If

        Dim config1080p30Node As XmlNode = serviceNode.SelectSingleNode(String.Format("profiles/profile[name='{0}']/config[@resolution='1080p' and @fps='30']", profileName))
        If config1080p30Node IsNot Nothing Then
            textBox1080p30.Text = config1080p30Node.SelectSingleNode("bitrate").InnerText.Trim()
        Else
            textBox1080p30.Text = ""
        End If
    End Sub

    Private Sub SavePlatformButton_Click(sender As Object, e As EventArgs) Handles SavePlatformButton.Click
        If xmlDoc Is Nothing OrElse xmlDoc.DocumentElement Is Nothing Then
            MessageLabel.Text = "Please add an XML file first."
            Exit Sub
        End If


        ' Changes only the document in memory; nothing reaches disk until Save XML.
        UpdateBitrateValuesForPlatform()
        MessageLabel.Text = "Platform saved."
    End Sub

    Private Sub UpdateBitrateValuesForPlatform()
        ' Ellenőrizzük, hogy a PlatformComboBox-ban van-e kiválasztott elem.
        If PlatformComboBox.SelectedItem IsNot Nothing Then
            ' Frissítsük az értékeket a kiölt mezőkből.
            UpdateBitrateValues("High", BitrateHigh1080p60TextBox.Text, "1080p", "60")
            UpdateBitrateValues("High", BitrateHigh1080p30TextBox.Text, "1080p", "30")
            UpdateBitrateValues("Medium", BitrateMed1080p60TextBox.Text, "1080p", "60")
            UpdateBitrateValues("Medium", BitrateMed1080p30TextBox.Text, "1080p", "30")
            UpdateBitrateValues("Low", BitrateLow1080p60TextBox.Text, "1080p", "60")
            UpdateBitrateValues("Low", BitrateLow1080p30TextBox.Text, "1080p", "30")
        End If
    End Sub

    Private Sub UpdateBitrateValues(ByVal profileName As String, ByVal bitrate As String, ByVal resolution As String, ByVal fps As String)
        ' Ellenőrizzük, hogy a bitráta érték nem üres-e és van-e kiválasztott platform.
        If Not String.IsNullOrEmpty(bitrate) AndAlso PlatformComboBox.SelectedItem IsNot Nothing Then
            ' Keresés a kiválasztott szolgáltatásnévre
            Dim selectedPlatform As String = PlatformComboBox.SelectedItem.ToString()
            Dim selectedServiceNode As XmlNode = xmlDoc.SelectSingleNode(String.Format("//service[name={0}]", XPathLiteral(selectedPlatform)))
            If selectedServiceNode IsNot Nothing Then
                ' Az aktuális profil keresése
                Dim profileNode As XmlNode = selectedServiceNode.SelectSingleNode(String.Format("profiles/profile[name='{0}']/config[@resolution='{1}' and @fps='{2}']", profileName, resolution, fps))
                If profileNode IsNot Nothing Then
                    ' Bitráta érték frissítése
                    Dim bitrateNode As XmlNode = profileNode.SelectSingleNode("bitrate")
                    If bitrateNode IsNot Nothing Then
                        bitrateNode.InnerText = bitrate
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub SaveXML_Click(sender As Object, e As EventArgs) Handles SaveXML.Click
        If LocalXMLRadioButton.Checked Then
            ' Hibakezelés
            If xmlDoc Is Nothing OrElse xmlDoc.DocumentElement Is Nothing Then
                MessageLabel.Text = "Please add an XML file first."
                Exit Sub
            End If

            ' "ENTER RTMP NAME HERE" nevű elem törlése
            CleanUpXml()

            ' Kommentek hozzáadása a "service" elemekhez
            AddCommentsToServices()

            ' Dátum és idő formázása
            Dim currentDateTime As String = DateTime.Now.ToString("yyMMdd-HHmmss")

            ' Mentési név formázása
            Dim saveFileName As String = Path.GetFileNameWithoutExtension(xmlFilePath) & "-" & currentDateTime & ".xml"

            ' Mentés a kiválasztott fájl mappájába
            Dim saveFilePath As String = Path.Combine(Path.GetDirectoryName(xmlFilePath), saveFileName)
            ' ToArray is read after the Using block has disposed the writer, so all output is
            ' flushed. A MemoryStream still allows ToArray once closed.
            Dim xmlStream As New MemoryStream()
            ' True makes the saved file start with a UTF-8 byte order mark.
            Dim utf8Enc As New UTF8Encoding(True)

            Using xmlWriter As New XmlTextWriter(xmlStream, utf8Enc)
                xmlWriter.Formatting = Formatting.Indented
                xmlDoc.Save(xmlWriter)
            End Using

            ' File names carry the time to the second (yyMMdd-HHmmss), so two saves within the
            ' same second overwrite the same file.
            File.WriteAllBytes(saveFilePath, xmlStream.ToArray()) ' Fájl mentése

            ' Sikeres mentés üzenet
            MessageLabel.Text = "XML file successfully saved."
        ElseIf SwitcherXMLRadioButton.Checked Then
            ' "ENTER RTMP NAME HERE" nevű elem törlése
            CleanUpXml()

            ' Kommentek hozzáadása a "service" elemekhez
            AddCommentsToServices()

            ' Dátum és idő formázása
            Dim currentDateTime As String = DateTime.Now.ToString("yyMMdd-HHmmss")

            ' Mentési név formázása
            Dim saveFileName As String = "Streaming-" & currentDateTime & ".xml"

            ' Kiválasztott fájl mentése "Dokumentumok" mappába
            Dim saveFilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), saveFileName)
            Dim xmlStream As New MemoryStream()
            Dim utf8Enc As New UTF8Encoding(True)

            Using xmlWriter As New XmlTextWriter(xmlStream, utf8Enc)
                xmlWriter.Formatting = Formatting.Indented
                xmlDoc.Save(xmlWriter)
            End Using

            File.WriteAllBytes(saveFilePath, xmlStream.ToArray()) ' Fájl mentése

            ' Sikeres mentés üzenet
            MessageLabel.Text = "XML file successfully saved to Documents folder."
        Else
            ' Hibakezelés
            MessageLabel.Text = "Please add an XML file first."
            Exit Sub
        End If
    End Sub

    ' ""ENTER RTMP NAME HERE" nevű service törlése és kommentek törlése és 720p törlése
    Private Sub CleanUpXml()
        ' "ENTER RTMP NAME HERE" nevű elem törlése
        Dim enterNameNode As XmlNode = xmlDoc.SelectSingleNode("//service[name=' ENTER RTMP NAME HERE ']")
        If enterNameNode IsNot Nothing AndAlso enterNameNode.ParentNode IsNot Nothing Then
            enterNameNode.ParentNode.RemoveChild(enterNameNode)
        End If

        ' Az összes komment törlése
        Dim commentNodes As XmlNodeList = xmlDoc.SelectNodes("//comment()")
        For Each commentNode As XmlNode In commentNodes
            If commentNode.ParentNode IsNot Nothing Then
                commentNode.ParentNode.RemoveChild(commentNode)
            End If
        Next

        ' "720p" felbontású config elemek törlése
        Dim configNodes As XmlNodeList = xmlDoc.SelectNodes("//config[@resolution='720p']")
        For Each configNode As XmlNode In configNodes
            If configNode.ParentNode IsNot Nothing Then
                configNode.ParentNode.RemoveChild(configNode)
            End If
        Next
    End Sub

    Private Sub AddCommentsToServices()
        ' Minden "service" elem lekérdezése
        Dim serviceNodes As XmlNodeList = xmlDoc.SelectNodes("//service")

        For Each serviceNode As XmlNode In serviceNodes
            ' "name" elem lekérdezése
            Dim nameNode As XmlNode = serviceNode.SelectSingleNode("name")
            If nameNode IsNot Nothing Then
                ' Új komment létrehozása a nevét felhasználva
                Dim commentText As String = String.Format("* * * * * * * * * * * * * * * *  Platform: {0} * * * * * * * * * * * * * * * * ", nameNode.InnerText)
                Dim commentNode As XmlComment = xmlDoc.CreateComment(commentText)

                ' A komment beillesztése a service elem elé
                If serviceNode.ParentNode IsNot Nothing Then
                    serviceNode.ParentNode.InsertBefore(commentNode, serviceNode)
                End If
            End If
        Next
    End Sub

    Private Sub NewPlatformButton_Click(sender As Object, e As EventArgs) Handles NewPlatformButton.Click
        ' A loaded document is needed, from a local file or from the switcher.
        If xmlDoc Is Nothing OrElse xmlDoc.DocumentElement Is Nothing Then
            MessageLabel.Text = "Please add an XML file first."
            Exit Sub
        End If
        ' Új form létrehozása és megjelenítése
        Dim newPlatformFormInstance As New NewPlatformForm()
        ' Gives the dialog a reference back to this form.
        newPlatformFormInstance.HostEditor = Me
        newPlatformFormInstance.ShowDialog()
    End Sub

    ' Delete platform gomb eseménykezelője
    Private Sub DeletePlatformButton_Click(sender As Object, e As EventArgs) Handles DeletePlatformButton.Click
        ' Hibakezelés: Ellenőrizze, hogy az XML fájl elérhető-e és a szolgáltatás létezik-e már
        If PlatformComboBox.SelectedItem Is Nothing Then
            MessageLabel.Text = "Please add an XML file first."
            Exit Sub
        End If
        ' Az aktuális szolgáltatás kiválasztása
        Dim selectedPlatform As String = PlatformComboBox.SelectedItem.ToString()

        ' Az aktuális szolgáltatás csomópontjának kiválasztása
        Dim selectedServiceNode As XmlNode = xmlDoc.SelectSingleNode(String.Format("//service[name={0}]", XPathLiteral(selectedPlatform)))
        If selectedServiceNode IsNot Nothing AndAlso selectedServiceNode.ParentNode IsNot Nothing Then
            ' Kikeresi az aktuális szolgáltatás előtti kommentet, ha létezik.
            Dim prevComment As XmlNode = selectedServiceNode.PreviousSibling
            ' Only a comment directly before the service that contains its name is removed, as
            ' written by AddCommentsToServices.
            If prevComment IsNot Nothing AndAlso prevComment.NodeType = XmlNodeType.Comment AndAlso prevComment.Value.Contains(selectedPlatform) Then
                selectedServiceNode.ParentNode.RemoveChild(prevComment)
            End If

            ' Az aktuális szolgáltatás törlése az XML fájlból
            selectedServiceNode.ParentNode.RemoveChild(selectedServiceNode)

            ' Az aktuális szolgáltatás törlése a PlatformComboBox listából
            PlatformComboBox.Items.Remove(selectedPlatform)

            MessageLabel.Text = "Platform deleted from XML file."
        Else
            MessageLabel.Text = "The selected platform is not found in the XML"
        End If

        ' Rebuilds the list from the document, so the combo box matches it even when the node was
        ' not found.
        LoadServices()
    End Sub

    Private Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles BitrateHigh1080p30TextBox.MouseWheel, BitrateMed1080p30TextBox.MouseWheel, BitrateLow1080p30TextBox.MouseWheel, BitrateHigh1080p60TextBox.MouseWheel, BitrateMed1080p60TextBox.MouseWheel, BitrateLow1080p60TextBox.MouseWheel
        Dim tb As TextBox = DirectCast(sender, TextBox)
        Dim value As Double
        ' Text that does not parse under the current culture is left as it is.
        If Double.TryParse(tb.Text, value) Then
            Dim delta As Double = If(e.Delta > 0, 1, -1) ' Lefelé vagy felfelé görget
            Dim [step] As Double

            ' Only Ctrl alone gives the big step; Ctrl+Shift counts as no modifier.
            If Control.ModifierKeys = Keys.Control Then
                [step] = 1000000 ' Ctrl-rel 1000000 bitráta
            Else
                [step] = 100000 ' Ctrl nélkül 100000 bitráta
            End If

            Select Case tb.Name
                Case "BitrateHigh1080p30TextBox", "BitrateMed1080p30TextBox", "BitrateLow1080p30TextBox"
                    ' Clamped to 500000..20000000. 19500000 plus a Ctrl step of 1000000 gives
                    ' 20000000; 600000 minus 100000 gives 500000.
                    value = Math.Max(500000, Math.Min(20000000, value + delta * [step]))
                    tb.Text = CInt(value).ToString()
                Case "BitrateHigh1080p60TextBox", "BitrateMed1080p60TextBox", "BitrateLow1080p60TextBox"
                    value = Math.Max(500000, Math.Min(20000000, value + delta * [step]))
                    tb.Text = value.ToString()
                Case Else
                    ' Nem történik semmi
            End Select
        End If
    End Sub

    Private Async Sub CheckRunningGoStreamFinder()
        'ELEJE --> Ha el van indítva a GoStreamFinder és a ip kereses true, akkor gombok enabled
        Try
            ' The 500 ms poll runs on the UI thread after Await while the form is visible; each show
            ' starts it again, and a hide or close ends it.
            Do While Visible
                Select Case True
                    Case (GostreamXMLEditor.IPKereses = True Or GoStreamFinder.GoStreamFinderStatus = False)
                        SwitcherXMLRadioButton.Enabled = False
                    ' Reached only when IPKereses is False and GoStreamFinderStatus is True; the
                    ' first case takes every other combination.
                    Case (GostreamXMLEditor.IPKereses = False Or GoStreamFinder.GoStreamFinderStatus = True)
                        SwitcherXMLRadioButton.Enabled = True
                        GSDIPAddressLabel.Text = GostreamXMLEditor.GSDIPAddress

                End Select
                Await Task.Delay(500) 'Késleltetés 500 ms
            Loop
        Catch ex As Exception
        End Try
        ' VÉGE --> Ha el van indítva a GoStreamFinder és a ip kereses true, akkor gombok enabled
    End Sub

    'Teszt rész

    Private Sub LoadServicesTestButton_Click(sender As Object, e As EventArgs) Handles LoadServicesTestButton.Click
        LoadServices()
    End Sub
End Class
