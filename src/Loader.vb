'Progress window shown while data is moved: the old version's transfer, Backup and Restore.
Public Class Loader
End Class
