Imports System.IO
Imports myDiary

<Collection("diary")>
Public Class BlogImageTests

    ''' <summary>
    ''' Two consecutive days, so each image row's blog_date tells which entry it belongs to.
    ''' </summary>
    Private Shared ReadOnly First As Date = #2/10/2026#, Second As Date = #2/11/2026#

    ''' <summary>
    ''' Selects the day and puts the caret at the given offset before inserting, so caret is the
    ''' position the row should record.
    ''' </summary>
    Private Shared Sub InsertImage(ByVal main As Form1, ByVal day As Date, ByVal caret As Integer, ByVal file As String)
        main.DiaryCal.SetDate(day)
        main.txtBlog.Select(caret, 0)
        Answer(Sub() main.InsertImageToolStripMenuItem1.PerformClick(), ChooseFile(file))
    End Sub

    ''' <summary>
    ''' Reads the database through a separate connection that uses NewUser's default password.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String) As Object()
        Return New DatabaseConnection(DataFolder & "/ApplicationData.myd", "secret").getRows(sql)
    End Function

    <Fact>
    Public Sub AnInsertedImageHasItsRowAndStandsAtItsPlaceInMyLife()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Write(main, First, "Pictures", "Hello world")
                       Dim file As String = Picture(8, 8)
                       InsertImage(main, First, 5, file)
                       ' Single() fails unless exactly one row exists; that row holds the short
                       ' date, the caret offset 5 and the full file path.
                       Assert.Equal({First.ToString("d"), "5", file}, CType(Rows("select blog_date, cursor_position, filename from blog_images").Single(), Object()).Select(Function(v) v.ToString()))
                       Dim page As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "myLife.html")
                       Answer(Sub() main.MyLifeToolStripMenuItem.PerformClick(), "OK", "OK", "OK")
                       Dim html As String = IO.File.ReadAllText(page)
                       IO.File.Delete(page)
                       ' Offset 5 falls right after "Hello", so the export puts the image between
                       ' "Hello" and " world".
                       Assert.Contains("Hello<img src=" & file & " /> world", html)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DiscardFromOneBlogLeavesAnothersImagesWithUnbrokenRowidsAndDiscardFromAllLeavesNone()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Write(main, First, "One", "first page")
                       Write(main, Second, "Two", "second page")
                       ' Rows are inserted for First, Second, then First again, so the row for
                       ' Second starts with rowid 2.
                       InsertImage(main, First, 0, Picture(8, 8))
                       InsertImage(main, Second, 3, Picture(9, 9))
                       InsertImage(main, First, 5, Picture(10, 10))
                       main.DiaryCal.SetDate(First)
                       Answer(Sub() main.CurrentBlogToolStripMenuItem.PerformClick(), "Yes")
                       ' After First's images are discarded, the one row left belongs to Second
                       ' and has rowid 1, so the rows are renumbered; the entry's text stays
                       ' unchanged.
                       Assert.Equal({"1", Second.ToString("d")}, CType(Rows("select rowid, blog_date from blog_images").Single(), Object()).Select(Function(v) v.ToString()))
                       Assert.Equal("first page", main.txtBlog.Text)
                       ' Discarding images from all blogs leaves the table empty.
                       Answer(Sub() main.AllBlogsToolStripMenuItem.PerformClick(), "Yes")
                       Assert.Empty(Rows("select * from blog_images"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ImageRowsSurviveBackupAndRestoreAndABackupAfterARestoreHoldsThemAll()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Write(main, First, "One", "first page")
                       Write(main, Second, "Two", "second page")
                       InsertImage(main, First, 1, Picture(8, 8))
                       InsertImage(main, Second, 2, Picture(9, 9))
                       ' CreateDirectory returns the folder whether or not it already exists; old
                       ' backup files are deleted so that no replace question appears.
                       Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "myDiary-images")).FullName
                       Dim backups As String() = {Path.Combine(folder, "one.myd"), Path.Combine(folder, "two.myd")}
                       For Each file As String In backups
                           If IO.File.Exists(file) Then IO.File.Delete(file)
                       Next
                       ' The second backup is made after a restore from the first, and it must
                       ' hold both image rows with their positions, compared in sorted order.
                       BackupTests.Backup(main, backups(0), "")
                       BackupTests.Restore(main, backups(0), "")
                       BackupTests.Backup(main, backups(1), "")
                       Dim copy As New DatabaseConnection(backups(1), "")
                       Assert.Equal({First.ToString("d") & " 1", Second.ToString("d") & " 2"},
                                    copy.getRows("select blog_date, cursor_position from bk_Images").Select(Function(r) r(0) & " " & r(1).ToString()).OrderBy(Function(r) r))
                       ' Deleting all blogs also removes the image rows, and restoring the second
                       ' backup brings both back.
                       Answer(Sub() main.DeleteAllBlogsToolStripMenuItem.PerformClick(), "Yes")
                       Assert.Empty(Rows("select * from blog_images"))
                       Assert.StartsWith("Restore completed successfully!", BackupTests.Restore(main, backups(1), ""))
                       Assert.Equal(2, Rows("select * from blog_images").Length)
                   End Sub)
    End Sub

    <Fact>
    Public Sub RemoveImageIsEnabledOnlyWhileTheSelectionIsAPicture()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       ' Plain text selected as a whole is not an object selection, so Remove
                       ' Image stays disabled.
                       main.txtBlog.Text = "just words"
                       main.txtBlog.SelectAll()
                       Assert.False(main.RemoveImageToolStripMenuItem.Enabled)
                   End Sub)
    End Sub
End Class
