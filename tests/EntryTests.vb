Imports myDiary

''' <summary>
''' All four test classes share the "diary" collection, so xUnit runs them one after another rather
''' than in parallel, which matters because each opens Form1 and uses the same data folders.
''' </summary>
<Collection("diary")>
Public Class EntryTests

    <Fact>
    Public Sub AnEntryWrittenOnADateIsSavedBoldedAndReadBackAfterARestart()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       ' A past date is used because the calendar's MaxDate is Today unless future
                       ' dates are turned on, as the settings test checks.
                       Dim day As Date = Today.AddDays(-3)
                       Write(main, day, "Trip", "We went to the sea.")
                       Assert.Contains(day, main.DiaryCal.BoldedDates)
                       ' The bold date is checked again on the form Restart returns, after logging
                       ' in with "secret", the password every test gives a new user, so it has to
                       ' come from saved data.
                       main = Restart(main)
                       Login(main, "secret")
                       Assert.Contains(day, main.DiaryCal.BoldedDates)
                       ' Picking the date is what fills the title and the page, and the delete
                       ' item is enabled only once an entry is shown.
                       main.DiaryCal.SetDate(day)
                       Assert.Equal("Trip", main.txtTitle.Text)
                       Assert.Equal("We went to the sea.", main.txtBlog.Text)
                       Assert.True(main.DeleteBlogMenu.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub LeavingAPageThatWasOnlyReadWritesNoEntry()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       main.DiaryCal.SetDate(Today.AddDays(-1))
                       ' Leaving the page is simulated with a LostFocus event; nothing was typed
                       ' after SetDate, so no date may become bold.
                       Raise(main.txtBlog, "LostFocus", EventArgs.Empty)
                       Assert.Empty(main.DiaryCal.BoldedDates)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UndoBecomesAvailableAfterAnEditButNotAfterLoadingADateAndTakesBackOnlyThatDatesTyping()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Write(main, Today.AddDays(-5), "Two", "second text")
                       Write(main, Today.AddDays(-2), "One", "first text")
                       main.DiaryCal.SetDate(Today.AddDays(-2))
                       ' Loading a date must not count as an edit, so Undo stays disabled until
                       ' something is typed.
                       Assert.False(main.UndoToolStripMenuItem.Enabled)
                       Type(main.txtBlog, "!")
                       Assert.True(main.UndoToolStripMenuItem.Enabled)
                       'Undo takes back only the typing on the date shown
                       main.DiaryCal.SetDate(Today.AddDays(-5))
                       Type(main.txtBlog, "Cold. ")
                       ' "!" was typed on the later date, then "Cold. " on this one, so one Undo
                       ' must give back exactly "second text".
                       main.UndoToolStripMenuItem.PerformClick()
                       Assert.Equal("second text", main.txtBlog.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub EditMenuCutCopyPasteSelectAllAndInsertTimeActOnThePage()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       main.txtBlog.Text = "hello world"
                       main.txtBlog.Select(0, 5)
                       main.EditMenu.ShowDropDown()
                       main.CopyToolStripMenuItem.PerformClick()
                       ' The copied "hello" is pasted at the end, so "hello world" becomes "hello
                       ' worldhello"; trailing line feeds are trimmed before comparing.
                       main.txtBlog.Select(main.txtBlog.TextLength, 0)
                       main.PasteToolStripMenuItem.PerformClick()
                       Assert.Equal("hello worldhello", main.txtBlog.Text.TrimEnd(ChrW(10)))
                       ' Six characters take "hello " with its space, so the cut leaves
                       ' "worldhello".
                       main.txtBlog.Select(0, 6)
                       main.EditMenu.ShowDropDown()
                       main.CutToolStripMenuItem.PerformClick()
                       Assert.Equal("worldhello", main.txtBlog.Text.TrimEnd(ChrW(10)))
                       main.SelectAllToolStripMenuItem.PerformClick()
                       Assert.Equal(main.txtBlog.TextLength, main.txtBlog.SelectionLength)
                       Assert.True(main.CutToolStripMenuItem.Enabled)
                       main.txtBlog.Select(0, 0)
                       main.InsertTimeToolStripMenuItem.PerformClick()
                       ' The time went in at position 0, so the text must start with a time such
                       ' as 9:05:07 or 14:05:07.
                       Assert.Matches("^\d{1,2}:\d\d:\d\d", main.txtBlog.Text)
                       'The time goes in without undoing the page's formatting
                       Dim world As Integer = main.txtBlog.Text.IndexOf("world")
                       main.txtBlog.Select(world, 5)
                       main.txtBlog.SelectionFont = New Font(main.txtBlog.Font, FontStyle.Bold)
                       ' The caret sits right after the bold "world", so the pattern checks that
                       ' the time lands between "world" and "hello" and that "world" keeps its
                       ' bold font.
                       main.txtBlog.Select(world + 5, 0)
                       main.InsertTimeToolStripMenuItem.PerformClick()
                       Assert.Matches("world\d{1,2}:\d\d:\d\dhello", main.txtBlog.Text)
                       main.txtBlog.Select(world, 5)
                       Assert.True(main.txtBlog.SelectionFont.Bold)
                   End Sub)
    End Sub

    <Fact>
    Public Sub RightClickMenuItemsFollowTheSelectionAndActLikeTheirEditTwins()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       main.txtBlog.Text = "abc def"
                       main.txtBlog.Select(0, 0)
                       ' Raising Opening runs the handler that sets the popup items; with no
                       ' selection Cut and Copy must come out disabled.
                       Raise(main.RightClickMenu, "Opening", New ComponentModel.CancelEventArgs())
                       Assert.False(main.PopupMenu_Cut.Enabled)
                       Assert.False(main.PopupMenu_Copy.Enabled)
                       main.PopupMenu_SelectAll.PerformClick()
                       ' 7 is the length of "abc def", so Select All took the whole page.
                       Assert.Equal(7, main.txtBlog.SelectionLength)
                       main.txtBlog.Select(0, 4)
                       Raise(main.RightClickMenu, "Opening", New ComponentModel.CancelEventArgs())
                       Assert.True(main.PopupMenu_Copy.Enabled)
                       ' Cutting "abc " leaves "def"; pasting at position 3, the end, gives
                       ' "defabc ".
                       main.PopupMenu_Cut.PerformClick()
                       Assert.Equal("def", main.txtBlog.Text)
                       main.txtBlog.Select(3, 0)
                       main.PopupMenu_Paste.PerformClick()
                       Assert.Equal("defabc ", main.txtBlog.Text.TrimEnd(ChrW(10)))
                   End Sub)
    End Sub
End Class
