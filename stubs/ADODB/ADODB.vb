' Stands in for the ADODB library (ActiveX Data Objects interop): an in-memory Recordset whose
' rows live in a DataTable, and a Connection that runs SQL through System.Data.SqlClient.
Imports System.Data.Common
Imports System.Data.SqlClient

Public Enum DataTypeEnum
    adEmpty = 0
    adSmallInt = 2
    adInteger = 3
    adSingle = 4
    adDouble = 5
    adCurrency = 6
    adDate = 7
    adBoolean = 11
    adVariant = 12
    adDecimal = 14
    adTinyInt = 16
    adUnsignedTinyInt = 17
    adUnsignedSmallInt = 18
    adUnsignedInt = 19
    adBigInt = 20
    adUnsignedBigInt = 21
    adGUID = 72
    adBinary = 128
    adChar = 129
    adNumeric = 131
    adDBTimeStamp = 135
    adVarChar = 200
    adVarWChar = 202
    adVarBinary = 204
End Enum

Public Enum CursorLocationEnum
    adUseServer = 2
    adUseClient = 3
End Enum

<Flags>
Public Enum FieldAttributeEnum
    adFldUnspecified = -1
    adFldUpdatable = 4
    adFldFixed = 16
    adFldIsNullable = 32
    adFldMayBeNull = 64
End Enum

Public Enum CursorTypeEnum
    adOpenUnspecified = -1
    adOpenForwardOnly = 0
    adOpenKeyset = 1
    adOpenDynamic = 2
    adOpenStatic = 3
End Enum

Public Enum LockTypeEnum
    adLockUnspecified = -1
    adLockReadOnly = 1
    adLockPessimistic = 2
    adLockOptimistic = 3
    adLockBatchOptimistic = 4
End Enum

Public Enum ObjectStateEnum
    adStateClosed = 0
    adStateOpen = 1
End Enum

''' <summary>A set of rows with a current position; the rows are kept in a DataTable.</summary>
Public Class Recordset
    Private ReadOnly m_fields As Fields
    Friend m_table As New DataTable()
    Private m_position As Integer = -1
    Private m_open As Boolean

    Public Sub New()
        m_fields = New Fields(Me)
    End Sub

    Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
    Public Property CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly
    Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly

    Public ReadOnly Property Fields As Fields
        Get
            Return m_fields
        End Get
    End Property

    ''' <summary>Opens the record set on the fields appended so far.</summary>
    Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing,
                    Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified,
                    Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified,
                    Optional Options As Integer = -1)
        ' Source, ActiveConnection and Options are ignored, so the set only opens on the appended
        ' fields and any rows already in its table. ADO would run Source through the connection.
        If m_open Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
        If CursorType <> CursorTypeEnum.adOpenUnspecified Then Me.CursorType = CursorType
        If LockType <> LockTypeEnum.adLockUnspecified Then Me.LockType = LockType
        m_open = True
        m_position = If(m_table.Rows.Count > 0, 0, -1)
    End Sub

    Friend Sub OpenOn(table As DataTable)
        m_table = table
        m_open = True
        m_position = If(table.Rows.Count > 0, 0, -1)
    End Sub

    Public ReadOnly Property EOF As Boolean
        Get
            Return m_position < 0 OrElse m_position >= m_table.Rows.Count
        End Get
    End Property

    Public Sub MoveNext()
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        m_position += 1
    End Sub

    ''' <summary>Adds an empty row and makes it the current one.</summary>
    Public Sub AddNew()
        ' LockType is not checked, so rows can be added to a read-only set, and the new row is in
        ' the table at once. ADO refuses AddNew on a read-only set.
        If Not m_open Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        m_table.Rows.Add(m_table.NewRow())
        m_position = m_table.Rows.Count - 1
    End Sub

    Public Sub Close()
        If Not m_open Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        m_open = False
        m_position = -1
    End Sub

    Friend Function CurrentRow() As DataRow
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        Return m_table.Rows(m_position)
    End Function

    Public ReadOnly Property State As Integer
        Get
            Return If(m_open, 1, 0)
        End Get
    End Property

    Friend ReadOnly Property IsOpen As Boolean
        Get
            Return m_open
        End Get
    End Property
End Class

''' <summary>The columns of a record set.</summary>
Public Class Fields
    Private ReadOnly m_owner As Recordset

    Friend Sub New(owner As Recordset)
        m_owner = owner
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_owner.m_table.Columns.Count
        End Get
    End Property

    ''' <summary>A field by position or by name.</summary>
    Default Public ReadOnly Property Item(Index As Object) As Field
        Get
            Dim cols = m_owner.m_table.Columns
            Dim col As DataColumn
            If TypeOf Index Is String Then
                col = cols(DirectCast(Index, String))
            Else
                Dim i = Convert.ToInt32(Index)
                col = If(i >= 0 AndAlso i < cols.Count, cols(i), Nothing)
            End If
            If col Is Nothing Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
            Return New Field(m_owner, col)
        End Get
    End Property

    ''' <summary>Adds a column; only allowed before the record set is opened.</summary>
    Public Sub Append(Name As String, Type As DataTypeEnum, Optional DefinedSize As Integer = 0,
                      Optional Attrib As FieldAttributeEnum = FieldAttributeEnum.adFldUnspecified,
                      Optional FieldValue As Object = Nothing)
        If m_owner.IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
        Dim col = m_owner.m_table.Columns.Add(Name, ClrType(Type))
        col.AllowDBNull = (Attrib = FieldAttributeEnum.adFldUnspecified) OrElse (Attrib And (FieldAttributeEnum.adFldIsNullable Or FieldAttributeEnum.adFldMayBeNull)) <> 0
        If col.DataType Is GetType(String) AndAlso DefinedSize > 0 Then col.MaxLength = DefinedSize
    End Sub

    Friend Shared Function ClrType(t As DataTypeEnum) As Type
        Select Case t
            Case DataTypeEnum.adBoolean : Return GetType(Boolean)
            Case DataTypeEnum.adUnsignedTinyInt : Return GetType(Byte)
            Case DataTypeEnum.adTinyInt : Return GetType(SByte)
            Case DataTypeEnum.adSmallInt : Return GetType(Short)
            Case DataTypeEnum.adUnsignedSmallInt : Return GetType(UShort)
            Case DataTypeEnum.adInteger : Return GetType(Integer)
            Case DataTypeEnum.adUnsignedInt : Return GetType(UInteger)
            Case DataTypeEnum.adBigInt : Return GetType(Long)
            Case DataTypeEnum.adUnsignedBigInt : Return GetType(ULong)
            Case DataTypeEnum.adSingle : Return GetType(Single)
            Case DataTypeEnum.adDouble : Return GetType(Double)
            Case DataTypeEnum.adCurrency, DataTypeEnum.adDecimal, DataTypeEnum.adNumeric : Return GetType(Decimal)
            Case DataTypeEnum.adDate, DataTypeEnum.adDBTimeStamp : Return GetType(Date)
            Case DataTypeEnum.adGUID : Return GetType(Guid)
            Case DataTypeEnum.adBinary, DataTypeEnum.adVarBinary : Return GetType(Byte())
            Case DataTypeEnum.adChar, DataTypeEnum.adVarChar, DataTypeEnum.adVarWChar : Return GetType(String)
            Case Else : Return GetType(Object)
        End Select
    End Function

