Public Class HelpForm

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposed, not only closed, so this instance cannot be shown again; showing help again
        ' needs a new HelpForm.
        ' Closed before it is disposed, so that Mono enables the window below the dialog again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub HelpForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim linkText As String = "https://members.example/alralix/"
        Me.LinkLabel1.Links.Add(0, linkText.Length, linkText)

        If IO.File.Exists(Application.StartupPath & "\help.txt") Then
            Me.TextBox1.Text = IO.File.ReadAllText(Application.StartupPath & "\help.txt")
        Else
            Me.TextBox1.Text = "Help file not found!" & vbNewLine & vbNewLine & "Please go to https://gbatemp.net/threads/genesis-flashback-hd-2018-game-manager.529624/ for more info."
        End If

        ' The designer text ends in a space, which separates the title from the version.
        Label1.Text &= appVer
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        OpenWithSystem("https://members.example/alralix/")
    End Sub

End Class
