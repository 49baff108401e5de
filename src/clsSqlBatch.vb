Imports System.Data.SqlClient
''' <summary>
''' A batch of statements whose values travel to the server as parameters (@p0, @p1, ...) rather
''' than inside the text. Exec runs it as one committed transaction as da_ExecSQL does, GetDS reads
''' it as da_GetDS does; both show an error in a message box.
''' </summary>
Public Class clsSqlBatch
    Private m_strSQL As String = ""
    Private ReadOnly m_lstValues As New List(Of Object)

    ''' <summary>Returns the parameter name that stands for the value in the text.</summary>
    Public Function P(ByVal pi_objValue As Object) As String
        m_lstValues.Add(If(pi_objValue Is Nothing, DBNull.Value, pi_objValue))
        Return "@p" & (m_lstValues.Count - 1)
    End Function

    ''' <summary>Adds a statement, with SQL_DELI between statements.</summary>
    Public Sub Add(ByVal pi_strQuery As String)
        m_strSQL &= IIf(m_strSQL = "", "", SQL_DELI) & pi_strQuery
    End Sub

    Private Function NewCommand(ByVal pi_cn As SqlConnection) As SqlCommand
        Dim cmd As New SqlCommand(m_strSQL, pi_cn)
        For i As Integer = 0 To m_lstValues.Count - 1
            cmd.Parameters.AddWithValue("@p" & i, m_lstValues(i))
        Next
        Return cmd
    End Function

    ''' <summary>An empty batch returns True without opening a connection.</summary>
    Public Function Exec() As Boolean
        If m_strSQL = "" Then Return True
        Dim cn As New SqlConnection(G_strConn)
        Dim sqlTran As SqlTransaction = Nothing
        Try
            cn.Open()
            sqlTran = cn.BeginTransaction
            Dim cmd As SqlCommand = NewCommand(cn)
            cmd.Transaction = sqlTran
            cmd.CommandTimeout = 300
            cmd.ExecuteNonQuery()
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

    ''' <summary>Returns Nothing after an error.</summary>
    Public Function GetDS() As DataSet
        Dim dts As New DataSet
        Dim cn As New SqlConnection(G_strConn)
        Dim dta As New SqlDataAdapter(NewCommand(cn))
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