End Class

''' <summary>One column of a record set; Value reads and writes the current row.</summary>
Public Class Field
    Private ReadOnly m_owner As Recordset
    Private ReadOnly m_column As DataColumn

    Friend Sub New(owner As Recordset, column As DataColumn)
        m_owner = owner
        m_column = column
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return m_column.ColumnName
        End Get
    End Property

    Public Property Value As Object
        Get
            Return m_owner.CurrentRow()(m_column)
        End Get
        Set(v As Object)
            m_owner.CurrentRow()(m_column) = If(v, DBNull.Value)
        End Set
    End Property
End Class

''' <summary>
''' A database connection. The OLE DB "Provider" keyword is dropped and the rest of the string is
''' handed to System.Data.SqlClient.
''' </summary>
Public Class Connection
    Private m_sql As SqlConnection

    Public Property ConnectionString As String = ""
    ''' <summary>Seconds allowed for opening the connection.</summary>
    Public Property ConnectionTimeout As Integer = 15
    ''' <summary>Seconds allowed for each statement run through Execute.</summary>
    Public Property CommandTimeout As Integer = 30

    Public ReadOnly Property State As Integer
        Get
            Return If(m_sql IsNot Nothing AndAlso m_sql.State = ConnectionState.Open, 1, 0)
        End Get
    End Property

    Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "",
                    Optional Password As String = "", Optional Options As Integer = -1)
        If State = 1 Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
        If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
        Dim b As New DbConnectionStringBuilder() With {.ConnectionString = Me.ConnectionString}
        ' SqlClient receives the rest of the string whatever provider was named, so only SQL
        ' Server connections work here, unlike ADO, which loads the named OLE DB provider.
        b.Remove("Provider")
        If UserID <> "" Then b("User ID") = UserID
        If Password <> "" Then b("Password") = Password
        b("Connect Timeout") = ConnectionTimeout
        m_sql = New SqlConnection(b.ConnectionString)
        m_sql.Open()
    End Sub

    ''' <summary>
    ''' Runs the SQL; the first result set comes back as an open record set at its first row. A
    ''' statement without rows gives a closed record set.
    ''' </summary>
    Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing,
                            Optional Options As Integer = -1) As Recordset
        Dim affected As Integer
        ' Options is ignored and CommandText is always sent as plain command text. ADO also uses
        ' Options to treat it as a table name or a stored procedure.
        Dim table = Fill(CommandText, affected)
        RecordsAffected = affected
        Dim rs As New Recordset() With {.CursorType = CursorTypeEnum.adOpenForwardOnly}
        If table IsNot Nothing Then rs.OpenOn(table)
        Return rs
    End Function

    Friend Function Fill(sql As String, ByRef affected As Integer) As DataTable
        If State <> 1 Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        Using cmd As New SqlCommand(sql, m_sql)
            cmd.CommandTimeout = CommandTimeout
            Using reader = cmd.ExecuteReader()
                Dim table As DataTable = Nothing
                ' Result sets without columns, such as the row counts of earlier statements, are
                ' skipped until one with columns is found, and later sets are discarded. ADO
                ' returns the first result, which is a closed record set when that result is only
                ' a row count.
                Do
                    If reader.FieldCount > 0 AndAlso table Is Nothing Then
                        table = New DataTable()
                        table.Load(reader)
                        If reader.IsClosed Then Exit Do
                    ElseIf Not reader.NextResult() Then
                        Exit Do
                    End If
                Loop
                affected = reader.RecordsAffected
                Return table
            End Using
        End Using
    End Function

    Public Sub Close()
        If State <> 1 Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        m_sql.Close()
        m_sql.Dispose()
        m_sql = Nothing
    End Sub
End Class
