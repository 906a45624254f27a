Imports myDiary

<Collection("diary")>
Public Class SearchAndSettingsTests

    'Entries in two months of one year and in the year before; "sea" is in two texts and one title
    Private Shared ReadOnly March4 As Date = #3/4/2025#, March20 As Date = #3/20/2025#, May1 As Date = #5/1/2025#, Year2024 As Date = #3/9/2024#

    ''' <summary>
    ''' Three 2025 entries have "sea" in the text of March4 and May1 only, and the 2024 entry has
    ''' "Sea" only in its title.
    ''' </summary>
    Private Shared Function DiaryWithEntries() As Form1
        Dim main As Form1 = NewUser()
        Write(main, March4, "Beach", "By the sea, the sea.")
        Write(main, March20, "Town", "Shops all day.")
        Write(main, May1, "Harbour", "Boats on the sea")
        Write(main, Year2024, "Sea view", "A quiet day")
        Return main
    End Function

    ''' <summary>
    ''' Opens the find dialog from the menu, fills in text and scope, and clicks Find Now through
    ''' Answer with the given answers, returning the list Answer gives back.
    ''' </summary>
    Private Shared Function Search(ByVal main As Form1, ByVal text As String, ByVal scope As String, ByVal ParamArray answers() As Object) As List(Of String)
        main.FindToolStripMenuItem.PerformClick()
        Dim find As findDialog = Application.OpenForms.OfType(Of findDialog).Single()
        find.txtSearch.Text = text
        find.txtSearchOpts.Text = scope
        Return Ui.Answer(Sub() find.btnFindNow.PerformClick(), answers)
    End Function

    <Fact>
    Public Sub EachSearchScopeBoldsTheDatesItHoldsThatMatch()
        OnUiThread(Sub()
                       Dim main As Form1 = DiaryWithEntries()
                       main.DiaryCal.SetDate(March4)
                       ' "SEA" matching "By the sea, the sea." shows the search ignores case.
                       Assert.Contains("The current blog contains", Search(main, "SEA", "Current Blog", "OK")(0))
                       Assert.Equal({March4}, main.DiaryCal.BoldedDates)
                       main.DiaryCal.SetDate(March20)
                       ' With March20 picked, the month holds March4, a match, and March20, none,
                       ' so the count is one and only March4 is bold.
                       Assert.Contains("1 blog(s) in current month", Search(main, "sea", "Current Month", "OK")(0))
                       Assert.Equal({March4}, main.DiaryCal.BoldedDates)
                       ' The year adds May1; All Blogs stays at 2 because the 2024 entry has "Sea"
                       ' only in its title, which only the Blog Titles scope finds.
                       Assert.Contains("2 blog(s) in current year", Search(main, "sea", "Current Year", "OK")(0))
                       Assert.Equal({March4, May1}, main.DiaryCal.BoldedDates)
                       Assert.Contains("2 blog(s) in all blogs", Search(main, "sea", "All Blogs", "OK")(0))
                       Assert.Contains("1 blog titles contain", Search(main, "sea", "Blog Titles", "OK")(0))
                       Assert.Equal({Year2024}, main.DiaryCal.BoldedDates)
                   End Sub)
    End Sub

    <Fact>
    Public Sub AMatchInTheShownEntryIsHighlightedAndNoMatchBringsBackTheEntryDates()
        OnUiThread(Sub()
                       Dim main As Form1 = DiaryWithEntries()
                       Search(main, "sea", "All Blogs", "OK")
                       ' The search leaves the calendar on May1, whose single "sea" is counted and
                       ' shaded.
                       Assert.Equal(May1, main.DiaryCal.SelectionStart)
                       Assert.Equal("1 match found in current blog", main.lblOpInfo.Text)
                       main.txtBlog.Select(main.txtBlog.Text.IndexOf("sea"), 3)
                       ' Colors are compared by ToArgb because Color equality also weighs the
                       ' name, so a named color and the same ARGB value need not be equal.
                       Assert.Equal(Color.LightBlue.ToArgb(), main.txtBlog.SelectionBackColor.ToArgb())
                       Assert.Contains("No matches found for 'whale'", Search(main, "whale", "All Blogs", "OK")(0))
                       ' With no match the bold dates return to all four entries; both sides are
                       ' sorted so only the set of dates is compared.
                       Assert.Equal({March4, March20, May1, Year2024}.OrderBy(Function(d) d), main.DiaryCal.BoldedDates.OrderBy(Function(d) d))
                       ' An empty search text must bring up no message at all.
                       Assert.Empty(Search(main, "", "All Blogs"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub FontFutureDatesAndSyncOnExitSetBeforeExitAreInForceAfterTheNextLogin()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Assert.Equal(Today, main.DiaryCal.MaxDate)
                       main.ChangeFontMenu.PerformClick()
                       Assert.True(main.changeFontPanel.Visible)
                       Assert.Contains("DejaVu Serif", main.fontsList.Items.Cast(Of FontFamily).Select(Function(f) f.Name))
                       main.fontSize.Text = "12"
                       main.fontsList.Text = "DejaVu Serif"
                       Assert.Equal("DejaVu Serif", main.txtBlog.Font.Name)
                       Assert.Equal(12.0F, main.txtBlog.Font.Size)
                       Assert.Equal("DejaVu Serif", main.txtTitle.Font.Name)
                       ' Leaving the font list starts a 5000 ms timer; raising its Tick directly
                       ' hides the panel without waiting.
                       Raise(main.fontsList, "Leave", EventArgs.Empty)
                       Assert.Equal(5000, main.HideFontTimer.Interval)
                       Raise(main.HideFontTimer, "Tick", EventArgs.Empty)
                       Assert.False(main.changeFontPanel.Visible)
                       main.FutureDatesMenu.PerformClick()
                       ' With future dates on, a date 30 days ahead can be selected.
                       main.DiaryCal.SetDate(Today.AddDays(30))
                       Assert.Equal(Today.AddDays(30), main.DiaryCal.SelectionStart)
                       main.SyncOnExitToolStripMenuItem.PerformClick()
                       Dim closeSync As Action(Of Form) = Sub(sync) sync.Close()
                       ' Exit asks first, and with sync on exit checked the second text recorded
                       ' is "Sync", the form closeSync closes.
                       Assert.Equal({"Are you sure you want to exit?", "Sync"}, Answer(Sub() main.ExitToolStripMenuItem.PerformClick(), "Yes", closeSync))
                       ' Start is used, not Restart, because the old form has exited; the new
                       ' login must show the font, size and both options.
                       main = Start()
                       Login(main, "secret")
                       Assert.True(main.SyncOnExitToolStripMenuItem.Checked)
                       Assert.Equal("DejaVu Serif", main.txtBlog.Font.Name)
                       Assert.Equal(12.0F, main.txtBlog.Font.Size)
                       Assert.True(main.FutureDatesMenu.Checked)
                       ' Turning future dates off puts MaxDate back to Today.
                       main.FutureDatesMenu.PerformClick()
                       Assert.Equal(Today, main.DiaryCal.MaxDate)
                   End Sub)
    End Sub

    <Fact>
    Public Sub LockKeepsTheDiaryLockedOnAWrongPasswordAndOpensOnTheRightOne()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Write(main, Today.AddDays(-1), "Kept", "still here")
                       main.LockToolStripMenuItem.PerformClick()
                       Assert.True(main.PsswdPanel.Visible)
                       Assert.Equal("Locked.", main.lblPsswdIntro.Text)
                       ' A wrong password keeps the panel up with a new message; the right one
                       ' opens the diary with the entry unchanged.
                       Login(main, "guess")
                       Assert.Equal("Invalid Password!", main.lblPsswdIntro.Text)
                       Assert.True(main.PsswdPanel.Visible)
                       Login(main, "secret")
                       Assert.False(main.PsswdPanel.Visible)
                       main.DiaryCal.SetDate(Today.AddDays(-1))
                       Assert.Equal("still here", main.txtBlog.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndNoKeepsTheDiaryOpen()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       ' "No" keeps the form open; closing it directly also asks, and "Yes"
                       ' disposes it.
                       Assert.Equal({"Are you sure you want to exit?"}, Answer(Sub() main.ExitToolStripMenuItem.PerformClick(), "No"))
                       Assert.True(main.Visible)
                       Answer(Sub() main.Close(), "Yes")
                       Assert.True(main.IsDisposed)
                   End Sub)
    End Sub
End Class
