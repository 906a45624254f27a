Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SkinPixBox.Parent = myDiaryLogoBox                      'MAke it easy to use the the UI bgs
        blogsPath = app_root + "myDiary\Blogs"
        dataPath = app_root + "myDiary\Data"
        lblroot.Text = app_root
        
        ' The old files are moved only when the Data folder is first created; later starts skip
        ' this block.
        If Not My.Computer.FileSystem.DirectoryExists(dataPath) Then        'Make the directory myDiary\Data if this is the first time app is run or the upgrade has not been done
            Try
                MkDir(dataPath)

                If My.Computer.FileSystem.FileExists(blogsPath + "\Settings.dat") Then      'Move the Settings.dat file if it exists in myDiary\Blogs
                    ' Passing True overwrites a file of the same name already in Data.
                    My.Computer.FileSystem.MoveFile(blogsPath + "\Settings.dat", dataPath + "\Settings.dat", True)
                End If

                If My.Computer.FileSystem.FileExists(blogsPath + "\UserData.dat") Then      'Move the UserData.dat if it exists in myDiary\Blogs
                    My.Computer.FileSystem.MoveFile(blogsPath + "\UserData.dat", dataPath + "\UserData.dat", True)
                End If

            Catch ex As Exception
                MsgBox("Unable to start myDiary. Check your read/write privileges to drive '" + app_root + "'")
            End Try
        End If
                        'First time app is run. Setup database
        If Not My.Computer.FileSystem.FileExists(dataPath + "\ApplicationData.myd") Then
            ' Runs only when the database file is missing; otherwise db is not set here.
            SetupDatabase()
        End If
            loadFaceCap()
            ' Centres the calendar in the space left of btnFind: half of btnFind's X minus half
            ' the calendar width.
            DiaryCal.Location = New Point(CInt(btnFind.Location.X / 2 - DiaryCal.Width / 2), DiaryCal.Location.Y)
            hideMainDiaryOptions()
            Calculator.Dispose()
            Contents.Dispose()
            passworddialog.Dispose()
            ' Starts from "load"; readPsswd changes this to "new user" when no password is stored.
            PsswdCaller.Text = "load"               'Set things to work at baseline
            readPsswd()
            PsswdPanel.Show()           'Ask for password
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ch As MsgBoxResult
        Dim calc_visible As Boolean = False
        ' When resetExit is True the form closes with no prompt and nothing is saved.
        If resetExit = False Then
            ' The calculator is closed before the prompt and shown again if the exit is cancelled.
            If Calculator.Visible = True Then calc_visible = True : Calculator.Close()
            ch = MessageBox.Show("Are you sure you want to exit?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ch = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor      'If yes, show a wait cursor while saving
                ' Settings are saved only after the password has been verified.
                If lblPsswdIntro.Text = "Verified!" Then            'Save bgleft if Verified password has been entered
                    saveSettings()
                    If SyncOnExitToolStripMenuItem.CheckState = CheckState.Checked Then     'Sync on exit if the setting is checked
                        Synchronize()
                    Else
                        ' Synchronize is called instead of this Close when sync on exit is
                        ' checked.
                        db.Connection.Close()
                    End If
                ElseIf PsswdCaller.Text = "new user" Then           'This deletes the dataPath directory when quitting during setup
                    If My.Computer.FileSystem.DirectoryExists(dataPath) Then
                        ' Errors are ignored here so the folder removal is still tried if closing
                        ' the connection fails.
                        On Error Resume Next
                        If db.Connection.State = ConnectionState.Open Then db.Connection.Close()
                        ' Quitting during new-user setup removes the whole Data folder, so the
                        ' next start begins setup again.
                        My.Computer.FileSystem.DeleteDirectory(dataPath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    End If
                End If
                Me.Cursor = Cursors.Default             'Set the Cursor to default, since saving is now complete
            Else
                If calc_visible Then Calculator.Show()
                e.Cancel = True         'If no, don't exit
            End If
        End If
    End Sub

    Sub saveSettings()          'Save the settings
        
        If db.isEmpty("settings") Then                     'If settings table is empty, do an insert
            db.execute(String.Format("insert into Settings(font_name, font_size, future_dates, sync_on_exit) values ('{0}', '{1}', '{2}', '{3}')", txtBlog.Font.Name, txtBlog.Font.Size.ToString, FutureDatesMenu.CheckState.ToString, SyncOnExitToolStripMenuItem.CheckState.ToString))
        Else                                            'Otherwise , do an update
            ' No where clause, so every row is rewritten; readSettings only reads settingsID 1.
            db.execute(String.Format("update Settings set font_name = '{0}', font_size = '{1}', future_dates = '{2}', sync_on_exit = '{3}'", txtBlog.Font.Name, txtBlog.Font.Size.ToString, FutureDatesMenu.CheckState.ToString, SyncOnExitToolStripMenuItem.CheckState.ToString))
        End If
    End Sub

    Sub LoadBoldDates()                                 'Set bolded dates in calendar if the blog entry exists
        DiaryCal.RemoveAllBoldedDates()
        If Not db.isEmpty("blogs") Then
            Dim count As Integer = 0                    'Load the date from the blog table and then add it to the calendar
            count = CType(db.getSingleRecord("select count(*) from blogs"), Integer)
            Dim rec As String
            ' Rows are read by rowid 1 to count, one query per entry.
            For cur As Integer = 1 To count
                rec = db.getSingleRecord("select date_created from blogs where rowid = " & cur).ToString
                DiaryCal.AddBoldedDate(ConvStrToDate(rec))
            Next
            ' Only reached when the blogs table has rows, so an empty diary leaves the count
            ' display as it was.
            displayNumOfBlogs(count)                            'Display blog count and range
        End If
        DiaryCal.UpdateBoldedDates()
    End Sub

    Sub readSettings()                                  'Load settings from file
        If db.Connection.State = ConnectionState.Open Then db.getMultiRecord("Select font_name, font_size, future_dates, sync_on_exit from settings where settingsID = 1", settingsArray)
    End Sub
    'This call saves the blog, and updates the blog if it already exists. It calls getBlogImages to save image filenames.
    Sub saveBlog()
        If db.Connection.State = ConnectionState.Open Then
            ' The date in lblDate is the key for an entry, so one row per date: an existing date
            ' is updated, a new one is inserted.
            If CInt(db.getSingleRecord("select count(*) from blogs where date_created = '" + lblDate.Text + "'")) > 0 Then      'Determine if blog exists to perform update or insert operation
                db.execute(String.Format("update blogs set title = ""{0}"", entry = ""{1}"", last_modified = ""{2}"" where date_created = ""{3}""", enQuote(txtTitle.Text), enQuote(txtBlog.Text), Date.Now.ToString, lblDate.Text))
            Else
                db.execute(String.Format("insert into blogs(title, entry, date_created, last_modified) values (""{0}"", ""{1}"", ""{2}"", ""{3}"")", enQuote(txtTitle.Text), enQuote(txtBlog.Text), lblDate.Text, Date.Now.ToString))
                ' Only a new entry needs a bolded date; an updated one is already bold.
                DiaryCal.AddBoldedDate(ConvStrToDate(lblDate.Text)) : DiaryCal.UpdateBoldedDates()      'Add bolded date to calendar
            End If

            If CInt(db.getSingleRecord("select count(*) from blog_images where blog_date = '" + lblDate.Text + "'")) > 0 Then      'Record and synch the cursor_pos of image files
                Dim imageRows As Object()
                Dim imageIndex As Integer
                imageRows = db.getRows("select cursor_position, filename, rowid from blog_images where blog_date = '" + lblDate.Text + "' order by cursor_position asc")
                ' The selection is saved here because the loop below overwrites it; it is put back
                ' afterwards.
                Dim org_pos As Integer = txtBlog.SelectionStart
                Dim org_len As Integer = txtBlog.SelectionLength
                imageIndex = 0
                ' Cleared while the loop moves the selection and set back to True once the user's
                ' selection is restored.
                apply_selchanged = False

                ' Walks the text one character at a time; each embedded image counts as one
                ' character, so its index here is the cursor position stored for it.
                For cur As Integer = 0 To txtBlog.Text.Count - 1                                            'Loop through characters in blog
                    txtBlog.Select(cur, 1)
                    If txtBlog.SelectionType = RichTextBoxSelectionTypes.Object Then                        'If current character is an image, record or synch the cursor_pos
                        ' The nth image found is matched to the nth row in ascending
                        ' cursor_position order. Only rows whose position moved are rewritten,
                        ' e.g. typing three characters before an image stored at 12 rewrites that
                        ' row to 15.
                        If imageRows(imageIndex)(0) <> cur Then
                            db.execute("update blog_images set cursor_position = " & cur & " where rowid = " & imageRows(imageIndex)(2))
                        End If
                        imageIndex += 1                                                                     'Keep track of which image we're up to
                    End If
                Next
                txtBlog.Select(org_pos, org_len)
                apply_selchanged = True

            End If

        End If
    End Sub                                                                     'End saveblog

    Function getTitle(ByVal fileData As String)                         'Extract the title from the .blg file
        Dim blogTitle = ""
        ' The prefix ":title::{" is 9 characters long, so the length check keeps Substring(0, 9)
        ' in range.
        If fileData.Length > 8 Then
            If fileData.Substring(0, 9) = ":title::{" Then
                ' Takes the text between the prefix and the first "}", e.g. ":title::{Trip}..."
                ' gives "Trip".
                blogTitle = fileData.Substring(9, fileData.IndexOf("}") - 9)
            Else
                blogTitle = "n/a"
            End If
        Else
            blogTitle = "n/a"
        End If
        Return blogTitle
    End Function

    Public Function getBlogDate(ByVal path As String) As String             'Read the filename from the path of the blog, and return the blogdate
        Dim blogDateString = ""
        ' An empty path returns an empty string.
        If path <> "" Then
            Dim backslashLoc As Integer
            backslashLoc = path.LastIndexOfAny({"\"c, "/"c})
            ' Keeps the file name after the last backslash (a slash under Mono) and drops the last 4 characters, e.g.
            ' "...\Blogs\12_25_2010.blg" gives "12_25_2010".
            blogDateString = path.Substring(backslashLoc + 1, path.Length - (backslashLoc + 5))
            blogDateString = blogDateString.Replace("_", "/")
        End If

        Return blogDateString
    End Function

    Private Sub readBlog(ByVal blogDate As String)      'Read the specified blog entry including the richtext format and display it in the txtboxes
        Me.Cursor = Cursors.WaitCursor
        Dim blogTitle As String
        Dim blogEntry As String
        Try
            blogTitle = db.getSingleRecord("select title from blogs where date_created = '" + blogDate + "'").ToString
            blogEntry = db.getSingleRecord("select entry from blogs where date_created = '" + blogDate + "'").ToString
            If blogTitle = "" Then blogTitle = "No Title"
            txtTitle.Text = blogTitle
            txtBlog.Text = blogEntry
        Catch ex As Exception
            ' Any failure reading the entry shows an empty page titled "No Title".
            txtBlog.Clear()
            txtTitle.Text = "No Title"
        End Try
        ' Images are loaded whether or not the text was read.
        getBlogImages()
        lblOpInfo.Text = "Ready"
        Me.Cursor = Cursors.Default
    End Sub
    'Retrieve the password from the database
    Private Sub readPsswd()
        ' Without a Data folder nothing is read and the caller text stays as it is.
        If My.Computer.FileSystem.DirectoryExists(dataPath) Then
            Try
                If db.Connection.State = ConnectionState.Open Then
                    userPsswd = db.getSingleRecord("select user_password from user_info").ToString
                Else            'Return nothing if database connection is not open
                    userPsswd = ""
                End If
                ' An empty result, or a closed connection, sends the user to new-password setup.
                If userPsswd = "" Then      'If password does not exist or is the database is destroyed , start a new user setup
                    lblPsswdIntro.Text = "Welcome! Please set a password for your diary"
                    PsswdCaller.Text = "new user"
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Sub SetupDatabase(Optional ByVal user_psswd As String = "")     'Create a new database for the blogs, settings, etc
        ' The database file name below is relative, so it resolves inside the Data folder.
        My.Computer.FileSystem.CurrentDirectory = dataPath
        If Not My.Computer.FileSystem.FileExists("ApplicationData.myd") Then        'If the dabase does not exist, create it
            ' A new database is created with an empty password.
            db = New DatabaseConnection("ApplicationData.myd", "")
            'Make all the tables et al
            db.execute("CREATE TABLE User_Info(userID INTEGER PRIMARY KEY AUTOINCREMENT, User_Password TEXT)")
            db.execute("CREATE TABLE Settings(settingsID INTEGER PRIMARY KEY AUTOINCREMENT, Future_Dates TEXT, Sync_On_Exit TEXT, Font_Name TEXT, Font_Size TEXT)")
            db.execute("CREATE TABLE Blogs(Date_Created TEXT, Title TEXT, Entry TEXT, Last_Modified TEXT)")
            db.execute("CREATE TABLE Blog_Images(Blog_Date TEXT, Cursor_Position INTEGER, Filename TEXT)")
            db.execute("CREATE TABLE App_Info(infoID INTEGER PRIMARY KEY AUTOINCREMENT, current_version TEXT)")
            ' Built from tables that were just created and are still empty, so these copies get
            ' the same columns and no rows.
            db.execute("CREATE TABLE Search_Table as select * from blogs")
            db.execute("CREATE TABLE Temp_Images as select * from Blog_Images")
            ' Old user data is moved in before the version row is written.
            If My.Computer.FileSystem.FileExists(dataPath + "\UserData.dat") Then       'Transfer old user data to the database if any.
                Loader.Show()
                Loader.Refresh()
                transfertoDB()
                Loader.Dispose()
            End If
            'Initialize App_Info
            db.execute("insert into app_info(current_version) values ('4.5')")
        Else                        'Open database connection
            db = New DatabaseConnection("ApplicationData.myd", user_psswd)
            ' A wrong password shows up as a connection that did not open.
            If db.Connection.State <> ConnectionState.Open Then lblPsswdIntro.Text = "Invalid Password!"
        End If
    End Sub
   
End Class
