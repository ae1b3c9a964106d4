' The main window is never shown: its Load would search the machine's real /24. Its default
' instance (My.Forms) is driven instead, as GoStreamFinder drives it.
<Collection("Switcher")>
Public Class MainWindowTests

    <Fact>
    Public Sub LanSearchListsTheSwitchersThatAnswer()
        Run(Sub()
                GostreamXMLEditor.IPcim_auto = "127.0.0.1"
                GostreamXMLEditor.IPKereses = True
                Dim window = MainWindow()
                window.LanSwitchersRadioButton.Checked = True
                Click(window.ReConnectButton)
                ' The button stays disabled while the search runs. Its return to enabled signals
                ' that the search finished, and the /24 scan is given up to 120 seconds.
                Assert.False(window.ReConnectButton.Enabled)
                Assert.True(PumpUntil(Function() window.ReConnectButton.Enabled, 120))

                Assert.Equal({"127.0.0.1"}, window.GSDIPComboBox.Items.Cast(Of String)())
                Assert.Equal(0, window.GSDIPComboBox.SelectedIndex)
                Assert.Equal("127.0.0.1", GostreamXMLEditor.GSDIPAddress)
                Assert.True(GoStreamFinder.GoStreamFinderStatus)
                Assert.False(GostreamXMLEditor.IPKereses)
            End Sub)
    End Sub

    <Fact>
    Public Sub EnterInTheManualBoxProbesThatAddressAlone()
        Run(Sub()
                GostreamXMLEditor.IPcim_auto = "127.0.0.1"
                GostreamXMLEditor.GSDIPAddress = "127.0.0.1"
                Dim window = MainWindow()
                window.LanSwitchersRadioButton.Checked = True
                ' This is not a valid address, so the test expects the LAN choice and the chosen
                ' address to stay as they were and the button to remain usable.
                window.GSDManualPTextBox.Text = "127.0.0.300"
                Raise(window.GSDManualPTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.True(window.LanSwitchersRadioButton.Checked)
                Assert.Equal("127.0.0.1", GostreamXMLEditor.GSDIPAddress)
                Assert.True(window.ReConnectButton.Enabled)

                ' Nothing listens on 127.0.0.2; a search of the whole /24 would list 127.0.0.1.
                GostreamXMLEditor.IPKereses = True
                ' A valid address switches to manual mode and probes that address alone.
                window.GSDManualPTextBox.Text = "127.0.0.2"
                Raise(window.GSDManualPTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.True(window.ManualIPRadioButton.Checked)
                Assert.Equal("127.0.0.2", GostreamXMLEditor.GSDIPAddress)
                Assert.True(PumpUntil(Function() Not GostreamXMLEditor.IPKereses, 30))
                Assert.Equal("Not found.", window.GSDIPComboBox.Text)
                Assert.Empty(window.GSDIPComboBox.Items)
                Assert.False(GoStreamFinder.GoStreamFinderStatus)

                ' The chosen address cleared, Connect probes nothing and comes back.
                window.GSDManualPTextBox.Text = ""
                ' With the box empty, the click comes back within the default 10 seconds and the
                ' 'Not found.' text stays.
                Click(window.ReConnectButton)
                Assert.True(PumpUntil(Function() window.ReConnectButton.Enabled))
                Assert.Equal("Not found.", window.GSDIPComboBox.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensWithItsText()
        Run(Sub()
                Click(MainWindow().HelpButton)
                ' Assert.Single also proves that exactly one help form opened.
                Dim help = Assert.Single(OpenForms(Of HelpForm)())
                Assert.True(help.Visible)
                Assert.Contains("PIP macro animator", help.HelpTextBox.Text)
                Assert.Contains("- Macro index value: 1-100", help.HelpTextBox.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub StreamingXmlButtonOpensOneEditorWithTheChosenSwitcher()
        Run(Sub()
                Dim window = MainWindow()
                window.LanSwitchersRadioButton.Checked = True
                ' The list is filled by hand instead of by a search, so the editor gets a known
                ' address.
                window.GSDIPComboBox.Items.Add("127.0.0.1")
                window.GSDIPComboBox.SelectedIndex = 0

                Click(window.StreamingXMLButton)
                Dim editor = Assert.Single(OpenForms(Of StreamingXMLEditor)())
                Assert.Equal("127.0.0.1", editor.GSDIPAddressLabel.Text)

                ' A second click while the editor is open must bring back the same instance, not a
                ' second one.
                Click(window.StreamingXMLButton)
                Assert.Same(editor, Assert.Single(OpenForms(Of StreamingXMLEditor)()))

                editor.Close()
                ' Once the editor is closed, the next click builds a new one.
                Click(window.StreamingXMLButton)
                Assert.NotSame(editor, Assert.Single(OpenForms(Of StreamingXMLEditor)()))
            End Sub)
    End Sub
End Class
