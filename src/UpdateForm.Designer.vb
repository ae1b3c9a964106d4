<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UpdateForm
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
        MessageLabel = New Label()
        UrlLinkLabel = New LinkLabel()
        SuspendLayout()
        ' 
        ' MessageLabel
        ' 
        MessageLabel.Font = New Font("Segoe UI", 12F)
        MessageLabel.ForeColor = SystemColors.ButtonFace
        MessageLabel.Location = New Point(12, 45)
        MessageLabel.Name = "MessageLabel"
        MessageLabel.Size = New Size(376, 110)
        MessageLabel.TabIndex = 0
        ' 
        ' UrlLinkLabel
        ' 
        UrlLinkLabel.AutoSize = True
        UrlLinkLabel.Font = New Font("Segoe UI", 12F)
        UrlLinkLabel.LinkColor = Color.Lime
        UrlLinkLabel.Location = New Point(12, 165)
        UrlLinkLabel.Name = "UrlLinkLabel"
        UrlLinkLabel.Size = New Size(0, 21)
        UrlLinkLabel.TabIndex = 1
        ' 
        ' UpdateForm
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(400, 210)
        Controls.Add(UrlLinkLabel)
        Controls.Add(MessageLabel)
        FormBorderStyle = FormBorderStyle.None
        Name = "UpdateForm"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Update"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents MessageLabel As Label
    Friend WithEvents UrlLinkLabel As LinkLabel
End Class
