''' <summary>
''' Tells that a newer version is out. The download address is already on the clipboard; a click
''' on it opens it in the browser.
''' </summary>
Public Class UpdateForm
    Private ReadOnly updateUrl As String

    Public Sub New(message As String, url As String)
        InitializeComponent()
        updateUrl = url
        MessageLabel.Text = message
        UrlLinkLabel.Text = url
    End Sub

    Private Sub UpdateForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CustomTitleBar.CreateCustomTitleBar(Me, "Update")
    End Sub

    Private Sub UrlLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles UrlLinkLabel.LinkClicked
        Process.Start(updateUrl)
    End Sub
End Class
