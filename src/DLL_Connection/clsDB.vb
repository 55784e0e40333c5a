Imports Mono.Data.Sqlite

Namespace Global.DLL_Connection
    Public Class clsDB
        Inherits DataTable

        ''' <summary>
        ''' Read when each instance is created, so a later change to DICT_DB does not affect an
        ''' instance that already exists.
        ''' </summary>
        Public Connection As New SqliteConnection(Environment.GetEnvironmentVariable("DICT_DB"))

        Sub New()
        End Sub

        Sub New(ByVal poQuery As Object())
            setClsDB(poQuery, Connection, True)
        End Sub

        ''' <summary>
        ''' Element 0 of poQuery is the SQL text; each later element is bound, in order, to the next
        ''' ? placeholder.
        ''' </summary>
        Public Sub setClsDB(ByVal poQuery As Object(), ByVal poConn As SqliteConnection, ByVal pbClose As Boolean)
            Dim cmd As New SqliteCommand(poQuery(0), poConn)
            For i = 1 To UBound(poQuery)
                cmd.Parameters.AddWithValue(Nothing, poQuery(i))
            Next
            If poConn.State <> ConnectionState.Open Then poConn.Open()
            Load(cmd.ExecuteReader())
            ' Passing False leaves the connection open for further queries by the caller.
            If pbClose Then poConn.Close()
        End Sub

        Public Function sExReader(ByVal poQuery As Object(), ByVal psField As String) As String
            setClsDB(poQuery, Connection, True)
            Return Rows(0)(psField)
        End Function
    End Class
End Namespace
