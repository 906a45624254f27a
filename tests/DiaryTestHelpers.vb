Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports myDiary

'Drives the program as a user does: forms, menu items and the modal windows they open.
Friend Module Ui

    'Every test runs on one UI thread, as the program does; the forms a test leaves are disposed after it,
    'so that the next one gets new default instances (Form1, Sync...)
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim worker As New Thread(Sub()
                                     For Each item As Action In work.GetConsumingEnumerable()
                                         item()
                                     Next
                                 End Sub)
        worker.IsBackground = True
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        Return worker
    End Function

    Sub OnUiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                             open.Dispose()
                         Next
                         Dim defaults As Object = Global.myDiary.My.MyProject.Forms
                         For Each instance As PropertyInfo In defaults.GetType().GetProperties().Where(Function(p) GetType(Form).IsAssignableFrom(p.PropertyType))
                             instance.SetValue(defaults, Nothing)
                         Next
                         finished.Set()
                     End Try
                 End Sub)
        finished.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    'Runs action and answers, in order, the modal windows it opens: a button's text, or an action on the window.
    'Returns the text of each window answered (a message box's message).
    Function Answer(ByVal action As Action, ByVal ParamArray answers() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim pending As New Queue(Of Object)(answers)
        Dim acted As Form = Nothing
        Dim unexpected As New List(Of String)
        Dim ticker As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler ticker.Tick, Sub()
                                    If acted IsNot Nothing AndAlso Not acted.Visible Then acted = Nothing
                                    Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                    If top Is Nothing OrElse top Is acted Then Return
                                    acted = top
                                    Dim message As FieldInfo = top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                    seen.Add(If(message Is Nothing, top.Text, CStr(message.GetValue(top))))
                                    If pending.Count = 0 Then 'a window that the test did not expect is closed, and fails it
                                        unexpected.Add(seen.Last())
                                        top.BeginInvoke(Sub() top.Close())
                                        Return
                                    End If
                                    Dim reply As Object = pending.Dequeue()
                                    'Answered from the message loop, not inside Tick, so that a window the answer opens is answered too
                                    top.BeginInvoke(Sub()
                                                        If TypeOf reply Is String Then Click(top, CStr(reply)) Else CType(reply, Action(Of Form))(top)
                                                    End Sub)
                                End Sub
        ticker.Start()
        Try
            action()
        Finally
            ticker.Dispose()
        End Try
        Assert.Empty(pending)
        Assert.Empty(unexpected)
        Return seen
    End Function

    'Clicks the button of a window whose text (without its access key) is text
    Sub Click(ByVal window As Control, ByVal text As String)
        Find(Of Button)(window, Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    Function Find(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso match(CType(child, T)) Then Return CType(child, T)
            Dim inner As T = Find(child, match)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    'Answers a file dialog with a path
    Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(dialog)
                   Find(Of ComboBox)(dialog, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   Click(dialog, If(Find(Of Button)(dialog, Function(b) b.Text.Replace("&", "") = "Save") Is Nothing, "Open", "Save"))
               End Sub
    End Function

    'Fills the password dialog (passworddialog) and presses OK
    Function TypePasswords(ByVal first As String, ByVal second As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim passwords As passworddialog = CType(dialog, passworddialog)
                   passwords.txtpsswd1.Text = first
                   passwords.txtpsswd2.Text = second
                   passwords.OK_Button.PerformClick()
               End Sub
    End Function

    'Raises a control's event as Windows Forms does, e.g. Raise(txtBlog, "LostFocus", EventArgs.Empty)
    Sub Raise(ByVal target As Object, ByVal name As String, ByVal args As EventArgs)
        Dim handler As MethodInfo = Nothing
        Dim type As Type = target.GetType()
        While handler Is Nothing
            handler = type.GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            type = type.BaseType
        End While
        handler.Invoke(target, {args})
    End Sub

    'Types text into a control at its caret, one character message at a time, as the keyboard does
    Sub Type(ByVal target As Control, ByVal text As String)
        Dim windowProcedure As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each character As Char In text
            windowProcedure.Invoke(target, {Message.Create(target.Handle, &H102, New IntPtr(AscW(character)), IntPtr.Zero)})
        Next
    End Sub
End Module

'The diary's data folder as the program names it (MONO_IOMAP=all turns its backslashes into /)
Friend Module Diary
    Public ReadOnly DataFolder As String = "/myDiary/Data"

    'A new start of the program: the main form as My.Application opens it
    Function Start() As Form1
        Dim main As Form1 = Global.myDiary.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Sub Login(ByVal main As Form1, ByVal password As String)
        main.txtPsswd.Text = password
        Raise(main.txtPsswd, "KeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Sub

    'An empty diary's first start, where a new user sets the password
    Function NewUser(Optional ByVal password As String = "secret") As Form1
        If Directory.Exists("/myDiary") Then Directory.Delete("/myDiary", True)
        Dim main As Form1 = Start()
        Answer(Sub() Login(main, password), "Yes")
        Assert.Equal("Verified!", main.lblPsswdIntro.Text)
        Return main
    End Function

    'Exit (answered Yes), then the next start
    Function Restart(ByVal main As Form1) As Form1
        Answer(Sub() main.ExitToolStripMenuItem.PerformClick(), "Yes")
        Return Start()
    End Function

    'A picture file of that size, with padding bytes after it
    Function Picture(ByVal width As Integer, ByVal height As Integer, Optional ByVal padding As Integer = 0) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), String.Format("cap{0}x{1}+{2}.png", width, height, padding))
        Using image As New Bitmap(width, height)
            image.Save(file, Imaging.ImageFormat.Png)
        End Using
        If padding > 0 Then
            Using stream As New FileStream(file, FileMode.Append)
                stream.Write(New Byte(padding - 1) {}, 0, padding)
            End Using
        End If
        Return file
    End Function

    'Picks a date on the calendar, then writes the entry and leaves the page, as a user does
    Sub Write(ByVal main As Form1, ByVal day As Date, ByVal title As String, ByVal text As String)
        main.DiaryCal.SetDate(day)
        main.txtTitle.Text = title
        Raise(main.txtTitle, "LostFocus", EventArgs.Empty)
        Raise(main.txtBlog, "KeyPress", New KeyPressEventArgs("x"c))
        main.txtBlog.Text = text
        Raise(main.txtBlog, "LostFocus", EventArgs.Empty)
    End Sub
End Module

'Keeps a diary that was in /myDiary before the tests, and puts it back after them
Public Class DataGuard
    Implements IDisposable
    Private Const Kept As String = "/myDiary.before-tests"

    Public Sub New()
        If Directory.Exists("/myDiary") And Not Directory.Exists(Kept) Then Directory.Move("/myDiary", Kept)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists("/myDiary") Then Directory.Delete("/myDiary", True)
        If Directory.Exists(Kept) Then Directory.Move(Kept, "/myDiary")
    End Sub
End Class

<CollectionDefinition("diary")>
Public Class DiaryCollection
    Implements ICollectionFixture(Of DataGuard)
End Class
