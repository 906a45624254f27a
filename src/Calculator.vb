'Date calculator (Diary > Calculator): the days between two dates. The calendar of Form1 fills
'the date whose radio button is checked.
Public Class Calculator

    Private Sub cmpDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmpDate1.ValueChanged, cmpDate2.ValueChanged, MyBase.Load
        Dim days As Long = Math.Abs(DateDiff(DateInterval.Day, cmpDate1.Value.Date, cmpDate2.Value.Date))
        lblDifference.Text = days.ToString & If(days = 1, " day", " days")
    End Sub
End Class
