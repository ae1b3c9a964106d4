Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml

''' <summary>
''' Writes a PIP movement macro into the switcher's profile XML: one position per frame from the
''' start to the end coordinates, eased by the chosen movement.
''' </summary>
Public Class PIPAnimator

    ''' <summary>
    ''' The loaded profile. CreateMacro refuses to run while it is Nothing, and SaveMacro relies on
    ''' that, because a macro can exist only after a load.
    ''' </summary>
    Private xmlDoc As XmlDocument = Nothing
    ''' <summary>
    ''' Path of the loaded profile; SaveMacro overwrites this same file.
    ''' </summary>
    Private xmlFilePath As String = String.Empty
    ''' <summary>
    ''' The last created macro: an element made by the document but never inserted into it. Each
    ''' Create replaces it, and SaveMacro inserts a copy, not this node.
    ''' </summary>
    Private macroElement As XmlElement = Nothing

    Private Sub PIPAnimator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CustomTitleBar.CreateCustomTitleBar(Me, "GoStream PIP Macro Animator") 'Titlebar létrehozása
        ' Both lists start on their first item, so Create always finds a size and a movement.
        ' Movement text that Ease does not match falls through to the linear case.
        SizeComboBox.SelectedIndex = 0
        MovementComboBox.SelectedIndex = 0
    End Sub

    Private Sub SelectFileButton_Click(sender As Object, e As EventArgs) Handles SelectFileButton.Click
        Dim fileDialog As New OpenFileDialog()
        fileDialog.Filter = "XML fájlok (*.xml)|*.xml|Minden fájl (*.*)|*.*"

        If fileDialog.ShowDialog() = DialogResult.OK Then
            Try
                Dim loadedDoc As New XmlDocument()
                loadedDoc.Load(fileDialog.FileName)
                ' The document and path are assigned only after Load succeeds, so a failed load
                ' leaves the earlier file in place.
                xmlDoc = loadedDoc
                xmlFilePath = fileDialog.FileName
                XMLPathTextBox.Text = xmlFilePath
                MessageLabel.Text = "XML file is loaded."
            Catch ex As Exception
                MessageBox.Show("Hiba történt az XML fájl betöltésekor: " & ex.Message)
            End Try
        End If
    End Sub

    ' Mozgás görbéje: t 0..1 között
    Private Function Ease(t As Double) As Double
        ' Each curve maps 0 to 0 and 1 to 1, so the first and last frames sit exactly on the start
        ' and end points. At t = 0.5, Ease in gives 0.25 and Ease out gives 0.75.
        Select Case MovementComboBox.Text
            Case "Ease in"
                Return t * t
            Case "Ease out"
                Return 1 - (1 - t) * (1 - t)
            Case "Ease in-out"
                ' The two halves meet at t = 0.5 with value 0.5. At t = 0.25 this gives 2 * 0.0625
                ' = 0.125, and at 0.75 it gives 1 - 0.125 = 0.875.
                If t < 0.5 Then
                    Return 2 * t * t
                End If
                Return 1 - 2 * (1 - t) * (1 - t)
            Case Else
                Return t
        End Select
    End Function

    Private Function ReadNumber(textBox As TextBox, fieldName As String, ByRef value As Double) As Boolean
        ' NumberStyles.Float with the invariant culture takes a dot as the decimal separator in
        ' any culture. A comma makes the parse fail, while a sign or an exponent such as 1e2 is
        ' accepted.
        If Double.TryParse(textBox.Text, NumberStyles.Float, CultureInfo.InvariantCulture, value) Then
            Return True
        End If
        MessageLabel.Text = fieldName & " is not a valid number."
        Return False
    End Function

    Private Sub AddOp(id As String, attributeName As String, value As String)
        Dim opElement As XmlElement = xmlDoc.CreateElement("Op")
        opElement.SetAttribute("id", id)
        opElement.SetAttribute(attributeName, value)
        macroElement.AppendChild(opElement)
    End Sub

    Private Sub CreateMacroButton_Click(sender As Object, e As EventArgs) Handles CreateMacroButton.Click
        If xmlDoc Is Nothing Then
            MessageLabel.Text = "Please add an XML file first."
            Exit Sub
        End If
        If String.IsNullOrWhiteSpace(MacroNameTextBox.Text) Then
            MessageLabel.Text = "Please add macro name."
            Exit Sub
        End If

        Dim index, startX, startY, endX, endY, length As Double
        ' AndAlso stops at the first bad field, checked in the order Index, Start X, Start Y, End
        ' X, End Y, Length, so only that field is named in the message.
        If Not (ReadNumber(MacroIndexTextBox, "Index", index) AndAlso
                ReadNumber(StartXTextBox, "Start X", startX) AndAlso
                ReadNumber(StartYTextBox, "Start Y", startY) AndAlso
                ReadNumber(EndXTextBox, "End X", endX) AndAlso
                ReadNumber(EndYTextBox, "End Y", endY) AndAlso
                ReadNumber(LengthTextBox, "Length", length)) Then
            Exit Sub
        End If
        ' Each frame is one position, so the index and the length are whole numbers.
        If index <> Math.Floor(index) Then
            MessageLabel.Text = "Index is not a valid number."
            Exit Sub
        End If
        ' Zero frames would make i / frames below 0 / 0, hence the lower bound of 1.
        If length < 1 OrElse length <> Math.Floor(length) Then
            MessageLabel.Text = "Length is not a valid number."
            Exit Sub
        End If

        macroElement = xmlDoc.CreateElement("Macro")
        macroElement.SetAttribute("index", CInt(index).ToString(CultureInfo.InvariantCulture))
        macroElement.SetAttribute("name", MacroNameTextBox.Text)
        macroElement.SetAttribute("description", MacroDescriptionTextBox.Text)
        AddOp("PipSize", "size", SizeComboBox.Text)

        ' Frame i of N: start + (end - start) * e(i / N), two decimals with a dot in any culture.
        Dim frames As Integer = CInt(length)
        ' i runs from 0 to frames inclusive, giving frames + 1 positions with one sleep between
        ' each pair. Example: length 2, Ease in, X from -16 to 16; at i = 1, t = 0.5, eased = 0.25
        ' and X = -16 + 32 * 0.25 = -8.00.
        For i As Integer = 0 To frames
            Dim eased As Double = Ease(i / frames)
            AddOp("PipXPosition", "xPosition", (startX + (endX - startX) * eased).ToString("0.00", CultureInfo.InvariantCulture))
            AddOp("PipYPosition", "yPosition", (startY + (endY - startY) * eased).ToString("0.00", CultureInfo.InvariantCulture))
            If i < frames Then
                AddOp("MacroSleep", "frames", "1")
            End If
        Next

        Using stringWriter As New StringWriter()
            Using xmlWriter As New XmlTextWriter(stringWriter)
                xmlWriter.Formatting = Formatting.Indented
                macroElement.WriteTo(xmlWriter)
            End Using
            MacroTextBox.Text = stringWriter.ToString()
        End Using
        MessageLabel.Text = "Macro created."
    End Sub

    Private Sub SaveMacroButton_Click(sender As Object, e As EventArgs) Handles SaveMacroButton.Click
        If macroElement Is Nothing Then
            MessageLabel.Text = "Please create the macro first."
            Exit Sub
        End If

        ' The first MacroPool in document order is used, and the lookup below searches only its
        ' direct Macro children.
        Dim macroPool As XmlNode = xmlDoc.SelectSingleNode("//MacroPool")
        If macroPool Is Nothing Then
            MessageLabel.Text = "The XML file has no MacroPool element."
            Exit Sub
        End If

        ' A copy goes in, so the created macro can be saved again or into another loaded file.
        Dim newMacro As XmlNode = xmlDoc.ImportNode(macroElement, True)
        ' A macro with the same index is replaced in place, keeping its position among the others;
        ' otherwise the new macro goes last.
        Dim oldMacro As XmlNode = macroPool.SelectSingleNode(String.Format("Macro[@index='{0}']", macroElement.GetAttribute("index")))
        If oldMacro IsNot Nothing Then
            macroPool.ReplaceChild(newMacro, oldMacro)
        Else
            macroPool.AppendChild(newMacro)
        End If

        ' Mentés a betöltött fájlba, UTF-8 BOM-mal és behúzással
        Dim xmlStream As New MemoryStream()
        Using xmlWriter As New XmlTextWriter(xmlStream, New UTF8Encoding(True))
            xmlWriter.Formatting = Formatting.Indented
            xmlDoc.Save(xmlWriter)
        End Using
        ' The whole document is serialized into memory before any byte is written over the loaded
        ' file.
        File.WriteAllBytes(xmlFilePath, xmlStream.ToArray())

        MessageLabel.Text = "Macro saved to XML file."
    End Sub
End Class
