Imports Mono.Data.Sqlite

Namespace Global.HyDrawDataManger

    ''' <summary>
    ''' One open SQLite database file (the program's .mdb files are SQLite databases). Values are
    ''' passed as parameters @p0, @p1, ... in the order given.
    ''' </summary>
    Public MustInherit Class DataStore
        Implements IDisposable

        Private mConnection As SqliteConnection

        Protected Sub New(ByVal DatabasePath As String)
            mConnection = New SqliteConnection("Data Source=" & LocalPath(DatabasePath))
            mConnection.Open()
        End Sub

        ''' <summary>
        ''' The program joins paths with "\"; the SQLite library needs the machine's separator.
        ''' </summary>
        Friend Shared Function LocalPath(ByVal Path As String) As String
            Return Path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        ''' <summary>
        ''' The data folder's HyDrawData.mdb; an empty folder means the saved data path.
        ''' </summary>
        Friend Shared Function DataFile(ByVal DataFolder As String) As String
            If DataFolder = String.Empty Then
                DataFolder = New HyDrawLibraryManager_Utility.CUtility().DataPath
            End If
            Return DataFolder & "\HyDrawData.mdb"
        End Function

        Private Function Command(ByVal Sql As String, ByVal Values() As Object) As SqliteCommand
            Dim Cmd As New SqliteCommand(Sql, mConnection)
            For i As Integer = 0 To Values.Length - 1
                Cmd.Parameters.AddWithValue("@p" & i, If(Values(i), DBNull.Value))
            Next
            Return Cmd
        End Function

        Protected Function GetTable(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Dim Table As New DataTable
            ' Read row by row: DataTable.Load would add the key constraints of the source tables.
            Using Cmd As SqliteCommand = Command(Sql, Values), Reader As SqliteDataReader = Cmd.ExecuteReader()
                For i As Integer = 0 To Reader.FieldCount - 1
                    Table.Columns.Add(Reader.GetName(i), Reader.GetFieldType(i))
                Next
                Dim Row(Reader.FieldCount - 1) As Object
                While Reader.Read()
                    Reader.GetValues(Row)
                    Table.Rows.Add(Row)
                End While
            End Using
            Return Table
        End Function

        Protected Function Execute(ByVal Sql As String, ByVal ParamArray Values() As Object) As Integer
            Using Cmd As SqliteCommand = Command(Sql, Values)
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        Protected Function GetValue(ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
            Using Cmd As SqliteCommand = Command(Sql, Values)
                Return Cmd.ExecuteScalar()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If mConnection IsNot Nothing Then
                mConnection.Dispose()
                mConnection = Nothing
            End If
        End Sub
    End Class
End Namespace
