' Builds a new streaming platform entry from this form's inputs and inserts it into the shared XML
' document `StreamingXMLEditor.xmlDoc`. The add-button handler first checks that a name and URL
' were entered. It then assembles a service element holding the name, one server and three
' profiles (High, Medium and Low). Each profile gets two 1080p configs built by
' CreateConfigElement. The entry is placed ahead of the existing services, and the host editor is
' refreshed if one is set. Mouse-wheel handlers let the six bitrate boxes step their values within
' fixed ranges.
Imports System.Xml

Public Class NewPlatformForm

    ''' <summary>
    ''' When Nothing, the XML document is still changed, but no combo box or message on the main
    ''' screen is updated.
    ''' </summary>
    Public Property HostEditor As StreamingXMLEditor

    ''' <summary>
    ''' Returns a detached config element that the caller must append. The bitrate text is stored
    ''' exactly as typed, and the audio bitrate is always 128000.
    ''' </summary>
    Private Function CreateConfigElement(resolution As String, fps As String, bitrate As String) As XmlElement
        ' Nodes are created from the shared document because an XmlDocument only accepts nodes it
        ' owns; a node from another document would be rejected on insert.
        Dim configElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("config")
        configElement.SetAttribute("resolution", resolution)
        configElement.SetAttribute("fps", fps)

        Dim bitrateElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("bitrate")
        bitrateElement.InnerText = bitrate
        configElement.AppendChild(bitrateElement)

        Dim audioBitrateElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("audio-bitrate")
        audioBitrateElement.InnerText = "128000"
        configElement.AppendChild(audioBitrateElement)

        Return configElement
    End Function

    ''' <summary>
    ''' Shared by all six bitrate boxes. Text that does not parse as a number is left unchanged.
    ''' </summary>
    Private Sub TextBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles NewBitrateHigh1080p30TextBox.MouseWheel, NewBitrateHigh1080p60TextBox.MouseWheel, NewBitrateMed1080p30TextBox.MouseWheel, NewBitrateMed1080p60TextBox.MouseWheel, NewBitrateLow1080p30TextBox.MouseWheel, NewBitrateLow1080p60TextBox.MouseWheel
        Dim tb As TextBox = DirectCast(sender, TextBox)
        Dim value As Double

        If Double.TryParse(tb.Text, value) Then
            ' Only the sign of Delta matters, so each wheel event moves exactly one step, whatever
            ' its size.
            Dim [step] As Double = If(e.Delta > 0, 1, -1)
            ' Holding Ctrl makes each step five times larger: 500000 instead of 100000.
            Dim increment As Double = If(Control.ModifierKeys = Keys.Control, 500000, 100000)

            ' The box is chosen by control name, so a box added to the Handles list but not listed
            ' here is parsed but never changed.
            Select Case tb.Name
                Case "NewBitrateHigh1080p30TextBox", "NewBitrateMed1080p30TextBox", "NewBitrateLow1080p30TextBox"
                    ' The 30fps range is 1,000,000 to 20,000,000. For example, 19,800,000 scrolled
                    ' up with Ctrl gives 20,300,000, which is clamped to 20,000,000. Likewise,
                    ' 1,050,000 scrolled down gives 950,000, which is raised to 1,000,000.
                    value = Math.Max(1000000, Math.Min(20000000, value + [step] * increment))
                    tb.Text = CInt(value).ToString()
                Case "NewBitrateHigh1080p60TextBox", "NewBitrateMed1080p60TextBox", "NewBitrateLow1080p60TextBox"
                    ' The 60fps range has a higher floor of 2,000,000. For example, 2,050,000
                    ' scrolled down gives 1,950,000, which becomes 2,000,000.
                    value = Math.Max(2000000, Math.Min(20000000, value + [step] * increment))
                    tb.Text = value.ToString()
            End Select
        End If
    End Sub

    Private Async Sub AddPlatformButton_Click(sender As Object, e As EventArgs) Handles AddPlatformButton.Click
        If String.IsNullOrWhiteSpace(NewNameTextBox.Text) Then
            ' Clearing the label and pausing briefly makes the message visibly reappear on
            ' repeated clicks. The Await keeps the UI responsive during the pause.
            MessageLabel.Text = ""
            Await WaitAsync(200)
            MessageLabel.Text = "Please add platfrom name."
            Return
        End If

        If String.IsNullOrWhiteSpace(NewURLTextBox.Text) Then
            MessageLabel.Text = ""
            Await WaitAsync(200)
            MessageLabel.Text = "Please add url."
            Return
        End If

        ' Resulting shape: service > name, servers > server > (name, url), profiles > profile >
        ' (name, config, config).
        Dim newServiceElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("service")

        Dim nameElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("name")
        nameElement.InnerText = NewNameTextBox.Text
        newServiceElement.AppendChild(nameElement)

        Dim serversElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("servers")

        ' A new platform always starts with a single server named "Default".
        Dim serverElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("server")

        Dim serverNameElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("name")
        serverNameElement.InnerText = "Default"
        serverElement.AppendChild(serverNameElement)

        Dim urlElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("url")
        urlElement.InnerText = NewURLTextBox.Text
        serverElement.AppendChild(urlElement)

        serversElement.AppendChild(serverElement)
        newServiceElement.AppendChild(serversElement)

        'Profiles
        Dim profilesElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("profiles")

        'Add profiles 
        'High 
        Dim profileHighElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("profile")
        Dim nameHighElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("name")
        nameHighElement.InnerText = "High"
        profileHighElement.AppendChild(nameHighElement)
        'High 1080p 60fps
        profileHighElement.AppendChild(CreateConfigElement("1080p", "60", NewBitrateHigh1080p60TextBox.Text))
        'High 1080p 30fps
        profileHighElement.AppendChild(CreateConfigElement("1080p", "30", NewBitrateHigh1080p30TextBox.Text))
        profilesElement.AppendChild(profileHighElement)

        'Medium
        Dim profileMedElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("profile")
        Dim nameMedElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("name")
        nameMedElement.InnerText = "Medium"
        profileMedElement.AppendChild(nameMedElement)
        'Med 1080p 60fps
        profileMedElement.AppendChild(CreateConfigElement("1080p", "60", NewBitrateMed1080p60TextBox.Text))
        'Med 1080p 30fps
        profileMedElement.AppendChild(CreateConfigElement("1080p", "30", NewBitrateMed1080p30TextBox.Text))
        profilesElement.AppendChild(profileMedElement)

        'Low
        Dim profileLowElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("profile")
        Dim nameLowElement As XmlElement = StreamingXMLEditor.xmlDoc.CreateElement("name")
        nameLowElement.InnerText = "Low"
        profileLowElement.AppendChild(nameLowElement)
        'Low 1080p 60fps
        profileLowElement.AppendChild(CreateConfigElement("1080p", "60", NewBitrateLow1080p60TextBox.Text))
        'Low 1080p 30fps
        profileLowElement.AppendChild(CreateConfigElement("1080p", "30", NewBitrateLow1080p30TextBox.Text))
        profilesElement.AppendChild(profileLowElement)

        newServiceElement.AppendChild(profilesElement)

        'Insert new service element as a first element in "vstreamingplatforms"
        Dim firstServiceElement As XmlNode = StreamingXMLEditor.xmlDoc.SelectSingleNode("//service")

        ' The entry is placed before the first service in document order. If the document has no
        ' service element, it is added to the root element.
        If firstServiceElement IsNot Nothing AndAlso firstServiceElement.ParentNode IsNot Nothing Then
            firstServiceElement.ParentNode.InsertBefore(newServiceElement, firstServiceElement)
        ElseIf StreamingXMLEditor.xmlDoc.DocumentElement IsNot Nothing Then
            ' With no existing service, the entry becomes the last child of the root element.
            StreamingXMLEditor.xmlDoc.DocumentElement.AppendChild(newServiceElement)
        End If

        MessageLabel.Text = "New platform added."

        ' Refresh platform combobox on the main screen
        If HostEditor IsNot Nothing Then
            ' Inserting at index 0 matches the entry's position at the front of the document.
            HostEditor.PlatformComboBox.Items.Insert(0, NewNameTextBox.Text)
            HostEditor.PlatformComboBox.SelectedIndex = 0
            HostEditor.LoadServices()
            HostEditor.MessageLabel.Text = "New platform added."
            ' Selects the new name again after LoadServices has run.
            HostEditor.PlatformComboBox.SelectedItem = NewNameTextBox.Text
        End If

    End Sub

    ' Asynchronous function that waits for a specified number of milliseconds
    Private Async Function WaitAsync(milliseconds As Integer) As Task
        ' Task.Delay pauses without blocking the UI thread.
        Await Task.Delay(milliseconds)
    End Function

    Private Async Sub NewPlatformForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub
End Class
