<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StreamingXMLEditor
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(StreamingXMLEditor))
        PlatformComboBox = New ComboBox()
        ServerComboBox = New ComboBox()
        SelectFileButton = New Button()
        BitrateHigh1080p60TextBox = New TextBox()
        BitrateHigh1080p30TextBox = New TextBox()
        BitrateMed1080p30TextBox = New TextBox()
        BitrateMed1080p60TextBox = New TextBox()
        BitrateLow1080p30TextBox = New TextBox()
        BitrateLow1080p60TextBox = New TextBox()
        SaveXML = New Button()
        Label1 = New Label()
        Label2 = New Label()
        Label3 = New Label()
        Label4 = New Label()
        Label8 = New Label()
        Label9 = New Label()
        SavePlatformButton = New Button()
        NewPlatformButton = New Button()
        MessageLabel = New Label()
        DeletePlatformButton = New Button()
        GroupBox1 = New GroupBox()
        LocalXMLRadioButton = New RadioButton()
        SwitcherXMLRadioButton = New RadioButton()
        GSDIPAddressLabel = New Label()
        GroupBox2 = New GroupBox()
        XMLPathTextBox = New TextBox()
        LoadServicesTestButton = New Button()
        GroupBox1.SuspendLayout()
        GroupBox2.SuspendLayout()
        SuspendLayout()
        ' 
        ' PlatformComboBox
        ' 
        PlatformComboBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        PlatformComboBox.FlatStyle = FlatStyle.Flat
        PlatformComboBox.ForeColor = SystemColors.ButtonFace
        PlatformComboBox.FormattingEnabled = True
        PlatformComboBox.Location = New Point(83, 167)
        PlatformComboBox.Name = "PlatformComboBox"
        PlatformComboBox.Size = New Size(186, 23)
        PlatformComboBox.TabIndex = 0
        ' 
        ' ServerComboBox
        ' 
        ServerComboBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        ServerComboBox.FlatStyle = FlatStyle.Flat
        ServerComboBox.ForeColor = SystemColors.ButtonFace
        ServerComboBox.FormattingEnabled = True
        ServerComboBox.Location = New Point(285, 167)
        ServerComboBox.Name = "ServerComboBox"
        ServerComboBox.Size = New Size(194, 23)
        ServerComboBox.TabIndex = 1
        ' 
        ' SelectFileButton
        ' 
        SelectFileButton.BackColor = Color.DimGray
        SelectFileButton.FlatAppearance.BorderColor = Color.Black
        SelectFileButton.FlatStyle = FlatStyle.Flat
        SelectFileButton.Font = New Font("Segoe UI", 9F)
        SelectFileButton.ForeColor = SystemColors.ButtonFace
        SelectFileButton.Location = New Point(39, 33)
        SelectFileButton.Name = "SelectFileButton"
        SelectFileButton.Size = New Size(70, 23)
        SelectFileButton.TabIndex = 3
        SelectFileButton.Text = "Add XML"
        SelectFileButton.TextAlign = ContentAlignment.MiddleLeft
        SelectFileButton.UseVisualStyleBackColor = False
        ' 
        ' BitrateHigh1080p60TextBox
        ' 
        BitrateHigh1080p60TextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        BitrateHigh1080p60TextBox.BorderStyle = BorderStyle.FixedSingle
        BitrateHigh1080p60TextBox.Font = New Font("Segoe UI", 11F)
        BitrateHigh1080p60TextBox.ForeColor = SystemColors.ButtonFace
        BitrateHigh1080p60TextBox.Location = New Point(122, 104)
        BitrateHigh1080p60TextBox.Name = "BitrateHigh1080p60TextBox"
        BitrateHigh1080p60TextBox.Size = New Size(100, 27)
        BitrateHigh1080p60TextBox.TabIndex = 5
        BitrateHigh1080p60TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' BitrateHigh1080p30TextBox
        ' 
        BitrateHigh1080p30TextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        BitrateHigh1080p30TextBox.BorderStyle = BorderStyle.FixedSingle
        BitrateHigh1080p30TextBox.Font = New Font("Segoe UI", 11F)
        BitrateHigh1080p30TextBox.ForeColor = SystemColors.ButtonFace
        BitrateHigh1080p30TextBox.Location = New Point(122, 62)
        BitrateHigh1080p30TextBox.Name = "BitrateHigh1080p30TextBox"
        BitrateHigh1080p30TextBox.Size = New Size(100, 27)
        BitrateHigh1080p30TextBox.TabIndex = 6
        BitrateHigh1080p30TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' BitrateMed1080p30TextBox
        ' 
        BitrateMed1080p30TextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        BitrateMed1080p30TextBox.BorderStyle = BorderStyle.FixedSingle
        BitrateMed1080p30TextBox.Font = New Font("Segoe UI", 11F)
        BitrateMed1080p30TextBox.ForeColor = SystemColors.ButtonFace
        BitrateMed1080p30TextBox.Location = New Point(235, 62)
        BitrateMed1080p30TextBox.Name = "BitrateMed1080p30TextBox"
        BitrateMed1080p30TextBox.Size = New Size(100, 27)
        BitrateMed1080p30TextBox.TabIndex = 10
        BitrateMed1080p30TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' BitrateMed1080p60TextBox
        ' 
        BitrateMed1080p60TextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        BitrateMed1080p60TextBox.BorderStyle = BorderStyle.FixedSingle
        BitrateMed1080p60TextBox.Font = New Font("Segoe UI", 11F)
        BitrateMed1080p60TextBox.ForeColor = SystemColors.ButtonFace
        BitrateMed1080p60TextBox.Location = New Point(235, 104)
        BitrateMed1080p60TextBox.Name = "BitrateMed1080p60TextBox"
        BitrateMed1080p60TextBox.Size = New Size(100, 27)
        BitrateMed1080p60TextBox.TabIndex = 9
        BitrateMed1080p60TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' BitrateLow1080p30TextBox
        ' 
        BitrateLow1080p30TextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        BitrateLow1080p30TextBox.BorderStyle = BorderStyle.FixedSingle
        BitrateLow1080p30TextBox.Font = New Font("Segoe UI", 11F)
        BitrateLow1080p30TextBox.ForeColor = SystemColors.ButtonFace
        BitrateLow1080p30TextBox.Location = New Point(347, 62)
        BitrateLow1080p30TextBox.Name = "BitrateLow1080p30TextBox"
        BitrateLow1080p30TextBox.Size = New Size(100, 27)
        BitrateLow1080p30TextBox.TabIndex = 14
        BitrateLow1080p30TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' BitrateLow1080p60TextBox
        ' 
        BitrateLow1080p60TextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        BitrateLow1080p60TextBox.BorderStyle = BorderStyle.FixedSingle
        BitrateLow1080p60TextBox.Font = New Font("Segoe UI", 11F)
        BitrateLow1080p60TextBox.ForeColor = SystemColors.ButtonFace
        BitrateLow1080p60TextBox.Location = New Point(347, 104)
        BitrateLow1080p60TextBox.Name = "BitrateLow1080p60TextBox"
        BitrateLow1080p60TextBox.Size = New Size(100, 27)
        BitrateLow1080p60TextBox.TabIndex = 13
        BitrateLow1080p60TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' SaveXML
        ' 
        SaveXML.BackColor = Color.DimGray
        SaveXML.FlatAppearance.BorderColor = Color.Black
        SaveXML.FlatStyle = FlatStyle.Flat
        SaveXML.Font = New Font("Segoe UI", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
        SaveXML.ForeColor = SystemColors.ButtonFace
        SaveXML.Location = New Point(11, 500)
        SaveXML.Name = "SaveXML"
        SaveXML.Size = New Size(469, 39)
        SaveXML.TabIndex = 15
        SaveXML.Text = "Save XML"
        SaveXML.UseVisualStyleBackColor = False
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 12F)
        Label1.ForeColor = SystemColors.ButtonFace
        Label1.Location = New Point(154, 31)
        Label1.Name = "Label1"
        Label1.Size = New Size(43, 21)
        Label1.TabIndex = 16
        Label1.Text = "High"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI", 12F)
        Label2.ForeColor = SystemColors.ButtonFace
        Label2.Location = New Point(252, 31)
        Label2.Name = "Label2"
        Label2.Size = New Size(68, 21)
        Label2.TabIndex = 17
        Label2.Text = "Medium"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Segoe UI", 12F)
        Label3.ForeColor = SystemColors.ButtonFace
        Label3.Location = New Point(377, 31)
        Label3.Name = "Label3"
        Label3.Size = New Size(39, 21)
        Label3.TabIndex = 18
        Label3.Text = "Low"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Segoe UI", 12F)
        Label4.ForeColor = SystemColors.ButtonFace
        Label4.Location = New Point(5, 167)
        Label4.Name = "Label4"
        Label4.Size = New Size(70, 21)
        Label4.TabIndex = 19
        Label4.Text = "Platform"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Font = New Font("Segoe UI", 12F)
        Label8.ForeColor = SystemColors.ButtonFace
        Label8.Location = New Point(15, 107)
        Label8.Name = "Label8"
        Label8.Size = New Size(101, 21)
        Label8.TabIndex = 23
        Label8.Text = "1080p 50-60"
        Label8.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Font = New Font("Segoe UI", 12F)
        Label9.ForeColor = SystemColors.ButtonFace
        Label9.Location = New Point(15, 65)
        Label9.Name = "Label9"
        Label9.Size = New Size(101, 21)
        Label9.TabIndex = 24
        Label9.Text = "1080p 24-30"
        Label9.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' SavePlatformButton
        ' 
        SavePlatformButton.BackColor = Color.DimGray
        SavePlatformButton.FlatAppearance.BorderColor = Color.Black
        SavePlatformButton.FlatStyle = FlatStyle.Flat
        SavePlatformButton.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
        SavePlatformButton.ForeColor = SystemColors.ButtonFace
        SavePlatformButton.Location = New Point(19, 151)
        SavePlatformButton.Name = "SavePlatformButton"
        SavePlatformButton.Size = New Size(429, 28)
        SavePlatformButton.TabIndex = 33
        SavePlatformButton.Text = "Save Platform"
        SavePlatformButton.UseVisualStyleBackColor = False
        ' 
        ' NewPlatformButton
        ' 
        NewPlatformButton.BackColor = Color.DimGray
        NewPlatformButton.FlatAppearance.BorderColor = Color.Black
        NewPlatformButton.FlatStyle = FlatStyle.Flat
        NewPlatformButton.ForeColor = SystemColors.ButtonFace
        NewPlatformButton.Location = New Point(9, 205)
        NewPlatformButton.Name = "NewPlatformButton"
        NewPlatformButton.Size = New Size(230, 26)
        NewPlatformButton.TabIndex = 34
        NewPlatformButton.Text = "New platform"
        NewPlatformButton.UseVisualStyleBackColor = False
        ' 
        ' MessageLabel
        ' 
        MessageLabel.AutoSize = True
        MessageLabel.BackColor = Color.Black
        MessageLabel.Font = New Font("Segoe UI", 12F)
        MessageLabel.ForeColor = Color.Lime
        MessageLabel.Location = New Point(10, 246)
        MessageLabel.MinimumSize = New Size(470, 35)
        MessageLabel.Name = "MessageLabel"
        MessageLabel.Size = New Size(470, 35)
        MessageLabel.TabIndex = 35
        MessageLabel.Text = "Please choose an XML location."
        MessageLabel.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' DeletePlatformButton
        ' 
        DeletePlatformButton.BackColor = Color.DimGray
        DeletePlatformButton.FlatAppearance.BorderColor = Color.Black
        DeletePlatformButton.FlatStyle = FlatStyle.Flat
        DeletePlatformButton.ForeColor = SystemColors.ButtonFace
        DeletePlatformButton.Location = New Point(250, 205)
        DeletePlatformButton.Name = "DeletePlatformButton"
        DeletePlatformButton.Size = New Size(230, 26)
        DeletePlatformButton.TabIndex = 36
        DeletePlatformButton.Text = "Delete platform"
        DeletePlatformButton.UseVisualStyleBackColor = False
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(SavePlatformButton)
        GroupBox1.Controls.Add(BitrateHigh1080p60TextBox)
        GroupBox1.Controls.Add(BitrateHigh1080p30TextBox)
        GroupBox1.Controls.Add(BitrateMed1080p60TextBox)
        GroupBox1.Controls.Add(BitrateMed1080p30TextBox)
        GroupBox1.Controls.Add(Label9)
        GroupBox1.Controls.Add(BitrateLow1080p60TextBox)
        GroupBox1.Controls.Add(Label8)
        GroupBox1.Controls.Add(BitrateLow1080p30TextBox)
        GroupBox1.Controls.Add(Label1)
        GroupBox1.Controls.Add(Label3)
        GroupBox1.Controls.Add(Label2)
        GroupBox1.Font = New Font("Segoe UI", 12F)
        GroupBox1.ForeColor = SystemColors.ButtonFace
        GroupBox1.Location = New Point(11, 286)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(468, 197)
        GroupBox1.TabIndex = 37
        GroupBox1.TabStop = False
        GroupBox1.Text = "Platform"
        ' 
        ' LocalXMLRadioButton
        ' 
        LocalXMLRadioButton.AutoSize = True
        LocalXMLRadioButton.Font = New Font("Segoe UI", 12F)
        LocalXMLRadioButton.Location = New Point(17, 38)
        LocalXMLRadioButton.Name = "LocalXMLRadioButton"
        LocalXMLRadioButton.Size = New Size(14, 13)
        LocalXMLRadioButton.TabIndex = 43
        LocalXMLRadioButton.UseVisualStyleBackColor = True
        ' 
        ' SwitcherXMLRadioButton
        ' 
        SwitcherXMLRadioButton.AutoSize = True
        SwitcherXMLRadioButton.Font = New Font("Segoe UI", 12F)
        SwitcherXMLRadioButton.Location = New Point(17, 69)
        SwitcherXMLRadioButton.Name = "SwitcherXMLRadioButton"
        SwitcherXMLRadioButton.Size = New Size(144, 25)
        SwitcherXMLRadioButton.TabIndex = 44
        SwitcherXMLRadioButton.Text = "Switcher on LAN"
        SwitcherXMLRadioButton.TextAlign = ContentAlignment.MiddleCenter
        SwitcherXMLRadioButton.UseVisualStyleBackColor = True
        ' 
        ' GSDIPAddressLabel
        ' 
        GSDIPAddressLabel.AutoSize = True
        GSDIPAddressLabel.BackColor = Color.Black
        GSDIPAddressLabel.Font = New Font("Segoe UI", 12F)
        GSDIPAddressLabel.ForeColor = Color.Lime
        GSDIPAddressLabel.Location = New Point(169, 71)
        GSDIPAddressLabel.MinimumSize = New Size(280, 23)
        GSDIPAddressLabel.Name = "GSDIPAddressLabel"
        GSDIPAddressLabel.Size = New Size(280, 23)
        GSDIPAddressLabel.TabIndex = 45
        GSDIPAddressLabel.Text = "192.168.1.107"
        GSDIPAddressLabel.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' GroupBox2
        ' 
        GroupBox2.Controls.Add(XMLPathTextBox)
        GroupBox2.Controls.Add(LocalXMLRadioButton)
        GroupBox2.Controls.Add(SwitcherXMLRadioButton)
        GroupBox2.Controls.Add(GSDIPAddressLabel)
        GroupBox2.Controls.Add(SelectFileButton)
        GroupBox2.Font = New Font("Segoe UI", 12F)
        GroupBox2.ForeColor = SystemColors.ButtonFace
        GroupBox2.Location = New Point(10, 37)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New Size(470, 113)
        GroupBox2.TabIndex = 48
        GroupBox2.TabStop = False
        GroupBox2.Text = "XML location"
        ' 
        ' XMLPathTextBox
        ' 
        XMLPathTextBox.BackColor = Color.Black
        XMLPathTextBox.BorderStyle = BorderStyle.None
        XMLPathTextBox.Font = New Font("Segoe UI", 10F)
        XMLPathTextBox.ForeColor = Color.Lime
        XMLPathTextBox.Location = New Point(109, 33)
        XMLPathTextBox.MaximumSize = New Size(270, 25)
        XMLPathTextBox.MinimumSize = New Size(340, 23)
        XMLPathTextBox.Name = "XMLPathTextBox"
        XMLPathTextBox.ReadOnly = True
        XMLPathTextBox.Size = New Size(340, 23)
        XMLPathTextBox.TabIndex = 49
        XMLPathTextBox.Text = " ..."
        ' 
        ' LoadServicesTestButton
        ' 
        LoadServicesTestButton.BackColor = Color.DimGray
        LoadServicesTestButton.FlatAppearance.BorderColor = Color.Black
        LoadServicesTestButton.FlatStyle = FlatStyle.Flat
        LoadServicesTestButton.ForeColor = SystemColors.ButtonFace
        LoadServicesTestButton.Location = New Point(12, 555)
        LoadServicesTestButton.Name = "LoadServicesTestButton"
        LoadServicesTestButton.Size = New Size(195, 23)
        LoadServicesTestButton.TabIndex = 50
        LoadServicesTestButton.Text = "LoadServices teszthez"
        LoadServicesTestButton.UseVisualStyleBackColor = False
        LoadServicesTestButton.Visible = False
        ' 
        ' StreamingXMLEditor
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(493, 588)
        Controls.Add(LoadServicesTestButton)
        Controls.Add(GroupBox2)
        Controls.Add(GroupBox1)
        Controls.Add(DeletePlatformButton)
        Controls.Add(MessageLabel)
        Controls.Add(NewPlatformButton)
        Controls.Add(Label4)
        Controls.Add(SaveXML)
        Controls.Add(ServerComboBox)
        Controls.Add(PlatformComboBox)
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximumSize = New Size(550, 660)
        Name = "StreamingXMLEditor"
        Text = "GoStream streaming.xml editor"
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents PlatformComboBox As ComboBox
    Friend WithEvents ServerComboBox As ComboBox
    Friend WithEvents SelectFileButton As Button
    Friend WithEvents BitrateHigh1080p60TextBox As TextBox
    Friend WithEvents BitrateHigh1080p30TextBox As TextBox
    Friend WithEvents BitrateMed1080p30TextBox As TextBox
    Friend WithEvents BitrateMed1080p60TextBox As TextBox
    Friend WithEvents BitrateLow1080p30TextBox As TextBox
    Friend WithEvents BitrateLow1080p60TextBox As TextBox
    Friend WithEvents SaveXML As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents SavePlatformButton As Button
    Friend WithEvents NewPlatformButton As Button
    Friend WithEvents MessageLabel As Label
    Friend WithEvents DeletePlatformButton As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents LocalXMLRadioButton As RadioButton
    Friend WithEvents SwitcherXMLRadioButton As RadioButton
    Friend WithEvents GSDIPAddressLabel As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents XMLPathTextBox As TextBox
    Friend WithEvents LoadServicesTestButton As Button
End Class
