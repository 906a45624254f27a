Imports System.Data.SQL
Imports System.Data.SQLite
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Restore merges a backup into the open diary by the date_created key. A date already present
    ''' gets its title, entry and last_modified replaced. A date not present is inserted. Dates that
    ''' exist only in the current diary are left as they are.
    ''' </summary>
    Private Sub RestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreToolStripMenuItem.Click
        Dim newD As New OpenFileDialog
        newD.Title = "Restore from..."
        newD.Filter = "myDiary File (*.myd)|*.myd"
        newD.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        If (MsgBox("Are you sure you want to restore your blogs?" & vbCrLf & _
               "note: Current blogs will be overwritten.", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Restore") = MsgBoxResult.Yes) Then
            If (newD.ShowDialog = Windows.Forms.DialogResult.OK) Then
                ' Cancelling the password dialog leaves Bkpsswd at this initial value, and that
                ' value is still passed to the connection below, as the dialog text instructs for
                ' backups that had no password.
                Dim Bkpsswd As String = ""
                passworddialog.info_label.Text = "Enter password for the backup file:" & vbNewLine & My.Computer.FileSystem.GetName(newD.FileName) & vbNewLine & vbNewLine & _
                                                 "This password was set prior to backing up your blogs." & vbNewLine & _
                                                 "If none was set, hit the Cancel button."
                ' Only txtpsswd2 is read below, so the first box and its label are hidden and the
                ' dialog asks for a single password.
                passworddialog.Label1.Hide()
                passworddialog.txtpsswd1.Hide()
                passworddialog.Text = "Password for Restore"
                passworddialog.Label2.Text = "Password:"
                passworddialog.ShowDialog()
                If (passworddialog.DialogResult = Windows.Forms.DialogResult.OK) Then
                    Bkpsswd = passworddialog.txtpsswd2.Text
                    ' Clearing the box keeps the typed password from showing again the next time
                    ' this dialog instance is opened.
                    passworddialog.txtpsswd2.Text = ""
                End If
                Dim i As Integer
                Dim numB As Integer
                Dim d As String
                Dim i_count As Integer
                Dim dbr As DatabaseConnection = Nothing
                Try
                    dbr = New DatabaseConnection(newD.FileName, Bkpsswd)
                    ' This count is the first read from the backup, so a file that is not a
                    ' backup, or a wrong password, fails here or in the constructor, before the
                    ' loader appears.
                    numB = dbr.getSingleRecord("select count(*) from bk_blogs")
                    Dim rows As Object()
                    Loader.Show()
                    Loader.lblIntro.Text = "Restore in progress... "
                    Loader.Refresh()
                    Loader.initProg.Minimum = 0
                    ' The loop adds 1 per backup row, so with numB = 40 the bar ends exactly at
                    ' its maximum of 40.
                    Loader.initProg.Maximum = numB
                    Loader.initProg.Value = 0
                    ' Backup rows are fetched by rowid 1 through the count, so this relies on
                    ' bk_blogs rowids running without gaps from 1.
                    For i = 1 To numB
                        d = dbr.getSingleRecord("select date_created from bk_blogs where rowid = " & i)
                        ' A match on date_created chooses the update branch; otherwise the else
                        ' branch inserts a new row for the date.
                        If (db.getSingleRecord("select count(*) from blogs where date_created = " & sqlLiteral(d)) > 0) Then
                            ' Each field takes its own query on the same rowid. Title and entry go
                            ' through enQuote inside double quotes, while the date values go
                            ' through sqlLiteral.
                            db.execute(String.Format("update blogs set title = ""{0}"", entry = ""{1}"", last_modified = {2} where date_created = " & sqlLiteral(d), enQuote(dbr.getSingleRecord("select title from bk_blogs where rowid = " & i)), enQuote(dbr.getSingleRecord("select entry from bk_blogs where rowid = " & i)), sqlLiteral(dbr.getSingleRecord("select last_modified from bk_blogs where rowid = " & i))))
                            'check if bk blog has image(s)
                            i_count = dbr.getSingleRecord("select count(*) from bk_images where blog_date = " & sqlLiteral(d))
                            If (i_count > 0) Then
                                ' Current pictures for the date are dropped only when the backup
                                ' has some for it. If the backup has none, the existing pictures
                                ' for that date stay.
                                db.execute("delete from blog_images where blog_date = " & sqlLiteral(d))
                                rows = dbr.getRows("select * from bk_images where blog_date = " & sqlLiteral(d))
                                If (rows.Count > 0) Then
                                    For k = 0 To rows.Count - 1
                                        ' The second column is forced through Int64 with the
                                        ' invariant culture, so a value such as 1234 is written as
                                        ' a bare integer with no group separator. A non-numeric
                                        ' value throws and lands in the Catch.
                                        db.execute(String.Format("insert into blog_images values ({0}, {1}, {2})", _
                                        sqlLiteral(rows(k)(0)), _
                                        Convert.ToInt64(rows(k)(1)).ToString(Globalization.CultureInfo.InvariantCulture), _
                                        sqlLiteral(rows(k)(2))))
                                    Next
                                End If
                            End If
                        Else
                            ' The values are positional: date, title, entry, last_modified. They
                            ' must match the column order of the blogs table.
                            db.execute(String.Format("insert into Blogs values ({0}, ""{1}"", ""{2}"", {3})", _
                                                         sqlLiteral(d), _
                                                         enQuote(dbr.getSingleRecord("select title from bk_blogs where rowid = " & i)), _
                                                         enQuote(dbr.getSingleRecord("select entry from bk_blogs where rowid = " & i)), _
                                                         sqlLiteral(dbr.getSingleRecord("select last_modified from bk_blogs where rowid = " & i))))
                            'check if bk blog has image(s)
                            i_count = dbr.getSingleRecord("select count(*) from bk_images where blog_date = " & sqlLiteral(d))
                            ' There is no delete step here, because this branch runs only when no
                            ' row for this date existed in blogs.
                            If (i_count > 0) Then
                                rows = dbr.getRows("select * from bk_images where blog_date = " & sqlLiteral(d))
                                If (rows.Count > 0) Then
                                    For k = 0 To rows.Count - 1
                                        db.execute(String.Format("insert into blog_images values ({0}, {1}, {2})", _
                                        sqlLiteral(rows(k)(0)), _
                                        Convert.ToInt64(rows(k)(1)).ToString(Globalization.CultureInfo.InvariantCulture), _
                                        sqlLiteral(rows(k)(2))))
                                    Next
                                End If
                            End If
                        End If
                        Loader.initProg.Value += 1
                    Next
                    'An updated date's picture rows were deleted and added again; Backup reads them by rowid
                    renumberRows("blog_images", "Temp_Images")
                    MsgBox("Restore completed successfully!" & vbNewLine & "note: Your password and settings have not been affected.", MsgBoxStyle.Information)
                    ' This runs after the whole loop, so the calendar and the visible entry
                    ' reflect the merged data.
                    LoadBoldDates()
                    readBlog(lblDate.Text)
                    Loader.Dispose()
                    dbr.Connection.Dispose()
                Catch ex As Exception
                    'An Error occured while opening the file. This is most likely because the selected file:
                    'a. isn't a myd file.
                    'b. isn't encrypted.
                    'c. is a correct myd file, encrypted, and the passphrase is wrong.
                    Loader.Dispose()
                    ' dbr is still Nothing when the constructor itself threw, so the dispose is
                    ' guarded.
                    If dbr IsNot Nothing Then dbr.Connection.Dispose()
                    MsgBox("Unable to restore blogs. " & vbNewLine & _
                           "note: The selected file is either an invalid backup file or is password-protected.", MsgBoxStyle.Critical)
                    Exit Sub
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles every single quote and wraps the text in single quotes, so a value like O'Neil
    ''' becomes 'O''Neil'. Every date key in this file is compared through this helper.
    ''' </summary>
    Private Function sqlLiteral(ByVal value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' The return values are unusual: 1 when date1 is later, 0 when it is earlier, and -1 when both
    ''' are equal. CDate parses with the current culture and throws on unparsable text.
    ''' </summary>
    Function cmpDates(ByVal date1 As String, ByVal date2 As String) As Integer
        Dim d1 As DateTime = CDate(date1)
        Dim d2 As DateTime = CDate(date2)
        If (DateTime.Compare(d1, d2) > 0) Then
            Return 1
        ElseIf (DateTime.Compare(d1, d2) < 0) Then
            Return 0
        End If

        Return -1
    End Function

    ''' <summary>
    ''' Because both parameters are ByRef, passing array elements such as a(i) writes the exchanged
    ''' values back into the array.
    ''' </summary>
    Sub swap(ByRef v1 As Object, ByRef v2 As Object)
        Dim temp As Object = v1
        v1 = v2
        v2 = temp
    End Sub

    ''' <summary>
    ''' Lomuto partition over the half-open range [left, right). The pivot is parked at right-1, and
    ''' every element strictly earlier than it is moved to the front. The pivot is then dropped at
    ''' store, which is returned. Example: [C, A, B] with pivot index 0 (C) becomes [B, A, C] and
    ''' returns 2.
    ''' </summary>
    Function partition(ByRef a() As Object, ByVal left As Integer, ByVal right As Integer, ByRef pivot As Integer) As Object
        Dim i
        Dim pv As Object = a(pivot)

        swap(a(right - 1), a(pivot))
        Dim store As Object = left

        For i = left To right - 2
            ' Only a result of 0 (strictly earlier) moves an element left, so elements equal to
            ' the pivot stay on its right side.
            If (cmpDates(a(i), pv) = 0) Then
                swap(a(store), a(i))
                store += 1
            End If
        Next
        swap(a(right - 1), a(store))
        Return store
    End Function

    ''' <summary>
    ''' Random.Next excludes its upper bound, so the pivot index falls in [left, right-2] and is
    ''' never right-1. For a two-element range it is always left.
    ''' </summary>
    Function getpivot(ByRef a() As Object, ByVal left As Integer, ByVal right As Integer)
        Dim rand As New Random
        Return rand.Next(left, right - 1)
    End Function

    ''' <summary>
    ''' The shuffle is meant to avoid worst-case splits on input that is already ordered. Next(0,
    ''' Length-1) never picks the last index. An empty array skips the loop, and quicksort(a, 0, 0)
    ''' then does nothing.
    ''' </summary>
    Sub qsort(ByRef a() As Object)
        'swap random values around
        Dim random As Object
        Dim i As Object
        For i = 0 To a.Length - 1
            random = New Random().Next(0, a.Length - 1)
            If (i <> random) Then
                swap(a(i), a(random))
            End If
        Next
        quicksort(a, 0, a.Length)
    End Sub

    ''' <summary>
    ''' The recursion sorts [left, pivot) and [pivot+1, right), leaving the pivot fixed between
    ''' them. Ranges of one element or fewer stop, and the result is ascending, earliest date first.
    ''' </summary>
    Sub quicksort(ByRef a() As Object, ByVal left As Integer, ByVal right As Integer)
        Dim pivot As Integer
        If right - left > 1 Then
            pivot = getpivot(a, left, right)
            pivot = partition(a, left, right, pivot)

            quicksort(a, left, pivot)
            quicksort(a, pivot + 1, right)
        End If
    End Sub

    ''' <summary>
    ''' Writes every entry, oldest first, into one HTML file in the chosen folder. Picture tags are
    ''' inserted at their stored cursor positions, and line feeds and smiley codes are converted
    ''' after that.
    ''' </summary>
    Private Sub MyLifeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyLifeToolStripMenuItem.Click
        Dim fd As New FolderBrowserDialog
        If (MsgBox("Would you like to save a compilation of all your blogs?" & vbNewLine & _
               "note: myLife™ is neither password protected nor encrypted.", MsgBoxStyle.OkCancel Or _
               MsgBoxStyle.Question, "myLife™") = MsgBoxResult.Ok) Then

            fd.Description = "Save myLife™ to..."
            fd.ShowNewFolderButton = True
            fd.SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If (fd.ShowDialog = Windows.Forms.DialogResult.OK) Then
                If (My.Computer.FileSystem.FileExists(fd.SelectedPath & "\myLife.html")) Then
                    Dim ans As MsgBoxResult = MsgBox("A copy of myLife™ already exists in the specified directory. Overwrite?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "myLife™")
                    If (ans = MsgBoxResult.No) Then
                        ' Leaving here happens before the wait cursor is set, so no cursor reset
                        ' is needed on this path.
                        Exit Sub
                    End If
                End If

                Me.Cursor = Cursors.WaitCursor

                'begin the myLife compilation process
                'query the dates from blog
                Dim num_blogs As Integer = db.getSingleRecord("select count(*) from blogs")
                ' The upper bound is num_blogs - 1, so zero blogs gives an empty array and the
                ' export writes only the header.
                Dim dates(num_blogs - 1) As Object
                For i = 1 To num_blogs
                    ' Dates are collected by rowid 1 through the count, the same gap-free rowid
                    ' assumption the restore makes.
                    dates(i - 1) = db.getSingleRecord("select date_created from blogs where rowid = " & i)
                Next

                'sort the dates
                qsort(dates)

                'compile myLife
                Try
                    Dim date_header As String
                    Dim Blog As String
                    Dim title As String

                    Dim rows As Object()
                    Dim tracker As Integer = 0

                    ' The StreamWriter creates or overwrites myLife.html, and Using closes it even
                    ' when an exception jumps to the Catch.
                    Using newfile As New StreamWriter(fd.SelectedPath & "\myLife.html")
                        newfile.Write("<div align=" & Chr(34) & "center" & Chr(34) & "><img src=" & Chr(34) & "http://images.example/myDiary_mylogo.png" & Chr(34) & " /><br>" & "myLife as of " & Date.Now & "</div><br>")
                        For i = 0 To num_blogs - 1
                            Blog = db.getSingleRecord("select entry from blogs where date_created = " & sqlLiteral(dates(i))).ToString
                            title = db.getSingleRecord("select title from blogs where date_created = " & sqlLiteral(dates(i))).ToString

                            ' The "No Title" placeholder is left out of the header, so untitled
                            ' entries show only their date.
                            If (title <> "No Title") Then
                                date_header = vbNewLine & "<strong><font color=" & Chr(34) & "gray" & Chr(34) & ">Date:</font> </strong> " + dates(i) + "  -  <font color=" & Chr(34) & "gray" & Chr(34) & "><strong>Title: </strong></font>" + title
                            Else
                                date_header = vbNewLine & "<strong><font color=" & Chr(34) & "gray" & Chr(34) & ">Date:</font> </strong> " + dates(i)
                            End If

                            ' The editor's current font name is written per entry, so the export
                            ' uses the same typeface the user sees.
                            newfile.WriteLine("</u><font face=" & Chr(34) & txtBlog.Font.Name & Chr(34) & ">")

                            newfile.WriteLine("<br><p><h3><i><u>")
                            newfile.WriteLine(date_header)
                            newfile.WriteLine("</i></h3></u>")

                            Dim cur_date As String = dates(i)
                            'begin writing blog
                            'check if image entry for the current blog (being written) exists in database
                            If (db.getSingleRecord("select count(*) from blog_images where blog_date = " & sqlLiteral(cur_date)) > 0) Then
                                ' Ascending cursor_position order is needed because each insertion
                                ' shifts the text after it. tracker carries that shift.
                                rows = db.getRows("select cursor_position, filename from blog_images where blog_date = " & sqlLiteral(cur_date) & " order by cursor_position asc")
                                'read the rows
                                'embed html img tag accordingly
                                For j = 0 To rows.Count - 1
                                    ' Each tag adds 12 fixed characters ("<img src=" plus " />")
                                    ' plus the filename length. With a.png at positions 10 and 20,
                                    ' the first tag goes in at 10, tracker becomes 17, and the
                                    ' second goes in at 37. A position past the end throws and
                                    ' lands in the Catch.
                                    Blog = Blog.Insert(rows(j)(0) + tracker, "<img src=" & rows(j)(1) & " />")
                                    tracker += rows(j)(1).ToString().Length + 12
                                Next
                                ' Positions are relative to a single entry, so the offset must
                                ' start again at 0 for the next blog.
                                tracker = 0
                            End If

                            ' This replacement comes after the picture insertion because "<br>"
                            ' lengthens the text and would invalidate the stored cursor positions.
                            Blog = Blog.Replace(vbLf, "<br>")

                            ' The text is passed ByRef, so Blog comes back with the smiley codes
                            ' already replaced.
                            setupSmileys(Blog)

                            newfile.Write(Blog)
                            newfile.WriteLine("</font></p>")
                        Next
                    End Using
                    MsgBox("myLife™ has been saved to " & fd.SelectedPath & "\myLife.html", MsgBoxStyle.Information)
                    fd.Dispose()
                Catch ex As Exception
                    MsgBox("Unable to generate myLife™", MsgBoxStyle.Critical, "myDiary")
                End Try
                ' This is reached after either the success path or the Catch, so the wait cursor
                ' is always cleared once the export is attempted.
                Me.Cursor = Cursors.Default
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each code is replaced everywhere in the text by an image tag, working through the fixed list
    ''' in order.
    ''' </summary>
    Private Sub setupSmileys(ByRef text As String)
        text = text.Replace(":)", "<img src=" & Chr(34) & "http://images.example/smileys/smile.jpg" & Chr(34) & "/>")
        text = text.Replace(":(", "<img src=" & Chr(34) & "http://images.example/smileys/sad.jpg" & Chr(34) & "/>")
        text = text.Replace("8-)", "<img src=" & Chr(34) & "http://images.example/smileys/cool.jpg" & Chr(34) & "/>")
        text = text.Replace("<3", "<img src=" & Chr(34) & "http://images.example/smileys/love.jpg" & Chr(34) & "/>")
        text = text.Replace(":D", "<img src=" & Chr(34) & "http://images.example/smileys/laugh.jpg" & Chr(34) & "/>")
        text = text.Replace(":-*", "<img src=" & Chr(34) & "http://images.example/smileys/kiss.jpg" & Chr(34) & "/>")
    End Sub

    ''' <summary>
    ''' Clicking into the text dismisses the navigation overlay while it is shown.
    ''' </summary>
    Private Sub txtBlog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBlog.Click
        If (navPanel.Visible = True) Then
            hideNavBtns()
        End If
    End Sub

    Private Sub txtTitle_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.LostFocus
        ' The entry is saved on leaving the title box only when the title holds real text rather
        ' than blank or the placeholder.
        If txtTitle.Text <> "" And txtTitle.Text <> "No Title" Then
            saveBlog()
        End If
    End Sub

    Private Sub PsswdPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PsswdPanel.Paint
        ' The password box takes focus on every repaint of the panel, so typing goes there
        ' whenever the panel is shown.
        txtPsswd.Focus()
    End Sub

    Private Sub txtPsswd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPsswd.KeyPress
        ' Keys.Enter equals the carriage-return code 13, so pressing Enter submits the password.
        If (Asc(e.KeyChar) = Keys.Enter) Then
            PasswordVerification()

        End If
    End Sub

    ''' <summary>
    ''' After a failed attempt, clearing the box puts back the intro label that matches the caller.
    ''' "lock" shows "Locked"; anything else shows "Welcome!".
    ''' </summary>
    Private Sub txtPsswd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPsswd.TextChanged
        'reset invalid password text back to default one
        If (txtPsswd.Text = "") Then
            If (lblPsswdIntro.Text = "Invalid Password!") Then
                If PsswdCaller.Text = "lock" Then
                    lblPsswdIntro.Text = "Locked"
                Else
                    lblPsswdIntro.Text = "Welcome!"
                End If
            End If
        End If
    End Sub

    

    '########################## FORM RESIZING ###########################'
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' When the form is maximized, an active ChangeFontMenu is toggled off through its own
        ' handler. The text box is then stretched to the form, with a bottom margin equal to twice
        ' its top offset. Minimized, or normal without mode checked, changes nothing.
        If (Me.WindowState = FormWindowState.Maximized) Then
            'maximized m_COOL look.
            'revert font style back to original
            If (ChangeFontMenu.Checked) Then
                ChangeFontMenu_Click(sender, e)
            End If
            centerNav()
            txtBlog.Size = New Point(Size.Width - 5, Size.Height - txtBlog.Location.Y * 2)
            txtBlog.Update()
            txtBlog.Refresh()
        ElseIf (Me.WindowState = FormWindowState.Normal And ModeToolStripMenuItem.Checked) Then
            centerNav()
            ' Returning to normal size in mode restores a fixed box of 307 by 423 at (0, 46).
            txtBlog.Size = New Point(307, 423)
            txtBlog.Location = New Point(0, 46)
        End If
    End Sub

    Private Sub ppmenuToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ppmenuToday.Click
        TodayToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DeleteBlogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteBlogToolStripMenuItem.Click
        DeleteBlogMenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The overlay toggles only while mode is checked; otherwise the menu item does nothing.
    ''' </summary>
    Private Sub menuNavBtns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNavBtns.Click
        'for mode menu 
        If (ModeToolStripMenuItem.Checked = True) Then
            centerNav()
            If (navPanel.Visible = False) Then
                showNavBtns()
            Else
                hideNavBtns()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The nav label follows every date change, and lblDate is re-centred horizontally. Division
    ''' gives a Double that is rounded to even on conversion: with a width of 310 and a label of
    ''' 101, 155 - 50.5 = 104.5 becomes 104.
    ''' </summary>
    Private Sub lblDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.TextChanged
        lblnavDate.Text = lblDate.Text 'does not need double text change for the nav date; sendTo(), calendar, etc. will change bothdates.
        'center lblDate
        lblDate.Location = New Point((Me.Width / 2) - (lblDate.Width / 2), lblDate.Location.Y)
    End Sub

    Private Sub navNextBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles navNextBtn.Click, btnNBlog.Click
        NavNextBlog_Click(sender, e)
    End Sub

    Private Sub navPrevBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles navPrevBtn.Click, btnPBlog.Click
        NavPrevBlog_Click(sender, e)
    End Sub

    Private Sub navPanel_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles navPanel.MouseClick
        hideNavBtns()
    End Sub

    Private Sub lblnavDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblnavDate.TextChanged
        ' Centres the date label both ways inside navPanel each time its text changes width.
        lblnavDate.Location = New Point((navPanel.Width / 2) - (lblnavDate.Width / 2), (navPanel.Height / 2) - (lblnavDate.Height / 2))
    End Sub

    Private Sub navPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles navPanel.Paint
        ' Repeating the centring on paint keeps the label centred after the panel itself is
        ' resized.
        lblnavDate.Location = New Point((navPanel.Width / 2) - (lblnavDate.Width / 2), (navPanel.Height / 2) - (lblnavDate.Height / 2))
    End Sub

    Private Sub lblnavDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblnavDate.Click
        hideNavBtns()
    End Sub

    Sub centerNav()
        ' Centres the overlay on the form's outer size, which includes the borders and title bar.
        navPanel.Location = New Point((Me.Width / 2) - (navPanel.Width / 2), (Me.Height / 2) - (navPanel.Height / 2))
    End Sub

    Private Sub navPrevBtn_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles navPrevBtn.MouseDown, btnPBlog.MouseDown
        ' Holding a previous or next button starts the repeat timer, and releasing stops it. The
        ' Click on release still navigates once, on top of one step per tick.
        navTimer.Start()
    End Sub

    Private Sub navPrevBtn_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles navPrevBtn.MouseUp, btnPBlog.MouseUp
        navTimer.Stop()
    End Sub

    Private Sub navNextBtn_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles navNextBtn.MouseDown, btnNBlog.MouseDown
        navTimer.Start()
    End Sub

    Private Sub navNextBtn_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles navNextBtn.MouseUp, btnNBlog.MouseUp
        navTimer.Stop()
    End Sub

    ''' <summary>
    ''' The repeat picks the direction from whichever button has focus. In mode it checks the
    ''' overlay buttons, otherwise the toolbar buttons, so a held button keeps stepping until
    ''' release.
    ''' </summary>
    Private Sub navTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles navTimer.Tick
        If (ModeToolStripMenuItem.Checked = True) Then
            If (navPrevBtn.Focused) Then
                NavPrevBlog_Click(sender, e)
            ElseIf (navNextBtn.Focused) Then
                NavNextBlog_Click(sender, e)
            End If
        Else
            If (btnPBlog.Focused) Then
                NavPrevBlog_Click(sender, e)
            ElseIf (btnNBlog.Focused) Then
                NavNextBlog_Click(sender, e)
            End If
        End If
    End Sub


    Private Sub menuNavBtns_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles menuNavBtns.Paint
        ' The menu's enabled state follows mode on every repaint, so it is greyed out when mode is
        ' off.
        If (ModeToolStripMenuItem.Checked = True) Then
            menuNavBtns.Enabled = True
        Else
            menuNavBtns.Enabled = False
        End If
    End Sub

    Private Sub ppmenuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ppmenuRefresh.Click
        RefreshCalendarToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ppmenuSwitchMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ppmenuSwitchMode.Click
        ' Both branches make the same call, so this item always toggles mode through its handler.
        If (ModeToolStripMenuItem.Checked) Then
            ModeToolStripMenuItem_Click(sender, e)
        Else
            ModeToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' hideNavBtns and showNavBtns keep the overlay's visibility and the menu check mark in step.
    ''' Every hide or show in this file goes through them.
    ''' </summary>
    Sub hideNavBtns()
        navPanel.Visible = False
        menuNavBtns.Checked = False

    End Sub

    Sub showNavBtns()
        navPanel.Visible = True
        menuNavBtns.Checked = True

    End Sub


    ''' <summary>
    ''' The button, the menu item and the popup item all open the same modeless find dialog and put
    ''' the cursor in its search box.
    ''' </summary>
    Private Sub btnFind_Click_1(sender As System.Object, e As System.EventArgs) Handles btnFind.Click, FindToolStripMenuItem.Click, PopupMenu_Find.Click
        findDialog.Show()
        findDialog.txtSearch.Focus()
    End Sub
End Class
