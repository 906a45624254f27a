Imports myDiary

''' <summary>
''' Tests in the same xUnit collection run one after another, not in parallel.
''' </summary>
<Collection("diary")>
Public Class StartTests

    <Fact>
    Public Sub PasswordSetOnFirstStartOpensTheDiaryOnTheNextAndAWrongOneDoesNot()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser("secret")
                       ' Restart returns a form, and main is reassigned so that the logins below
                       ' act on that form.
                       main = Restart(main)
                       ' The wrong attempt comes first, so a failed login must not block the
                       ' correct one afterward.
                       Login(main, "wrong")
                       Assert.Equal("Invalid Password!", main.lblPsswdIntro.Text)
                       Assert.True(main.PsswdPanel.Visible)
                       Login(main, "secret")
                       Assert.Equal("Verified!", main.lblPsswdIntro.Text)
                       Assert.False(main.PsswdPanel.Visible)
                   End Sub)
    End Sub
End Class
