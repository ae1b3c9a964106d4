''' <summary>
''' Fills the help text box with fixed usage instructions when the form loads. The instructions
''' cover discovering devices on the network, editing streaming.xml, and building picture-in-picture
''' macros. The text is built entirely in code and reads nothing from files or other forms. It is
''' assembled line by line through repeated string concatenation, and the caret is then moved back
''' to the start.
''' </summary>
Public Class HelpForm
    ''' <summary>
    ''' Runs on the form's Load event, before the form is first displayed, so the user only ever
    ''' sees the finished text and never the partial strings built along the way.
    ''' </summary>
    Private Sub HelpForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' This first assignment uses = rather than +=, so it replaces whatever the box held. If
        ' Load runs again on the same instance, the help text is rebuilt from scratch instead of
        ' being appended twice. The line of spaces followed by a newline leaves a blank first line
        ' as top padding.
        HelpTextBox.Text = "         " + Environment.NewLine

        HelpTextBox.Text += "GoStream XML Editor" + Environment.NewLine
        HelpTextBox.Text += "-------------------------" + Environment.NewLine

        HelpTextBox.Text += "You can edit two XML files: streaming.xml and profile.xml from GoStream Software" + Environment.NewLine + Environment.NewLine
        HelpTextBox.Text += "After start of application it will search GoStream devices on local network automatically. This is 5-10 seconds long. After searching you will see the results at the ’Gostream switchers on LAN’ list. If you want to start search manually you press the ’Connect’ button. You can add IP address manually at ’Manual IP address’." + Environment.NewLine + Environment.NewLine

        HelpTextBox.Text += "Currently, the app only finds the xml file on the SD card. External SSD is coming soon." + Environment.NewLine + Environment.NewLine

        HelpTextBox.Text += "-------------------------" + Environment.NewLine
        HelpTextBox.Text += "Streaming.xml" + Environment.NewLine
        ' Each section heading is framed by dashed rule lines, and a double Environment.NewLine
        ' leaves an empty line before the section body.
        HelpTextBox.Text += "-------------------------" + Environment.NewLine + Environment.NewLine

        HelpTextBox.Text += "You can edit the xml from local file or from switcher. Choose which one you want in ’XML location’. If you don’t have a valid IP addresse, you can choose only ’Add XML’ option." + Environment.NewLine

        HelpTextBox.Text += "After loading the file, you will see platforms and bitrates." + Environment.NewLine
        HelpTextBox.Text += "You can add and remove platform" + Environment.NewLine + Environment.NewLine

        HelpTextBox.Text += "If you change the bitrate, you must press the ’Save Platform’ button, otherwise you will not be able to save the changes to XML." + Environment.NewLine

        HelpTextBox.Text += "The ’Save XML’ button saves a new xml file. If you edit the local xml file, you will get a new file next to the original file. If you modify the xml from the switcher, you will find the new file in the download directory." + Environment.NewLine

        HelpTextBox.Text += "The application cleans up the XML of unnecessary lines, such as manufacturer notes and 720p settings. You get a cleaner, more readable xml file." + Environment.NewLine + Environment.NewLine

        HelpTextBox.Text += "-------------------------" + Environment.NewLine
        HelpTextBox.Text += "PIP macro animator" + Environment.NewLine
        HelpTextBox.Text += "-------------------------" + Environment.NewLine + Environment.NewLine
        HelpTextBox.Text += "1. Add XML file" + Environment.NewLine
        HelpTextBox.Text += "2. Enter the value of the Index." + Environment.NewLine
        HelpTextBox.Text += "3. Name the macro." + Environment.NewLine
        HelpTextBox.Text += "4. Add a description if you like (optional)" + Environment.NewLine
        HelpTextBox.Text += "5. Add the start and end coordinates of the movement." + Environment.NewLine
        HelpTextBox.Text += "6. Add the length of the movement. " + Environment.NewLine
        HelpTextBox.Text += "7. Choose the size of the image and the type of movement." + Environment.NewLine
        HelpTextBox.Text += "8. Create the macro with a single button press." + Environment.NewLine
        HelpTextBox.Text += "9. Save the macro without text editor to the xml file by pressing a button." + Environment.NewLine + Environment.NewLine
        ' The ranges listed here for index, x and y are display text only. This handler shows them
        ' to the user but does not check or enforce any of them.
        HelpTextBox.Text += "Additional information for PIP animator:" + Environment.NewLine
        HelpTextBox.Text += "- Macro index value: 1-100" + Environment.NewLine
        HelpTextBox.Text += "- The x coordinates are: -16 - 16" + Environment.NewLine
        HelpTextBox.Text += "- Value of y coordinates: -9 - 9" + Environment.NewLine
        HelpTextBox.Text += "- The xml length is limited. In my experience, a total of about 16 seconds of animation can be created in addition to the other macros." + Environment.NewLine
        HelpTextBox.Text += "- The y position -6.42 is the value where the image flashes when you move it up from the bottom. This bug is in the firmware." + Environment.NewLine

        ' Puts the caret at the first character, so the text box starts at the beginning of the
        ' help text.
        HelpTextBox.SelectionStart = 0

    End Sub
End Class
