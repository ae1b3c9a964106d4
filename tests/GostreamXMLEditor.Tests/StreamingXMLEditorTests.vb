<Collection("Switcher")>
Public Class StreamingXMLEditorTests

    ''' <summary>Opens an editor and adds a new Streaming.xml through its "Add XML" button.</summary>
    Private Shared Function OpenLocalFile(ByRef filePath As String) As StreamingXMLEditor
        ' NewFolder gives each call its own temp folder, so one test's saved copies never show up
        ' in another's folder search.
        filePath = Path.Combine(NewFolder(), "Streaming.xml")
        File.WriteAllText(filePath, StreamingXml())
        Dim editor As New StreamingXMLEditor()
        ' Shown, so that Application.OpenForms lists it and Run disposes it afterwards.
        editor.Show()
        ' Queued before the click, because the open dialog is modal and the answer runs from a
        ' timer inside its loop.
        AnswerFileDialog(filePath)
        Click(editor.SelectFileButton)
        Return editor
    End Function

    Private Shared Function Bitrates(editor As StreamingXMLEditor) As String()
        ' The order, High, Medium, Low with 60 before 30 in each, follows the configs in
        ' StreamingXml, so the expected arrays read straight off that text.
        Return {editor.BitrateHigh1080p60TextBox.Text, editor.BitrateHigh1080p30TextBox.Text, editor.BitrateMed1080p60TextBox.Text,
                editor.BitrateMed1080p30TextBox.Text, editor.BitrateLow1080p60TextBox.Text, editor.BitrateLow1080p30TextBox.Text}
    End Function

    Private Shared Sub Wheel(box As TextBox, up As Boolean)
        ' 120 is one wheel notch, and its sign picks the direction.
        Raise(box, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, If(up, 120, -120)))
    End Sub

    <Fact>
    Public Sub LocalFileListsItsPlatformsSortedAndShowsTheFirst()
        Run(Sub()
                Dim filePath As String = Nothing
                Dim editor = OpenLocalFile(filePath)
                Assert.Equal(filePath, editor.XMLPathTextBox.Text)
                Assert.Equal("XML file is loaded.", editor.MessageLabel.Text)
                ' The file holds Zeta before Alpha plus a placeholder service; the list comes out
                ' sorted, without the placeholder.
                Assert.Equal({"Alpha", "Zeta"}, editor.PlatformComboBox.Items.Cast(Of String)())
                Assert.Equal("Alpha", editor.PlatformComboBox.SelectedItem)
                Assert.Equal({"Primary", "Backup"}, editor.ServerComboBox.Items.Cast(Of String)())
                ' Alpha's 720p config at 7500000 does not appear, because the six boxes take only
                ' the 1080p values.
                Assert.Equal({"12000000", "10000000", "9000000", "6000000", "6000000", "4500000"}, Bitrates(editor))
            End Sub)
    End Sub

    ''' <summary>Opens an editor on the switcher that the main window found at 127.0.0.1, then chooses "Switcher on LAN".</summary>
    Private Shared Function OpenSwitcher() As StreamingXMLEditor
        Dim window = MainWindow()
        window.LanSwitchersRadioButton.Checked = True
        window.GSDIPComboBox.Items.Add("127.0.0.1")
        window.GSDIPComboBox.SelectedIndex = 0
        ' With the search marked finished and a switcher marked found, the editor can enable its
        ' LAN choice without probing; the wait below allows the default 10 seconds.
        GostreamXMLEditor.IPKereses = False
        GoStreamFinder.GoStreamFinderStatus = True
        Click(window.StreamingXMLButton)
        Dim editor = OpenForms(Of StreamingXMLEditor)().Single()
        Assert.True(PumpUntil(Function() editor.SwitcherXMLRadioButton.Enabled))
        ' Checking the LAN choice is what makes the editor read Streaming.xml from the FTP
        ' fixture.
        editor.SwitcherXMLRadioButton.Checked = True
        Return editor
    End Function

    <Fact>
    Public Sub SwitcherOnLanReadsItsStreamingXmlOverFtp()
        Run(Sub()
                ' No switcher answers at 127.0.0.2: the error is shown and the local file's platforms go.
                Dim local = OpenLocalFile(Nothing)
                GostreamXMLEditor.GSDIPAddress = "127.0.0.2"
                GostreamXMLEditor.IPKereses = False
                Dim shown = False
                ' The error box is modal; closing it from the timer lets the radio button change
                ' return.
                WhenDialogOpens(Sub(box)
                                    shown = True
                                    box.Close()
                                End Sub)
                local.SwitcherXMLRadioButton.Checked = True
                Assert.True(shown)
                ' After the failed read, the platforms from the local file are gone.
                Assert.Empty(local.PlatformComboBox.Items)
                local.Close()

                Dim editor = OpenSwitcher()
                Assert.Equal("127.0.0.1", editor.GSDIPAddressLabel.Text)
                Assert.Equal("XML file is loaded.", editor.MessageLabel.Text)
                Assert.Equal({"Alpha", "Zeta"}, editor.PlatformComboBox.Items.Cast(Of String)())
                Assert.Equal({"12000000", "10000000", "9000000", "6000000", "6000000", "4500000"}, Bitrates(editor))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAnotherPlatformShowsItsServersAndBitrates()
        Run(Sub()
                Dim editor = OpenLocalFile(Nothing)
                ' Zeta has one server and only a High 60 config, so the other five boxes come out
                ' empty.
                editor.PlatformComboBox.SelectedItem = "Zeta"
                Assert.Equal({"Z1"}, editor.ServerComboBox.Items.Cast(Of String)())
                Assert.Equal({"9000000", "", "", "", "", ""}, Bitrates(editor))
            End Sub)
    End Sub

    <Fact>
    Public Sub MouseWheelStepsAndClampsTheBitrates()
        Run(Sub()
                Dim editor = OpenLocalFile(Nothing)
                ' One notch up adds 100000, so 10000000 becomes 10100000.
                Wheel(editor.BitrateHigh1080p30TextBox, True)
                Assert.Equal("10100000", editor.BitrateHigh1080p30TextBox.Text)
                editor.BitrateLow1080p60TextBox.Text = "19950000"
                ' From 19950000, a notch up lands on 20000000, not 20050000.
                Wheel(editor.BitrateLow1080p60TextBox, True)
                Assert.Equal("20000000", editor.BitrateLow1080p60TextBox.Text)
                editor.BitrateMed1080p30TextBox.Text = "550000"
                ' From 550000, a notch down lands on 500000, not 450000.
                Wheel(editor.BitrateMed1080p30TextBox, False)
                Assert.Equal("500000", editor.BitrateMed1080p30TextBox.Text)
                ' With Ctrl held the step is 1000000, so 12000000 becomes 13000000.
                WithCtrl(editor, Sub() Wheel(editor.BitrateHigh1080p60TextBox, True))
                Assert.Equal("13000000", editor.BitrateHigh1080p60TextBox.Text)

                ' The new-platform dialog is never shown; its boxes answer the wheel on their own.
                Dim dialog As New NewPlatformForm()
                dialog.NewBitrateHigh1080p30TextBox.Text = "1050000"
                ' From 1050000, a notch down gives 1000000.
                Wheel(dialog.NewBitrateHigh1080p30TextBox, False)
                Assert.Equal("1000000", dialog.NewBitrateHigh1080p30TextBox.Text)
                dialog.NewBitrateLow1080p60TextBox.Text = "2050000"
                Wheel(dialog.NewBitrateLow1080p60TextBox, False)
                Assert.Equal("2000000", dialog.NewBitrateLow1080p60TextBox.Text)
                Wheel(dialog.NewBitrateLow1080p60TextBox, True)
                Assert.Equal("2100000", dialog.NewBitrateLow1080p60TextBox.Text)
                ' In the dialog, Ctrl steps 500000, so 2100000 becomes 2600000. The pointer sits
                ' over the editor, but the modifier state read through Control.ModifierKeys is
                ' global.
                WithCtrl(editor, Sub() Wheel(dialog.NewBitrateLow1080p60TextBox, True))
                Assert.Equal("2600000", dialog.NewBitrateLow1080p60TextBox.Text)
                ' Never shown, so it is absent from Application.OpenForms and Run would not
                ' dispose it.
                dialog.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub SavePlatformWritesTheBoxesIntoTheDocument()
        Run(Sub()
                Dim editor As New StreamingXMLEditor()
                editor.Show()
                ' No file is loaded yet, so the save stops with the load message.
                Click(editor.SavePlatformButton)
                Assert.Equal("Please add an XML file first.", editor.MessageLabel.Text)
                editor.Close()

                editor = OpenLocalFile(Nothing)
                editor.BitrateHigh1080p60TextBox.Text = "15000000"
                editor.BitrateLow1080p30TextBox.Text = "3000000"
                Click(editor.SavePlatformButton)
                Assert.Equal("Platform saved.", editor.MessageLabel.Text)
                Dim alpha = StreamingXMLEditor.xmlDoc.SelectSingleNode("//service[name='Alpha']/profiles")
                Assert.Equal("15000000", alpha.SelectSingleNode("profile[name='High']/config[@fps='60']/bitrate").InnerText)
                Assert.Equal("3000000", alpha.SelectSingleNode("profile[name='Low']/config[@fps='30']/bitrate").InnerText)
                ' Medium 30 was never typed into and keeps 6000000, so untouched boxes are written
                ' back unchanged.
                Assert.Equal("6000000", alpha.SelectSingleNode("profile[name='Medium']/config[@fps='30']/bitrate").InnerText)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewPlatformIsCheckedThenInsertedFirstAndSelected()
        Run(Sub()
                Dim editor As New StreamingXMLEditor()
                editor.Show()
                Click(editor.NewPlatformButton)
                Assert.Equal("Please add an XML file first.", editor.MessageLabel.Text)
                ' Without a file, the dialog never opens.
                Assert.Empty(OpenForms(Of NewPlatformForm)())
                editor.Close()

                editor = OpenLocalFile(Nothing)
                Dim messages As New List(Of String)
                ' NewPlatformButton's click blocks in the modal dialog, so the whole exchange runs
                ' in this handler, and the click below returns only after Close.
                WhenDialogOpens(Sub(opened)
                                    Dim dialog = DirectCast(opened, NewPlatformForm)
                                    Click(dialog.AddPlatformButton)
                                    Pump(400)
                                    messages.Add(dialog.MessageLabel.Text)
                                    ' The name is set but the URL is still empty, so the second
                                    ' message asks for the URL.
                                    dialog.NewNameTextBox.Text = "Kick"
                                    Click(dialog.AddPlatformButton)
                                    Pump(400)
                                    messages.Add(dialog.MessageLabel.Text)
                                    dialog.NewURLTextBox.Text = "rtmp://kick/live"
                                    dialog.NewBitrateHigh1080p60TextBox.Text = "8000000"
                                    dialog.NewBitrateLow1080p30TextBox.Text = "2500000"
                                    Click(dialog.AddPlatformButton)
                                    messages.Add(dialog.MessageLabel.Text)
                                    dialog.Close()
                                End Sub)
                Click(editor.NewPlatformButton)

                Assert.Equal({"Please add platfrom name.", "Please add url.", "New platform added."}, messages)
                ' The combo box lists Kick sorted between Alpha and Zeta, while the document puts
                ' it first.
                Assert.Equal({"Alpha", "Kick", "Zeta"}, editor.PlatformComboBox.Items.Cast(Of String)())
                Assert.Equal("Kick", editor.PlatformComboBox.SelectedItem)
                Assert.Equal("8000000", editor.BitrateHigh1080p60TextBox.Text)
                ' The first service in the document is Kick: the new one goes ahead of all others,
                ' the placeholder included.
                Dim kick = StreamingXMLEditor.xmlDoc.SelectSingleNode("//service")
                Assert.Equal("Kick", kick.SelectSingleNode("name").InnerText)
                ' Its one server is named Default and carries the typed URL.
                Assert.Equal("Default", kick.SelectSingleNode("servers/server/name").InnerText)
                Assert.Equal("rtmp://kick/live", kick.SelectSingleNode("servers/server/url").InnerText)
                Assert.Equal({"High", "Medium", "Low"}, kick.SelectNodes("profiles/profile/name").Cast(Of XmlNode)().Select(Function(n) n.InnerText))
                ' Three profiles with two 1080p configs each, 60 before 30.
                Assert.Equal({"60", "30", "60", "30", "60", "30"}, kick.SelectNodes("profiles/profile/config[@resolution='1080p']/@fps").Cast(Of XmlNode)().Select(Function(n) n.Value))
                Assert.Equal("2500000", kick.SelectSingleNode("profiles/profile[name='Low']/config[@fps='30']/bitrate").InnerText)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletePlatformRemovesItsServiceAndComment()
        Run(Sub()
                Dim editor As New StreamingXMLEditor()
                editor.Show()
                Click(editor.DeletePlatformButton)
                Assert.Equal("Please add an XML file first.", editor.MessageLabel.Text)
                editor.Close()

                editor = OpenLocalFile(Nothing)
                editor.PlatformComboBox.SelectedItem = "Zeta"
                ' Removing Zeta also drops the comment that names it.
                Click(editor.DeletePlatformButton)
                Assert.Equal("Platform deleted from XML file.", editor.MessageLabel.Text)
                Assert.Equal({"Alpha"}, editor.PlatformComboBox.Items.Cast(Of String)())
                Assert.Null(StreamingXMLEditor.xmlDoc.SelectSingleNode("//service[name='Zeta']"))
                Assert.Null(StreamingXMLEditor.xmlDoc.SelectSingleNode("//comment()[contains(., 'Zeta')]"))

                ' Deleting the last platform empties the list and leaves nothing selected.
                Click(editor.DeletePlatformButton)
                Assert.Empty(editor.PlatformComboBox.Items)
                Assert.Null(StreamingXMLEditor.xmlDoc.SelectSingleNode("//service[name='Alpha']"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveXmlWritesACleanCopyBesideTheLocalFile()
        Run(Sub()
                Dim filePath As String = Nothing
                Dim editor = OpenLocalFile(filePath)
                Click(editor.SaveXML)
                Assert.Equal("XML file successfully saved.", editor.MessageLabel.Text)

                ' The copy goes into the loaded file's own folder, with two six-digit groups in
                ' its name.
                Dim saved = Directory.GetFiles(Path.GetDirectoryName(filePath), "Streaming-*.xml").Single()
                Assert.Matches("^Streaming-\d{6}-\d{6}\.xml$", Path.GetFileName(saved))
                Dim bytes = File.ReadAllBytes(saved)
                ' EF BB BF is the UTF-8 byte order mark; the bytes are widened to Short to match
                ' the literals.
                Assert.Equal({&HEFS, &HBBS, &HBFS}, bytes.Take(3).Select(Function(b) CShort(b)))
                Dim text = File.ReadAllText(saved)
                ' Services sit on their own lines, indented two spaces under the root.
                Assert.Contains(vbLf & "  <service>", text)
                ' The placeholder service, the old comment and every 720p config are left out of
                ' the copy.
                Assert.DoesNotContain("ENTER RTMP NAME HERE", text)
                Assert.DoesNotContain("maker's note", text)
                Assert.DoesNotContain("720p", text)
                Dim document As New XmlDocument()
                document.Load(saved)
                ' Each service is preceded by a comment 'Platform: name' padded with spaces and
                ' asterisks, which the trim removes; the order stays Zeta, Alpha, as in the file.
                Assert.Equal({"Platform: Zeta", "Platform: Alpha"},
                             document.SelectNodes("//service").Cast(Of XmlNode)().Select(Function(s) s.PreviousSibling.Value.Trim(" "c, "*"c)))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveXmlFromTheSwitcherGoesToDocuments()
        Run(Sub()
                Dim documents = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                ' Files already in Documents are listed first, so the new copy is found by
                ' difference and then deleted, since it lands outside the temp folders.
                Dim before = Directory.GetFiles(documents, "Streaming-*.xml")
                Dim editor = OpenSwitcher()
                Click(editor.SaveXML)
                Assert.Equal("XML file successfully saved to Documents folder.", editor.MessageLabel.Text)
                Dim saved = Directory.GetFiles(documents, "Streaming-*.xml").Except(before).Single()
                File.Delete(saved)
                Assert.Matches("^Streaming-\d{6}-\d{6}\.xml$", Path.GetFileName(saved))
            End Sub)
    End Sub
End Class
