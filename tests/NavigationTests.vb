Imports myDiary

<Collection("diary")>
Public Class NavigationTests

    <Fact>
    Public Sub NextAndPreviousBlogGoToTheNearestEntryByMenuAndButtonsAndStopAtTheEnds()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       ' The later entry is written first, and starting 60 days back puts the
                       ' calendar before both entries, so Next must land on the entry 40 days back
                       ' and show its text.
                       Dim first As Date = Today.AddDays(-40), second As Date = Today.AddDays(-10)
                       Write(main, second, "Second", "two")
                       Write(main, first, "First", "one")
                       main.DiaryCal.SetDate(Today.AddDays(-60))
                       main.NavNextBlog.PerformClick()
                       Assert.Equal(first, main.DiaryCal.SelectionStart)
                       Assert.Equal("one", main.txtBlog.Text)
                       ' The button must move like the menu item, from the first entry to the
                       ' second.
                       main.btnNBlog.PerformClick()
                       Assert.Equal(second, main.DiaryCal.SelectionStart)
                       ' At the last entry Next leaves the date as it is, and below, Previous does
                       ' the same at the first entry.
                       main.NavNextBlog.PerformClick()
                       Assert.Equal(second, main.DiaryCal.SelectionStart)
                       main.btnPBlog.PerformClick()
                       Assert.Equal(first, main.DiaryCal.SelectionStart)
                       main.NavPrevBlog.PerformClick()
                       Assert.Equal(first, main.DiaryCal.SelectionStart)
                       'Typing is kept when a menu moves the date or reads the page again
                       main.txtBlog.AppendText(" more")
                       main.NavNextBlog.PerformClick()
                       main.NavPrevBlog.PerformClick()
                       Assert.Equal("one more", main.txtBlog.Text)
                       main.txtBlog.AppendText("!")
                       main.RefreshCalendarToolStripMenuItem.PerformClick()
                       Assert.Equal("one more!", main.txtBlog.Text)
                       main.txtBlog.AppendText("?")
                       main.TodayToolStripMenuItem.PerformClick()
                       Assert.Equal(Today, main.DiaryCal.SelectionStart)
                       main.DiaryCal.SetDate(first)
                       Assert.Equal("one more!?", main.txtBlog.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub HoldingThePreviousButtonRepeatsThroughTheNavigationTimer()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       For days As Integer = 1 To 4
                           Write(main, Today.AddDays(-days), "Day", "entry " & days)
                       Next
                       main.DiaryCal.SetDate(Today)
                       main.btnPBlog.Focus()
                       ' The focused button gets a left MouseDown and is held for 700 ms while
                       ' DoEvents pumps messages, so the navigation timer can tick before MouseUp.
                       Raise(main.btnPBlog, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       Dim held As Date = Date.Now.AddMilliseconds(700)
                       While Date.Now < held
                           Application.DoEvents()
                       End While
                       Raise(main.btnPBlog, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       ' One press alone reaches only yesterday, so two or more days back proves
                       ' the hold repeated; the message shows the date reached.
                       Assert.True(main.DiaryCal.SelectionStart <= Today.AddDays(-2), main.DiaryCal.SelectionStart.ToString())
                   End Sub)
    End Sub

    <Fact>
    Public Sub DeleteBlogRemovesTheEntryItsPicturesAndItsBoldDateAndKeepsRowidsUnbroken()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Dim days As Date() = {Today.AddDays(-3), Today.AddDays(-2), Today.AddDays(-1)}
                       For Each day As Date In days
                           Write(main, day, "Title", "text of " & day.Day)
                       Next
                       main.DiaryCal.SetDate(days(1))
                       ' Answering "No" must leave the middle entry and its bold date in place.
                       Dim said As List(Of String) = Answer(Sub() main.DeleteBlogMenu.PerformClick(), "No")
                       Assert.Contains(days(1), main.DiaryCal.BoldedDates)
                       ' The second delete item also asks first; "Yes" clears the bold date,
                       ' empties the page and updates the entry count.
                       Answer(Sub() main.DeleteBlogToolStripMenuItem.PerformClick(), "Yes")
                       Assert.DoesNotContain(days(1), main.DiaryCal.BoldedDates)
                       Assert.Equal("", main.txtBlog.Text)
                       Assert.Equal("You currently have 2 blogs.", main.lblOpInfo.Text)
                       ' A LostFocus on the emptied page must not write the deleted entry back,
                       ' which the row count below confirms.
                       Raise(main.txtBlog, "LostFocus", EventArgs.Empty)
                       ' The database file is opened directly, with the same password, to check
                       ' the stored rows.
                       Dim db As New DatabaseConnection(DataFolder & "/ApplicationData.myd", "secret")
                       ' The entries were written oldest first, so rowid 2 held the middle date;
                       ' after it is deleted rowid 2 must hold the newest date in short-date form,
                       ' leaving no gap.
                       Assert.Equal(days(2).ToString("d"), db.getSingleRecord("select date_created from blogs where rowid = 2"))
                       Assert.Equal(2L, db.getSingleRecord("select count(*) from blogs"))
                       main.DiaryCal.SetDate(days(2))
                       ' Previous from the newest entry skips the deleted date and lands on the
                       ' oldest.
                       main.NavPrevBlog.PerformClick()
                       Assert.Equal(days(0), main.DiaryCal.SelectionStart)
                       ' Delete All must clear the bold dates, the status line and the table.
                       Answer(Sub() main.DeleteAllBlogsToolStripMenuItem.PerformClick(), "Yes")
                       Assert.Empty(main.DiaryCal.BoldedDates)
                       Assert.Equal("You currently have no blogs.", main.lblOpInfo.Text)
                       Assert.Equal(0L, db.getSingleRecord("select count(*) from blogs"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SwitchModeMaximizesThePageNavigationShowsOnlyInThatModeAndLockStillCoversThePage()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       Dim page As Rectangle = main.txtBlog.Bounds
                       ' Outside switch mode the navigation toggle leaves the panel hidden; in
                       ' switch mode the page moves up to a top of 46 and the toggle shows the
                       ' panel.
                       main.menuNavBtns.PerformClick()
                       Assert.False(main.navPanel.Visible)
                       main.ModeToolStripMenuItem.PerformClick()
                       Assert.True(main.ModeToolStripMenuItem.Checked)
                       Assert.Equal(46, main.txtBlog.Top)
                       main.menuNavBtns.PerformClick()
                       Assert.True(main.navPanel.Visible)
                       main.ppmenuSwitchMode.PerformClick()
                       ' Leaving switch mode through the popup item hides the panel and puts the
                       ' page back at exactly the bounds it had at first.
                       Assert.False(main.ModeToolStripMenuItem.Checked)
                       Assert.False(main.navPanel.Visible)
                       Assert.Equal(page, main.txtBlog.Bounds)
                       main.LockToolStripMenuItem.PerformClick()
                       ' In WinForms a lower child index is nearer the front, so the password
                       ' panel needs a smaller index than each part it must cover.
                       For Each part As Control In {main.txtTitle, main.txtBlog, main.navPanel}
                           Assert.True(main.Controls.GetChildIndex(main.PsswdPanel) < main.Controls.GetChildIndex(part), part.Name & " stands above the password panel")
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub CalculatorTakesThePickedDateOnItsCheckedSideAndShowsTheDaysBetween()
        OnUiThread(Sub()
                       Dim main As Form1 = NewUser()
                       main.CalculatorMenuItem.PerformClick()
                       ' The first picked date fills cmpDate1; once radioDateCmp2 is checked the
                       ' next pick fills cmpDate2, and 30 - 5 gives "25 days".
                       Dim calc As Calculator = Application.OpenForms.OfType(Of Calculator).Single()
                       main.DiaryCal.SetDate(Today.AddDays(-30))
                       calc.radioDateCmp2.Checked = True
                       main.DiaryCal.SetDate(Today.AddDays(-5))
                       Assert.Equal(Today.AddDays(-30), calc.cmpDate1.Value.Date)
                       Assert.Equal(Today.AddDays(-5), calc.cmpDate2.Value.Date)
                       Assert.Equal("25 days", calc.lblDifference.Text)
                   End Sub)
    End Sub
End Class
