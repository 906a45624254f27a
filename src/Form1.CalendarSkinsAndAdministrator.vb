' Runs the diary window's calendar, appearance and admin actions. Picking a date loads that day's
' entry from db or blanks the editor, repaints any search highlight held in foundPhrase, and
' passes the date to the Calculator when it is open. The face cap and wallpaper are stored as a
' "cap|wallpaper" pair in Settings.dat under dataPath: loadFaceCap reads the pair and the set
' routines apply it, and saveFaceCap writes it back. Initialize restores the font, the future-date
' limit and sync-on-exit from settingsArray after the password step, and it saves origEndDate
' before MaxDate can be narrowed. Backup copies the blogs and blog_images rows into a new database
' file opened with a chosen password, and the reset items either rekey the database or delete the
' whole data folder.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Windows.Forms.DateRangeEventArgs
Imports System.Windows.Forms.RichTextBox
Imports System.Globalization.CultureInfo
Imports System.Data.SQLite
Imports System.Environment
Imports myDiary.PasswordDialog
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Calendar options"
    Private Sub DiaryCal_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles DiaryCal.DateChanged
        ' The label text doubles as the lookup key: date_created is matched against this exact
        ' string, so stored dates must use the same format that the calendar date takes when
        ' converted to text.
        lblDate.Text = DiaryCal.SelectionRange.Start

        ' The editor's content is about to be replaced for another date, so the previous entry's
        ' undo and redo steps no longer apply.
        UndoToolStripMenuItem.Enabled = False
        RedoToolStripMenuItem.Enabled = False

        dateChanged = True

        'read blog if blog entry exists for the date
        If db.getSingleRecord("select count(*) from blogs where date_created = '" & lblDate.Text & "'") > 0 Then
            ' At least one row exists for this date, so the entry can be deleted, and readBlog
            ' fills the editor from it.
            DeleteBlogMenu.Enabled = True
            readBlog(lblDate.Text)
        Else
            ' With no entry, the editor is emptied and given a placeholder title, so nothing from
            ' the previous date stays visible.
            DeleteBlogMenu.Enabled = False
            txtBlog.Text = ""
            txtTitle.Text = "No Title"
            lblOpInfo.Text = "Ready"
        End If

        'ensure highlights still appear after change in date
        If foundPhrase <> "" Then
            'look for match in blog
            If InStr(txtBlog.Text.ToLower, foundPhrase.ToLower) Then
                'there IS a match so colorize due instances
                Dim msgInfo As Integer = 0
                ' ColorWord highlights the matches and returns how many it found. For example,
                ' "rain" appearing twice gives 2 and the label "2 matches found in current blog".
                ' The InStr test is made case-insensitive by lowering both strings, and any
                ' nonzero position counts as true.
                msgInfo = ColorWord(Me.txtBlog, foundPhrase)

                ' A count of 0 matches neither branch, so lblOpInfo keeps whatever text it had
                ' before.
                If msgInfo = 1 Then
                    lblOpInfo.Text = msgInfo.ToString & " match found in current blog"
                ElseIf msgInfo > 1 Then
                    lblOpInfo.Text = msgInfo.ToString & " matches found in current blog"
                End If
            Else
                'no match
                Me.txtBlog.SelectAll()
                ' Painting the whole text white removes highlights carried over from the previous
                ' date. The caret then returns to the top so the entry shows from its start.
                Me.txtBlog.SelectionBackColor = Color.White
                lblOpInfo.Text = "No match found in current blog."
                Me.txtBlog.SelectionStart = 0
                Me.txtBlog.ScrollToCaret()
            End If
        End If
        'Mono keeps the undo history when Text is set, so Undo would replay another date's typing here
        txtBlog.ClearUndo()
        'assume fonts have persisted
        Me.txtBlog.Refresh()
        'Exact diff. calc in Calculator form. Run new calc on DateChanged
        If Calculator.Visible = True Then
            ' Only the compare date whose radio button is selected takes the new calendar date. If
            ' neither is selected, the Calculator is left unchanged.
            If Calculator.radioDateCmp1.Checked = True Then
                Calculator.cmpDate1.Value = DiaryCal.SelectionRange.Start
            ElseIf Calculator.radioDateCmp2.Checked = True Then
                Calculator.cmpDate2.Value = DiaryCal.SelectionRange.Start
            End If
        End If
    End Sub
    'future dates option lets you select a date after today
    Private Sub FutureDatesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FutureDatesMenu.Click
        ' The state is read before it is flipped. Unchecked means future dates are being turned
        ' on, so the limit goes back to origEndDate as captured in Initialize. Otherwise the
        ' calendar is clamped to today.
        If FutureDatesMenu.CheckState = CheckState.Unchecked Then
            DiaryCal.MaxDate = origEndDate
            FutureDatesMenu.Checked = True
        Else
            DiaryCal.MaxDate = Today()
            FutureDatesMenu.Checked = False
        End If
    End Sub
