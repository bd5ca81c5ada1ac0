' Reads and writes SQLite database files through System.Data.SQLite, by default a Journal.db in a
' SQLiteDB folder below the application's startup folder. Each public method opens its own
' connection, runs its statements and closes it, so calls share no connection. They share only the
' default file name, and setting Standard_DB_FileName redirects every later default read and
' write. CreateDB sets up an empty journal table, ReadTable turns a query result into a DataTable,
' and WriteTable replaces a table with the rows of a DataTable.
Imports System.Data.SQLite
Imports System.IO

Public Class SQLite_Functions
    ''' <summary>
    ''' Default folder, ending in a backslash so a bare file name can be appended directly.
    ''' </summary>
    Private m_Standard_DB_Path As String = Application.StartupPath & "\SQLiteDB\"
    Private m_Standard_DB_FileName As String = Application.StartupPath & "\SQLiteDB\Journal.db"

    Public Property Standard_DB_FileName() As String
        Get
            Return m_Standard_DB_FileName
        End Get
        Set(ByVal value As String)
            m_Standard_DB_FileName = value
        End Set
    End Property

    Public Function CreateDB() As Boolean
        Return CreateDB(m_Standard_DB_FileName, True)
    End Function

    Public Function CreateDB(ByVal FileName As String) As Boolean
        Return CreateDB(FileName, True)
    End Function

    ''' <summary>
    ''' When Overwrite is True the file is deleted first. Opening the connection then makes SQLite
    ''' create the file, and the journal table is dropped and recreated. The method returns True
    ''' when done; failures while opening or executing surface as exceptions.
    ''' </summary>
    Public Function CreateDB(ByVal FileName As String, ByVal Overwrite As Boolean) As Boolean
        ' A bare file name is placed in the default folder.
        If Not Path.IsPathRooted(FileName) Then FileName = m_Standard_DB_Path & FileName
        If Overwrite = True Then If DeleteDB(FileName) = False Then Return False
        Dim aktSqliteConnection As New SQLiteConnection()

        aktSqliteConnection.ConnectionString = "Data Source = " & FileName
        aktSqliteConnection.ParseViaFramework = True
        aktSqliteConnection.Open()

        Dim aktSqliteCommand As SQLiteCommand = aktSqliteConnection.CreateCommand()
        aktSqliteCommand.CommandText = "DROP TABLE IF EXISTS journal"
        aktSqliteCommand.ExecuteNonQuery()
        aktSqliteCommand.CommandText = "CREATE TABLE IF NOT EXISTS journal (id INTEGER PRIMARY KEY AUTOINCREMENT, lf_no INTEGER, rec_no INTEGER, fiel_no INTEGER, value TEXT)"
        aktSqliteCommand.ExecuteNonQuery()
        aktSqliteCommand.Dispose()

        aktSqliteConnection.Close()

        Return True
    End Function

    Public Function DeleteDB() As Boolean
        Return DeleteDB(m_Standard_DB_FileName)
    End Function

    ''' <summary>
    ''' Returns True whether or not the file existed; an error from File.Delete propagates as an
    ''' exception.
    ''' </summary>
    Public Function DeleteDB(ByVal FileName As String) As Boolean
        If File.Exists(FileName) Then File.Delete(FileName)
        Return True
    End Function

    ''' <summary>
    ''' The table name is placed into the query text as given.
    ''' </summary>
    Public Function ReadFullTable(ByVal TableName As String) As DataTable
        Return ReadTable("SELECT * FROM " & TableName, m_Standard_DB_FileName)
    End Function

    Public Function ReadTable(ByVal Query As String) As DataTable
        Return ReadTable(Query, m_Standard_DB_FileName)
    End Function

    ''' <summary>
    ''' Runs Query against FileName and copies every result row into a new DataTable. Columns are
    ''' created from the reader's schema by name only, so they get the default String type and
    ''' values are converted on assignment.
    ''' </summary>
    Public Function ReadTable(ByVal Query As String, ByVal FileName As String) As DataTable
        Using sqlConnection As New SQLiteConnection()
            Dim sqlCommand As SQLiteCommand
            Dim sqlSchemaTable As New DataTable
            Dim sqlTable As New DataTable

            sqlConnection.ConnectionString = "Data Source = " & FileName
            sqlConnection.ParseViaFramework = True
            sqlConnection.Open()

            sqlCommand = sqlConnection.CreateCommand()
            sqlCommand.CommandText = Query
            Dim sqlReader As SQLiteDataReader = sqlCommand.ExecuteReader()

            Dim MaxC As Integer
            sqlSchemaTable = sqlReader.GetSchemaTable()
            MaxC = sqlSchemaTable.Rows.Count - 1

            'sqlTable to create colums
            For C As Integer = 0 To MaxC
                sqlTable.Columns.Add(sqlSchemaTable.Rows(C).Item("ColumnName").ToString())
            Next

            Dim Row As Integer = 0
            While sqlReader.Read()
                sqlTable.Rows.Add()
                For C As Integer = 0 To MaxC
                    ' Row indexes the row just added, since rows are only ever appended.
                    sqlTable.Rows(Row)(C) = sqlReader(C)
                Next
                Row += 1
            End While
            sqlReader.Close()

            sqlCommand.Dispose()
            sqlConnection.Close()

            Return sqlTable
        End Using
    End Function

    ''' <summary>
    ''' Replaces TableName in the default database with the contents of TableData. It drops the
    ''' table, creates it with an autoincrement id followed by one column per DataTable column, then
    ''' inserts every row inside one transaction. Column names come from captions: spaces and
    ''' slashes become underscores, the name is lowercased and "index" becomes "tbl_index", e.g.
    ''' "Date/time" gives "date_time" and "Header index" gives "header_tbl_index".
    ''' </summary>
    Public Function WriteTable(ByVal TableName As String, ByVal TableData As DataTable) As Boolean
        Using sqlConnection As New SQLiteConnection()

            sqlConnection.ConnectionString = "Data Source = " & m_Standard_DB_FileName
            sqlConnection.ParseViaFramework = True
            sqlConnection.Open()

            Dim sqlCommand As SQLiteCommand = sqlConnection.CreateCommand()
            sqlCommand.CommandText = "DROP TABLE IF EXISTS " & TableName
            sqlCommand.ExecuteNonQuery()

            Dim sqlCreateCommand As String = "CREATE TABLE " & TableName & " (id INTEGER PRIMARY KEY AUTOINCREMENT"

            Dim sqlInsertCommand As String = ""
            Dim sqlInsertCommandData As String
            Dim sqlColumname As String = ""

            Dim MaxC As Integer = TableData.Columns.Count
            Dim MaxR As Integer = TableData.Rows.Count
            Dim aktData As DataTable = TableData
            Dim C As Integer

            For C = 0 To MaxC - 1
                sqlColumname = aktData.Columns(C).Caption.Replace(" ", "_").ToLower
                sqlColumname = sqlColumname.Replace("/", "_")
                sqlColumname = sqlColumname.Replace("index", "tbl_index")

                sqlCreateCommand = sqlCreateCommand & ", " & sqlColumname
                sqlInsertCommand = sqlInsertCommand & ", " & sqlColumname

                ' DateTime is stored as TEXT and Decimal as REAL. Any other column type closes the
                ' connection and returns False after the old table was already dropped and before the
                ' new one is created.
                If aktData.Columns(C).DataType Is Type.GetType("System.String") Then
                    sqlCreateCommand = sqlCreateCommand & " TEXT"
                ElseIf aktData.Columns(C).DataType Is Type.GetType("System.DateTime") Then
                    sqlCreateCommand = sqlCreateCommand & " TEXT"
                ElseIf aktData.Columns(C).DataType Is Type.GetType("System.Int32") Then
                    sqlCreateCommand = sqlCreateCommand & " INTEGER"
                ElseIf aktData.Columns(C).DataType Is Type.GetType("System.Integer") Then
                    sqlCreateCommand = sqlCreateCommand & " INTEGER"
                ElseIf aktData.Columns(C).DataType Is Type.GetType("System.Decimal") Then
                    sqlCreateCommand = sqlCreateCommand & " REAL"
                Else
                    Return False
                End If
            Next C

            sqlCreateCommand = sqlCreateCommand & ")"
            sqlInsertCommand = sqlInsertCommand & ")"
            ' Both lists were built with a leading ", "; Substring(2) removes it, e.g. ",
            ' tbl_index, date_time)" becomes "(tbl_index, date_time)". The id column is left out,
            ' so SQLite assigns it.
            sqlInsertCommand = "(" & sqlInsertCommand.Substring(2)

            sqlCommand.CommandText = sqlCreateCommand
            sqlCommand.ExecuteNonQuery()

            'SqLite - Import
            Using myTransaction As SQLiteTransaction = sqlConnection.BeginTransaction()
                For R = 0 To MaxR - 1
                    sqlInsertCommandData = "INSERT INTO " & TableName & " " & sqlInsertCommand & " VALUES "
                    Dim sqlInsertCommandLine As String = "("
                    ' The same command object serves every row, so its parameters are cleared
                    ' before the next row's values are bound.
                    sqlCommand.Parameters.Clear()
                    For C = 0 To MaxC - 1
                        sqlInsertCommandLine = sqlInsertCommandLine & ", @p" & C
                        ' Every value is bound as it is, so decimals are stored as numbers and texts
                        ' keep their apostrophes.
                        sqlCommand.Parameters.AddWithValue("@p" & C, aktData.Rows(R).Item(C))
                    Next C
                    sqlInsertCommandLine = sqlInsertCommandLine & ")"
                    ' Removes the "(, " in front of the first placeholder: "(, @p0, @p1)" becomes
                    ' "(@p0, @p1)".
                    sqlInsertCommandLine = "(" & sqlInsertCommandLine.Substring(3)

                    sqlInsertCommandData = sqlInsertCommandData & sqlInsertCommandLine

                    sqlCommand.CommandText = sqlInsertCommandData
                    sqlCommand.ExecuteNonQuery()

                Next R
                ' All inserts are committed together in one write.
                myTransaction.Commit()
            End Using

            aktData = Nothing

            sqlCommand.Dispose()
            sqlConnection.Close()

            Return True
        End Using
    End Function

    ''' <summary>
    ''' Opens the default database and commits a transaction without running any statement.
    ''' </summary>
    Private Sub ImportSQLData(ByVal TableData As DataTable)
        Dim sqlConnection As New SQLiteConnection()

        sqlConnection.ConnectionString = "Data Source = " & m_Standard_DB_FileName
        sqlConnection.Open()

        Using myTransaction As SQLiteTransaction = sqlConnection.BeginTransaction()
            myTransaction.Commit()
        End Using
    End Sub

End Class
