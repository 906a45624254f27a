Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents DeleteBlogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents navPanel As System.Windows.Forms.Panel
    Friend WithEvents lblnavDate As System.Windows.Forms.Label
    Friend WithEvents navNextBtn As System.Windows.Forms.Button
    Friend WithEvents navPrevBtn As System.Windows.Forms.Button
    Friend WithEvents navTimer As System.Windows.Forms.Timer
    Friend WithEvents ppmenuRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ppmenuSwitchMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkinsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents CalculatorMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteBlogMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavNextBlog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavPrevBlog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPBlog As System.Windows.Forms.Button
    Friend WithEvents btnNBlog As System.Windows.Forms.Button
    Friend WithEvents changeFontPanel As System.Windows.Forms.Panel
    Friend WithEvents SkinPixBox As System.Windows.Forms.PictureBox
    Friend WithEvents myDiaryLogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents lblPsswdIntro As System.Windows.Forms.Label
    Friend WithEvents PsswdCaller As System.Windows.Forms.Label
    Friend WithEvents txtPsswd As System.Windows.Forms.TextBox
    Friend WithEvents PsswdPanel As System.Windows.Forms.Panel
    Friend WithEvents lblroot As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PopupMenu_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PopupMenu_SelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PopupMenu_Find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator

End Class
