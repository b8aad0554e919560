''' <summary>
''' Asks whether to download a newer release and records whether the user wants to stop being asked.
''' Yes opens gsUpdateURL and then closes, while No only closes, and both go through CloseUpdate.
''' When the checkbox is ticked, CloseUpdate also copies the website's latest version into
''' gdecLastUpdateShownToUser.
''' </summary>
Public Class frmUpdate
    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Call CloseUpdate()
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        ' Process.Start runs on its own thread, so the form can close without waiting for the URL
        ' to launch.
        Dim t As New System.Threading.Thread(AddressOf GotoUpdatePage)
        t.Start()
        Call CloseUpdate()
    End Sub
    Sub CloseUpdate()
        gbDontWarnAboutUpdateAgain = ckDontWarnAgain.Checked
        If ckDontWarnAgain.Checked = True Then
            gdecLastUpdateShownToUser = gdecLatestVersionFromWebsite
        End If
        Me.Close()
    End Sub
    Sub GotoUpdatePage()
        Try
            Process.Start(gsUpdateURL)
        Catch ex As Exception
            Console.WriteLine("Error navagating to update site " & ex.Message & vbCrLf & " site = " & gsUpdateURL)
        Finally
        End Try
    End Sub
    

    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gbDontWarnAboutUpdateAgain = False
        Select Case giLanguage
            ' Only these languages get their text set here; any other value leaves the controls
            ' with their designer text.
            Case Language.ENGLISH_US To Language.ENGLISH_INDIA, Language.GERMAN, Language.DUTCH
                btnNo.Text = "No"
                btnYes.Text = "Yes"
                ckDontWarnAgain.Text = "Don't show this message again"
                Label1.Text = "A newer version of Trun Nanny(" & gdecLatestVersionFromWebsite & ")has been released. Do you want to download the laest version?"
        End Select
    End Sub

    Private Sub ckDontWarnAgain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDontWarnAgain.CheckedChanged
        gbDontWarnAboutUpdateAgain = ckDontWarnAgain.Checked
    End Sub
End Class
