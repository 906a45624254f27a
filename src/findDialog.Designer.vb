<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class findDialog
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
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.txtSearchOpts = New System.Windows.Forms.ComboBox()
        Me.btnFindNow = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(12, 12)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(260, 20)
        Me.txtSearch.TabIndex = 0
        '
        'txtSearchOpts
        '
        Me.txtSearchOpts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSearchOpts.Items.AddRange(New Object() {"Current Blog", "Current Month", "Current Year", "All Blogs", "Blog Titles"})
        Me.txtSearchOpts.Location = New System.Drawing.Point(12, 40)
        Me.txtSearchOpts.Name = "txtSearchOpts"
        Me.txtSearchOpts.Size = New System.Drawing.Size(180, 21)
        Me.txtSearchOpts.TabIndex = 1
        '
        'btnFindNow
        '
        Me.btnFindNow.Location = New System.Drawing.Point(197, 39)
        Me.btnFindNow.Name = "btnFindNow"
        Me.btnFindNow.Size = New System.Drawing.Size(75, 23)
        Me.btnFindNow.TabIndex = 2
        Me.btnFindNow.Text = "Find"
        '
        'findDialog
        '
        Me.AcceptButton = Me.btnFindNow
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 73)
        Me.Controls.Add(Me.btnFindNow)
        Me.Controls.Add(Me.txtSearchOpts)
        Me.Controls.Add(Me.txtSearch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "findDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchOpts As System.Windows.Forms.ComboBox
    Friend WithEvents btnFindNow As System.Windows.Forms.Button
End Class
