''' <summary>
''' Keeps two folders of blog data files in step: a fixed Windows folder and a myDiary\Blogs folder
''' found under a home directory on some drive. Pressing the main button disables Form1, runs
''' Synchronize, and then re-enables Form1 and reloads its bold dates. Synchronize locates the other
''' folder, then makes three passes: it copies files found only on Windows, then files found only on
''' the other side, then for each file in the Windows folder copies whichever side has the later
''' write time over the other. Every message is appended through appendInfo to the syncInfo box, and
''' the retry button reruns Synchronize only after a failed search.
''' </summary>
Public Class Sync
    'Quick utility for synchronizing Windows blogs with Linux (WINE)
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The button's caption holds the dialog's state: "Start" runs the sync once and then
        ' becomes "Close", so a second click closes the dialog.
        If Button2.Text = "Start" Then
            Form1.Enabled = False
            Button2.Text = "Close"
            Button2.Enabled = False
            lblSync.Text = "Locating files..."
            Synchronize()
            Button2.Enabled = True
            Form1.Enabled = True
            ' This runs after Synchronize returns, whether it finished or exited early.
            Form1.LoadBoldDates()
        ElseIf Button2.Text = "Close" Then
            Me.Close()
        End If
    End Sub
    Private Sub Sync_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Public Sub Synchronize()
        ' An empty value means no folder was found, which the check after the search relies on.
        Dim gsBlogFolder As String = "" 'Where data files will be stored on each platform
        Dim gsFileName As String 'Blog filename
        Dim gsDisplayName As String 'Readable version of 'full string' name
        Dim gsWindowsDir As String = "C:\myDiary\Blogs"
        'Made full here, as CombinePath below does on Windows but Mono's My.Computer.FileSystem does not
        gsWindowsDir = IO.Path.GetFullPath(gsWindowsDir)
        Dim gsSource As String 'Place to copy from
        Dim gsDestn As String 'Place to copy to
        Dim giCount As Integer 'How many files are different
        Dim fiSource, fiDest As System.IO.FileInfo

        btnSyncRetry.Visible = False
        giCount = 0
        Me.Cursor = Cursors.WaitCursor

        'Attempt to identify Linux blog directory by searching known possible options

        Try
            ' The loop never exits early, so if several home directories hold myDiary\Blogs, the
            ' last one found is used.
            For Each suDrv As System.IO.DriveInfo In My.Computer.FileSystem.Drives
                If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.CombinePath(suDrv.ToString, "home")) Then
                    For Each directory As String In My.Computer.FileSystem.GetDirectories(My.Computer.FileSystem.CombinePath(suDrv.ToString, "home"))
                        If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.CombinePath(directory, "myDiary\Blogs")) Then
                            gsBlogFolder = My.Computer.FileSystem.CombinePath(directory, "myDiary\Blogs")
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any error during the search ends the sync with the cursor restored but no retry
            ' offered.
            MsgBox("An unexpected error occured while trying to access Linux volume", , "Sync Error")
            Exit Sub
        End Try

        If gsBlogFolder = "" Then
            Me.Cursor = Cursors.Default
            MsgBox("Unable to communicate with Linux volume.", MsgBoxStyle.Critical, "Sync Error")
            lblSync.Text = "Sync Failed"
            ' The retry button is shown only on this path, where the search found nothing.
            btnSyncRetry.Visible = True
            Exit Sub
        End If

            lblSync.Text = "Synchronizing..."
            'The Windows folder is gone once the old blogs have moved into the database; step 2 fills it again
            My.Computer.FileSystem.CreateDirectory(gsWindowsDir)
#Region "COPY NEW BLOGS WIN>LIN"

            appendInfo("STEP 1 >> Copying new blogs from Windows to Linux")
            appendInfo("=======================================================")
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(gsWindowsDir)
                ' The test is a substring match on the full path, so any file whose path contains
                ' either name is skipped in all three passes.
                If foundFile.Contains("UserData.dat") Or foundFile.Contains("Settings.dat") Then 'Ignore core data files
                Else
                    gsFileName = My.Computer.FileSystem.GetName(foundFile)
                    'Check if file exists in both directories
                    If Not My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CombinePath(gsBlogFolder, gsFileName)) Then 'Blog does not exist in that folder
                        ' The display name is the file name with underscores turned into slashes
                        ' and ".dat" removed, so "a_b_c.dat" is logged as "a/b/c".
                        gsDisplayName = gsFileName.Replace("_", "/")
                        gsDisplayName = gsDisplayName.Replace(".dat", "")
                        appendInfo("-> " + gsDisplayName)
                        gsSource = foundFile
                        gsDestn = My.Computer.FileSystem.CombinePath(gsBlogFolder, gsFileName)
                        Try
                            ' The copy is made without overwrite, because the check above already
                            ' found no file of that name on the other side.
                            My.Computer.FileSystem.CopyFile(gsSource, gsDestn)
                            ' Only successful copies are counted; a failed copy is logged and the
                            ' loop goes on to the next file.
                            giCount += 1
                        Catch ex As Exception
                            appendInfo("Unable to synchronize blog dated '" + gsDisplayName + "'")
                        End Try
                    End If
                End If
            Next
            If giCount = 0 Then
                appendInfo("No new blogs found.")
            Else
                appendInfo(giCount.ToString + " blog(s) copied to Linux.")
            End If

#End Region
#Region "COPY NEW BLOGS LIN>WIN"
            appendInfo("")
            appendInfo("STEP 2 >> Copying new blogs from Linux to Windows")
            appendInfo("=======================================================")
            ' The count is reset so that this step reports only its own copies.
            giCount = 0
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(gsBlogFolder)
                If foundFile.Contains("UserData.dat") Or foundFile.Contains("Settings.dat") Then 'Ignore core data files
                Else
                    gsFileName = My.Computer.FileSystem.GetName(foundFile)
                    'Check if file exists in both directories
                    If Not My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CombinePath(gsWindowsDir, gsFileName)) Then 'Blog does not exist in that folder
                        gsDisplayName = gsFileName.Replace("_", "/")
                        gsDisplayName = gsDisplayName.Replace(".dat", "")
                        appendInfo("<- " + gsDisplayName)
                        gsSource = foundFile
                        gsDestn = My.Computer.FileSystem.CombinePath(gsWindowsDir, gsFileName)
                        Try
                            My.Computer.FileSystem.CopyFile(gsSource, gsDestn, True)
                            giCount += 1
                        Catch ex As Exception
                            appendInfo("Unable to synchronize blog dated '" + gsDisplayName + "'")
                        End Try
                    End If
                End If
            Next
            If giCount = 0 Then
                appendInfo("No new blogs found.")
            Else
                appendInfo(giCount.ToString + " blog(s) copied to Windows.")
            End If

#End Region
#Region "COPY UPDATED BLOGS"
            appendInfo("")
            appendInfo("STEP 3 >> Updating outdated blogs...")
            ' Only names in the Windows folder are compared; once steps 1 and 2 have run, both
            ' folders normally hold the same names.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(gsWindowsDir)
                If foundFile.Contains("UserData.dat") Or foundFile.Contains("Settings.dat") Then 'Ignore core data files
                Else
                    fiSource = My.Computer.FileSystem.GetFileInfo(foundFile)
                    gsFileName = My.Computer.FileSystem.GetName(foundFile)
                    fiDest = My.Computer.FileSystem.GetFileInfo(My.Computer.FileSystem.CombinePath(gsBlogFolder, gsFileName))
                    ' When both files have equal write times, neither is copied.
                    If fiSource.LastWriteTime > fiDest.LastWriteTime Then 'Windows is more recent
                        Try
                            My.Computer.FileSystem.CopyFile(foundFile, My.Computer.FileSystem.CombinePath(gsBlogFolder, gsFileName), True)
                            ' Once the Windows copy has been written, control goes straight to the
                            ' next file.
                            Continue For
                        Catch ex As Exception
                            appendInfo("1 or more blogs could not be updated. Check read/write access to Linux volume.")
                        End Try
                    ElseIf fiSource.LastWriteTime < fiDest.LastWriteTime Then 'Linux is more recent
                        Try
                            ' Here the file on the other side overwrites the Windows file in
                            ' place.
                            My.Computer.FileSystem.CopyFile(My.Computer.FileSystem.CombinePath(gsBlogFolder, gsFileName), foundFile, True)
                        Catch ex As Exception
                            appendInfo("1 or more blogs could not be updated. Check read/write access to Linux volume.")
                        End Try
                    End If
                End If
            Next
#End Region
            ' The cursor is restored only here and on the early exits above; a failure in steps 1
            ' to 3 is logged instead of stopping the sync.
            Me.Cursor = Cursors.Default

            appendInfo("")
            appendInfo("Synchronization Complete!")
            lblSync.Text = "Synchronize"

    End Sub
    Public Sub appendInfo(ByVal text As String)
        ' The caret is moved to the end of the text first, so SelectedText adds the line at the
        ' end instead of replacing whatever the user had selected.
        Me.syncInfo.SelectionStart = Len(Me.syncInfo.Text)
        Me.syncInfo.SelectedText = text + vbCrLf
    End Sub

    ''' <summary>
    ''' A retry reruns the whole sync, but it neither disables Form1 nor reloads its bold dates as
    ''' the main button does.
    ''' </summary>
    Private Sub btnSyncRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyncRetry.Click
        lblSync.Text = "Locating files..."
        Synchronize()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Contents.Show()
    End Sub
End Class
