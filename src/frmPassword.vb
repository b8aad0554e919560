''' <summary>
''' Changes the password held in gsPassword once the old password passes bPassPasswordCheck and the
''' new one has been typed twice. The Set button runs ValidateChanges, which gathers every failed
''' check into a single message box and stores the trimmed new password only when none failed. Set
''' and Cancel both end in CloseMe, which hides the form and blanks its three boxes so the same
''' instance can be shown again empty.
''' </summary>
Public Class frmPassword

    Public Sub New()
        InitializeComponent()
    End Sub

    Sub CloseMe()
        Me.Visible = False
        txtNewPassword.Text = ""
        txtOldPassword.Text = ""
        txtReenterPassword.Text = ""
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Call CloseMe()
    End Sub

    Private Sub btnSetPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPassword.Click
        If ValidateChanges(txtNewPassword.Text) Then
            gsPassword = Trim(txtNewPassword.Text)
            Call CloseMe()
        End If
    End Sub

    Function ValidateChanges(ByVal sNewPWD As String) As Boolean
        Dim sMsg As String = ""
        Dim bReturn As Boolean = True
        If bPassPasswordCheck(txtOldPassword.Text) = False Then
            sMsg = "The old password you have entered doesn't match the current password" & vbCrLf
        End If
        ' Both sides are lowercased, so "Abc" and "ABC" count as a match.
        If txtNewPassword.Text.ToLower <> txtReenterPassword.Text.ToLower Then
            sMsg = sMsg & "The new password does not match the confirmation passsword. Please reenter" & vbCrLf
        End If
        ' Len returns a count that VB converts to Boolean, so any non-blank message means at least
        ' one check failed.
        If Len(Trim(sMsg)) Then
            MsgBox(sMsg, MsgBoxStyle.Critical, "Change Password Error")
            bReturn = False
        End If
        Return bReturn
    End Function

    Private Sub txtNewPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewPassword.KeyDown, txtReenterPassword.KeyDown
        System.Console.WriteLine("Key press value = " & e.KeyData.ToString & " Key value = " & e.KeyValue & " Key code = " & e.KeyCode & " Key value  = " & e.KeyValue)
        Select Case e.KeyValue
            ' KeyValue is the physical key code, so Shift with a top-row digit is blocked (for
            ' example Shift+1, which would type "!"), while a plain digit passes.
            Case Asc("0") To Asc("9") 'Check for numbers 0 to 9 inclusive. Block them while shift is down.
                If e.Shift = True Then
                    System.Console.WriteLine("Canceling key press")
                    e.SuppressKeyPress = True
                End If
            ' Letter key codes are the same with or without Shift, so lowercase letters pass here
            ' too.
            Case Asc("A") To Asc("Z") 'Allow uppercase A to Z
            Case Keys.NumPad0 To Keys.NumPad9 'Allow the number pad's 0 to 9
            Case Keys.Back
            Case Keys.Delete
            Case Keys.ShiftKey
            Case Else
                System.Console.WriteLine("Canceling key press")
                e.SuppressKeyPress = True

        End Select

    End Sub

    Private Sub txtOldPassword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOldPassword.Enter, txtNewPassword.Enter, txtReenterPassword.Enter
        Dim txtbox As TextBox = sender
        txtbox.SelectionStart = 0
        txtbox.SelectionLength = txtbox.Text.Length

    End Sub
End Class
