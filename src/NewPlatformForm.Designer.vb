<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NewPlatformForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewPlatformForm))
        NewNameTextBox = New TextBox()
        NewURLTextBox = New TextBox()
        NewBitrateHigh1080p30TextBox = New TextBox()
        NewBitrateHigh1080p60TextBox = New TextBox()
        NewBitrateMed1080p30TextBox = New TextBox()
        NewBitrateMed1080p60TextBox = New TextBox()
        NewBitrateLow1080p30TextBox = New TextBox()
        NewBitrateLow1080p60TextBox = New TextBox()
        Label1 = New Label()
        Label2 = New Label()
        Label8 = New Label()
        Label3 = New Label()
        Label4 = New Label()
        Label5 = New Label()
        Label6 = New Label()
        AddPlatformButton = New Button()
        MessageLabel = New Label()
        SuspendLayout()
        ' 
        ' NewNameTextBox
        ' 
        NewNameTextBox.BackColor = Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        NewNameTextBox.BorderStyle = BorderStyle.FixedSingle
        NewNameTextBox.ForeColor = SystemColors.ButtonFace
        NewNameTextBox.Location = New Point(81, 20)
        NewNameTextBox.Name = "NewNameTextBox"
        NewNameTextBox.Size = New Size(291, 23)
        NewNameTextBox.TabIndex = 0
        ' 
        ' NewURLTextBox
        ' 
        NewURLTextBox.BackColor = Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        NewURLTextBox.BorderStyle = BorderStyle.FixedSingle
        NewURLTextBox.ForeColor = SystemColors.ButtonFace
        NewURLTextBox.Location = New Point(81, 65)
        NewURLTextBox.Name = "NewURLTextBox"
        NewURLTextBox.Size = New Size(291, 23)
        NewURLTextBox.TabIndex = 1
        ' 
        ' NewBitrateHigh1080p30TextBox
        ' 
        NewBitrateHigh1080p30TextBox.BackColor = Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        NewBitrateHigh1080p30TextBox.BorderStyle = BorderStyle.FixedSingle
        NewBitrateHigh1080p30TextBox.Font = New Font("Segoe UI", 12F)
        NewBitrateHigh1080p30TextBox.ForeColor = SystemColors.ButtonFace
        NewBitrateHigh1080p30TextBox.Location = New Point(112, 187)
        NewBitrateHigh1080p30TextBox.Name = "NewBitrateHigh1080p30TextBox"
        NewBitrateHigh1080p30TextBox.Size = New Size(80, 29)
        NewBitrateHigh1080p30TextBox.TabIndex = 2
        NewBitrateHigh1080p30TextBox.Text = "6000000"
        NewBitrateHigh1080p30TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' NewBitrateHigh1080p60TextBox
        ' 
        NewBitrateHigh1080p60TextBox.BackColor = Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        NewBitrateHigh1080p60TextBox.BorderStyle = BorderStyle.FixedSingle
        NewBitrateHigh1080p60TextBox.Font = New Font("Segoe UI", 12F)
        NewBitrateHigh1080p60TextBox.ForeColor = SystemColors.ButtonFace
        NewBitrateHigh1080p60TextBox.Location = New Point(112, 230)
        NewBitrateHigh1080p60TextBox.Name = "NewBitrateHigh1080p60TextBox"
        NewBitrateHigh1080p60TextBox.Size = New Size(80, 29)
        NewBitrateHigh1080p60TextBox.TabIndex = 3
        NewBitrateHigh1080p60TextBox.Text = "9000000"
        NewBitrateHigh1080p60TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' NewBitrateMed1080p30TextBox
        ' 
        NewBitrateMed1080p30TextBox.BackColor = Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        NewBitrateMed1080p30TextBox.BorderStyle = BorderStyle.FixedSingle
        NewBitrateMed1080p30TextBox.Font = New Font("Segoe UI", 12F)
        NewBitrateMed1080p30TextBox.ForeColor = SystemColors.ButtonFace
        NewBitrateMed1080p30TextBox.Location = New Point(202, 187)
        NewBitrateMed1080p30TextBox.Name = "NewBitrateMed1080p30TextBox"
        NewBitrateMed1080p30TextBox.Size = New Size(80, 29)
        NewBitrateMed1080p30TextBox.TabIndex = 4
        NewBitrateMed1080p30TextBox.Text = "4500000"
        NewBitrateMed1080p30TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' NewBitrateMed1080p60TextBox
        ' 
        NewBitrateMed1080p60TextBox.BackColor = Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        NewBitrateMed1080p60TextBox.BorderStyle = BorderStyle.FixedSingle
        NewBitrateMed1080p60TextBox.Font = New Font("Segoe UI", 12F)
        NewBitrateMed1080p60TextBox.ForeColor = SystemColors.ButtonFace
        NewBitrateMed1080p60TextBox.Location = New Point(202, 230)
        NewBitrateMed1080p60TextBox.Name = "NewBitrateMed1080p60TextBox"
        NewBitrateMed1080p60TextBox.Size = New Size(80, 29)
        NewBitrateMed1080p60TextBox.TabIndex = 5
        NewBitrateMed1080p60TextBox.Text = "6000000"
        NewBitrateMed1080p60TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' NewBitrateLow1080p30TextBox
        ' 
        NewBitrateLow1080p30TextBox.BackColor = Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        NewBitrateLow1080p30TextBox.BorderStyle = BorderStyle.FixedSingle
        NewBitrateLow1080p30TextBox.Font = New Font("Segoe UI", 12F)
        NewBitrateLow1080p30TextBox.ForeColor = SystemColors.ButtonFace
        NewBitrateLow1080p30TextBox.Location = New Point(292, 187)
        NewBitrateLow1080p30TextBox.Margin = New Padding(10)
        NewBitrateLow1080p30TextBox.Name = "NewBitrateLow1080p30TextBox"
        NewBitrateLow1080p30TextBox.Size = New Size(80, 29)
        NewBitrateLow1080p30TextBox.TabIndex = 6
        NewBitrateLow1080p30TextBox.Text = "3000000"
        NewBitrateLow1080p30TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' NewBitrateLow1080p60TextBox
        ' 
        NewBitrateLow1080p60TextBox.BackColor = Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        NewBitrateLow1080p60TextBox.BorderStyle = BorderStyle.FixedSingle
        NewBitrateLow1080p60TextBox.Font = New Font("Segoe UI", 12F)
        NewBitrateLow1080p60TextBox.ForeColor = SystemColors.ButtonFace
        NewBitrateLow1080p60TextBox.Location = New Point(292, 230)
        NewBitrateLow1080p60TextBox.Name = "NewBitrateLow1080p60TextBox"
        NewBitrateLow1080p60TextBox.Size = New Size(80, 29)
        NewBitrateLow1080p60TextBox.TabIndex = 7
        NewBitrateLow1080p60TextBox.Text = "4500000"
        NewBitrateLow1080p60TextBox.TextAlign = HorizontalAlignment.Right
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 12F)
        Label1.ForeColor = SystemColors.ButtonHighlight
        Label1.Location = New Point(12, 20)
        Label1.Name = "Label1"
        Label1.Size = New Size(52, 21)
        Label1.TabIndex = 8
        Label1.Text = "Name"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI", 12F)
        Label2.ForeColor = SystemColors.ButtonHighlight
        Label2.Location = New Point(12, 65)
        Label2.Name = "Label2"
        Label2.Size = New Size(31, 21)
        Label2.TabIndex = 9
        Label2.Text = "Url"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Font = New Font("Segoe UI", 12F)
        Label8.ForeColor = SystemColors.ButtonFace
        Label8.Location = New Point(9, 235)
        Label8.Name = "Label8"
        Label8.Size = New Size(101, 21)
        Label8.TabIndex = 24
        Label8.Text = "1080p 50-60"
        Label8.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Segoe UI", 12F)
        Label3.ForeColor = SystemColors.ButtonFace
        Label3.Location = New Point(9, 192)
        Label3.Name = "Label3"
        Label3.Size = New Size(101, 21)
        Label3.TabIndex = 25
        Label3.Text = "1080p 24-30"
        Label3.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Segoe UI", 12F)
        Label4.ForeColor = SystemColors.ButtonFace
        Label4.Location = New Point(312, 156)
        Label4.Name = "Label4"
        Label4.Size = New Size(39, 21)
        Label4.TabIndex = 28
        Label4.Text = "Low"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("Segoe UI", 12F)
        Label5.ForeColor = SystemColors.ButtonFace
        Label5.Location = New Point(209, 156)
        Label5.Name = "Label5"
        Label5.Size = New Size(68, 21)
        Label5.TabIndex = 27
        Label5.Text = "Medium"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Font("Segoe UI", 12F)
        Label6.ForeColor = SystemColors.ButtonFace
        Label6.Location = New Point(135, 156)
        Label6.Name = "Label6"
        Label6.Size = New Size(43, 21)
        Label6.TabIndex = 26
        Label6.Text = "High"
        ' 
        ' AddPlatformButton
        ' 
        AddPlatformButton.BackColor = Color.DimGray
        AddPlatformButton.FlatAppearance.BorderColor = Color.Black
        AddPlatformButton.FlatStyle = FlatStyle.Flat
        AddPlatformButton.Font = New Font("Segoe UI", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
        AddPlatformButton.ForeColor = SystemColors.ButtonFace
        AddPlatformButton.Location = New Point(12, 276)
        AddPlatformButton.Name = "AddPlatformButton"
        AddPlatformButton.Size = New Size(360, 37)
        AddPlatformButton.TabIndex = 29
        AddPlatformButton.Text = "Add platform to XML"
        AddPlatformButton.UseVisualStyleBackColor = False
        ' 
        ' MessageLabel
        ' 
        MessageLabel.AutoSize = True
        MessageLabel.BackColor = Color.Black
        MessageLabel.Font = New Font("Segoe UI", 12F)
        MessageLabel.ForeColor = Color.Lime
        MessageLabel.Location = New Point(15, 107)
        MessageLabel.MinimumSize = New Size(356, 35)
        MessageLabel.Name = "MessageLabel"
        MessageLabel.Size = New Size(356, 35)
        MessageLabel.TabIndex = 36
        MessageLabel.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' NewPlatformForm
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ClientSize = New Size(383, 330)
        Controls.Add(MessageLabel)
        Controls.Add(AddPlatformButton)
        Controls.Add(Label4)
        Controls.Add(Label5)
        Controls.Add(Label6)
        Controls.Add(Label3)
        Controls.Add(Label8)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(NewBitrateLow1080p60TextBox)
        Controls.Add(NewBitrateLow1080p30TextBox)
        Controls.Add(NewBitrateMed1080p60TextBox)
        Controls.Add(NewBitrateMed1080p30TextBox)
        Controls.Add(NewBitrateHigh1080p60TextBox)
        Controls.Add(NewBitrateHigh1080p30TextBox)
        Controls.Add(NewURLTextBox)
        Controls.Add(NewNameTextBox)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximumSize = New Size(399, 369)
        MinimumSize = New Size(399, 369)
        Name = "NewPlatformForm"
        SizeGripStyle = SizeGripStyle.Hide
        Text = "Add new platform"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents NewNameTextBox As TextBox
    Friend WithEvents NewURLTextBox As TextBox
    Friend WithEvents NewBitrateHigh1080p30TextBox As TextBox
    Friend WithEvents NewBitrateHigh1080p60TextBox As TextBox
    Friend WithEvents NewBitrateMed1080p30TextBox As TextBox
    Friend WithEvents NewBitrateMed1080p60TextBox As TextBox
    Friend WithEvents NewBitrateLow1080p30TextBox As TextBox
    Friend WithEvents NewBitrateLow1080p60TextBox As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents AddPlatformButton As Button
    Friend WithEvents MessageLabel As Label
End Class
