''' <summary>
''' Shows the stored version setting with an " SB" suffix when the form loads, and opens a fixed web
''' address through Process.Start when either link label is clicked.
''' </summary>
Public Class Form_Tools
    Private Sub Form_Tools_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelVersion.Text = My.Settings.syncitversion + " SB"

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://community.example")
    End Sub

    Private Sub WSLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles WSLinkLabel.LinkClicked
        Process.Start("http://toolmaker.example")
    End Sub
End Class