#End Region
#Region "Skins"
    ''' <summary>
    ''' Lets the user pick an image file as a custom face cap, checks its pixel size and file size,
    ''' and shows it if it passes.
    ''' </summary>
    Private Sub OtherSkinMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherSkinMenu.Click
        OtherCapDialog.Title = "Choose Face Cap"
        OtherCapDialog.FileName = ""
        OtherCapDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        OtherCapDialog.Filter = "Image Files(*.bmp;*.jpg;*.gif, *.png)|*.bmp;*.jpg;*.gif; *.png"
        OtherCapDialog.FilterIndex = 1
        If OtherCapDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'check dimensions and file size
            Dim img As Image
            Dim imgInfo As IO.FileInfo
            ' The image is loaded only to read its dimensions. It is disposed at the end of the OK
            ' branch whichever check fails.
            img = Image.FromFile(OtherCapDialog.FileName)
            imgInfo = My.Computer.FileSystem.GetFileInfo(OtherCapDialog.FileName)
            ' Either side being too large rejects the file. For example, 400 x 200 fails on width
            ' even though the height fits.
            If img.Width > 350 Or img.Height > 270 Then
                MessageBox.Show("Image dimension '" & img.Width.ToString & " x " & img.Height & "' exceeds bounds. " & vbCrLf + _
                                "Please crop or resize to '350 x 270' or less and retry.", "Custom Face Cap", MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            ElseIf imgInfo.Length > 2097152 Then
                'if file size > 2MB
                MessageBox.Show("Image file size exceeds maximum permitted (2MB).", "Custom Face Cap", MessageBoxButtons.OK, _
                                  MessageBoxIcon.Exclamation)
            Else
                ' faceCap now holds the file path instead of a built-in name, and saveFaceCap
                ' writes that path to Settings.dat.
                faceCap = OtherCapDialog.FileName
                Try
                    SkinPixBox.ImageLocation = faceCap

                    ' The new image is only previewed at this point; the prompt tells the user a
                    ' password is needed to save it.
                    lblPsswdIntro.Text = "Enter password to save changes to Face Cap or Wallpaper."
                    setOther()
                Catch ex As Exception
                    MessageBox.Show("Sorry, couldn't set custom Face Cap.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            img.Dispose()
        End If
    End Sub

    'save settings
    Private Sub saveFaceCap()
        ' The wallpaper token comes from whichever wallpaper menu item is checked, and stays
        ' "none" when neither of the two is checked.
        Dim wpaper As String = "none"
        If Me.BubblesToolStripMenuItem.Checked = True Then
            wpaper = "bubblegum"
        ElseIf Me.NotepadToolStripMenuItem.Checked = True Then
            wpaper = "notepad"
        End If

        ' Nothing is written when faceCap is empty or still equals userCap. In that case a
        ' wallpaper change made on its own is not saved by this routine.
        If faceCap <> "" And faceCap <> userCap Then
            'write faceCap to file
            Try
                Using writer As New StreamWriter(dataPath & "\Settings.dat")
                    ' Stored as one line such as "cutepug|notepad", which loadFaceCap splits on
                    ' the bar.
                    writer.Write(faceCap & "|" & wpaper)
                    writer.Close()
                    writer.Dispose()
                End Using
            Catch ex As Exception
                MsgBox("An unexpected error occured while saving changes.", MsgBoxStyle.Critical)
            End Try
        End If
    End Sub
    'load settings
    Private Sub loadFaceCap()
        ' Restores the face cap and wallpaper from Settings.dat, falling back to the classic pair
        ' if anything fails.
        Try
            Dim reader As StreamReader = Nothing
            'open settings.dat in user's appdata directory for reading
            reader = File.OpenText(dataPath & "\Settings.dat")
            Dim str As String = reader.ReadToEnd
            reader.Close()
            reader.Dispose()
            ' The file must hold both fields. Text without a bar leaves no index 1, so the
            ' wallpaper lookup below throws and the catch applies the classic defaults.
            publicSettingsArray = str.Split("|")
            ' An empty first field is treated like "classic".
            If publicSettingsArray(0) = "classic" Or publicSettingsArray(0) = "" Then
                setClassic()
            ElseIf publicSettingsArray(0) = "carebears" Then
                setCareBears()
            ElseIf publicSettingsArray(0) = "cutepug" Then
                setCutePug()
            ElseIf publicSettingsArray(0) = "none" Then
                setNone()
            Else
                ' Any first field that is not a built-in token is taken as an image file path.
                SkinPixBox.ImageLocation = publicSettingsArray(0)

                setOther()
            End If
            ' faceCap takes the raw stored value, so an empty field leaves faceCap as "" even
            ' though setClassic just set it to "classic".
            faceCap = publicSettingsArray(0)

            If publicSettingsArray(1) = "bubblegum" Then
                setBubbleGum()
            ElseIf publicSettingsArray(1) = "notepad" Then
                setNotepad()
            Else
                ' Any token other than the two known wallpapers, including "none", gives the
                ' classic wallpaper.
                setClassicWallpaper()
            End If

        Catch ex As Exception
            ' A missing or unreadable file, or a short line, lands here and resets both the skin
            ' and the wallpaper.
            setClassic()
            setClassicWallpaper()
        End Try
    End Sub

    ''' <summary>
    ''' Each built-in skin routine shows its image, checks only its own menu item, and stores the
    ''' same token that loadFaceCap recognises, so a saved choice round-trips.
    ''' </summary>
    Private Sub setClassic()
        SkinPixBox.Image = My.Resources.classic_fc2
        uncheckAllExcept(SkinsMenu.DropDownItems, ClassicToolStripMenuItem)
        faceCap = "classic"
    End Sub
    Private Sub setCareBears()
        SkinPixBox.Image = My.Resources.carebears
        uncheckAllExcept(SkinsMenu.DropDownItems, CareBearsToolStripMenuItem)
        faceCap = "carebears"
    End Sub
    Private Sub setCutePug()
        SkinPixBox.Image = My.Resources.cutepug
        uncheckAllExcept(SkinsMenu.DropDownItems, CutePugToolStripMenuItem)
        faceCap = "cutepug"
    End Sub
    Private Sub setNone()
        SkinPixBox.Image = Nothing
        uncheckAllExcept(SkinsMenu.DropDownItems, NoneToolStripMenuItem)
        faceCap = "none"
    End Sub

    ''' <summary>
    ''' Only updates the menu check. The callers set SkinPixBox and faceCap themselves.
    ''' </summary>
    Private Sub setOther()
        uncheckAllExcept(SkinsMenu.DropDownItems, OtherSkinMenu)
    End Sub
#End Region
    ''' <summary>
    ''' count has no declared type, so it arrives as Object and the comparisons are late-bound. For
    ''' example, 0 gives "no blogs", 1 gives the singular message, and 5 gives "You currently have 5
    ''' blogs."
    ''' </summary>
    Private Sub displayNumOfBlogs(ByVal count)
        If count = 0 Then
            lblOpInfo.Text = "You currently have no blogs."
            Exit Sub
        ElseIf count = 1 Then
            lblOpInfo.Text = "You currently have 1 blog."
            Exit Sub
        End If
        lblOpInfo.Text = "You currently have " & count.ToString & " blogs."
    End Sub
    Public Sub insertTime()
        'This method inserts the current time into the txtBlog 
        Dim startPos As Integer
        ' With text selected, the time goes after the selection instead of replacing it.
        If txtBlog.SelectionLength = 0 Then
            startPos = txtBlog.SelectionStart
        Else
            startPos = txtBlog.SelectionStart + txtBlog.SelectionLength
        End If
        txtBlog.Select(startPos, 0)
        ' VB's string conversion of TimeOfDay drops the zero date part, so only the time text is
        ' inserted.
        txtBlog.SelectedText = TimeOfDay
        'place the caret after the inserted time and focus on txtBlog
        txtBlog.SelectionStart = startPos + TimeOfDay.ToString.Length - (TimeOfDay.ToString.Split(" "c)(0).Length + 1)
        txtBlog.Focus()
    End Sub

    Private Sub showMainDiaryOptions()
        'Method shows options on the main screen, called after password is verified when switching between user accts
        Me.EditMenu.Visible = True
        Me.OptionsMenu.Visible = True
        Me.MyLifeToolStripMenuItem.Visible = True
        Me.CalculatorMenuItem.Visible = True
        Me.BlogToolStripMenuItem.Visible = True
        Me.SkinsMenu.Visible = False
        Me.WallpaperMenu.Visible = False
    End Sub
    Private Sub hideMainDiaryOptions()
        'Method hides options not necessary for logging/switching accts on main screen
        Me.EditMenu.Visible = False
        Me.OptionsMenu.Visible = False
        Me.MyLifeToolStripMenuItem.Visible = False
        Me.CalculatorMenuItem.Visible = False
        Me.BlogToolStripMenuItem.Visible = False
        Me.SkinsMenu.Visible = True
        Me.WallpaperMenu.Visible = True
    End Sub

    
    Private Sub Initialize()
        ' Sets up the main screen once the password is verified.
        lblPsswdIntro.Text = "Verified!"

        Call readSettings()

        ' MaxDate is saved here before anything clamps it to today. FutureDatesMenu_Click and the
        ' settings below restore this value when future dates are allowed.
        origEndDate = DiaryCal.MaxDate
        ' Starts on today's date, which the entry lookup below uses as its key.
        lblDate.Text = DiaryCal.TodayDate


        copy_cutMenuStatus()

        pasteMenuStat()
        UndoToolStripMenuItem.Enabled = False
        RedoToolStripMenuItem.Enabled = False

        'bold those dates with entries
        LoadBoldDates()

        ModeToolStripMenuItem.Checked = False
        findDialog.txtSearchOpts.SelectedIndex = 3 'set default to All Blogs
        FontMod_hide()
        'set stored font setting from settings.dat
        Try
            ' settingsArray holds the font name at 0, the size at 1, the future-dates state at 2
            ' and the sync-on-exit state at 3. Only the text "Checked" turns on an option.
            fontsList.Text = settingsArray(0)
            fontSize.Text = settingsArray(1)
            txtBlog.Font = New System.Drawing.Font(settingsArray(0), settingsArray(1))
            ' The title keeps the stored font name but always uses size 9.
            txtTitle.Font = New System.Drawing.Font(settingsArray(0), 9)
            If settingsArray(2) = "Checked" Then
                DiaryCal.MaxDate = origEndDate
                FutureDatesMenu.Checked = True
            Else
                DiaryCal.MaxDate = Today
                FutureDatesMenu.Checked = False
            End If
            If settingsArray(3) = "Checked" Then
                'sync on exit enabled
                SyncOnExitToolStripMenuItem.Checked = True
            Else
                SyncOnExitToolStripMenuItem.Checked = False
            End If
        Catch ex2 As Exception
            ' Any failure above, such as a missing index or a size that is not a number, resets
            ' all four settings, not only the one that failed.
            fontsList.Text = "Microsoft Sans Serif"
            fontSize.Text = "8"
            txtBlog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8)
            txtTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9)
            DiaryCal.MaxDate = Today
            FutureDatesMenu.Checked = False
            SyncOnExitToolStripMenuItem.Checked = False
        End Try

        'read blog if there's an entry for the day
        If db.getSingleRecord("select count(*) from blogs where date_created = '" & lblDate.Text & "'") > 0 Then
            ' Same lookup as in DiaryCal_DateChanged, so the editor opens on today's entry when
            ' there is one.
            DeleteBlogMenu.Enabled = True
            readBlog(lblDate.Text)
        Else
            DeleteBlogMenu.Enabled = False
            txtBlog.Text = ""
            txtTitle.Text = "No Title"
            lblOpInfo.Text = "Ready"
        End If
        ' Centres the date label horizontally. For example, a form 800 wide with a label 120 wide
        ' gives X = 400 − 60 = 340.
        lblDate.Location = New Point(Me.Width / 2 - (lblDate.Width / 2), lblDate.Location.Y)
    End Sub
