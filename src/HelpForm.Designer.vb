<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HelpForm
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
        HelpTextBox = New TextBox()
        SuspendLayout()
        ' 
        ' HelpTextBox
        ' 
        HelpTextBox.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        HelpTextBox.BorderStyle = BorderStyle.None
        HelpTextBox.Dock = DockStyle.Fill
        HelpTextBox.Font = New Font("Segoe UI", 12F)
        HelpTextBox.ForeColor = SystemColors.ButtonFace
        HelpTextBox.Location = New Point(0, 0)
        HelpTextBox.Margin = New Padding(45)
        HelpTextBox.Multiline = True
        HelpTextBox.Name = "HelpTextBox"
        HelpTextBox.ReadOnly = True
        HelpTextBox.ScrollBars = ScrollBars.Vertical
        HelpTextBox.Size = New Size(731, 572)
        HelpTextBox.TabIndex = 0
        ' 
        ' HelpForm
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(731, 572)
        Controls.Add(HelpTextBox)
        Name = "HelpForm"
        Text = "HelpForm"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents HelpTextBox As TextBox
End Class
