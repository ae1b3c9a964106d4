Imports System.Globalization

Public Class PIPAnimatorTests

    ''' <summary>
    ''' Two macros: index 3 must survive the save, and index 5 is the one the typed macro replaces.
    ''' </summary>
    Private Const Profile As String = "<?xml version=""1.0"" encoding=""utf-8""?><Profile><Macros><MacroPool>" &
        "<Macro index=""3"" name=""Keep""><Op id=""MacroSleep"" frames=""5""/></Macro>" &
        "<Macro index=""5"" name=""Old""><Op id=""MacroSleep"" frames=""9""/></Macro></MacroPool></Macros></Profile>"

    ''' <summary>Opens the animator from the main window's button and adds the file through "Add XML".</summary>
    Private Shared Function OpenAnimator(xml As String, ByRef filePath As String) As PIPAnimator
        ' A fresh temp folder per call, so tests never share a profile file.
        filePath = Path.Combine(NewFolder(), "profile.xml")
        File.WriteAllText(filePath, xml)
        Click(MainWindow().PIPXMLButton)
        Dim animator = OpenForms(Of PIPAnimator)().Single()
        ' The answer is queued before the click because the open dialog blocks in its own modal
        ' loop, and the timer from WhenDialogOpens fires inside that loop.
        AnswerFileDialog(filePath)
        Click(animator.SelectFileButton)
        Return animator
    End Function

    Private Shared Sub Type(animator As PIPAnimator, index As String, name As String, startX As String, startY As String, endX As String, endY As String, length As String)
        animator.MacroIndexTextBox.Text = index
        animator.MacroNameTextBox.Text = name
        animator.StartXTextBox.Text = startX
        animator.StartYTextBox.Text = startY
        animator.EndXTextBox.Text = endX
        animator.EndYTextBox.Text = endY
        animator.LengthTextBox.Text = length
    End Sub

    <Fact>
    Public Sub MacroFromTypedValuesReplacesTheSameIndexInTheFile()
        Run(Sub()
                ' A decimal comma culture: the file still gets dots.
                Thread.CurrentThread.CurrentCulture = New CultureInfo("hu-HU")
                Try
                    Dim filePath As String = Nothing
                    Dim animator = OpenAnimator(Profile, filePath)
                    ' A second click of the main window's button must bring back the same
                    ' animator, not open another.
                    Click(MainWindow().PIPXMLButton)
                    Assert.Same(animator, OpenForms(Of PIPAnimator)().Single())
                    Assert.Equal(filePath, animator.XMLPathTextBox.Text)
                    Assert.Equal("XML file is loaded.", animator.MessageLabel.Text)

                    ' Two frames from (-16, 9) to (16, -9) give three positions with two sleeps
                    ' between them.
                    Type(animator, "5", "Slide", "-16", "9", "16", "-9", "2")
                    animator.MacroDescriptionTextBox.Text = "corner to corner"
                    animator.SizeComboBox.SelectedItem = "0.5"
                    animator.MovementComboBox.SelectedItem = "Ease in"
                    Click(animator.CreateMacroButton)
                    Assert.Equal("Macro created.", animator.MessageLabel.Text)
                    ' Attributes appear in the order the element sets them: index, name,
                    ' description.
                    Assert.Contains("<Macro index=""5"" name=""Slide"" description=""corner to corner"">", animator.MacroTextBox.Text)

                    Click(animator.SaveMacroButton)
                    Assert.Equal("Macro saved to XML file.", animator.MessageLabel.Text)
                    ' 0xEF is the first byte of the UTF-8 byte order mark that the save writes.
                    Assert.Equal(&HEF, File.ReadAllBytes(filePath)(0))
                    Dim document As New XmlDocument()
                    document.Load(filePath)
                    ' Keep is untouched, and Slide takes Old's place because both carry index 5.
                    Assert.Equal({"Keep", "Slide"}, document.SelectNodes("//MacroPool/Macro/@name").Cast(Of XmlNode)().Select(Function(n) n.Value))
                    ' Ease in: e(t) = t * t, so the middle frame is a quarter of the way.
                    Assert.Equal({"PipSize 0.5", "PipXPosition -16.00", "PipYPosition 9.00", "MacroSleep 1",
                                  "PipXPosition -8.00", "PipYPosition 4.50", "MacroSleep 1",
                                  "PipXPosition 16.00", "PipYPosition -9.00"},
                                 document.SelectNodes("//Macro[@index='5']/Op").Cast(Of XmlElement)().Select(Function(op) op.GetAttribute("id") & " " & op.Attributes(1).Value))
                Finally
                    ' Every test shares the UI thread, so its culture is reset here even when an
                    ' assert fails.
                    Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub MissingInputIsNamedInTheMessage()
        Run(Sub()
                ' The animator is opened without a file, so Create stops at its first check.
                Click(MainWindow().PIPXMLButton)
                Dim animator = OpenForms(Of PIPAnimator)().Single()
                Click(animator.CreateMacroButton)
                Assert.Equal("Please add an XML file first.", animator.MessageLabel.Text)
                animator.Close()

                ' A profile with no MacroPool lets Create succeed while Save must fail; its path
                ' is not needed, so Nothing is passed.
                animator = OpenAnimator("<Profile><Macros/></Profile>", Nothing)
                Click(animator.SaveMacroButton)
                Assert.Equal("Please create the macro first.", animator.MessageLabel.Text)
                ' Every number is valid and only the name is empty, so the name message is the one
                ' expected.
                Type(animator, "7", "", "0", "0", "1", "1", "10")
                Click(animator.CreateMacroButton)
                Assert.Equal("Please add macro name.", animator.MessageLabel.Text)
                animator.MacroNameTextBox.Text = "Move"
                ' With one bad field among valid ones, the message names End Y.
                animator.EndYTextBox.Text = "one"
                Click(animator.CreateMacroButton)
                Assert.Equal("End Y is not a valid number.", animator.MessageLabel.Text)
                animator.EndYTextBox.Text = "1"
                ' Zero parses as a number but fails the rule of at least one whole frame.
                animator.LengthTextBox.Text = "0"
                Click(animator.CreateMacroButton)
                Assert.Equal("Length is not a valid number.", animator.MessageLabel.Text)

                animator.LengthTextBox.Text = "10"
                ' The input is valid now, so Create builds the macro and Save gets as far as the
                ' MacroPool lookup.
                Click(animator.CreateMacroButton)
                Click(animator.SaveMacroButton)
                Assert.Equal("The XML file has no MacroPool element.", animator.MessageLabel.Text)
            End Sub)
    End Sub
End Class
