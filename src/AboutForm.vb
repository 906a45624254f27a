'Help > About myDiary. lblBetaVersion is "Beta <number>": Check for Updates compares that number.
Public Class AboutForm
End Class
