' The stand-in database that the test command starts, reached through LIS's own connection setting.
Module TestDatabase
    Function Execute(sql As String, ParamArray values() As Object) As Integer
        Using connection As New SqlConnection(Global.LIS.My.MySettings.Default.LISConnectionString)
            connection.Open()
            Using command As New SqlCommand(sql, connection)
                For i = 0 To values.Length - 1
                    Dim parameter = command.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                    If TypeOf values(i) Is Date Then parameter.SqlDbType = SqlDbType.Date
                Next
                Return command.ExecuteNonQuery()
            End Using
        End Using
    End Function

    ' Empties the tables, then adds the given books (BOOKID, BOOKNAME, AUTHOR triples).
    Sub Reset(ParamArray books() As Object)
        Execute("DELETE FROM RETURNSTATUS; DELETE FROM MEMBERINFO; DELETE FROM BOOKINFO")
        For i = 0 To books.Length - 1 Step 3
            Execute("INSERT INTO BOOKINFO (BOOKID, BOOKNAME, AUTHOR) VALUES (@p0, @p1, @p2)", books(i), books(i + 1), books(i + 2))
        Next
    End Sub
End Module
