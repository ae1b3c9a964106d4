<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PIPAnimator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        SelectFileButton = New Button()
        XMLPathTextBox = New TextBox()
        Label1 = New Label()
        MacroIndexTextBox = New TextBox()
        Label2 = New Label()
        MacroNameTextBox = New TextBox()
        Label3 = New Label()
        MacroDescriptionTextBox = New TextBox()
        Label4 = New Label()
        StartXTextBox = New TextBox()
        Label5 = New Label()
        StartYTextBox = New TextBox()
        Label6 = New Label()
        EndXTextBox = New TextBox()
        Label7 = New Label()
        EndYTextBox = New TextBox()
        Label8 = New Label()
        LengthTextBox = New TextBox()
        Label9 = New Label()
        SizeComboBox = New ComboBox()
        Label10 = New Label()
        MovementComboBox = New ComboBox()
        CreateMacroButton = New Button()
        MacroTextBox = New TextBox()
        SaveMacroButton = New Button()
        MessageLabel = New Label()
        SuspendLayout()
        ' 
        ' SelectFileButton
        ' 
        SelectFileButton.BackColor = Color.DimGray
        SelectFileButton.FlatAppearance.BorderColor = Color.Black
        SelectFileButton.FlatStyle = FlatStyle.Flat
        SelectFileButton.Font = New Font("Segoe UI", 9F)
        SelectFileButton.ForeColor = SystemColors.ButtonFace
        SelectFileButton.Location = New Point(12, 40)
        SelectFileButton.Name = "SelectFileButton"
        SelectFileButton.Size = New Size(80, 27)
        SelectFileButton.TabIndex = 0
        SelectFileButton.Text = "Add XML"
        SelectFileButton.UseVisualStyleBackColor = False
        ' 
        ' XMLPathTextBox
        ' 
        XMLPathTextBox.BackColor = Color.Black
        XMLPathTextBox.BorderStyle = BorderStyle.None
        XMLPathTextBox.Font = New Font("Segoe UI", 10F)
        XMLPathTextBox.ForeColor = Color.Lime
        XMLPathTextBox.Location = New Point(98, 42)
        XMLPathTextBox.Name = "XMLPathTextBox"
        XMLPathTextBox.ReadOnly = True
        XMLPathTextBox.Size = New Size(383, 23)
        XMLPathTextBox.TabIndex = 1
        XMLPathTextBox.Text = " ..."
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 12F)
        Label1.ForeColor = SystemColors.ButtonFace
        Label1.Location = New Point(12, 80)
        Label1.Name = "Label1"
        Label1.TabIndex = 2
        Label1.Text = "Index"
        ' 
        ' MacroIndexTextBox
        ' 
        MacroIndexTextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        MacroIndexTextBox.BorderStyle = BorderStyle.FixedSingle
        MacroIndexTextBox.Font = New Font("Segoe UI", 11F)
        MacroIndexTextBox.ForeColor = SystemColors.ButtonFace
        MacroIndexTextBox.Location = New Point(150, 78)
        MacroIndexTextBox.Name = "MacroIndexTextBox"
        MacroIndexTextBox.Size = New Size(60, 27)
        MacroIndexTextBox.TabIndex = 3
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI", 12F)
        Label2.ForeColor = SystemColors.ButtonFace
        Label2.Location = New Point(12, 115)
        Label2.Name = "Label2"
        Label2.TabIndex = 4
        Label2.Text = "Name"
        ' 
        ' MacroNameTextBox
        ' 
        MacroNameTextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        MacroNameTextBox.BorderStyle = BorderStyle.FixedSingle
        MacroNameTextBox.Font = New Font("Segoe UI", 11F)
        MacroNameTextBox.ForeColor = SystemColors.ButtonFace
        MacroNameTextBox.Location = New Point(150, 113)
        MacroNameTextBox.Name = "MacroNameTextBox"
        MacroNameTextBox.Size = New Size(331, 27)
        MacroNameTextBox.TabIndex = 5
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Segoe UI", 12F)
        Label3.ForeColor = SystemColors.ButtonFace
        Label3.Location = New Point(12, 150)
        Label3.Name = "Label3"
        Label3.TabIndex = 6
        Label3.Text = "Description"
        ' 
        ' MacroDescriptionTextBox
        ' 
        MacroDescriptionTextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        MacroDescriptionTextBox.BorderStyle = BorderStyle.FixedSingle
        MacroDescriptionTextBox.Font = New Font("Segoe UI", 11F)
        MacroDescriptionTextBox.ForeColor = SystemColors.ButtonFace
        MacroDescriptionTextBox.Location = New Point(150, 148)
        MacroDescriptionTextBox.Name = "MacroDescriptionTextBox"
        MacroDescriptionTextBox.Size = New Size(331, 27)
        MacroDescriptionTextBox.TabIndex = 7
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Segoe UI", 12F)
        Label4.ForeColor = SystemColors.ButtonFace
        Label4.Location = New Point(12, 185)
        Label4.Name = "Label4"
        Label4.TabIndex = 8
        Label4.Text = "Start X"
        ' 
        ' StartXTextBox
        ' 
        StartXTextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        StartXTextBox.BorderStyle = BorderStyle.FixedSingle
        StartXTextBox.Font = New Font("Segoe UI", 11F)
        StartXTextBox.ForeColor = SystemColors.ButtonFace
        StartXTextBox.Location = New Point(150, 183)
        StartXTextBox.Name = "StartXTextBox"
        StartXTextBox.Size = New Size(80, 27)
        StartXTextBox.TabIndex = 9
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("Segoe UI", 12F)
        Label5.ForeColor = SystemColors.ButtonFace
        Label5.Location = New Point(260, 185)
        Label5.Name = "Label5"
        Label5.TabIndex = 10
        Label5.Text = "Start Y"
        ' 
        ' StartYTextBox
        ' 
        StartYTextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        StartYTextBox.BorderStyle = BorderStyle.FixedSingle
        StartYTextBox.Font = New Font("Segoe UI", 11F)
        StartYTextBox.ForeColor = SystemColors.ButtonFace
        StartYTextBox.Location = New Point(401, 183)
        StartYTextBox.Name = "StartYTextBox"
        StartYTextBox.Size = New Size(80, 27)
        StartYTextBox.TabIndex = 11
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Font("Segoe UI", 12F)
        Label6.ForeColor = SystemColors.ButtonFace
        Label6.Location = New Point(12, 220)
        Label6.Name = "Label6"
        Label6.TabIndex = 12
        Label6.Text = "End X"
        ' 
        ' EndXTextBox
        ' 
        EndXTextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        EndXTextBox.BorderStyle = BorderStyle.FixedSingle
        EndXTextBox.Font = New Font("Segoe UI", 11F)
        EndXTextBox.ForeColor = SystemColors.ButtonFace
        EndXTextBox.Location = New Point(150, 218)
        EndXTextBox.Name = "EndXTextBox"
        EndXTextBox.Size = New Size(80, 27)
        EndXTextBox.TabIndex = 13
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("Segoe UI", 12F)
        Label7.ForeColor = SystemColors.ButtonFace
        Label7.Location = New Point(260, 220)
        Label7.Name = "Label7"
        Label7.TabIndex = 14
        Label7.Text = "End Y"
        ' 
        ' EndYTextBox
        ' 
        EndYTextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        EndYTextBox.BorderStyle = BorderStyle.FixedSingle
        EndYTextBox.Font = New Font("Segoe UI", 11F)
        EndYTextBox.ForeColor = SystemColors.ButtonFace
        EndYTextBox.Location = New Point(401, 218)
        EndYTextBox.Name = "EndYTextBox"
        EndYTextBox.Size = New Size(80, 27)
        EndYTextBox.TabIndex = 15
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Font = New Font("Segoe UI", 12F)
        Label8.ForeColor = SystemColors.ButtonFace
        Label8.Location = New Point(12, 255)
        Label8.Name = "Label8"
        Label8.TabIndex = 16
        Label8.Text = "Length (frames)"
        ' 
        ' LengthTextBox
        ' 
        LengthTextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        LengthTextBox.BorderStyle = BorderStyle.FixedSingle
        LengthTextBox.Font = New Font("Segoe UI", 11F)
        LengthTextBox.ForeColor = SystemColors.ButtonFace
        LengthTextBox.Location = New Point(150, 253)
        LengthTextBox.Name = "LengthTextBox"
        LengthTextBox.Size = New Size(80, 27)
        LengthTextBox.TabIndex = 17
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Font = New Font("Segoe UI", 12F)
        Label9.ForeColor = SystemColors.ButtonFace
        Label9.Location = New Point(12, 290)
        Label9.Name = "Label9"
        Label9.TabIndex = 18
        Label9.Text = "Size"
        ' 
        ' SizeComboBox
        ' 
        SizeComboBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        SizeComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        SizeComboBox.FlatStyle = FlatStyle.Flat
        SizeComboBox.ForeColor = SystemColors.ButtonFace
        SizeComboBox.FormattingEnabled = True
        SizeComboBox.Items.AddRange(New Object() {"0.25", "0.33", "0.5"})
        SizeComboBox.Location = New Point(150, 290)
        SizeComboBox.Name = "SizeComboBox"
        SizeComboBox.Size = New Size(80, 23)
        SizeComboBox.TabIndex = 19
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Font = New Font("Segoe UI", 12F)
        Label10.ForeColor = SystemColors.ButtonFace
        Label10.Location = New Point(260, 290)
        Label10.Name = "Label10"
        Label10.TabIndex = 20
        Label10.Text = "Movement"
        ' 
        ' MovementComboBox
        ' 
        MovementComboBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        MovementComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        MovementComboBox.FlatStyle = FlatStyle.Flat
        MovementComboBox.ForeColor = SystemColors.ButtonFace
        MovementComboBox.FormattingEnabled = True
        MovementComboBox.Items.AddRange(New Object() {"Linear", "Ease in", "Ease out", "Ease in-out"})
        MovementComboBox.Location = New Point(361, 290)
        MovementComboBox.Name = "MovementComboBox"
        MovementComboBox.Size = New Size(120, 23)
        MovementComboBox.TabIndex = 21
        ' 
        ' CreateMacroButton
        ' 
        CreateMacroButton.BackColor = Color.DimGray
        CreateMacroButton.FlatAppearance.BorderColor = Color.Black
        CreateMacroButton.FlatStyle = FlatStyle.Flat
        CreateMacroButton.Font = New Font("Segoe UI", 12F, FontStyle.Bold)
        CreateMacroButton.ForeColor = SystemColors.ButtonFace
        CreateMacroButton.Location = New Point(12, 325)
        CreateMacroButton.Name = "CreateMacroButton"
        CreateMacroButton.Size = New Size(469, 32)
        CreateMacroButton.TabIndex = 22
        CreateMacroButton.Text = "Create macro"
        CreateMacroButton.UseVisualStyleBackColor = False
        ' 
        ' MacroTextBox
        ' 
        MacroTextBox.BackColor = Color.Black
        MacroTextBox.BorderStyle = BorderStyle.FixedSingle
        MacroTextBox.Font = New Font("Consolas", 9F)
        MacroTextBox.ForeColor = Color.Lime
        MacroTextBox.Location = New Point(12, 365)
        MacroTextBox.Multiline = True
        MacroTextBox.Name = "MacroTextBox"
        MacroTextBox.ReadOnly = True
        MacroTextBox.ScrollBars = ScrollBars.Vertical
        MacroTextBox.Size = New Size(469, 170)
        MacroTextBox.TabIndex = 23
        ' 
        ' SaveMacroButton
        ' 
        SaveMacroButton.BackColor = Color.DimGray
        SaveMacroButton.FlatAppearance.BorderColor = Color.Black
        SaveMacroButton.FlatStyle = FlatStyle.Flat
        SaveMacroButton.Font = New Font("Segoe UI", 12F, FontStyle.Bold)
        SaveMacroButton.ForeColor = SystemColors.ButtonFace
        SaveMacroButton.Location = New Point(12, 543)
        SaveMacroButton.Name = "SaveMacroButton"
        SaveMacroButton.Size = New Size(469, 39)
        SaveMacroButton.TabIndex = 24
        SaveMacroButton.Text = "Save macro"
        SaveMacroButton.UseVisualStyleBackColor = False
        ' 
        ' MessageLabel
        ' 
        MessageLabel.AutoSize = True
        MessageLabel.BackColor = Color.Black
        MessageLabel.Font = New Font("Segoe UI", 12F)
        MessageLabel.ForeColor = Color.Lime
        MessageLabel.Location = New Point(12, 592)
        MessageLabel.MinimumSize = New Size(469, 35)
        MessageLabel.Name = "MessageLabel"
        MessageLabel.Size = New Size(469, 35)
        MessageLabel.TabIndex = 25
        MessageLabel.Text = "Please add an XML file."
        MessageLabel.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' PIPAnimator
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(493, 640)
        Controls.Add(MessageLabel)
        Controls.Add(SaveMacroButton)
        Controls.Add(MacroTextBox)
        Controls.Add(CreateMacroButton)
        Controls.Add(MovementComboBox)
        Controls.Add(Label10)
        Controls.Add(SizeComboBox)
        Controls.Add(Label9)
        Controls.Add(LengthTextBox)
        Controls.Add(Label8)
        Controls.Add(EndYTextBox)
        Controls.Add(Label7)
        Controls.Add(EndXTextBox)
        Controls.Add(Label6)
        Controls.Add(StartYTextBox)
        Controls.Add(Label5)
        Controls.Add(StartXTextBox)
        Controls.Add(Label4)
        Controls.Add(MacroDescriptionTextBox)
        Controls.Add(Label3)
        Controls.Add(MacroNameTextBox)
        Controls.Add(Label2)
        Controls.Add(MacroIndexTextBox)
        Controls.Add(Label1)
        Controls.Add(XMLPathTextBox)
        Controls.Add(SelectFileButton)
        FormBorderStyle = FormBorderStyle.None
        Name = "PIPAnimator"
        Text = "GoStream PIP macro animator"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents SelectFileButton As Button
    Friend WithEvents XMLPathTextBox As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents MacroIndexTextBox As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents MacroNameTextBox As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents MacroDescriptionTextBox As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents StartXTextBox As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents StartYTextBox As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents EndXTextBox As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents EndYTextBox As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents LengthTextBox As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents SizeComboBox As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents MovementComboBox As ComboBox
    Friend WithEvents CreateMacroButton As Button
    Friend WithEvents MacroTextBox As TextBox
    Friend WithEvents SaveMacroButton As Button
    Friend WithEvents MessageLabel As Label
End Class
