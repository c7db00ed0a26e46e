Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The page's SQLite database. The connection string is "EyeExam" in web.config; environment
    ''' variables in it (%EYEEXAM_DB%) are expanded, so the start command chooses the file.
    ''' </summary>
    Friend Module Database

        Function Open() As SqliteConnection
            Dim connection As New SqliteConnection(Environment.ExpandEnvironmentVariables(
                ConfigurationManager.ConnectionStrings("EyeExam").ConnectionString))
            connection.Open()
            Return connection
        End Function

        ''' <summary>A command whose parameters take the values in pairs: name, value, name, value...
        ''' An empty string or Nothing is stored as NULL.</summary>
        Function Command(connection As SqliteConnection, sql As String, ParamArray nameValues As Object()) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, connection)
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                AddParameter(cmd, CStr(nameValues(i)), nameValues(i + 1))
            Next
            Return cmd
        End Function

        Sub AddParameter(cmd As SqliteCommand, name As String, value As Object)
            If value Is Nothing OrElse TypeOf value Is String AndAlso CStr(value) = "" Then value = DBNull.Value
            cmd.Parameters.AddWithValue(name, value)
        End Sub

        Function Fill(sql As String, ParamArray nameValues As Object()) As DataTable
            Dim table As New DataTable
            Using connection = Open(), adapter As New SqliteDataAdapter(Command(connection, sql, nameValues))
                adapter.Fill(table)
            End Using
            Return table
        End Function

    End Module

End Namespace
