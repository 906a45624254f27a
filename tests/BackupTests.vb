Imports System.IO
Imports myDiary

<Collection("diary")>
Public Class BackupTests

    ''' <summary>
    ''' The dates span a year end and are listed out of date order, so the ordering checks below
    ''' test sorting and not insertion order.
    ''' </summary>
    Private Shared ReadOnly Days As Date() = {#11/30/2025#, #1/2/2026#, #12/31/2025#}
    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "myDiary-backups")

    ''' <summary>
    ''' Recreates the backup folder empty; Days(1) gets the title "No Title", the same text readBlog
    ''' shows when an entry has none.
    ''' </summary>
    Private Shared Function DiaryWithThreeEntries() As Form1
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        Dim main As Form1 = NewUser()
        Write(main, Days(0), "Autumn", "Leaves :)")
        Write(main, Days(1), "No Title", "New year")
        Write(main, Days(2), "Eve", "Fireworks")
        Return main
    End Function

    Friend Shared Sub Backup(ByVal main As Form1, ByVal file As String, ByVal password As String)
        ' Answers the file dialog, the password dialog with the password typed twice, and the
        ' closing message, which is said(2).
        Dim said As List(Of String) = Answer(Sub() main.BackupToolStripMenuItem.PerformClick(), ChooseFile(file), TypePasswords(password, password), "OK")
        Assert.StartsWith("Backup complete.", said(2))
    End Sub

    Friend Shared Function Restore(ByVal main As Form1, ByVal file As String, ByVal password As String) As String
        ' Answers the confirmation, the file dialog and the password dialog with only its second
        ' field filled, and returns the fourth window's text, the result message.
        Return Answer(Sub() main.RestoreToolStripMenuItem.PerformClick(), "Yes", ChooseFile(file), TypePasswords("", password), "OK")(3)
    End Function

    <Fact>
    Public Sub BackupThenRestoreIntoAnEmptiedDiaryBringsTheEntriesBackAndAWrongPasswordIsRefused()
        OnUiThread(Sub()
                       Dim main As Form1 = DiaryWithThreeEntries()
                       Dim file As String = Path.Combine(Folder, "diary.myd")
                       Backup(main, file, "bk")
                       ' The backup is opened directly: its tables carry the bk_ prefix, the count
                       ' comes back as a Long, and an empty password leaves the connection
                       ' unopened.
                       Dim copy As New DatabaseConnection(file, "bk")
                       Assert.Equal(3L, copy.getSingleRecord("select count(*) from bk_Blogs"))
                       Assert.NotEqual(ConnectionState.Open, New DatabaseConnection(file, "").Connection.State)
                       Answer(Sub() main.DeleteAllBlogsToolStripMenuItem.PerformClick(), "Yes")
                       ' A wrong password must fail without restoring anything, so the calendar
                       ' stays empty until the right password is used.
                       Assert.StartsWith("Unable to restore blogs.", Restore(main, file, "nope"))
                       Assert.Empty(main.DiaryCal.BoldedDates)
                       Assert.StartsWith("Restore completed successfully!", Restore(main, file, "bk"))
                       Assert.Equal(Days.OrderBy(Function(d) d), main.DiaryCal.BoldedDates.OrderBy(Function(d) d))
                       ' Picking a restored date shows its restored title and text.
                       main.DiaryCal.SetDate(Days(2))
                       Assert.Equal("Fireworks", main.txtBlog.Text)
                       Assert.Equal("Eve", main.txtTitle.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub RestoreUpdatesADateThatExistsAndAnExistingBackupFileAsksToBeReplaced()
        OnUiThread(Sub()
                       Dim main As Form1 = DiaryWithThreeEntries()
                       Dim file As String = Path.Combine(Folder, "plain.myd")
                       Backup(main, file, "")
                       Write(main, Days(0), "Autumn", "Changed since")
                       ' Backing up to the existing file raises a replace question, said(1);
                       ' answering Cancel there leaves the backup holding the earlier text.
                       Dim said As List(Of String) = Answer(Sub() main.BackupToolStripMenuItem.PerformClick(), ChooseFile(file), "Cancel")
                       Assert.Contains("plain.myd already exists.", said(1))
                       ' Restoring over a date that already exists puts back the backed-up text
                       ' without adding a fourth bolded date.
                       Assert.StartsWith("Restore completed successfully!", Restore(main, file, ""))
                       main.DiaryCal.SetDate(Days(0))
                       Assert.Equal("Leaves :)", main.txtBlog.Text)
                       Assert.Equal(3, main.DiaryCal.BoldedDates.Length)
                   End Sub)
    End Sub

    <Fact>
    Public Sub MyLifeListsEveryEntryInDateOrderWithTitlesAndSmileys()
        OnUiThread(Sub()
                       Dim main As Form1 = DiaryWithThreeEntries()
                       Dim page As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "myLife.html")
                       If File.Exists(page) Then File.Delete(page)
                       ' The three OK answers close the windows the export opens; the page is then
                       ' read from My Documents and deleted.
                       Answer(Sub() main.MyLifeToolStripMenuItem.PerformClick(), "OK", "OK", "OK")
                       Dim html As String = File.ReadAllText(page)
                       File.Delete(page)
                       ' IndexOf gives -1 for a missing date, so positions(0) > 0 also checks that
                       ' the first date is present; the dates use two-digit month and day and must
                       ' appear in calendar order across the year end.
                       Dim positions As Integer() = {"11/30/2025", "12/31/2025", "01/02/2026"}.Select(Function(d) html.IndexOf(d)).ToArray()
                       Assert.True(positions(0) > 0 And positions(0) < positions(1) And positions(1) < positions(2), html)
                       Assert.Contains("Title: </strong></font>Eve", html)
                       ' The "No Title" entry gets no title line, and ":)" in its text becomes a
                       ' smiley image.
                       Assert.DoesNotContain("Title: </strong></font>No Title", html)
                       Assert.Contains("Leaves <img src=""http://images.example/smileys/smile.jpg""/>", html)
                   End Sub)
    End Sub
End Class
