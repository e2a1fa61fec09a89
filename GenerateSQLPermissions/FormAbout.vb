''' <summary>
''' About dialog: OK hides it, and the email link opens the system's mail handler.
''' </summary>
Public Class FormAbout
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Hide()
    End Sub

    Private Sub LinkLabelEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelEmail.LinkClicked
        ' Only the clicked link's span of the label text becomes the mailto: address.
        Dim info As String = "mailto:" + LinkLabelEmail.Text.Substring(e.Link.Start, e.Link.Length)
        System.Diagnostics.Process.Start(info)
    End Sub
End Class
