Imports System.IO
Imports myDiary

''' <summary>
''' Shares the DataGuard fixture of the diary collection, so these tests run one after another and a
''' diary already in /myDiary is set aside while they run.
''' </summary>
<Collection("diary")>
Public Class AdministratorTests

    <Fact>
    Public Sub AfterResetPasswordOnlyTheNewPasswordOpensTheDiary()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser("old")
                       Write(main, Today.AddDays(-1), "Kept", "entry")
                       ' Windows are answered in order: the confirmation, the password dialog with
                       ' the same new password twice, then the closing message, which is said(2).
                       Dim said As List(Of String) = Answer(Sub() main.ResetPasswordToolStripMenuItem.PerformClick(), "Yes", TypePasswords("new1", "new1"), "OK")
                       Assert.StartsWith("Your password has been modified.", said(2))
                       main = Restart(main)
                       ' After the restart the old password must fail and the new one must open
                       ' the diary, with the entry written before the reset still bolded.
                       Login(main, "old")
                       Assert.Equal("Invalid Password!", main.lblPsswdIntro.Text)
                       Login(main, "new1")
                       Assert.Equal("Verified!", main.lblPsswdIntro.Text)
                       Assert.Contains(Today.AddDays(-1), main.DiaryCal.BoldedDates)
                   End Sub)
    End Sub

    <Fact>
    Public Sub PasswordDialogRefusesTwoFieldsThatDifferAndASpaceAndStaysOpen()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Dim cancel As Action(Of Form) = Sub(dialog) Click(dialog, "Cancel")
                       ' Each refused pair brings a message and then the dialog again, so said(2)
                       ' and said(4) are the two messages and the last answer cancels the reopened
                       ' dialog.
                       Dim said As List(Of String) = Answer(Sub() main.ResetPasswordToolStripMenuItem.PerformClick(),
                                                            "Yes", TypePasswords("a", "b"), "OK", TypePasswords("a b", "a b"), "OK", cancel)
                       Assert.Equal("The characters in the two fields don't match.", said(2))
                       Assert.Equal("Blank spaces are not valid password characters.", said(4))
                       ' Logging in with NewUser's default password after a restart shows that the
                       ' cancelled dialog changed nothing.
                       main = Restart(main)
                       Login(main, "secret")
                       Assert.Equal("Verified!", main.lblPsswdIntro.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ResetMyDiaryDeletesTheDataAndTheNextStartIsANewUserSetup()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Write(main, Today.AddDays(-1), "Gone", "soon")
                       Answer(Sub() main.ResetMyDiaryToolStripMenuItem.PerformClick(), "Yes", "OK")
                       Assert.True(main.IsDisposed)
                       Assert.False(Directory.Exists(DataFolder))
                       ' With the Data folder gone, the start runs database setup again and asks
                       ' for a new password; closing during that setup, answered Yes, removes the
                       ' folder once more.
                       main = Start()
                       Assert.Equal("Welcome! Please set a password for your diary", main.lblPsswdIntro.Text)
                       Answer(Sub() main.Close(), "Yes")
                       Assert.False(Directory.Exists(DataFolder))
                   End Sub)
    End Sub
End Class
