Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub transfertoDB()
        Loader.initProg.Minimum = 0
        If My.Computer.FileSystem.DirectoryExists(blogsPath) Then Loader.initProg.Maximum = My.Computer.FileSystem.GetFiles(blogsPath).Count
        Loader.initProg.Value = 0
        Try
            Dim r As IO.StreamReader = IO.File.OpenText(dataPath + "\UserData.dat")
            Dim password As String = Decrypt(r.ReadToEnd())
            r.Dispose()
            If password <> "" Then
                db.execute("insert into user_info(user_password) values " + "('" + password.Replace("'", "''") + "')")
                db.Connection.ChangePassword(password)
                My.Computer.FileSystem.DeleteFile(dataPath + "\UserData.dat")
            End If
        Catch ex As Exception
        End Try

        If My.Computer.FileSystem.FileExists(dataPath + "\Settings.dat") Then
            Try
                Dim r As IO.StreamReader = IO.File.OpenText(dataPath + "\Settings.dat")
                Dim cList As String = r.ReadToEnd()
                Dim delimitedList As String = Decrypt(cList)
                settingsArray = delimitedList.Split("|")
                r.Dispose()
                My.Computer.FileSystem.DeleteFile(dataPath + "\Settings.dat")
            Catch ex As Exception

            End Try
        End If

        If My.Computer.FileSystem.FileExists((app_root + "myDiary\FaceCaps\Settings.dat")) Then
            Try
                My.Computer.FileSystem.MoveFile((app_root + "myDiary\FaceCaps\Settings.dat"), dataPath + "\Settings.dat")
                My.Computer.FileSystem.DeleteDirectory(app_root + "myDiary\FaceCaps", FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch ex As Exception

            End Try
        End If

        If settingsArray(0) IsNot Nothing Then
            db.execute(String.Format("insert into Settings(font_name, font_size, future_dates, sync_on_exit) " + _
                               "values ('{0}', '{1}', '{2}', '{3}')", _
                               settingsArray(0).Replace("'", "''"), _
                               settingsArray(1).Replace("'", "''"), _
                               settingsArray(2).Replace("'", "''"), _
                               settingsArray(3).Replace("'", "''")))
        End If

        If My.Computer.FileSystem.DirectoryExists(blogsPath) Then
            If My.Computer.FileSystem.GetFiles(blogsPath).Count > 0 Then
                For Each f As String In My.Computer.FileSystem.GetFiles(blogsPath)
                    Dim r As IO.StreamReader = IO.File.OpenText(f)
                    Dim blogBody As String = Decrypt(r.ReadToEnd()).Replace(vbLf, _
                                               vbNewLine)
                    Dim blogTitle As String
                    blogTitle = getTitle(blogBody)
                    r.Dispose()
                    Dim entryString As String
                    If blogTitle <> "n/a" Then
                        txtTitle.Text = blogTitle

                        entryString = blogBody.Substring(blogBody.IndexOf(vbNewLine))
                        Do While entryString.StartsWith(vbNewLine) Or entryString.StartsWith(" ")
                            If entryString.StartsWith(vbNewLine) Then
                                entryString = entryString.Substring(2)
                            ElseIf entryString.StartsWith(" ") Then
                                entryString = entryString.Substring(1)
                            End If
                        Loop
                    Else
                        blogTitle = "No Title"
                        entryString = blogBody
                    End If

                    db.execute(String.Format("insert into blogs(title, entry," + _
                                             " date_created, last_modified)" + _
                                             " values (""{0}"", ""{1}"", '{2}', '{3}')", _
                                             enQuote(blogTitle), enQuote(entryString), getBlogDate((f)), My.Computer.FileSystem.GetFileInfo(f).LastWriteTime.ToString))
                    Loader.initProg.Value += 1
                    Loader.Refresh()
                Next
                My.Computer.FileSystem.DeleteDirectory(blogsPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
        End If
    End Sub

    Public Function enQuote(ByVal data As String)
        Return data.Replace("""", """""")
    End Function

    Public Sub createDir(ByVal path As String)
        On Error Resume Next
        MkDir(path) ' Create new directory. 
    End Sub

    Private Sub PasswordVerification()
        'This function will obtain the random items that will display in the lblOpInfo label
        Dim lblOpInfo_strings(4) As String
        lblOpInfo_strings(0) = "Hello, what's on your mind this time?"
        lblOpInfo_strings(1) = "Delete blog items only from the Blog Items menu."
        lblOpInfo_strings(2) = "Please report bugs to support@diary-support.example"
        lblOpInfo_strings(3) = "Another day, another blog..."
        lblOpInfo_strings(4) = "Smile :)"
        Me.Cursor = Cursors.WaitCursor
        If PsswdCaller.Text <> "new user" Then
            SetupDatabase(txtPsswd.Text)
            If db.Connection.State = ConnectionState.Open Then
                userPsswd = txtPsswd.Text
            Else
                Me.Cursor = Cursors.Default
                Return
            End If
        Else
            userPsswd = ""
        End If

        If userPsswd = "" And PsswdCaller.Text = "new user" Then
            Dim confirm As MsgBoxResult = MessageBox.Show("Your password will be set to '" + txtPsswd.Text + "'. Accept? " + vbNewLine + vbNewLine + _
                                      "note: After accepting you can change your password from the Administrator menu: Options > Administrator > Reset Password ", _
                                                "Confirm Password", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If confirm = MsgBoxResult.Yes Then
                Try
                    userPsswd = txtPsswd.Text
                    createDir(dataPath)
                    SetupDatabase("")
                    db.execute(String.Format("insert into user_info (User_Password) values (""{0}"")", enQuote(txtPsswd.Text)))
                    db.Connection.ChangePassword(userPsswd)
                    SetupDatabase(userPsswd)
                    Initialize()
                    saveFaceCap()
                    showMainDiaryOptions()
                    PsswdPanel.Hide()
                    txtBlog.Focus()
                    lblOpInfo.Text = lblOpInfo_strings(Rand(0, 4))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                    MsgBox("Error initializing myDiary. " & vbNewLine & _
                           "Make sure you have administrative privileges to drive " & app_root & _
                           ", " & vbNewLine & "or alternatively, you can try installing myDiary to a different drive.", MsgBoxStyle.Critical, "myDiary")
                    Me.Close()
                End Try
            End If
        Else
            If PsswdCaller.Text = "lock" Then
                If txtPsswd.Text = userPsswd Then
                    showMainDiaryOptions()
                    PsswdPanel.Hide()
                    txtBlog.Focus()
                    lblOpInfo.Text = lblOpInfo_strings(Rand(0, 4))
                    saveFaceCap()
                    lblPsswdIntro.Text = "Verified!"
                End If

            Else
                If txtPsswd.Text = userPsswd Then
                    showMainDiaryOptions()
                    saveFaceCap()
                    displayNumOfBlogs(DiaryCal.BoldedDates.Length)
                    Initialize()
                    PsswdPanel.Hide()
                    txtBlog.Focus()
                    lblOpInfo.Text = lblOpInfo_strings(Rand(0, 4))
                Else
                    lblPsswdIntro.Text = "Invalid Password!"
                End If
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub

#Region "encrypt and decrypt functions"
    Public Function Encrypt(ByVal icText As String) As String
        'this function works by subracting 5 from each value of icText,
        'and then concatenating the results of the procedure into a string.

        Dim ocText As String = ""
        Dim tempchar As Char = Nothing
        Dim tempLong As Integer = Len(icText)
        For i As Integer = 1 To tempLong
            tempchar = Mid(icText, i, 1)
            tempchar = Chr(Asc(tempchar) - 5)
            ocText = ocText & tempchar
        Next
        Encrypt = ocText
    End Function

    Public Function Decrypt(ByVal icText As String) As String
        'this function works by adding 5 to each value of icText,
        'and then concatenating the results of the procedure into a string.

        Dim ocText As String = ""
        Dim tempchar As Char = Nothing
        Dim tempLong As Integer = Len(icText)
        For i As Integer = 1 To tempLong
            tempchar = Mid(icText, i, 1)
            tempchar = Chr(Asc(tempchar) + 5)
            ocText = ocText & tempchar
        Next
        Decrypt = ocText
    End Function
#End Region

    'Append timestring to current cursor position
    Private Sub btnTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTime.Click
        insertTime()
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        findDialog.Show()
        findDialog.txtSearch.Focus()
    End Sub

    'converts a date string to date datatype
    Public Function ConvStrToDate(ByVal dateString As String)
        Return CDate(dateString).Date
    End Function


    Public Function formatDateString(ByVal myString As String)
        Dim tmpString As String
        tmpString = myString.Remove(0, myString.LastIndexOf("\") + 1)
        tmpString = tmpString.Remove(tmpString.LastIndexOf("."), 4)
        tmpString = tmpString.Replace("_", "/")
        Return tmpString
    End Function


    Private Sub btnRefreshCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshCal.Click
        readBlog(lblDate.Text)
        LoadBoldDates()
        foundPhrase = ""
        txtBlog.SelectAll()
        txtBlog.SelectionBackColor = System.Drawing.Color.White
        txtBlog.SelectionStart = 0
        txtBlog.SelectionLength = 0
        txtBlog.Refresh()
    End Sub

    Public Sub refreshCal()
        DiaryCal.BoldedDates = New DateTime() {}
    End Sub


    Public Function ColorWord(ByVal prtbName As RichTextBox, ByVal pstrWord As String)
        'ColorWord
        'Take the specified word and find it within the text box.
        'When found, select and color the word, then increment
        'the search start position for the next search and
        'loop back to continue the search until all instances
        'have been found (i.e., string "The" in "There are the things")

        'Variables used with the Find method
        Dim lngPosition As Integer
        Dim lngCount As Integer = 0
        Dim lngOrgStart As Integer
        Dim lngOrgLength As Integer
        Dim lastWord As Boolean = False

        'Select all the text and set the font to the original. 
        'If the selEnd values remain 0 after this
        'no text was found above and default colors are used
        prtbName.SelectAll()
        prtbName.SelectionBackColor = Color.White

        'Save the current selection start and length
        'Setting color changes can cause the user selection 
        'start and length values to change.
        lngOrgStart = prtbName.SelectionStart
        lngOrgLength = prtbName.SelectionLength

        'Loop until no more of the search string in pstrWord is found
        lngPosition = InStr(prtbName.Text.ToLower, pstrWord.ToLower,
                                        CompareMethod.Binary) - 1

        If InStr(prtbName.Text.ToLower, pstrWord.ToLower,
                                        CompareMethod.Binary) = 0 Then
            lngPosition = prtbName.Find(pstrWord, lngPosition + pstrWord.Length, _
              RichTextBoxFinds.None)
            lastWord = False
        Else
            If InStr(prtbName.Text.ToLower, pstrWord.ToLower,
                                        CompareMethod.Binary) = prtbName.Text.Length - pstrWord.Length Then
                prtbName.Select(InStr(prtbName.Text, pstrWord, _
                                               CompareMethod.Text) - 1, pstrWord.Length)
                prtbName.SelectionBackColor = Color.LightBlue
                lastWord = True
                lngCount = 1
            End If
        End If

        If lastWord = False Then
            Do
                lngCount += 1
                If lngPosition <> -1 Then
                    prtbName.Select(lngPosition, pstrWord.Length)
                End If

                prtbName.SelectionBackColor = Color.LightBlue

                ' Increment the search starting position
                lngPosition = prtbName.Find(pstrWord,
                        lngPosition + pstrWord.Length, _
                        RichTextBoxFinds.NoHighlight)

                'if search reaches the last word repeated more than once
                If lngPosition = prtbName.Text.Length - pstrWord.Length Then
                    prtbName.Select(lngPosition, pstrWord.Length)
                    prtbName.SelectionBackColor =
                    Color.LightBlue
                    lngCount += 1
                    Exit Do
                End If

            Loop Until lngPosition <= 0

        End If
        prtbName.ScrollToCaret()

        'Return the number of times the search string was found
        ColorWord = lngCount

    End Function

    Private Sub ChangeFontMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFontMenu.Click
        If ChangeFontMenu.Checked = False Then
            FontMod_show()
        Else
            FontMod_hide()
        End If
        txtBlog.Refresh()
    End Sub

    Private Sub fontsList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fontsList.GotFocus
        HideFontTimer.Enabled = False
    End Sub

    Private Sub fontsList_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontsList.Leave
        HideFontTimer.Enabled = True
    End Sub

    Private Sub fontsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontsList.SelectedIndexChanged
        Try
            txtBlog.Font = New System.Drawing.Font(Me.fontsList.Text, _
                                                    Me.fontSize.SelectedItem)
            txtTitle.Font = New System.Drawing.Font(Me.fontsList.Text, _
                                         "9")
            lblOpInfo.Text = "Ready"
        Catch fontError As Exception
            lblOpInfo.Text = "Font is currently not supported"
        End Try
    End Sub

    Private Sub fontSize_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fontSize.GotFocus
        HideFontTimer.Enabled = False
    End Sub


    Private Sub fontSize_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontSize.LostFocus
        HideFontTimer.Enabled = True
    End Sub

    Private Sub fontSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontSize.SelectedIndexChanged
        Try
            txtBlog.Font = New System.Drawing.Font(Me.fontsList.Text, _
                                                           Me.fontSize.SelectedItem)
            lblOpInfo.Text = "Ready"
        Catch fontError As Exception
            lblOpInfo.Text = "Font is currently not supported."
        End Try
    End Sub

    Public Sub FontMod_show()
        If fontsList.Items.Count = 0 Then
            Dim tempFont As String = txtBlog.Font.Name
            Dim fontList As New System.Drawing.Text.InstalledFontCollection()
            fontsList.DataSource = fontList.Families
            fontsList.DisplayMember = "Name"
            fontsList.Text = tempFont
        End If

        changeFontPanel.Show()
        ChangeFontMenu.Checked = True
        txtBlog.Size = New Point(306, 210)
    End Sub

    Public Sub FontMod_hide()
        changeFontPanel.Hide()
        ChangeFontMenu.Checked = False
        txtBlog.Size = New Point(306, 233)
    End Sub

    Private Sub HideFontTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideFontTimer.Tick
        FontMod_hide()
        ChangeFontMenu.Checked = False
        HideFontTimer.Enabled = False
    End Sub

#Region "set marker"

    Private Sub ClassicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassicToolStripMenuItem.Click
        If ClassicToolStripMenuItem.CheckState = CheckState.Unchecked Then
            lblPsswdIntro.Text = "Enter password to save changes to Face Cap or Wallpaper."
        End If
        setClassic()
    End Sub

    Private Sub CareBearsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CareBearsToolStripMenuItem.Click
        If CareBearsToolStripMenuItem.CheckState = CheckState.Unchecked Then
            lblPsswdIntro.Text = "Enter password to save changes to Face Cap or Wallpaper."
        End If
        setCareBears()
    End Sub

    Private Sub CutePugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutePugToolStripMenuItem.Click
        If CutePugToolStripMenuItem.CheckState = CheckState.Unchecked Then
            lblPsswdIntro.Text = "Enter password to save changes to Face Cap or Wallpaper."
        End If
        setCutePug()
    End Sub
    Private Sub NoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneToolStripMenuItem.Click
        If NoneToolStripMenuItem.CheckState = CheckState.Unchecked Then
            lblPsswdIntro.Text = "Enter password to save changes to Face Cap or Wallpaper."
        End If
        setNone()
    End Sub

#End Region

    Public Sub doSearch()
        Dim numOfMatches As Integer = 0
        Dim contents As String
        Dim found As String
        Dim rowcount As Integer = db.getSingleRecord("select count(*) from blogs")

        found = findDialog.txtSearch.Text
        If found <> "" Then
            refreshCal()
            Me.Cursor = Cursors.WaitCursor
            Select Case findDialog.txtSearchOpts.Text
                Case Is = "Current Blog"
                    'look for text in current blog and return date here
                    contents = db.getSingleRecord("select entry from blogs where date_created = '" + lblDate.Text.Replace("'", "''") + "'").ToString

                    If contents.ToLower.Contains(found.ToLower) Then
                        numOfMatches = 1
                        DiaryCal.AddBoldedDate(ConvStrToDate(lblDate.Text))
                    Else
                        numOfMatches = 0
                    End If
                Case Is = "Current Month"
                    Dim monthNum As String = lblDate.Text.Split("/")(0)
                    Dim yearNum As Integer = lblDate.Text.Split("/")(2)
                    Dim data(1) As String
                    db.execute("delete from Search_Table")
                    db.execute("insert into Search_Table select * from blogs where date_created like '" + monthNum.ToString() + "/%/" + yearNum.ToString() + "'")
                    For i As Integer = 1 To db.getSingleRecord("select count(*) from Search_Table")
                        db.getMultiRecord("select date_created, entry from Search_Table where rowid = " & i, data)
                        Try
                            If data(1).ToLower.Contains(found.ToLower) Then
                                DiaryCal.AddBoldedDate(ConvStrToDate(data(0).ToString))
                                numOfMatches += 1
                                data(1) = ""
                            End If
                        Catch ex As Exception
                        End Try
                    Next i

                Case Is = "Current Year"
                    'look for text in current year
                    Dim yearNum As Integer = lblDate.Text.Split("/")(2)
                    Dim data(1) As String
                    db.execute("delete from Search_Table")
                    db.execute("insert into Search_Table select * from blogs where date_created like '%/%/" + yearNum.ToString + "'")
                    For i As Integer = 1 To db.getSingleRecord("select count(*) from Search_Table")
                        db.getMultiRecord("select date_created, entry from Search_Table where rowid = " & i, data)
                        Try
                            If data(1).ToLower.Contains(found.ToLower) Then
                                DiaryCal.AddBoldedDate(ConvStrToDate(data(0).ToString))
                                numOfMatches += 1
                                data(1) = ""
                            End If
                        Catch ex As Exception

                        End Try
                    Next i
                Case Is = "Blog Titles"
                    Dim data_title(1) As String
                    For i As Integer = 1 To rowcount
                        db.getMultiRecord("select date_created, title from blogs where rowid = " & i, data_title)
                        Try
                            If data_title(1).ToLower.Contains(found.ToLower) Then
                                DiaryCal.AddBoldedDate(ConvStrToDate(data_title(0).ToString))
                                numOfMatches += 1
                                data_title(1) = ""
                            End If
                        Catch ex As Exception

                        End Try
                    Next i
                Case Else
                    Dim data(1) As String
                    For i As Integer = 1 To rowcount
                        db.getMultiRecord("select date_created, entry from blogs where rowid = " & i, data)
                        Try
                            If data(1).ToLower.Contains(found.ToLower) Then
                                DiaryCal.AddBoldedDate(ConvStrToDate(data(0).ToString))
                                numOfMatches += 1
                                data(1) = ""
                            End If
                        Catch ex As Exception

                        End Try
                    Next i
            End Select
            Me.Cursor = Cursors.Default

            'update current calendar
            DiaryCal.UpdateBoldedDates()
            If numOfMatches > 0 Then
                DiaryCal.SetDate(DiaryCal.BoldedDates.Last)
            End If
            findDialog.Hide()
            If numOfMatches > 0 Then
                foundPhrase = found
                If findDialog.txtSearchOpts.Text = "Current Blog" Then
                    MsgBox("The current blog contains one or more instances of '" & found & "'" & vbNewLine & _
                    "note: Matches found in the blog have been highligthed.", MsgBoxStyle.Information, "Search Results")
                ElseIf findDialog.txtSearchOpts.Text = "Blog Titles" Then
                    MessageBox.Show(numOfMatches.ToString + " blog titles contain '" + found + "'." + vbNewLine + _
                                    "note: Bold date(s) on calendar represent search results.", "Search Results", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else
                    MessageBox.Show(numOfMatches.ToString + " blog(s) in " + findDialog.txtSearchOpts.Text.ToLower + " contain '" & found & "'." + vbNewLine + _
                                  "note: Bold date(s) on calendar represent search results.", "Search Results", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If InStr(txtBlog.Text.ToLower, foundPhrase.ToLower, CompareMethod.Binary) Then
                    Dim matchNum As Integer = 0

                    matchNum = ColorWord(txtBlog, foundPhrase)
                    If matchNum = 1 Then
                        lblOpInfo.Text = matchNum.ToString & " match found in current blog"
                    ElseIf matchNum > 1 Then
                        lblOpInfo.Text = matchNum.ToString & " matches found in current blog"
                    End If
                Else
                    readBlog(lblDate.Text)
                    txtBlog.SelectAll()
                    txtBlog.SelectionBackColor = System.Drawing.Color.White

                End If

            Else
                MsgBox("No matches found for '" & found & "' in " & findDialog.txtSearchOpts.Text.ToLower, MsgBoxStyle.Critical, "Search Results")
                foundPhrase = ""
                txtBlog.SelectAll()
                txtBlog.SelectionBackColor = System.Drawing.Color.White
                DiaryCal.SetDate(Today.Date)
                LoadBoldDates()
                readBlog(lblDate.Text)
            End If
        End If

        If numOfMatches = 0 Then
            lblOpInfo.Text = "Ready"
        End If

    End Sub

End Class
