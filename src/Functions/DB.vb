' Runs raw SQL text through either SqlClient or OLE DB. The query helpers fill a DataSet through a
' data adapter and return its first table. The non-query helpers open a connection, run the
' command and close it. Each call builds its own connection from the string it is given, so no
' state is shared between calls.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Namespace Functions
Module DB

    Friend Function ReturnQuery(ByVal conString As String, ByVal sqlString As String) As DataTable
        Dim da As New SqlDataAdapter("", conString)
        Dim ds As New DataSet("RSet")

        da.SelectCommand.CommandText = sqlString
        da.Fill(ds)

        Return ds.Tables(0)

    End Function

    Friend Sub ExecuteNoQuery(ByVal conString As String, ByVal sqlString As String)
        Dim cmd As SqlCommand
        Dim con As New SqlConnection(conString)

        ' Open sits outside Try, so a failed open never reaches Close; once the connection is
        ' open, Finally closes it even if the command throws.
        con.Open()
        Try
            cmd = New SqlCommand(sqlString, con)
            cmd.ExecuteNonQuery()
        Finally
            con.Close()
        End Try

    End Sub

    Friend Function OleReturnQuery(ByVal conString As String, ByVal sqlString As String) As DataTable
        Dim da As New OleDbDataAdapter("", conString)
        Dim ds As New DataSet("RSet")

        da.SelectCommand.CommandText = sqlString
        da.Fill(ds)

        Return ds.Tables(0)

    End Function

    Friend Sub OleExecuteNoQuery(ByVal conString As String, ByVal sqlString As String)
        Dim cmd As OleDbCommand
        Dim con As New OleDbConnection(conString)

        con.Open()
        Try
            cmd = New OleDbCommand(sqlString, con)
            cmd.ExecuteNonQuery()
        Finally
            con.Close()
        End Try

    End Sub

End Module
End Namespace