#Region "Toolbar methods"
    Private Sub LockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LockToolStripMenuItem.Click
        ' Full-screen mode is left first so the password panel is shown in the normal window.
        If Me.WindowState = FormWindowState.Maximized Then
            'switch from full-screen mode if maximized
            ModeToolStripMenuItem_Click(sender, e)
        End If
        'clear any password entered by user
        txtPsswd.Clear()
        PsswdPanel.Show()
        ' The panel's text tags this prompt as a lock, as distinct from other uses of the same
        ' password panel.
        PsswdCaller.Text = "lock"
        lblPsswdIntro.Text = "Locked."
        'hide main diary options
        hideMainDiaryOptions()
        txtPsswd.Focus()
    End Sub

    Private Sub SyncNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyncNowToolStripMenuItem.Click


        Synchronize()
    End Sub


#End Region
#Region "Help ToolStrip Items"

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        Contents.Show()
    End Sub
    ''' <summary>
    ''' Reads the running version from the About form, downloads the latest version number, and
    ''' compares the two as numbers.
    ''' </summary>
    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        'Check for upgrade by comparing current RC version with latest released version (via Internet) 
        Dim cur_version As Double
        Dim latest_version As String = ""
        Dim versionInfo As Array
        ' The version is taken as the second space-separated word of the About label. For example,
        ' "Beta 4.52" gives 4.52.
        versionInfo = AboutForm.lblBetaVersion.Text.Split(" "c)
        cur_version = versionInfo(1)

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The version file is saved under app_root, read, and then deleted, so no copy is left
            ' behind.
            My.Computer.Network.DownloadFile("http://updates.example/docs/beta_version.dat", app_root & "myDiary\latest_version.dat")
            Dim reader As StreamReader = File.OpenText(app_root & "myDiary\latest_version.dat")
            'reader to read latest version file from server
            latest_version = reader.ReadToEnd()
            reader.Dispose()
            'delete file from temp. directory
            My.Computer.FileSystem.DeleteFile(app_root & "myDiary\latest_version.dat")
            Me.Cursor = Cursors.Default
            'Check latest file against current release
            If CDbl(latest_version) > cur_version Then
                MsgBox("A new version of myDiary is available - version 4.5 Beta " & latest_version, MsgBoxStyle.Information, "Update")
            Else
                MsgBox("You're running the latest version of myDiary - version 4.5 Beta " & versionInfo(1), MsgBoxStyle.Information, "Update")
            End If

        Catch ex As Exception
            ' Any failure, whether in the download, the file access or the number conversion,
            ' restores the cursor and is reported as a connection problem.
            Me.Cursor = Cursors.Default
            MsgBox("Unable to communicate with server." & vbCrLf & _
                   "hint: Check your Internet connection.", MsgBoxStyle.Critical, "Connection Failed")
        End Try
    End Sub
    Private Sub AboutMyDiaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMyDiaryToolStripMenuItem.Click
        AboutForm.Show()
    End Sub

