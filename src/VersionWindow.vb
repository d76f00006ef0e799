' An about dialog that shows the assembly version, opens a web page from its link label, and
' closes with an OK result.
Imports System.Diagnostics

Public Class VersionWindow
    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub VersionWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.VersionLabel.Text = "Ver : " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub UrlLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles UrlLinkLabel.LinkClicked
        Dim psi As ProcessStartInfo = New ProcessStartInfo("https://vendor.example")
        ' Shell execution lets the system open the URL with its default handler instead of
        ' treating it as an executable.
        psi.UseShellExecute = True
        Process.Start(psi)
    End Sub
End Class
