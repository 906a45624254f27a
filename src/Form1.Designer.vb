Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.DiaryCal = New System.Windows.Forms.MonthCalendar()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DiaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WallpaperMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BubblesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotepadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.NoWallpaper = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkinsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CareBearsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutePugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OtherSkinMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyLifeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculatorMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertImageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveAllImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurrentBlogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllBlogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TodayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavNextBlog = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavPrevBlog = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshCalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteBlogMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.LockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FutureDatesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeFontMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SyncNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SyncOnExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteAllBlogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetMyDiaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMyDiaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblOpInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.fontsList = New System.Windows.Forms.ComboBox()
        Me.fontSize = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblnavDate = New System.Windows.Forms.Label()
        Me.navNextBtn = New System.Windows.Forms.Button()
        Me.navPrevBtn = New System.Windows.Forms.Button()
        Me.btnPBlog = New System.Windows.Forms.Button()
        Me.btnNBlog = New System.Windows.Forms.Button()
        Me.btnTime = New System.Windows.Forms.Button()
        Me.btnRefreshCal = New System.Windows.Forms.Button()
        Me.navPanel = New System.Windows.Forms.Panel()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.HideFontTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OtherCapDialog = New System.Windows.Forms.OpenFileDialog()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtBlog = New System.Windows.Forms.RichTextBox()
        Me.RightClickMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ppmenuToday = New System.Windows.Forms.ToolStripMenuItem()
        Me.ppmenuRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteBlogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuNavBtns = New System.Windows.Forms.ToolStripMenuItem()
        Me.ppmenuSwitchMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PopupMenu_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.PopupMenu_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.PopupMenu_Find = New System.Windows.Forms.ToolStripMenuItem()
        Me.navTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.changeFontPanel = New System.Windows.Forms.Panel()
        Me.lblPsswdIntro = New System.Windows.Forms.Label()
        Me.PsswdCaller = New System.Windows.Forms.Label()
        Me.txtPsswd = New System.Windows.Forms.TextBox()
        Me.PsswdPanel = New System.Windows.Forms.Panel()
        Me.SkinPixBox = New System.Windows.Forms.PictureBox()
        Me.myDiaryLogoBox = New System.Windows.Forms.PictureBox()
        Me.lblroot = New System.Windows.Forms.Label()
        Me.BgArt = New System.Windows.Forms.ImageList(Me.components)
        Me.btnFind = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.navPanel.SuspendLayout()
        Me.RightClickMenu.SuspendLayout()
        Me.changeFontPanel.SuspendLayout()
        Me.PsswdPanel.SuspendLayout()
        CType(Me.SkinPixBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myDiaryLogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DiaryCal
        '
        Me.DiaryCal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DiaryCal.Location = New System.Drawing.Point(0, 24)
        Me.DiaryCal.MaxSelectionCount = 1
        Me.DiaryCal.Name = "DiaryCal"
        Me.DiaryCal.TabIndex = 0
        Me.DiaryCal.TrailingForeColor = System.Drawing.SystemColors.ControlText
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiaryToolStripMenuItem, Me.EditMenu, Me.OptionsMenu, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(308, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DiaryToolStripMenuItem
        '
        Me.DiaryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WallpaperMenu, Me.SkinsMenu, Me.MyLifeToolStripMenuItem, Me.CalculatorMenuItem, Me.BlogToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.DiaryToolStripMenuItem.Name = "DiaryToolStripMenuItem"
        Me.DiaryToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DiaryToolStripMenuItem.Text = "Diary"
        '
        'WallpaperMenu
        '
        Me.WallpaperMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BubblesToolStripMenuItem, Me.NotepadToolStripMenuItem, Me.ToolStripSeparator14, Me.NoWallpaper})
        Me.WallpaperMenu.Image = CType(resources.GetObject("WallpaperMenu.Image"), System.Drawing.Image)
        Me.WallpaperMenu.Name = "WallpaperMenu"
        Me.WallpaperMenu.Size = New System.Drawing.Size(159, 22)
        Me.WallpaperMenu.Text = "Wallpaper"
        '
        'BubblesToolStripMenuItem
        '
        Me.BubblesToolStripMenuItem.Name = "BubblesToolStripMenuItem"
        Me.BubblesToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.BubblesToolStripMenuItem.Text = "Bubble Gum"
        '
        'NotepadToolStripMenuItem
        '
        Me.NotepadToolStripMenuItem.Name = "NotepadToolStripMenuItem"
        Me.NotepadToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.NotepadToolStripMenuItem.Text = "Notepad"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(137, 6)
        '
        'NoWallpaper
        '
        Me.NoWallpaper.Name = "NoWallpaper"
        Me.NoWallpaper.Size = New System.Drawing.Size(140, 22)
        Me.NoWallpaper.Text = "None"
        '
        'SkinsMenu
        '
        Me.SkinsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClassicToolStripMenuItem, Me.CareBearsToolStripMenuItem, Me.CutePugToolStripMenuItem, Me.ToolStripSeparator3, Me.OtherSkinMenu, Me.NoneToolStripMenuItem})
        Me.SkinsMenu.Image = CType(resources.GetObject("SkinsMenu.Image"), System.Drawing.Image)
        Me.SkinsMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.SkinsMenu.Name = "SkinsMenu"
        Me.SkinsMenu.Size = New System.Drawing.Size(159, 22)
        Me.SkinsMenu.Text = "Face Caps"
        '
        'ClassicToolStripMenuItem
        '
        Me.ClassicToolStripMenuItem.Name = "ClassicToolStripMenuItem"
        Me.ClassicToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ClassicToolStripMenuItem.Text = "Classic"
        '
        'CareBearsToolStripMenuItem
        '
        Me.CareBearsToolStripMenuItem.Name = "CareBearsToolStripMenuItem"
        Me.CareBearsToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.CareBearsToolStripMenuItem.Text = "Care Bears"
        '
        'CutePugToolStripMenuItem
        '
        Me.CutePugToolStripMenuItem.Name = "CutePugToolStripMenuItem"
        Me.CutePugToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.CutePugToolStripMenuItem.Text = "Cute Pug"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(126, 6)
        '
        'OtherSkinMenu
        '
        Me.OtherSkinMenu.Name = "OtherSkinMenu"
        Me.OtherSkinMenu.Size = New System.Drawing.Size(129, 22)
        Me.OtherSkinMenu.Text = "Other..."
        '
        'NoneToolStripMenuItem
        '
        Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
        Me.NoneToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.NoneToolStripMenuItem.Text = "None"
        '
        'MyLifeToolStripMenuItem
        '
        Me.MyLifeToolStripMenuItem.Image = CType(resources.GetObject("MyLifeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MyLifeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MyLifeToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.MyLifeToolStripMenuItem.Name = "MyLifeToolStripMenuItem"
        Me.MyLifeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MyLifeToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.MyLifeToolStripMenuItem.Text = "myLife™"
        '
        'CalculatorMenuItem
        '
        Me.CalculatorMenuItem.Image = CType(resources.GetObject("CalculatorMenuItem.Image"), System.Drawing.Image)
        Me.CalculatorMenuItem.Name = "CalculatorMenuItem"
        Me.CalculatorMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.CalculatorMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.CalculatorMenuItem.Text = "Calculator"
        '
        'BlogToolStripMenuItem
        '
        Me.BlogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertImageToolStripMenuItem1, Me.RemoveImageToolStripMenuItem, Me.ToolStripSeparator15, Me.RemoveAllImagesToolStripMenuItem})
        Me.BlogToolStripMenuItem.Name = "BlogToolStripMenuItem"
        Me.BlogToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.BlogToolStripMenuItem.Text = "Blog Items"
        '
        'InsertImageToolStripMenuItem1
        '
        Me.InsertImageToolStripMenuItem1.Name = "InsertImageToolStripMenuItem1"
        Me.InsertImageToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.InsertImageToolStripMenuItem1.Size = New System.Drawing.Size(209, 22)
        Me.InsertImageToolStripMenuItem1.Text = "Insert Image"
        '
        'RemoveImageToolStripMenuItem
        '
        Me.RemoveImageToolStripMenuItem.Enabled = False
        Me.RemoveImageToolStripMenuItem.Name = "RemoveImageToolStripMenuItem"
        Me.RemoveImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.RemoveImageToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.RemoveImageToolStripMenuItem.Text = "Remove Image"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(206, 6)
        '
        'RemoveAllImagesToolStripMenuItem
        '
        Me.RemoveAllImagesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentBlogToolStripMenuItem, Me.AllBlogsToolStripMenuItem})
        Me.RemoveAllImagesToolStripMenuItem.Name = "RemoveAllImagesToolStripMenuItem"
        Me.RemoveAllImagesToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.RemoveAllImagesToolStripMenuItem.Text = "Discard All Images"
        '
        'CurrentBlogToolStripMenuItem
        '
        Me.CurrentBlogToolStripMenuItem.Name = "CurrentBlogToolStripMenuItem"
        Me.CurrentBlogToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.CurrentBlogToolStripMenuItem.Text = "From Current Blog"
        '
        'AllBlogsToolStripMenuItem
        '
        Me.AllBlogsToolStripMenuItem.Name = "AllBlogsToolStripMenuItem"
        Me.AllBlogsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AllBlogsToolStripMenuItem.Text = "From All Blogs"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(156, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator13, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator8, Me.TodayToolStripMenuItem, Me.NavNextBlog, Me.NavPrevBlog, Me.InsertTimeToolStripMenuItem, Me.RefreshCalendarToolStripMenuItem, Me.DeleteBlogMenu, Me.ToolStripSeparator5, Me.SelectAllToolStripMenuItem, Me.ToolStripSeparator7, Me.FindToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(39, 20)
        Me.EditMenu.Text = "Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Enabled = False
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Enabled = False
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RedoToolStripMenuItem.Text = "Redo"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(201, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(201, 6)
        '
        'TodayToolStripMenuItem
        '
        Me.TodayToolStripMenuItem.Image = CType(resources.GetObject("TodayToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TodayToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TodayToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.TodayToolStripMenuItem.Name = "TodayToolStripMenuItem"
        Me.TodayToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.TodayToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.TodayToolStripMenuItem.Text = "Today"
        '
        'NavNextBlog
        '
        Me.NavNextBlog.Image = CType(resources.GetObject("NavNextBlog.Image"), System.Drawing.Image)
        Me.NavNextBlog.Name = "NavNextBlog"
        Me.NavNextBlog.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.NavNextBlog.Size = New System.Drawing.Size(204, 22)
        Me.NavNextBlog.Text = "Next Blog"
        '
        'NavPrevBlog
        '
        Me.NavPrevBlog.Image = CType(resources.GetObject("NavPrevBlog.Image"), System.Drawing.Image)
        Me.NavPrevBlog.Name = "NavPrevBlog"
        Me.NavPrevBlog.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.NavPrevBlog.Size = New System.Drawing.Size(204, 22)
        Me.NavPrevBlog.Text = "Previous Blog"
        '
        'InsertTimeToolStripMenuItem
        '
        Me.InsertTimeToolStripMenuItem.Image = CType(resources.GetObject("InsertTimeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InsertTimeToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.InsertTimeToolStripMenuItem.Name = "InsertTimeToolStripMenuItem"
        Me.InsertTimeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.InsertTimeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.InsertTimeToolStripMenuItem.Text = "Insert Time"
        '
        'RefreshCalendarToolStripMenuItem
        '
        Me.RefreshCalendarToolStripMenuItem.Image = CType(resources.GetObject("RefreshCalendarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RefreshCalendarToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RefreshCalendarToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.RefreshCalendarToolStripMenuItem.Name = "RefreshCalendarToolStripMenuItem"
        Me.RefreshCalendarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RefreshCalendarToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RefreshCalendarToolStripMenuItem.Text = "Refresh Calendar"
        '
        'DeleteBlogMenu
        '
        Me.DeleteBlogMenu.Image = CType(resources.GetObject("DeleteBlogMenu.Image"), System.Drawing.Image)
        Me.DeleteBlogMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DeleteBlogMenu.ImageTransparentColor = System.Drawing.Color.White
        Me.DeleteBlogMenu.Name = "DeleteBlogMenu"
        Me.DeleteBlogMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.DeleteBlogMenu.Size = New System.Drawing.Size(204, 22)
        Me.DeleteBlogMenu.Text = "Delete Blog"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(201, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(201, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Image = CType(resources.GetObject("FindToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FindToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FindToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'OptionsMenu
        '
        Me.OptionsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LockToolStripMenuItem, Me.FutureDatesMenu, Me.ChangeFontMenu, Me.ToolStripSeparator2, Me.SyncToolStripMenuItem, Me.SystemToolStripMenuItem, Me.ModeToolStripMenuItem, Me.ToolStripSeparator4, Me.SettingsToolStripMenuItem})
        Me.OptionsMenu.Name = "OptionsMenu"
        Me.OptionsMenu.Size = New System.Drawing.Size(61, 20)
        Me.OptionsMenu.Text = "Options"
        '
        'LockToolStripMenuItem
        '
        Me.LockToolStripMenuItem.Image = CType(resources.GetObject("LockToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LockToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LockToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.LockToolStripMenuItem.Name = "LockToolStripMenuItem"
        Me.LockToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.LockToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.LockToolStripMenuItem.Text = "Lock"
        '
        'FutureDatesMenu
        '
        Me.FutureDatesMenu.Name = "FutureDatesMenu"
        Me.FutureDatesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.FutureDatesMenu.Size = New System.Drawing.Size(188, 22)
        Me.FutureDatesMenu.Text = "Future Dates"
        '
        'ChangeFontMenu
        '
        Me.ChangeFontMenu.Image = CType(resources.GetObject("ChangeFontMenu.Image"), System.Drawing.Image)
        Me.ChangeFontMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ChangeFontMenu.ImageTransparentColor = System.Drawing.Color.White
        Me.ChangeFontMenu.Name = "ChangeFontMenu"
        Me.ChangeFontMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ChangeFontMenu.Size = New System.Drawing.Size(188, 22)
        Me.ChangeFontMenu.Text = "Change Font"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(185, 6)
        '
        'SyncToolStripMenuItem
        '
        Me.SyncToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SyncNowToolStripMenuItem, Me.SyncOnExitToolStripMenuItem})
        Me.SyncToolStripMenuItem.Image = CType(resources.GetObject("SyncToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SyncToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SyncToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SyncToolStripMenuItem.Name = "SyncToolStripMenuItem"
        Me.SyncToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SyncToolStripMenuItem.Text = "Sync"
        '
        'SyncNowToolStripMenuItem
        '
        Me.SyncNowToolStripMenuItem.Image = CType(resources.GetObject("SyncNowToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SyncNowToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SyncNowToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SyncNowToolStripMenuItem.Name = "SyncNowToolStripMenuItem"
        Me.SyncNowToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SyncNowToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SyncNowToolStripMenuItem.Text = "Sync Now"
        '
        'SyncOnExitToolStripMenuItem
        '
        Me.SyncOnExitToolStripMenuItem.CheckOnClick = True
        Me.SyncOnExitToolStripMenuItem.Name = "SyncOnExitToolStripMenuItem"
        Me.SyncOnExitToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SyncOnExitToolStripMenuItem.Text = "Sync on Exit"
        '
        'SystemToolStripMenuItem
        '
        Me.SystemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupToolStripMenuItem, Me.RestoreToolStripMenuItem, Me.ToolStripSeparator12, Me.DeleteAllBlogsToolStripMenuItem})
        Me.SystemToolStripMenuItem.Image = CType(resources.GetObject("SystemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SystemToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SystemToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SystemToolStripMenuItem.Name = "SystemToolStripMenuItem"
        Me.SystemToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SystemToolStripMenuItem.Text = "System"
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Image = CType(resources.GetObject("BackupToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BackupToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BackupToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.BackupToolStripMenuItem.Text = "Backup"
        '
        'RestoreToolStripMenuItem
        '
        Me.RestoreToolStripMenuItem.Image = CType(resources.GetObject("RestoreToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RestoreToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RestoreToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
        Me.RestoreToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RestoreToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.RestoreToolStripMenuItem.Text = "Restore"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(200, 6)
        '
        'DeleteAllBlogsToolStripMenuItem
        '
        Me.DeleteAllBlogsToolStripMenuItem.Name = "DeleteAllBlogsToolStripMenuItem"
        Me.DeleteAllBlogsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.DeleteAllBlogsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.DeleteAllBlogsToolStripMenuItem.Text = "Delete All Blogs"
        '
        'ModeToolStripMenuItem
        '
        Me.ModeToolStripMenuItem.Image = CType(resources.GetObject("ModeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModeToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ModeToolStripMenuItem.Name = "ModeToolStripMenuItem"
        Me.ModeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ModeToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ModeToolStripMenuItem.Text = "Switch Mode"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(185, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetPasswordToolStripMenuItem, Me.ResetMyDiaryToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Image = CType(resources.GetObject("SettingsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SettingsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SettingsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SettingsToolStripMenuItem.Text = "Administrator"
        '
        'ResetPasswordToolStripMenuItem
        '
        Me.ResetPasswordToolStripMenuItem.Image = CType(resources.GetObject("ResetPasswordToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ResetPasswordToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ResetPasswordToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ResetPasswordToolStripMenuItem.Name = "ResetPasswordToolStripMenuItem"
        Me.ResetPasswordToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ResetPasswordToolStripMenuItem.Text = "Reset Password"
        '
        'ResetMyDiaryToolStripMenuItem
        '
        Me.ResetMyDiaryToolStripMenuItem.Image = CType(resources.GetObject("ResetMyDiaryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ResetMyDiaryToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ResetMyDiaryToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ResetMyDiaryToolStripMenuItem.Name = "ResetMyDiaryToolStripMenuItem"
        Me.ResetMyDiaryToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ResetMyDiaryToolStripMenuItem.Text = "Reset myDiary"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.AboutMyDiaryToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Image = CType(resources.GetObject("ContentsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContentsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ContentsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ContentsToolStripMenuItem.Text = "Contents"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Image = CType(resources.GetObject("CheckForUpdatesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckForUpdatesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CheckForUpdatesToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates..."
        '
        'AboutMyDiaryToolStripMenuItem
        '
        Me.AboutMyDiaryToolStripMenuItem.Image = CType(resources.GetObject("AboutMyDiaryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutMyDiaryToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AboutMyDiaryToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.AboutMyDiaryToolStripMenuItem.Name = "AboutMyDiaryToolStripMenuItem"
        Me.AboutMyDiaryToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.AboutMyDiaryToolStripMenuItem.Text = "About myDiary"
        '
        'lblDate
        '
        Me.lblDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDate.AutoSize = True
        Me.lblDate.Enabled = False
        Me.lblDate.Location = New System.Drawing.Point(129, 194)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(28, 13)
        Me.lblDate.TabIndex = 5
        Me.lblDate.Text = "date"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblOpInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 469)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(308, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblOpInfo
        '
        Me.lblOpInfo.Name = "lblOpInfo"
        Me.lblOpInfo.Size = New System.Drawing.Size(39, 17)
        Me.lblOpInfo.Text = "Ready"
        '
        'fontsList
        '
        Me.fontsList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fontsList.FormattingEnabled = True
        Me.fontsList.Location = New System.Drawing.Point(2, 1)
        Me.fontsList.Name = "fontsList"
        Me.fontsList.Size = New System.Drawing.Size(226, 21)
        Me.fontsList.TabIndex = 8
        '
        'fontSize
        '
        Me.fontSize.FormattingEnabled = True
        Me.fontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "15", "16"})
        Me.fontSize.Location = New System.Drawing.Point(229, 1)
        Me.fontSize.Name = "fontSize"
        Me.fontSize.Size = New System.Drawing.Size(78, 21)
        Me.fontSize.TabIndex = 9
        '
        'lblnavDate
        '
        Me.lblnavDate.AutoSize = True
        Me.lblnavDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnavDate.ForeColor = System.Drawing.Color.White
        Me.lblnavDate.Location = New System.Drawing.Point(48, 5)
        Me.lblnavDate.Name = "lblnavDate"
        Me.lblnavDate.Size = New System.Drawing.Size(58, 16)
        Me.lblnavDate.TabIndex = 2
        Me.lblnavDate.Text = "00/00/00"
        Me.ToolTip1.SetToolTip(Me.lblnavDate, "Click to close")
        '
        'navNextBtn
        '
        Me.navNextBtn.Location = New System.Drawing.Point(146, 1)
        Me.navNextBtn.Name = "navNextBtn"
        Me.navNextBtn.Size = New System.Drawing.Size(19, 24)
        Me.navNextBtn.TabIndex = 1
        Me.navNextBtn.Text = ">"
        Me.ToolTip1.SetToolTip(Me.navNextBtn, "Next blog")
        Me.navNextBtn.UseVisualStyleBackColor = True
        '
        'navPrevBtn
        '
        Me.navPrevBtn.FlatAppearance.BorderSize = 0
        Me.navPrevBtn.Location = New System.Drawing.Point(0, 1)
        Me.navPrevBtn.Name = "navPrevBtn"
        Me.navPrevBtn.Size = New System.Drawing.Size(19, 24)
        Me.navPrevBtn.TabIndex = 0
        Me.navPrevBtn.Text = "<"
        Me.ToolTip1.SetToolTip(Me.navPrevBtn, "Previous blog")
        Me.navPrevBtn.UseVisualStyleBackColor = True
        '
        'btnPBlog
        '
        Me.btnPBlog.FlatAppearance.BorderSize = 0
        Me.btnPBlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPBlog.Location = New System.Drawing.Point(81, 185)
        Me.btnPBlog.Name = "btnPBlog"
        Me.btnPBlog.Size = New System.Drawing.Size(19, 30)
        Me.btnPBlog.TabIndex = 21
        Me.btnPBlog.Text = "<"
        Me.ToolTip1.SetToolTip(Me.btnPBlog, "Previous Blog")
        Me.btnPBlog.UseVisualStyleBackColor = True
        '
        'btnNBlog
        '
        Me.btnNBlog.FlatAppearance.BorderSize = 0
        Me.btnNBlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNBlog.Location = New System.Drawing.Point(207, 185)
        Me.btnNBlog.Name = "btnNBlog"
        Me.btnNBlog.Size = New System.Drawing.Size(19, 30)
        Me.btnNBlog.TabIndex = 21
        Me.btnNBlog.Text = ">"
        Me.ToolTip1.SetToolTip(Me.btnNBlog, "Next Blog")
        Me.btnNBlog.UseVisualStyleBackColor = True
        '
        'btnTime
        '
        Me.btnTime.BackColor = System.Drawing.SystemColors.Control
        Me.btnTime.Image = CType(resources.GetObject("btnTime.Image"), System.Drawing.Image)
        Me.btnTime.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTime.Location = New System.Drawing.Point(0, 185)
        Me.btnTime.Name = "btnTime"
        Me.btnTime.Size = New System.Drawing.Size(81, 30)
        Me.btnTime.TabIndex = 4
        Me.btnTime.Text = "   Time"
        Me.ToolTip1.SetToolTip(Me.btnTime, "Insert current time into blog")
        Me.btnTime.UseVisualStyleBackColor = False
        '
        'btnRefreshCal
        '
        Me.btnRefreshCal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefreshCal.BackColor = System.Drawing.SystemColors.Control
        Me.btnRefreshCal.Image = CType(resources.GetObject("btnRefreshCal.Image"), System.Drawing.Image)
        Me.btnRefreshCal.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnRefreshCal.Location = New System.Drawing.Point(227, 185)
        Me.btnRefreshCal.Name = "btnRefreshCal"
        Me.btnRefreshCal.Size = New System.Drawing.Size(81, 30)
        Me.btnRefreshCal.TabIndex = 3
        Me.btnRefreshCal.Text = "   Refresh"
        Me.ToolTip1.SetToolTip(Me.btnRefreshCal, "Refresh calendar")
        Me.btnRefreshCal.UseVisualStyleBackColor = False
        '
        'navPanel
        '
        Me.navPanel.AllowDrop = True
        Me.navPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.navPanel.Controls.Add(Me.lblnavDate)
        Me.navPanel.Controls.Add(Me.navNextBtn)
        Me.navPanel.Controls.Add(Me.navPrevBtn)
        Me.navPanel.Location = New System.Drawing.Point(81, 263)
        Me.navPanel.Name = "navPanel"
        Me.navPanel.Size = New System.Drawing.Size(165, 26)
        Me.navPanel.TabIndex = 15
        Me.navPanel.Visible = False
        '
        'HideFontTimer
        '
        Me.HideFontTimer.Interval = 5000
        '
        'OtherCapDialog
        '
        Me.OtherCapDialog.FileName = "OpenFileDialog1"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.ForeColor = System.Drawing.Color.White
        Me.txtTitle.Location = New System.Drawing.Point(0, 215)
        Me.txtTitle.Multiline = True
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(307, 23)
        Me.txtTitle.TabIndex = 12
        '
        'txtBlog
        '
        Me.txtBlog.AcceptsTab = True
        Me.txtBlog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBlog.CausesValidation = False
        Me.txtBlog.ContextMenuStrip = Me.RightClickMenu
        Me.txtBlog.Location = New System.Drawing.Point(0, 237)
        Me.txtBlog.Name = "txtBlog"
        Me.txtBlog.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtBlog.Size = New System.Drawing.Size(307, 209)
        Me.txtBlog.TabIndex = 13
        Me.txtBlog.Text = ""
        '
        'RightClickMenu
        '
        Me.RightClickMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ppmenuToday, Me.ppmenuRefresh, Me.DeleteBlogToolStripMenuItem, Me.ToolStripSeparator6, Me.menuNavBtns, Me.ppmenuSwitchMode, Me.ToolStripSeparator9, Me.PopupMenu_Cut, Me.PopupMenu_Copy, Me.PopupMenu_Paste, Me.ToolStripSeparator10, Me.PopupMenu_SelectAll, Me.ToolStripSeparator11, Me.PopupMenu_Find})
        Me.RightClickMenu.Name = "RightClickMenu"
        Me.RightClickMenu.Size = New System.Drawing.Size(144, 248)
        '
        'ppmenuToday
        '
        Me.ppmenuToday.Image = CType(resources.GetObject("ppmenuToday.Image"), System.Drawing.Image)
        Me.ppmenuToday.ImageTransparentColor = System.Drawing.Color.White
        Me.ppmenuToday.Name = "ppmenuToday"
        Me.ppmenuToday.Size = New System.Drawing.Size(143, 22)
        Me.ppmenuToday.Text = "Today"
        '
        'ppmenuRefresh
        '
        Me.ppmenuRefresh.Image = CType(resources.GetObject("ppmenuRefresh.Image"), System.Drawing.Image)
        Me.ppmenuRefresh.ImageTransparentColor = System.Drawing.Color.White
        Me.ppmenuRefresh.Name = "ppmenuRefresh"
        Me.ppmenuRefresh.Size = New System.Drawing.Size(143, 22)
        Me.ppmenuRefresh.Text = "Refresh"
        '
        'DeleteBlogToolStripMenuItem
        '
        Me.DeleteBlogToolStripMenuItem.Image = CType(resources.GetObject("DeleteBlogToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteBlogToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.DeleteBlogToolStripMenuItem.Name = "DeleteBlogToolStripMenuItem"
        Me.DeleteBlogToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.DeleteBlogToolStripMenuItem.Text = "Delete Blog"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(140, 6)
        '
        'menuNavBtns
        '
        Me.menuNavBtns.CheckOnClick = True
        Me.menuNavBtns.Image = CType(resources.GetObject("menuNavBtns.Image"), System.Drawing.Image)
        Me.menuNavBtns.ImageTransparentColor = System.Drawing.Color.White
        Me.menuNavBtns.Name = "menuNavBtns"
        Me.menuNavBtns.Size = New System.Drawing.Size(143, 22)
        Me.menuNavBtns.Text = "Navigation"
        '
        'ppmenuSwitchMode
        '
        Me.ppmenuSwitchMode.Image = CType(resources.GetObject("ppmenuSwitchMode.Image"), System.Drawing.Image)
        Me.ppmenuSwitchMode.ImageTransparentColor = System.Drawing.Color.White
        Me.ppmenuSwitchMode.Name = "ppmenuSwitchMode"
        Me.ppmenuSwitchMode.Size = New System.Drawing.Size(143, 22)
        Me.ppmenuSwitchMode.Text = "Switch Mode"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(140, 6)
        '
        'PopupMenu_Cut
        '
        Me.PopupMenu_Cut.Image = CType(resources.GetObject("PopupMenu_Cut.Image"), System.Drawing.Image)
        Me.PopupMenu_Cut.Name = "PopupMenu_Cut"
        Me.PopupMenu_Cut.Size = New System.Drawing.Size(143, 22)
        Me.PopupMenu_Cut.Text = "Cut"
        '
        'PopupMenu_Copy
        '
        Me.PopupMenu_Copy.Image = CType(resources.GetObject("PopupMenu_Copy.Image"), System.Drawing.Image)
        Me.PopupMenu_Copy.Name = "PopupMenu_Copy"
        Me.PopupMenu_Copy.Size = New System.Drawing.Size(143, 22)
        Me.PopupMenu_Copy.Text = "Copy"
        '
        'PopupMenu_Paste
        '
        Me.PopupMenu_Paste.Image = CType(resources.GetObject("PopupMenu_Paste.Image"), System.Drawing.Image)
        Me.PopupMenu_Paste.Name = "PopupMenu_Paste"
        Me.PopupMenu_Paste.Size = New System.Drawing.Size(143, 22)
        Me.PopupMenu_Paste.Text = "Paste"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(140, 6)
        '
        'PopupMenu_SelectAll
        '
        Me.PopupMenu_SelectAll.Name = "PopupMenu_SelectAll"
        Me.PopupMenu_SelectAll.Size = New System.Drawing.Size(143, 22)
        Me.PopupMenu_SelectAll.Text = "Select All"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(140, 6)
        '
        'PopupMenu_Find
        '
        Me.PopupMenu_Find.Image = CType(resources.GetObject("PopupMenu_Find.Image"), System.Drawing.Image)
        Me.PopupMenu_Find.Name = "PopupMenu_Find"
        Me.PopupMenu_Find.Size = New System.Drawing.Size(143, 22)
        Me.PopupMenu_Find.Text = "Find"
        '
        'navTimer
        '
        Me.navTimer.Interval = 200
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(227, 160)
        Me.Panel1.TabIndex = 17
        '
        'changeFontPanel
        '
        Me.changeFontPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.changeFontPanel.Controls.Add(Me.fontsList)
        Me.changeFontPanel.Controls.Add(Me.fontSize)
        Me.changeFontPanel.Location = New System.Drawing.Point(-1, 445)
        Me.changeFontPanel.Name = "changeFontPanel"
        Me.changeFontPanel.Size = New System.Drawing.Size(308, 25)
        Me.changeFontPanel.TabIndex = 22
        Me.changeFontPanel.Visible = False
        '
        'lblPsswdIntro
        '
        Me.lblPsswdIntro.AutoSize = True
        Me.lblPsswdIntro.BackColor = System.Drawing.Color.Transparent
        Me.lblPsswdIntro.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPsswdIntro.Location = New System.Drawing.Point(0, 0)
        Me.lblPsswdIntro.Name = "lblPsswdIntro"
        Me.lblPsswdIntro.Size = New System.Drawing.Size(55, 13)
        Me.lblPsswdIntro.TabIndex = 1
        Me.lblPsswdIntro.Text = "Welcome!"
        '
        'PsswdCaller
        '
        Me.PsswdCaller.AutoSize = True
        Me.PsswdCaller.Location = New System.Drawing.Point(288, 0)
        Me.PsswdCaller.Name = "PsswdCaller"
        Me.PsswdCaller.Size = New System.Drawing.Size(19, 13)
        Me.PsswdCaller.TabIndex = 10
        Me.PsswdCaller.Text = "??"
        Me.PsswdCaller.Visible = False
        '
        'txtPsswd
        '
        Me.txtPsswd.BackColor = System.Drawing.SystemColors.Window
        Me.txtPsswd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsswd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPsswd.Location = New System.Drawing.Point(81, 192)
        Me.txtPsswd.Name = "txtPsswd"
        Me.txtPsswd.Size = New System.Drawing.Size(144, 22)
        Me.txtPsswd.TabIndex = 1
        Me.txtPsswd.UseSystemPasswordChar = True
        '
        'PsswdPanel
        '
        Me.PsswdPanel.BackColor = System.Drawing.Color.White
        Me.PsswdPanel.Controls.Add(Me.SkinPixBox)
        Me.PsswdPanel.Controls.Add(Me.txtPsswd)
        Me.PsswdPanel.Controls.Add(Me.PsswdCaller)
        Me.PsswdPanel.Controls.Add(Me.lblPsswdIntro)
        Me.PsswdPanel.Controls.Add(Me.myDiaryLogoBox)
        Me.PsswdPanel.Location = New System.Drawing.Point(0, 24)
        Me.PsswdPanel.Name = "PsswdPanel"
        Me.PsswdPanel.Size = New System.Drawing.Size(307, 467)
        Me.PsswdPanel.TabIndex = 11
        '
        'SkinPixBox
        '
        Me.SkinPixBox.BackColor = System.Drawing.Color.Transparent
        Me.SkinPixBox.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SkinPixBox.ErrorImage = Nothing
        Me.SkinPixBox.InitialImage = CType(resources.GetObject("SkinPixBox.InitialImage"), System.Drawing.Image)
        Me.SkinPixBox.Location = New System.Drawing.Point(0, 216)
        Me.SkinPixBox.Name = "SkinPixBox"
        Me.SkinPixBox.Size = New System.Drawing.Size(307, 251)
        Me.SkinPixBox.TabIndex = 9
        Me.SkinPixBox.TabStop = False
        '
        'myDiaryLogoBox
        '
        Me.myDiaryLogoBox.Image = My.Resources.Resources.classic
        Me.myDiaryLogoBox.Location = New System.Drawing.Point(0, 0)
        Me.myDiaryLogoBox.Name = "myDiaryLogoBox"
        Me.myDiaryLogoBox.Size = New System.Drawing.Size(308, 467)
        Me.myDiaryLogoBox.TabIndex = 0
        Me.myDiaryLogoBox.TabStop = False
        '
        'lblroot
        '
        Me.lblroot.AutoSize = True
        Me.lblroot.Location = New System.Drawing.Point(2, 241)
        Me.lblroot.Name = "lblroot"
        Me.lblroot.Size = New System.Drawing.Size(13, 13)
        Me.lblroot.TabIndex = 23
        Me.lblroot.Text = "?"
        Me.lblroot.Visible = False
        '
        'BgArt
        '
        Me.BgArt.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.BgArt.ImageSize = New System.Drawing.Size(16, 16)
        Me.BgArt.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnFind
        '
        Me.btnFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind.Image = CType(resources.GetObject("btnFind.Image"), System.Drawing.Image)
        Me.btnFind.Location = New System.Drawing.Point(227, 24)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(80, 162)
        Me.btnFind.TabIndex = 16
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(308, 491)
        Me.Controls.Add(Me.lblroot)
        Me.Controls.Add(Me.PsswdPanel)
        Me.Controls.Add(Me.navPanel)
        Me.Controls.Add(Me.changeFontPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.btnTime)
        Me.Controls.Add(Me.btnRefreshCal)
        Me.Controls.Add(Me.DiaryCal)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtBlog)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnPBlog)
        Me.Controls.Add(Me.btnNBlog)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "myDiary"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.navPanel.ResumeLayout(False)
        Me.navPanel.PerformLayout()
        Me.RightClickMenu.ResumeLayout(False)
        Me.changeFontPanel.ResumeLayout(False)
        Me.PsswdPanel.ResumeLayout(False)
        Me.PsswdPanel.PerformLayout()
        CType(Me.SkinPixBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myDiaryLogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
