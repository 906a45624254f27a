Imports System.Security.Cryptography
Imports System.IO
Imports System.Data.SQLite
Imports System.ComponentModel
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Global Vars"
    'User's private password
    Private userPsswd As String = ""

    'This variable stores original selected end date from dateChangeFutureEnd_Click()
    'which later gets passed as a param to addblog()
    Private origEndDate As Date

    'Variable to store while loop search phrase
    Private foundPhrase As String

    '=========varables for SETTINGS.INI manipulation========================
    Private resetExit As Boolean = False
    ''' <summary>
    ''' VB array bounds are inclusive, so (4) gives five slots, indices 0 to 4. Reading index 5
    ''' throws IndexOutOfRangeException, and code that fills this from a settings line must supply
    ''' at most five fields.
    ''' </summary>
    Dim settingsArray(4) As String
    ''' <summary>
    ''' Upper bound 2 gives three slots, indices 0 to 2. The bound here is independent of
    ''' settingsArray, so the two arrays cannot be indexed with the same loop limit.
    ''' </summary>
    Dim publicSettingsArray(2) As String
    '=================Caption information===============================
    Private faceCap As String = " "
    ''' <summary>
    ''' Unlike faceCap, this starts as Nothing, not an empty string. Concatenation treats it as
    ''' empty, but calling a member such as Length on it throws until it is assigned.
    ''' </summary>
    Private userCap As String

    '----: Used by addblog function
    Private blogsPath As String

    '----: Used by ViewArchives() [myDiary] to keep track of file path
    Private dataPath As String

    'Has date changes or not
    '----: Default setting to True allows app to load URI on start-up
    Private dateChanged As Boolean = True

    'Application root
    Private ReadOnly app_root As String = Path.GetPathRoot(Application.ExecutablePath)

    Private db As DatabaseConnection

    Private arraydim As Boolean = False

    Private apply_selchanged As Boolean = True

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it does. Any setup that touches controls has to come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the component container throws.
        ' Without it, the form's window handle and child controls would not be released on that
        ' path.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched. components is also Nothing when the designer created no
            ' container, so both checks are needed.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call always runs last, after this form's own components are released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DeleteAllBlogsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents BgArt As ImageList
    Friend WithEvents WallpaperMenu As ToolStripMenuItem
    Friend WithEvents BubblesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NotepadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents NoWallpaper As ToolStripMenuItem
    Friend WithEvents ClassicToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BlogToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InsertImageToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents RemoveImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents RemoveAllImagesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CurrentBlogToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllBlogsToolStripMenuItem As ToolStripMenuItem

End Class
