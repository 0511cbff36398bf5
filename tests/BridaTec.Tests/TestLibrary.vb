Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' A fresh copy of the blank library root that the program ships ("HyDraw Library" beside it), with
''' the saved paths pointing at it.
''' </summary>
Friend Module TestLibrary
    Private mLastRoot As String

    ''' <summary>
    ''' Copies the blank root into a new temporary folder (removing the previous copy), points
    ''' CUtility's DataPath, SymbolLibraryPath and SubSystemDataPath at it, sets MExplorer.myLibrary
    ''' and MExplorer.oUtility, and returns the root folder.
    ''' </summary>
    Public Function NewRoot() As String
        If mLastRoot IsNot Nothing AndAlso Directory.Exists(mLastRoot) Then
            Directory.Delete(mLastRoot, True)
        End If
        mLastRoot = Path.Combine(Path.GetTempPath(), "HyDraw " & Guid.NewGuid().ToString("N"))
        Dim Blank As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HyDraw Library")
        For Each Folder As String In Directory.GetDirectories(Blank, "*", SearchOption.AllDirectories)
            Directory.CreateDirectory(mLastRoot & Folder.Substring(Blank.Length))
        Next
        For Each File As String In Directory.GetFiles(Blank, "*", SearchOption.AllDirectories)
            IO.File.Copy(File, mLastRoot & File.Substring(Blank.Length))
        Next
        ' The build makes this empty folder beside the program only.
        Directory.CreateDirectory(Path.Combine(mLastRoot, "Symbol Library", "Miscellaneous Symbols", "Symbols"))
        Dim Utility As New HyDrawLibraryManager_Utility.CUtility
        Utility.DataPath = Path.Combine(mLastRoot, "Data")
        Utility.SymbolLibraryPath = Path.Combine(mLastRoot, "Symbol Library")
        Utility.SubSystemDataPath = Path.Combine(mLastRoot, "SubSystems")
        MExplorer.myLibrary = New CLibraryList
        MExplorer.oUtility = Utility
        Return mLastRoot
    End Function

    ''' <summary>
    ''' Runs SQL on a database file, e.g. to store models the program has no dialog for here.
    ''' </summary>
    Public Sub Execute(ByVal DatabaseFile As String, ByVal Sql As String)
        Using Connection As New SqliteConnection("Data Source=" & DatabaseFile)
            Connection.Open()
            Using Command As New SqliteCommand(Sql, Connection)
                Command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
