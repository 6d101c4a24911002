Imports System.IO
Imports System.Data.SQLite

''' <summary>
''' Wraps a single connection that opens lazily on first use. Most failures are shown in a message
''' box rather than thrown.
''' </summary>
Friend Class SQLiteData
    Dim isOpen As Boolean = False
    Dim cnn As SQLiteConnection 'This is our connection. 
    Dim baseConnectionString As String = "" 'This is our connection string. Ex: = "Data Source=E:\VBNET\Databases\exands.s3db"
    Dim ConnectionString As String = "" 'This is our connection string. Ex: = "Data Source=E:\VBNET\Databases\exands.s3db;mode=ReadWriteCreate"

    Public Sub New(ByVal filename As String)
        baseConnectionString = "Data Source=" & filename
        ' ReadWriteCreate lets opening create the database file when it does not exist.
        Dim c As New SQLiteConnectionStringBuilder(baseConnectionString & ";mode=ReadWriteCreate")
        ConnectionString = c.ToString
        ' The schema script runs only when the file is missing, so an existing database is never
        ' rebuilt.
        If File.Exists(filename) = False Then
            CreateDatabase(ConnectionString)
        End If

    End Sub
    Public Sub OpenConnection()
        ' A connection still open is closed first, so no earlier one keeps the database file open.
        CloseConnection()
        cnn = New SQLiteConnection(ConnectionString)
        cnn.Open()
        isOpen = True
    End Sub
    Public Sub CloseConnection()
        If (isOpen) Then
            cnn.Close()
            isOpen = False
        End If
    End Sub
    ''' <summary>
    ''' cnn is Nothing until a connection has been opened, so open one before using this command.
    ''' </summary>
    Public Function GetSQLCommand(ByVal query As String) As SQLiteCommand
        Return New SQLiteCommand(query, cnn)
    End Function

    'Nice way to get data with the Data Adapter. 
    Public Function GetDataTable(ByVal sql As String, TableName As String) As DataTable
        ' On any error the caller gets an empty DataTable, which looks the same as a query with no
        ' rows.
        Dim dt As New DataTable
        Try
            If Not isOpen Then OpenConnection()
            Dim ds As New DataSet
            Dim adapter As New SQLiteDataAdapter(sql, cnn)
            adapter.Fill(ds)
            ds.Tables(0).TableName = TableName
            dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return dt
    End Function

    'Continue using data reader to run your SELECT statements. ExecuteNonQuery() is useful for INSERT, UPDATE, DELETE.
    Public Function ExecuteNonQuery(ByVal sql As String) As Integer
        If Not isOpen Then OpenConnection()
        Dim mycommand As New SQLiteCommand(cnn)
        mycommand.CommandText = sql
        Dim AffectedRows As Integer
        Try
            AffectedRows = mycommand.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' -1 marks a failed statement.
            AffectedRows = -1
        End Try
        Return AffectedRows
    End Function

    'Scalar e.g. SELECT COUNT(*) FROM q2_measures WHERE CLUSTER_NAME = 'Ardmore'
    Public Function ExecuteScalar(ByVal sql As String, database As String) As String
        If Not isOpen Then OpenConnection()
        Dim myscalarCommand As New SQLiteCommand(cnn)
        myscalarCommand.CommandText = sql
        ' Unlike the other queries, errors here are not caught.
        Dim returnValue As Object = myscalarCommand.ExecuteScalar()
        ' No row and a NULL value both end up as "", since DBNull converts to an empty string.
        If returnValue Is Nothing Then
            'returned NULL from query
            Return ""
        End If
        Return returnValue.ToString
    End Function

    'Delete All Records for a specific table.
    Public Sub ClearTable(ByVal TableName As String)
        ' Nothing is deleted unless the user answers Yes.
        Dim res As DialogResult = MessageBox.Show("This action will delete all records in the table.  Are you sure?", "Delete Records", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If res = DialogResult.Yes Then
            Dim sql As String = "delete from " & TableName
            Dim AffectedRows As Integer = ExecuteNonQuery(sql)
        End If
    End Sub

    'Checks to see if the column exists. Used to check to see if the table was updated
    Function CheckForColumn(ByVal col As String, TableName As String) As Boolean
        Dim sql As String = "select " & col & " from " & TableName
        If Not isOpen Then OpenConnection()
        Dim mycommand As New SQLiteCommand(cnn)
        mycommand.CommandText = sql
        Try
            ' The select fails only when the column or table does not exist, and that failure is
            ' the check.
            Dim AffectedRows As Integer = mycommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Gets a new String() of column names for a specified table specified by pTableName.
    Function GetColumnNames(ByVal TableName As String) As String()
        Dim colnames() As String = {} 'Initialize as empty. 
        ' table_info gives one row per column with its name in "name". An unknown table gives no
        ' rows and so an empty array.
        Dim sql As String = "pragma table_info(" & TableName & ")"
        Dim dt As DataTable = GetDataTable(sql, TableName)
        ReDim colnames(dt.Rows.Count - 1)
        For i As Integer = 0 To colnames.Length - 1
            colnames(i) = dt.Rows(i)("name")
        Next
        Return colnames
    End Function

    'Calls the New keyword to instantialize an instance (create) a new SQLite database (if it doesn't exist).
    Public Sub CreateDatabase(ByVal db As String)
        cnn = New SQLiteConnection(db)
        OpenConnection()
        ' mlup.sql is read from the folder that holds the program, whatever the working directory is.
        Dim createstring As String = System.IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(GetType(SQLiteData).Assembly.Location), "mlup.sql"))
        ExecuteNonQuery(createstring)

        ' Closed again so later calls open their own connection on demand.
        CloseConnection()
    End Sub
End Class
