''' <summary>
''' Help window that closes from a button or a menu item, opens the home page from the link label,
''' and puts the major.minor version in its title on load.
''' </summary>
Public Class frmHelp

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub lblLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLink.Click
        ' Process.Start hands the URL to the shell, which opens it in the default browser.
        Process.Start(gsHomeURL)
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start(gsUpdateURL)
    End Sub

    ''' <summary>
    ''' Does the same as the Close button, so any change to closing belongs in both handlers.
    ''' </summary>
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Turn Nanny Help Version " & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
    End Sub
End Class
