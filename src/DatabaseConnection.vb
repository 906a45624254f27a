Imports System.Data.SQLite

'Connection to one of myDiary's SQLite files (the diary's ApplicationData.myd or a backup .myd),
'opened with the file's password. Values are passed as parameters and stand in the SQL as "?".
Public Class DatabaseConnection

    Private ReadOnly conn As SQLiteConnection

    Public Sub New(ByVal file As String, ByVal password As String)
        Dim settings As New SQLiteConnectionStringBuilder()
        settings.DataSource = file
        If password <> "" Then settings.Password = password
        conn = New SQLiteConnection(settings.ToString())
        conn.Open()
        'The diary's SQL writes its text values in double quotes, which this SQLite build
        'accepts only when asked to
        conn.SetConfigurationOption(SQLiteConfigDbOpsEnum.SQLITE_DBCONFIG_DQS_DML, True)
        'A wrong password (or a file that is no database) still opens; its first read fails.
        'The connection is then closed, which is how callers tell "Invalid Password!".
        Try
            getSingleRecord("select count(*) from sqlite_master")
        Catch ex As SQLiteException
            conn.Close()
        End Try
    End Sub

    Public ReadOnly Property Connection() As SQLiteConnection
        Get
            Return conn
        End Get
    End Property

    Private Function command(ByVal sql As String, ByVal values() As Object) As SQLiteCommand
        Dim cmd As New SQLiteCommand(sql, conn)
        For Each value As Object In values
            cmd.Parameters.Add(New SQLiteParameter() With {.Value = value})
        Next
        Return cmd
    End Function

    Public Sub execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using cmd As SQLiteCommand = command(sql, values)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function isEmpty(ByVal table As String) As Boolean
        Return CInt(getSingleRecord("select count(*) from " & table)) = 0
    End Function

    'First column of the first row; an empty string when there is none.
    Public Function getSingleRecord(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cmd As SQLiteCommand = command(sql, values)
            Dim result As Object = cmd.ExecuteScalar()
            If result Is Nothing OrElse IsDBNull(result) Then Return ""
            Return result
        End Using
    End Function

    'Fills record with the columns of the first row.
    Public Sub getMultiRecord(ByVal sql As String, ByVal record() As String, ByVal ParamArray values() As Object)
        Using cmd As SQLiteCommand = command(sql, values)
            Using reader As SQLiteDataReader = cmd.ExecuteReader()
                If reader.Read() Then
                    For i As Integer = 0 To Math.Min(reader.FieldCount, record.Length) - 1
                        record(i) = Convert.ToString(reader(i))
                    Next
                End If
            End Using
        End Using
    End Sub

    'Every row, each as an array of its columns.
    Public Function getRows(ByVal sql As String, ByVal ParamArray values() As Object) As Object()
        Dim rows As New List(Of Object)
        Using cmd As SQLiteCommand = command(sql, values)
            Using reader As SQLiteDataReader = cmd.ExecuteReader()
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    rows.Add(row)
                End While
            End Using
        End Using
        Return rows.ToArray()
    End Function
End Class