#End Region

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

#Region "Backup Code"
    Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        'Method backs up contents of myDiary to a special backup file selected by the user.
        'all dates from bk_blogs must match dates from bk_images table.


        Dim saveCopy As New SaveFileDialog
        ' Overwrite prompting is turned off because the loop below asks its own three-way
        ' question.
        With saveCopy
            .Title = "Backup To..."
            .DefaultExt = "myd"
            .Filter = "myDiary File (*.myd)|*.myd"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = False
            .ValidateNames = True
        End With



        Dim i, j, k, count As Integer
        Dim blogDets(2) As String

        'ensure that android backup file does not overwrite currently synchronized file
        'do while file selected is not associated with current user's version of myDiary application
        Dim result As MsgBoxResult = MsgBoxResult.No
        Dim fileExists As Boolean = False

        ' The dialog reopens until a path is accepted. A new file ends the loop, No asks again,
        ' Cancel aborts, and Yes deletes the existing file first.
        While fileExists = False
            If saveCopy.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            fileExists = True

            If My.Computer.FileSystem.FileExists(saveCopy.FileName) Then
                fileExists = False   'assume new file doesn't exist
                result = MsgBox(My.Computer.FileSystem.GetName(saveCopy.FileName) & " already exists. " & vbCrLf & _
                                "Would you like to replace it?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel)
                If result = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf result = MsgBoxResult.Yes Then
                    'assume file selected has existing sync files from a previous backup 
                    fileExists = True
                    'delete existing file: new backup copy will be created with that name
                    My.Computer.FileSystem.DeleteFile(saveCopy.FileName)
                End If
            End If
        End While


        'set current dir to common dialog's filename  
        My.Computer.FileSystem.CurrentDirectory = My.Computer.FileSystem.GetParentPath(saveCopy.FileName)
        'get user password

        With passworddialog
            .Label1.Show()
            .txtpsswd1.Show()
            .Text = "Password for Backup"
            .Label2.Text = "Re-enter Password:"
        End With
        passworddialog.info_label.Text = "Enter a password to secure your backup." & vbCrLf & vbCrLf & _
                                        "If you do not wish to set a password, simply" & vbCrLf & _
                                        "leave the fields blank or hit the Cancel button."

        passworddialog.txtpsswd1.Focus()

        Dim psswd As String = ""
        ' psswd stays empty unless the dialog returns OK, and an empty string is still passed to
        ' DatabaseConnection.
        passworddialog.ShowDialog()
        If passworddialog.DialogResult = Windows.Forms.DialogResult.OK Then
            psswd = passworddialog.txtpsswd2.Text
            passworddialog.Dispose()
        End If


        'finally backup all
        Dim backupConn As DatabaseConnection = Nothing
        Try 'create backup file with SQL tables and close 
            ' Creating the connection makes the new file, and the two tables below mirror the
            ' blogs and blog_images columns.
            backupConn = New DatabaseConnection(My.Computer.FileSystem.GetName(saveCopy.FileName), psswd)
            backupConn.execute("CREATE TABLE bk_Blogs(Date_Created TEXT, Title TEXT, Entry TEXT, Last_Modified TEXT)")
            backupConn.execute("CREATE TABLE bk_Images(Blog_Date TEXT, Cursor_Position INTEGER, Filename TEXT)")

            'show loader
            Loader.Show()
            Loader.lblIntro.Text = "Backup in progress... "
            Loader.Refresh()

            ' The count sets both the progress range and the rowid range walked by the loop.
            count = db.getSingleRecord("select count(*) from blogs")

            With Loader.initProg
                .Minimum = 0
                .Maximum = count
                .Value = 0
            End With
            'append to bk_Blogs
            For j = 1 To count
                ' blogDets, three slots wide, is reused for each row. The entry text is fetched in
                ' a separate query, and the title and entry go through enQuote because they sit
                ' inside double-quoted SQL literals.
                db.getMultiRecord("select date_created, title, last_modified from blogs where rowid = " & j, blogDets)
                backupConn.execute(String.Format("insert into bk_Blogs values (""{0}"", ""{1}"", ""{2}"", ""{3}"")", _
                                                 blogDets(0), _
                                                 enQuote(blogDets(1)), _
                                                 enQuote(db.getSingleRecord("select entry from blogs where rowid = " & j)), _
                                                 blogDets(2)))

                Loader.initProg.Value += 1
                Loader.lblIntro.Text = "Backing up blogs..." & j.ToString & "/" & count.ToString
                Loader.Refresh()
            Next
            'get total num of images registered in blog_images table
            i = db.getSingleRecord("select count(*) from blog_images")

            With Loader.initProg
                .Minimum = 0
                .Maximum = i
                .Value = 0
                ' Marquee style animates without showing progress, so the Value increments below
                ' do not move it visibly.
                .Style = ProgressBarStyle.Marquee
            End With

            Loader.lblIntro.Text = "Finalizing..."
            Loader.initProg.Update()

            For k = 1 To i
                db.getMultiRecord("select blog_date, cursor_position, filename from blog_images where rowid = " & k, blogDets)
                backupConn.execute(String.Format("insert into bk_images values (""{0}"", ""{1}"", ""{2}"")", _
                                                 blogDets(0), _
                                                 blogDets(1), _
                                                 blogDets(2)))
                Loader.initProg.Value += 1
            Next
            Loader.lblIntro.Text = "Done."
            ' The message reports only the blog count, not the image rows.
            MsgBox("Backup complete." & vbCrLf & _
                   "All " & count.ToString & " blogs have been backed-up to '" & saveCopy.FileName & "'", MsgBoxStyle.Information)
            Loader.Dispose()
            backupConn.Connection.Dispose()

        Catch ex As Exception
            ' On any failure, the loader and backup connection are released and the working
            ' directory is restored before the routine exits.
            Loader.Dispose()
            If backupConn IsNot Nothing Then backupConn.Connection.Dispose()
            My.Computer.FileSystem.CurrentDirectory = dataPath
            MsgBox("Unable to create backup." & vbCrLf & _
                   "Please check read/write priviledges to the selected path or file and try again.", MsgBoxStyle.Critical)
            Exit Sub
        End Try
        'close then return to orig dir
        My.Computer.FileSystem.CurrentDirectory = dataPath
        saveCopy.Dispose()
    End Sub
#End Region

    Private Sub ResetPasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetPasswordToolStripMenuItem.Click
        ' MessageBox returns a DialogResult, and it is compared with MsgBoxResult.Yes. Both enums
        ' give Yes the value 6, so the test holds.
        Dim result As MsgBoxResult = MessageBox.Show("Are you sure you want reset your password?", "Reset Password", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If result = MsgBoxResult.Yes Then
            'recast passwd dialog, ask for new password and re-enter password
            passworddialog.Label1.Show()
            passworddialog.txtpsswd1.Show()
            passworddialog.Text = "New Password"
            passworddialog.Label2.Text = "Re-enter Password:"
            passworddialog.info_label.Text = "Enter new password" & vbCrLf & vbCrLf & _
                              "If you do not wish to change your password, " & vbCrLf & _
                              "leave the fields blank or hit the Cancel button"
            passworddialog.ShowDialog()
            Try
                'if new pass is entered and re-entered correctly, change the database password
                If passworddialog.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' A blank second field leaves the password unchanged, even when the dialog
                    ' returns OK.
                    If passworddialog.txtpsswd2.Text <> "" Then
                        ' The stored password row is updated first, and then ChangePassword rekeys
                        ' the open SQLite database. userPsswd is updated so later checks in the
                        ' form use the new value.
                        db.execute(String.Format("update user_info set user_password = ""{0}""", enQuote(passworddialog.txtpsswd2.Text)))
                        db.Connection.ChangePassword(passworddialog.txtpsswd2.Text)

                        userPsswd = passworddialog.txtpsswd2.Text
                        MsgBox("Your password has been modified." & vbCrLf & "note: Your new password is in effect.", MsgBoxStyle.Information)
                        lblOpInfo.Text = "New password in effect."
                    Else
                        MsgBox("Your password has not been modified.", MsgBoxStyle.Information)
                    End If
                End If
            Catch ex As Exception
                MsgBox("Unable to reset password.", MsgBoxStyle.Critical, "Reset Password")
            End Try
            ' The shared dialog is disposed whether or not the change went through.
            passworddialog.Dispose()
        End If
    End Sub

    Private Sub ResetMyDiaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetMyDiaryToolStripMenuItem.Click

        'confirm
        Dim result As MsgBoxResult = MessageBox.Show("Are you sure you want reset myDiary?" & vbCrLf & _
                                                     "note: All information will be lost and the action cannot be reversed.", "Reset myDiary", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If result = MsgBoxResult.Yes Then
            ' The connection is closed so the database file inside dataPath is not held open while
            ' the folder is deleted.
            If db.Connection.State = ConnectionState.Open Then
                'close db.Connection
                db.Connection.Close()
            End If

            Try
                'delete the diary data in the user's application folder
                My.Computer.FileSystem.DeleteDirectory(dataPath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                MessageBox.Show("Reset complete! Please restart the application.", "Reset myDiary", MessageBoxButtons.OK, MessageBoxIcon.Information)
                resetExit = True
                Me.Close()
            Catch ex As Exception
                MsgBox("Couldn't reset myDiary!", MsgBoxStyle.OkOnly, "Reset myDiary")
            End Try
        End If


    End Sub

End Class
