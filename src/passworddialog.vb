''' <summary>
''' The window caption sets the mode: "Password for Backup" and "New Password" require both fields
''' to match and hold no spaces before returning OK, while any other caption returns OK unchecked.
''' Shown focuses the first field in those two modes and the second otherwise.
''' </summary>
Public Class passworddialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Me.Text = "Password for Backup" Or Me.Text = "New Password" Then
            If txtpsswd1.Text <> txtpsswd2.Text Then
                MsgBox("The characters in the two fields don't match.", MsgBoxStyle.Exclamation, "Password Mismatch")
            ElseIf txtpsswd1.Text.Contains(" ") Then
                MsgBox("Blank spaces are not valid password characters.", MsgBoxStyle.Exclamation)
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            ' No check runs here, so mismatched or spaced text still closes with OK.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If


    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Clearing both fields leaves no typed text in the controls after Cancel.
        txtpsswd1.Text = ""
        txtpsswd2.Text = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
    Private Sub passworddialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Me.Text = "Password for Backup" Or Me.Text = "New Password" Then
            txtpsswd1.Focus()
        Else
            txtpsswd2.Focus()
        End If

    End Sub

End Class
