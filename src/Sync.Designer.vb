<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sync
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sync))
        Me.syncInfo = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnSyncRetry = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Sync_FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblSync = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'syncInfo
        '
        Me.syncInfo.BackColor = System.Drawing.SystemColors.Desktop
        Me.syncInfo.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.syncInfo.Location = New System.Drawing.Point(-1, 48)
        Me.syncInfo.Multiline = True
        Me.syncInfo.Name = "syncInfo"
        Me.syncInfo.ReadOnly = True
        Me.syncInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.syncInfo.Size = New System.Drawing.Size(370, 89)
        Me.syncInfo.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(309, 142)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(58, 22)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Start"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnSyncRetry
        '
        Me.btnSyncRetry.Location = New System.Drawing.Point(249, 142)
        Me.btnSyncRetry.Name = "btnSyncRetry"
        Me.btnSyncRetry.Size = New System.Drawing.Size(58, 22)
        Me.btnSyncRetry.TabIndex = 5
        Me.btnSyncRetry.Text = "Retry"
        Me.btnSyncRetry.UseVisualStyleBackColor = True
        Me.btnSyncRetry.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(167, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Status:"
        '
        'lblSync
        '
        Me.lblSync.AutoSize = True
        Me.lblSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSync.Location = New System.Drawing.Point(135, 6)
        Me.lblSync.Name = "lblSync"
        Me.lblSync.Size = New System.Drawing.Size(101, 18)
        Me.lblSync.TabIndex = 7
        Me.lblSync.Text = "Synchronize"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(3, 142)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 22)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Help"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Sync
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 168)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblSync)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSyncRetry)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.syncInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Sync"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sync"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents syncInfo As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnSyncRetry As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Sync_FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblSync As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
