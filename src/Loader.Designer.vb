<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Loader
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
        Me.initProg = New System.Windows.Forms.ProgressBar()
        Me.lblIntro = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'initProg
        '
        Me.initProg.Location = New System.Drawing.Point(12, 35)
        Me.initProg.Name = "initProg"
        Me.initProg.Size = New System.Drawing.Size(270, 20)
        Me.initProg.TabIndex = 0
        '
        'lblIntro
        '
        Me.lblIntro.AutoSize = True
        Me.lblIntro.Location = New System.Drawing.Point(12, 12)
        Me.lblIntro.Name = "lblIntro"
        Me.lblIntro.Size = New System.Drawing.Size(120, 13)
        Me.lblIntro.TabIndex = 1
        Me.lblIntro.Text = "Moving your blogs..."
        '
        'Loader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 67)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblIntro)
        Me.Controls.Add(Me.initProg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Loader"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "myDiary"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents initProg As System.Windows.Forms.ProgressBar
    Friend WithEvents lblIntro As System.Windows.Forms.Label
End Class
