Imports System.IO
Imports myDiary

<Collection("diary")>
Public Class SkinsSyncAndUpdatesTests

    <Fact>
    Public Sub AFaceCapAndWallpaperPickedBeforeLoginAreShownAtTheNextStart()
        OnUiThread(Sub()
                       ' The form from Restart is not logged in yet, which is when these picks are
                       ' made.
                       Dim main As Form1 = Restart(NewUser())
                       main.CutePugToolStripMenuItem.PerformClick()
                       main.NotepadToolStripMenuItem.PerformClick()
                       ' Before login the picks show with a prompt for the password; Classic loses
                       ' its check, and after login and a restart both picks are still checked.
                       Assert.Equal("Enter password to save changes to Face Cap or Wallpaper.", main.lblPsswdIntro.Text)
                       Assert.False(main.ClassicToolStripMenuItem.Checked)
                       Login(main, "secret")
                       main = Restart(main)
                       Assert.True(main.CutePugToolStripMenuItem.Checked)
                       Assert.True(main.NotepadToolStripMenuItem.Checked)
                       Assert.False(main.NoWallpaper.Checked)
                       ' The second round repeats this with other choices; None leaves the picture
                       ' box without an image.
                       main.BubblesToolStripMenuItem.PerformClick()
                       main.NoneToolStripMenuItem.PerformClick()
                       Assert.Null(main.SkinPixBox.Image)
                       Login(main, "secret")
                       main = Restart(main)
                       Assert.True(main.NoneToolStripMenuItem.Checked)
                       Assert.True(main.BubblesToolStripMenuItem.Checked)
                   End Sub)
    End Sub

    <Fact>
    Public Sub AnOtherFaceCapMustFit350By270And2MB()
        OnUiThread(Sub()
                       Dim main As Form1 = Restart(NewUser())
                       ' 351 is one past the 350 width limit; the refusal is the second text
                       ' Answer records.
                       Dim said As List(Of String) = Answer(Sub() main.OtherSkinMenu.PerformClick(), ChooseFile(Picture(351, 100)), "OK")
                       Assert.StartsWith("Image dimension '351 x 100' exceeds bounds.", said(1))
                       ' 2097152 bytes is 2 × 1024 × 1024, the size the message calls 2MB, and a
                       ' file of that size is refused.
                       said = Answer(Sub() main.OtherSkinMenu.PerformClick(), ChooseFile(Picture(100, 100, 2097152)), "OK")
                       Assert.Equal("Image file size exceeds maximum permitted (2MB).", said(1))
                       ' After both refusals Classic is still checked.
                       Assert.True(main.ClassicToolStripMenuItem.Checked)
                       ' 350 x 270 sits exactly on both limits and is taken; after login and a
                       ' restart the picture box loads it from the same path.
                       Dim fitting As String = Picture(350, 270)
                       Answer(Sub() main.OtherSkinMenu.PerformClick(), ChooseFile(fitting))
                       Assert.True(main.OtherSkinMenu.Checked)
                       Login(main, "secret")
                       main = Restart(main)
                       Assert.True(main.OtherSkinMenu.Checked)
                       Assert.Equal(fitting, main.SkinPixBox.ImageLocation)
                   End Sub)
    End Sub

    <Fact>
    Public Sub HelpOpensContentsAndAbout()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       main.ContentsToolStripMenuItem.PerformClick()
                       main.AboutMyDiaryToolStripMenuItem.PerformClick()
                       ' Single throws unless exactly one such form is open, so each Help item
                       ' opened one form.
                       Assert.True(Application.OpenForms.OfType(Of Contents).Single().Visible)
                       Assert.True(Application.OpenForms.OfType(Of AboutForm).Single().Visible)
                   End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesComparesTheServersBetaNumberAndSaysWhenThereIsNoServer()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       ' A temporary folder is served by UpdateServer, and beta_version.dat in it
                       ' holds the server's beta number.
                       Dim docs As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "myDiary-docs")).FullName
                       Dim server As New UpdateServer.UpdateServer(docs)
                       Try
                           File.WriteAllText(Path.Combine(docs, "beta_version.dat"), "2")
                           ' The running version is 4.5 Beta 1, so server beta 2 offers an update
                           ' while beta 1 gives the latest-version message.
                           Assert.Equal({"A new version of myDiary is available - version 4.5 Beta 2"}, Answer(Sub() main.CheckForUpdatesToolStripMenuItem.PerformClick(), "OK"))
                           File.WriteAllText(Path.Combine(docs, "beta_version.dat"), "1")
                           Assert.Equal({"You're running the latest version of myDiary - version 4.5 Beta 1"}, Answer(Sub() main.CheckForUpdatesToolStripMenuItem.PerformClick(), "OK"))
                       Finally
                           ' Stopping the server in Finally runs even if an assert fails; after
                           ' that the same menu item must say it cannot reach the server.
                           server.Stop()
                       End Try
                       Assert.StartsWith("Unable to communicate with server.", Answer(Sub() main.CheckForUpdatesToolStripMenuItem.PerformClick(), "OK")(0))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SyncCopiesBlogsBothWaysAndTheNewerCopyOfAPairWins()
        ' The Linux home is a fixed folder under /home, deleted in Finally however the test ends.
        Dim home As String = "/home/mydiary-sync-test"
        Try
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       ' The Windows side is a folder literally named C: inside DataFolder; the
                       ' Linux side sits under the test home.
                       Dim windows As String = Directory.CreateDirectory(DataFolder & "/C:/myDiary/Blogs").FullName
                       Dim linux As String = Directory.CreateDirectory(home & "/myDiary/Blogs").FullName
                       ' Each side has one file the other lacks, and sync must copy it across.
                       File.WriteAllText(windows & "/01_02_2011.dat", "windows only")
                       File.WriteAllText(linux & "/03_04_2011.dat", "linux only")
                       ' Each pair holds a file name, the Windows copy's age and the Linux copy's
                       ' age; the "old" copy is set a day back, so 05_06 is newer on Linux and
                       ' 07_08 newer on Windows.
                       For Each pair As String() In {New String() {"05_06_2011.dat", "old", "new"}, New String() {"07_08_2011.dat", "new", "old"}}
                           File.WriteAllText(windows & "/" & pair(0), "windows " & pair(1))
                           File.WriteAllText(linux & "/" & pair(0), "linux " & pair(2))
                           File.SetLastWriteTime(If(pair(1) = "old", windows, linux) & "/" & pair(0), Date.Now.AddDays(-1))
                       Next
                       ' The Sync form is driven by clicking Start, then Close.
                       Dim startThenClose As Action(Of Form) = Sub(sync)
                                                                     Click(sync, "Start")
                                                                     Click(sync, "Close")
                                                                 End Sub
                       Answer(Sub() main.SyncNowToolStripMenuItem.PerformClick(), startThenClose)
                       Assert.Equal("windows only", File.ReadAllText(linux & "/01_02_2011.dat"))
                       Assert.Equal("linux only", File.ReadAllText(windows & "/03_04_2011.dat"))
                       ' Each pair ends with the newer text on both sides: "linux new" reaches
                       ' Windows and "windows new" reaches Linux.
                       Assert.Equal("linux new", File.ReadAllText(windows & "/05_06_2011.dat"))
                       Assert.Equal("windows new", File.ReadAllText(linux & "/07_08_2011.dat"))
                   End Sub)
        Finally
            Directory.Delete(home, True)
        End Try
    End Sub

    <Fact>
    Public Sub SyncWithoutALinuxHomeFolderSaysSoAndRetryCopiesIntoAWindowsFolderThatIsNotThereYet()
        ' The Linux folder does not exist at first, so the first Start fails with a message.
        Dim linux As String = "/home/mydiary-sync-test/myDiary/Blogs"
        Try
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Dim retryShown As Boolean
                       Dim start As Action(Of Form) = Sub(sync) Click(sync, "Start")
                       ' After the failure is answered this records whether Retry is visible,
                       ' creates the Linux folder with one file and clicks Retry, closing the form
                       ' whatever Retry does.
                       Dim retry As Action(Of Form) = Sub(sync)
                                                          retryShown = CType(sync, Sync).btnSyncRetry.Visible
                                                          File.WriteAllText(Directory.CreateDirectory(linux).FullName & "/03_04_2011.dat", "linux only")
                                                          Try
                                                              Click(sync, "Retry")
                                                          Finally
                                                              Click(sync, "Close")
                                                          End Try
                                                      End Sub
                       ' Answers are given in order: Start, OK for the failure message, then
                       ' retry.
                       Dim said As List(Of String) = Answer(Sub() main.SyncNowToolStripMenuItem.PerformClick(), start, "OK", retry)
                       Assert.Equal("Unable to communicate with Linux volume.", said(1))
                       Assert.True(retryShown)
                       ' The Windows Blogs folder was never created by the test, yet the Linux
                       ' file arrives in it.
                       Assert.Equal("linux only", File.ReadAllText(DataFolder & "/C:/myDiary/Blogs/03_04_2011.dat"))
                   End Sub)
        Finally
            Directory.Delete("/home/mydiary-sync-test", True)
        End Try
    End Sub

    <Fact>
    Public Sub TheOldVersionsDataOpensWithItsOldPasswordAndShowsItsEntries()
        OnUiThread(Sub()
                       ' Old-version data lives in /myDiary/Blogs, and anything left there by an
                       ' earlier run is removed first.
                       If Directory.Exists("/myDiary") Then Directory.Delete("/myDiary", True)
                       Dim blogs As String = Directory.CreateDirectory("/myDiary/Blogs").FullName
                       ' This Form1 is used only for Encrypt, to write the old-format files, and
                       ' is disposed before the real start.
                       Dim oldVersion As New Form1()
                       File.WriteAllText(blogs & "/UserData.dat", oldVersion.Encrypt("oldpw"))
                       File.WriteAllText(blogs & "/Settings.dat", oldVersion.Encrypt("DejaVu Serif|10|Checked|Unchecked"))
                       ' An old entry holds ":title::{Xmas}", a line feed, then the body, whose
                       ' quotes must come back unchanged.
                       File.WriteAllText(blogs & "/12_25_2010.blg", oldVersion.Encrypt(":title::{Xmas}" & vbLf & "Snow, ""white"" snow"))
                       ' An entry without the title marker is shown with "No Title".
                       File.WriteAllText(blogs & "/11_02_2010.blg", oldVersion.Encrypt("A day with no title"))
                       Dim oldPassword As String = oldVersion.Encrypt("oldpw")
                       oldVersion.Dispose()
                       Dim main As Form1 = Start()
                       Login(main, "oldpw")
                       Assert.Equal("Verified!", main.lblPsswdIntro.Text)
                       ' The bold dates come from the .blg file names in month_day_year form, so
                       ' 12_25_2010 is 25 December 2010.
                       Assert.Equal({#11/2/2010#, #12/25/2010#}, main.DiaryCal.BoldedDates.OrderBy(Function(d) d))
                       Assert.Equal("DejaVu Serif", main.txtBlog.Font.Name)
                       ' The old settings carry over: the DejaVu Serif font and future dates
                       ' checked.
                       Assert.True(main.FutureDatesMenu.Checked)
                       main.DiaryCal.SetDate(#12/25/2010#)
                       Assert.Equal("Xmas", main.txtTitle.Text)
                       Assert.Equal("Snow, ""white"" snow", main.txtBlog.Text)
                       main.DiaryCal.SetDate(#11/2/2010#)
                       Assert.Equal("No Title", main.txtTitle.Text)
                       Assert.Equal("A day with no title", main.txtBlog.Text)
                       ' Once imported, the old Blogs folder is gone.
                       Assert.False(Directory.Exists(blogs))
                       'Only the password in the Data folder, with no Blogs folder and no Settings.dat
                       Answer(Sub() main.ExitToolStripMenuItem.PerformClick(), "Yes")
                       ' The old password goes into DataFolder exactly as it was encrypted above.
                       Directory.Delete("/myDiary", True)
                       File.WriteAllText(Directory.CreateDirectory(DataFolder).FullName & "/UserData.dat", oldPassword)
                       Answer(Sub() main = Start())
                       Login(main, "oldpw")
                       Assert.Equal("Verified!", main.lblPsswdIntro.Text)
                       Assert.Empty(main.DiaryCal.BoldedDates)
                   End Sub)
    End Sub
End Class
