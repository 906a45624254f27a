<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Contents
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtHelp = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtHelp
        '
        Me.txtHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelp.TabIndex = 0
        Me.txtHelp.Text = "myDiary keeps one blog a day, locked with your password." & vbCrLf & vbCrLf & _
            "Pick a date on the calendar, type a title and your blog; it is saved as you leave the page." & vbCrLf & vbCrLf & _
            "Diary: Wallpaper and Face Caps (on the password screen), myLife (all your blogs in one web page), Calculator (days between two dates), Blog Items (insert or discard images), Exit." & vbCrLf & vbCrLf & _
            "Edit: Undo, Redo, Cut, Copy, Paste, Today, Next Blog, Previous Blog, Insert Time, Refresh Calendar, Delete Blog, Select All, Find." & vbCrLf & vbCrLf & _
            "Options: Lock, Future Dates, Change Font, Sync (with the Linux copy of myDiary), System (Backup, Restore, Delete All Blogs), Switch Mode, Administrator (Reset Password, Reset myDiary)." & vbCrLf & vbCrLf & _
            "Help: Contents, Check for Updates, About myDiary."
        '
        'Contents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 300)
        Me.Controls.Add(Me.txtHelp)
        Me.Name = "Contents"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "myDiary Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
End Class
