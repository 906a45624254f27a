<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calculator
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
        Me.radioDateCmp1 = New System.Windows.Forms.RadioButton()
        Me.radioDateCmp2 = New System.Windows.Forms.RadioButton()
        Me.cmpDate1 = New System.Windows.Forms.DateTimePicker()
        Me.cmpDate2 = New System.Windows.Forms.DateTimePicker()
        Me.lblDifference = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'radioDateCmp1
        '
        Me.radioDateCmp1.AutoSize = True
        Me.radioDateCmp1.Checked = True
        Me.radioDateCmp1.Location = New System.Drawing.Point(12, 14)
        Me.radioDateCmp1.Name = "radioDateCmp1"
        Me.radioDateCmp1.Size = New System.Drawing.Size(50, 17)
        Me.radioDateCmp1.TabIndex = 0
        Me.radioDateCmp1.TabStop = True
        Me.radioDateCmp1.Text = "From"
        '
        'radioDateCmp2
        '
        Me.radioDateCmp2.AutoSize = True
        Me.radioDateCmp2.Location = New System.Drawing.Point(12, 44)
        Me.radioDateCmp2.Name = "radioDateCmp2"
        Me.radioDateCmp2.Size = New System.Drawing.Size(50, 17)
        Me.radioDateCmp2.TabIndex = 2
        Me.radioDateCmp2.Text = "To"
        '
        'cmpDate1
        '
        Me.cmpDate1.Location = New System.Drawing.Point(70, 12)
        Me.cmpDate1.Name = "cmpDate1"
        Me.cmpDate1.Size = New System.Drawing.Size(200, 20)
        Me.cmpDate1.TabIndex = 1
        '
        'cmpDate2
        '
        Me.cmpDate2.Location = New System.Drawing.Point(70, 42)
        Me.cmpDate2.Name = "cmpDate2"
        Me.cmpDate2.Size = New System.Drawing.Size(200, 20)
        Me.cmpDate2.TabIndex = 3
        '
        'lblDifference
        '
        Me.lblDifference.AutoSize = True
        Me.lblDifference.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDifference.Location = New System.Drawing.Point(70, 74)
        Me.lblDifference.Name = "lblDifference"
        Me.lblDifference.Size = New System.Drawing.Size(50, 18)
        Me.lblDifference.TabIndex = 4
        Me.lblDifference.Text = "0 days"
        '
        'Calculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 104)
        Me.Controls.Add(Me.lblDifference)
        Me.Controls.Add(Me.cmpDate2)
        Me.Controls.Add(Me.cmpDate1)
        Me.Controls.Add(Me.radioDateCmp2)
        Me.Controls.Add(Me.radioDateCmp1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Calculator"
        Me.ShowInTaskbar = False
        Me.Text = "Calculator"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radioDateCmp1 As System.Windows.Forms.RadioButton
    Friend WithEvents radioDateCmp2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmpDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmpDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDifference As System.Windows.Forms.Label
End Class
