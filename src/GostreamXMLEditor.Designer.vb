<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GostreamXMLEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GostreamXMLEditor))
        StreamingXMLButton = New Button()
        IPLabel = New Label()
        PIPXMLButton = New Button()
        GroupBox1 = New GroupBox()
        GSDManualPTextBox = New TextBox()
        ReConnectButton = New Button()
        GSDIPComboBox = New ComboBox()
        ManualIPRadioButton = New RadioButton()
        LanSwitchersRadioButton = New RadioButton()
        Label1 = New Label()
        HelpButton = New Button()

        GroupBox1.SuspendLayout()
        SuspendLayout()
        ' 
        ' StreamingXMLButton
        ' 
        StreamingXMLButton.BackColor = Color.DimGray
        StreamingXMLButton.FlatStyle = FlatStyle.Flat
        StreamingXMLButton.Font = New Font("Segoe UI", 12F, FontStyle.Bold)
        StreamingXMLButton.Location = New Point(12, 86)
        StreamingXMLButton.Name = "StreamingXMLButton"
        StreamingXMLButton.Size = New Size(226, 61)
        StreamingXMLButton.TabIndex = 0
        StreamingXMLButton.Text = "Streaming.xml"
        StreamingXMLButton.UseVisualStyleBackColor = False
        ' 
        ' IPLabel
        ' 
        IPLabel.AutoSize = True
        IPLabel.BackColor = SystemColors.ActiveCaptionText
        IPLabel.Font = New Font("Segoe UI", 12F)
        IPLabel.ForeColor = Color.Lime
        IPLabel.Location = New Point(74, 439)
        IPLabel.MinimumSize = New Size(150, 25)
        IPLabel.Name = "IPLabel"
        IPLabel.Size = New Size(150, 25)
        IPLabel.TabIndex = 2
        IPLabel.Text = "192.168.1.107"
        IPLabel.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' PIPXMLButton
        ' 
        PIPXMLButton.BackColor = Color.DimGray
        PIPXMLButton.FlatStyle = FlatStyle.Flat
        PIPXMLButton.Font = New Font("Segoe UI", 12F, FontStyle.Bold)
        PIPXMLButton.Location = New Point(262, 86)
        PIPXMLButton.Name = "PIPXMLButton"
        PIPXMLButton.Size = New Size(226, 61)
        PIPXMLButton.TabIndex = 1
        PIPXMLButton.Text = "Macro animator"
        PIPXMLButton.UseVisualStyleBackColor = False
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(GSDManualPTextBox)
        GroupBox1.Controls.Add(ReConnectButton)
        GroupBox1.Controls.Add(GSDIPComboBox)
        GroupBox1.Controls.Add(ManualIPRadioButton)
        GroupBox1.Controls.Add(LanSwitchersRadioButton)
        GroupBox1.Font = New Font("Segoe UI", 12F)
        GroupBox1.ForeColor = SystemColors.ButtonFace
        GroupBox1.Location = New Point(12, 214)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(476, 205)
        GroupBox1.TabIndex = 10
        GroupBox1.TabStop = False
        GroupBox1.Text = "GoStream settings"
        ' 
        ' GSDManualPTextBox
        ' 
        GSDManualPTextBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        GSDManualPTextBox.BorderStyle = BorderStyle.FixedSingle
        GSDManualPTextBox.Font = New Font("Segoe UI", 12F)
        GSDManualPTextBox.ForeColor = SystemColors.ButtonFace
        GSDManualPTextBox.Location = New Point(275, 45)
        GSDManualPTextBox.Name = "GSDManualPTextBox"
        GSDManualPTextBox.Size = New Size(170, 29)
        GSDManualPTextBox.TabIndex = 4
        GSDManualPTextBox.TextAlign = HorizontalAlignment.Center
        ' 
        ' ReConnectButton
        ' 
        ReConnectButton.BackColor = Color.DimGray
        ReConnectButton.FlatStyle = FlatStyle.Flat
        ReConnectButton.ForeColor = Color.Black
        ReConnectButton.Location = New Point(275, 145)
        ReConnectButton.Name = "ReConnectButton"
        ReConnectButton.Size = New Size(170, 36)
        ReConnectButton.TabIndex = 9
        ReConnectButton.Text = "Connect"
        ReConnectButton.UseVisualStyleBackColor = False
        ' 
        ' GSDIPComboBox
        ' 
        GSDIPComboBox.BackColor = Color.FromArgb(CByte(60), CByte(60), CByte(60))
        GSDIPComboBox.FlatStyle = FlatStyle.Flat
        GSDIPComboBox.Font = New Font("Segoe UI", 12F)
        GSDIPComboBox.ForeColor = SystemColors.ButtonFace
        GSDIPComboBox.FormattingEnabled = True
        GSDIPComboBox.Location = New Point(275, 99)
        GSDIPComboBox.Name = "GSDIPComboBox"
        GSDIPComboBox.Size = New Size(170, 29)
        GSDIPComboBox.TabIndex = 3
        GSDIPComboBox.Text = "Searching ..."
        ' 
        ' ManualIPRadioButton
        ' 
        ManualIPRadioButton.AutoSize = True
        ManualIPRadioButton.Font = New Font("Segoe UI", 12F)
        ManualIPRadioButton.ForeColor = SystemColors.ButtonFace
        ManualIPRadioButton.Location = New Point(31, 45)
        ManualIPRadioButton.Name = "ManualIPRadioButton"
        ManualIPRadioButton.Size = New Size(158, 25)
        ManualIPRadioButton.TabIndex = 5
        ManualIPRadioButton.Text = "Manual IP address:"
        ManualIPRadioButton.UseVisualStyleBackColor = True
        ' 
        ' LanSwitchersRadioButton
        ' 
        LanSwitchersRadioButton.AutoSize = True
        LanSwitchersRadioButton.Font = New Font("Segoe UI", 12F)
        LanSwitchersRadioButton.ForeColor = SystemColors.ButtonFace
        LanSwitchersRadioButton.Location = New Point(31, 100)
        LanSwitchersRadioButton.Name = "LanSwitchersRadioButton"
        LanSwitchersRadioButton.Size = New Size(225, 25)
        LanSwitchersRadioButton.TabIndex = 6
        LanSwitchersRadioButton.Text = "GoStream switchers on LAN:"
        LanSwitchersRadioButton.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 12F)
        Label1.ForeColor = SystemColors.ButtonFace
        Label1.Location = New Point(8, 441)
        Label1.Name = "Label1"
        Label1.Size = New Size(62, 21)
        Label1.TabIndex = 11
        Label1.Text = "Your IP:"
        ' 
        ' HelpButton
        ' 
        HelpButton.BackColor = Color.DimGray
        HelpButton.FlatStyle = FlatStyle.Flat
        HelpButton.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
        HelpButton.Location = New Point(12, 44)
        HelpButton.Name = "HelpButton"
        HelpButton.Size = New Size(476, 28)
        HelpButton.TabIndex = 12
        HelpButton.Text = "Help"
        HelpButton.UseVisualStyleBackColor = False
        ' 
        ' GostreamXMLEditor
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(40), CByte(40), CByte(40))
        ClientSize = New Size(500, 502)
        Controls.Add(HelpButton)
        Controls.Add(Label1)
        Controls.Add(GroupBox1)
        Controls.Add(StreamingXMLButton)
        Controls.Add(PIPXMLButton)
        Controls.Add(IPLabel)
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "GostreamXMLEditor"
        Text = "GostreamXMLEditor"
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents StreamingXMLButton As Button
    Friend WithEvents IPLabel As Label
    Friend WithEvents PIPXMLButton As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GSDManualPTextBox As TextBox
    Friend WithEvents ReConnectButton As Button
    Friend WithEvents GSDIPComboBox As ComboBox
    Friend WithEvents ManualIPRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents LanSwitchersRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents HelpButton As Button
End Class
