''' <summary>
''' A batch of statements whose values travel to the server as parameters (@p0, @p1, ...) rather
''' than inside the text. Exec runs the statements one by one in one committed transaction, as
''' da_ExecSQL runs a batch, so no request carries more parameters than its own statement; GetDS
''' reads a query as da_GetDS does. Both show an error in a message box.
''' </summary>
Public Class clsSqlBatch
    Private ReadOnly m_lstStatements As New List(Of String)
    Private ReadOnly m_lstValues As New List(Of Object)

    ''' <summary>Returns the parameter name that stands for the value in the text.</summary>
    Public Function P(ByVal pi_objValue As Object) As String
        m_lstValues.Add(If(pi_objValue Is Nothing, DBNull.Value, pi_objValue))
        Return "@p" & (m_lstValues.Count - 1)
    End Function

    Public Sub Add(ByVal pi_strQuery As String)
        m_lstStatements.Add(pi_strQuery)
    End Sub

    ''' <summary>A command for the text, with the parameters that the text names.</summary>
    Private Function NewCommand(ByVal pi_strQuery As String, ByVal pi_cn As SqlClient.SqlConnection) As SqlClient.SqlCommand
        Dim cmd As New SqlClient.SqlCommand(pi_strQuery, pi_cn)
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(pi_strQuery, "@p(\d+)\b")
            If Not cmd.Parameters.Contains(m.Value) Then cmd.Parameters.AddWithValue(m.Value, m_lstValues(CInt(m.Groups(1).Value)))
        Next
        Return cmd
    End Function

    ''' <summary>An empty batch returns True without opening a connection.</summary>
    Public Function Exec() As Boolean
        If m_lstStatements.Count = 0 Then Return True
        Dim cn As New SqlClient.SqlConnection(G_strConn)
        Dim sqlTran As SqlClient.SqlTransaction = Nothing
        Try
            cn.Open()
            sqlTran = cn.BeginTransaction
            ' A statement added as a batch joined by SQL_DELI goes one statement a request too.
            For Each strQuery As String In String.Join(SQL_DELI, m_lstStatements).Split({SQL_DELI}, StringSplitOptions.RemoveEmptyEntries)
                If Trim(strQuery) = "" Then Continue For
                Dim cmd As SqlClient.SqlCommand = NewCommand(strQuery, cn)
                cmd.Transaction = sqlTran
                cmd.CommandTimeout = 300
                cmd.ExecuteNonQuery()
            Next
            sqlTran.Commit()
            sqlTran = Nothing
            cn.Close()
            Return True
        Catch ex As Exception
            If sqlTran IsNot Nothing Then sqlTran.Rollback()
            cn.Close()
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>Reads the statements as one query; returns Nothing after an error.</summary>
    Public Function GetDS() As DataSet
        Dim dts As New DataSet
        Dim cn As New SqlClient.SqlConnection(G_strConn)
        Dim dta As New SqlClient.SqlDataAdapter(NewCommand(String.Join(SQL_DELI, m_lstStatements), cn))
        Try
            dta.FillSchema(dts, SchemaType.Source)
            dta.SelectCommand.CommandTimeout = 3600
            dts.EnforceConstraints = False
            dts.Tables(0).PrimaryKey = Nothing
            dta.Fill(dts)
            cn.Close()
            Return dts
        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return Nothing
        End Try
    End Function
End Class
