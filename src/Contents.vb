'Help > Contents: a short guide to the diary's menus.
Public Class Contents
End Class
