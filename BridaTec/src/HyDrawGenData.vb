Imports BridaTec
Imports Mono.Data.Sqlite

Namespace Global.HyDrawDataManger

    ''' <summary>
    ''' The data folder's HyDrawData.mdb: libraries, their parents, user-data and subsystem flags,
    ''' the default library and the applications.
    ''' </summary>
    Partial Public Class HyDrawGenData
        Inherits DataStore

        Public Sub New()
            Me.New(String.Empty)
        End Sub

        Public Sub New(ByVal DataFolder As String)
            MyBase.New(DataFile(DataFolder))
        End Sub

        Public Sub New(ByVal DataFolder As String, ByVal Connection As Object)
            Me.New(DataFolder)
        End Sub

        ''' <summary>
        ''' Every library, ordered by LibraryID; CLibraryList reads it.
        ''' </summary>
        Public Function GetLibraries() As DataTable
            Return GetTable("SELECT LibraryID, LibraryName, DatabaseName, LibraryPath, IsUserData, IsSubSystem, ParentLibraryID FROM Libraries ORDER BY LibraryID")
        End Function

        ''' <summary>
        ''' 0 when no library has that name.
        ''' </summary>
        Public Function GetLibraryID(ByVal LibraryName As String) As Integer
            Return If(GetValue("SELECT LibraryID FROM Libraries WHERE LibraryName = @p0", LibraryName), 0)
        End Function

        ''' <summary>
        ''' 0 for a top-level library or an unknown ID.
        ''' </summary>
        Public Function GetParentLibraryID(ByVal LibraryID As Integer) As Integer
            Return If(GetValue("SELECT ParentLibraryID FROM Libraries WHERE LibraryID = @p0", LibraryID), 0)
        End Function

        ''' <summary>
        ''' An empty string for an unknown ID, such as 0.
        ''' </summary>
        Public Function GetLibraryName(ByVal LibraryID As Integer) As String
            Return If(GetValue("SELECT LibraryName FROM Libraries WHERE LibraryID = @p0", LibraryID), String.Empty)
        End Function

        Public Function GetChildLibraryNames(ByVal LibraryID As Integer) As List(Of String)
            Dim Names As New List(Of String)
            For Each Row As DataRow In GetTable("SELECT LibraryName FROM Libraries WHERE ParentLibraryID = @p0 AND ParentLibraryID <> 0 ORDER BY LibraryID", LibraryID).Rows
                Names.Add(Row(0))
            Next
            Return Names
        End Function

        Public Function GetApplicationName(ByVal ApplicationID As Integer) As String
            Return If(GetValue("SELECT ApplicationName FROM Applications WHERE ApplicationID = @p0", ApplicationID), String.Empty)
        End Function

        ''' <summary>
        ''' 0 when no application has that name.
        ''' </summary>
        Public Function GetApplicationID(ByVal ApplicationName As String) As Integer
            Return If(GetValue("SELECT ApplicationID FROM Applications WHERE ApplicationName = @p0", ApplicationName), 0)
        End Function

        ''' <summary>
        ''' The library flagged as default; an empty string when none is.
        ''' </summary>
        Public Function GetDefaultLibrary() As String
            Return If(GetValue("SELECT LibraryName FROM Libraries WHERE IsDefault = 1 ORDER BY LibraryID"), String.Empty)
        End Function

        ''' <summary>
        ''' Flag 1 makes the library the default, 0 clears it.
        ''' </summary>
        Public Sub SetDefaultLibrary(ByVal LibraryName As String, ByVal IsDefault As Integer)
            Execute("UPDATE Libraries SET IsDefault = @p1 WHERE LibraryName = @p0", LibraryName, IsDefault)
        End Sub

        ''' <summary>
        ''' True when a library already has that name, whatever its case.
        ''' </summary>
        Public Function isLibraryExist(ByVal LibraryName As String) As Boolean
            Return GetLibraryID(LibraryName) <> 0
        End Function

        ''' <summary>
        ''' Renames the library; libraries whose folder was the old name (it and its children) follow
        ''' the folder to the new name.
        ''' </summary>
        Public Function EditLibrary(ByVal LibraryID As Integer, ByVal NewName As String) As Boolean
            Dim OldName As String = GetLibraryName(LibraryID)
            Execute("UPDATE Libraries SET LibraryPath = @p1 WHERE LibraryPath = @p0", OldName, NewName)
            Return Execute("UPDATE Libraries SET LibraryName = @p1 WHERE LibraryID = @p0", LibraryID, NewName) > 0
        End Function

        Public Sub AddLibrary(ByVal LibraryName As String, ByVal DatabaseName As String, ByVal LibraryPath As String,
                              ByVal IsUserData As Integer, ByVal IsSubSystem As Integer, ByVal ParentLibraryID As Integer)
            Execute("INSERT INTO Libraries (LibraryName, DatabaseName, LibraryPath, IsUserData, IsSubSystem, ParentLibraryID) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                    LibraryName, DatabaseName, LibraryPath, IsUserData, IsSubSystem, ParentLibraryID)
        End Sub

        Public Sub UpdateLibrary(ByVal OldName As String, ByVal NewName As String, ByVal DatabaseName As String, ByVal LibraryPath As String)
            Execute("UPDATE Libraries SET LibraryName = @p1, DatabaseName = @p2, LibraryPath = @p3 WHERE LibraryName = @p0",
                    OldName, NewName, DatabaseName, LibraryPath)
        End Sub

        Public Sub DeleteLibrary(ByVal LibraryName As String)
            Execute("DELETE FROM Libraries WHERE LibraryName = @p0", LibraryName)
        End Sub

        ''' <summary>
        ''' SQL mode: a library's folder, SQLSymbolLibrary\Name.
        ''' </summary>
        Private Shared Function SQLFolder(ByVal LibraryName As String) As String
            Return New HyDrawLibraryManager_Utility.CUtility().SQLSymbolLibrary & "\" & LibraryName
        End Function

        ''' <summary>
        ''' SQL mode: a library's database, SQLSymbolLibrary\Name\Name.mdb.
        ''' </summary>
        Private Shared Function SQLDatabase(ByVal LibraryName As String) As String
            Return SQLFolder(LibraryName) & "\" & LibraryName & ".mdb"
        End Function

        Public Sub CreateNewSQLDatabase(ByVal LibraryName As String)
            IO.Directory.CreateDirectory(LocalPath(SQLFolder(LibraryName)))
            SqliteConnection.CreateFile(LocalPath(SQLDatabase(LibraryName)))
        End Sub

        ''' <summary>
        ''' Gives the library's database the library tables of the template (Schema\SymbolLibraryTemplate.sql
        ''' beside the program).
        ''' </summary>
        Public Sub CopyParentSchema(ByVal LibraryName As String)
            Dim Schema As String = IO.File.ReadAllText(My.Application.Info.DirectoryPath & "\Schema\SymbolLibraryTemplate.sql")
            Using Connection As New SqliteConnection("Data Source=" & LocalPath(SQLDatabase(LibraryName)))
                Connection.Open()
                Using Cmd As New SqliteCommand(Schema, Connection)
                    Cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        Public Sub RenameDatabase(ByVal OldName As String, ByVal NewName As String)
            IO.Directory.Move(SQLFolder(OldName), SQLFolder(NewName))
            IO.File.Move(SQLFolder(NewName) & "\" & OldName & ".mdb", SQLDatabase(NewName))
        End Sub

        ''' <summary>
        ''' Deletes the library's folder under SQLSymbolLibrary with its database.
        ''' </summary>
        Public Sub DeleteDatabase(ByVal LibraryName As String)
            Dim Folder As String = SQLFolder(LibraryName)
            If IO.Directory.Exists(Folder) Then
                IO.Directory.Delete(Folder, True)
            End If
        End Sub
    End Class
End Namespace
