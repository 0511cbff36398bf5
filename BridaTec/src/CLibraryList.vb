''' <summary>
''' Every library of the data folder's HyDrawData.mdb, read once, ordered by LibraryID, with the
''' paths of its files under the saved library paths.
''' </summary>
Public Class CLibraryList
    Private ReadOnly mLibraries As DataTable
    Private ReadOnly mUtility As New HyDrawLibraryManager_Utility.CUtility

    Public Sub New()
        Using GenData As New HyDrawDataManger.HyDrawGenData()
            mLibraries = GenData.GetLibraries()
        End Using
    End Sub

    Public ReadOnly Property GetCount() As Integer
        Get
            Return mLibraries.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' The library ID.
    ''' </summary>
    Public Function Item(ByVal Index As Integer) As Integer
        Return mLibraries.Rows(Index)("LibraryID")
    End Function

    Public Function GetLibraryName(ByVal Index As Integer) As String
        Return mLibraries.Rows(Index)("LibraryName")
    End Function

    Public Function GetDatabaseName(ByVal Index As Integer) As String
        Return mLibraries.Rows(Index)("DatabaseName")
    End Function

    ''' <summary>
    ''' The data library: the folder under the Symbol Library folder that holds the symbols (a
    ''' child library's is its parent's).
    ''' </summary>
    Public Function GetLibrary(ByVal Index As Integer) As String
        Return mLibraries.Rows(Index)("LibraryPath")
    End Function

    Public Function IsSubSystem(ByVal Index As Integer) As Boolean
        Return mLibraries.Rows(Index)("IsSubSystem")
    End Function

    Public Function IsUserData(ByVal Index As Integer) As Boolean
        Return mLibraries.Rows(Index)("IsUserData")
    End Function

    ''' <summary>
    ''' The library's database: SymbolLibraryPath\Name\MenuData\Database; a subsystem library's
    ''' SubSystemDataPath\MenuData\Database; in SQL mode SQLSymbolLibrary\Name\Database.
    ''' </summary>
    Public Function GetDatabasePath(ByVal Index As Integer) As String
        If IsSubSystem(Index) Then
            Return mUtility.SubSystemDataPath & "\MenuData\" & GetDatabaseName(Index)
        ElseIf mUtility.UseSQLLibrary Then
            Return mUtility.SQLSymbolLibrary & "\" & GetLibraryName(Index) & "\" & GetDatabaseName(Index)
        End If
        Return mUtility.SymbolLibraryPath & "\" & GetLibraryName(Index) & "\MenuData\" & GetDatabaseName(Index)
    End Function

    ''' <summary>
    ''' The folder of the library's symbols: SymbolLibraryPath\DataLibrary\Symbols, or
    ''' SubSystemDataPath\Symbols for a subsystem library.
    ''' </summary>
    Public Function GetSymbolLibraryPath(ByVal Index As Integer) As String
        If IsSubSystem(Index) Then
            Return mUtility.SubSystemDataPath & "\Symbols"
        End If
        Return mUtility.SymbolLibraryPath & "\" & GetLibrary(Index) & "\Symbols"
    End Function

    ''' <summary>
    ''' The index of the first library whose Column holds Value (case ignored); -1 when none does.
    ''' </summary>
    Private Function IndexOf(ByVal Column As String, ByVal Value As Object) As Integer
        For i As Integer = 0 To GetCount - 1
            If String.Equals(CStr(mLibraries.Rows(i)(Column)), CStr(Value), StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' 0 when no library has that name (e.g. "None").
    ''' </summary>
    Public Function GetLibraryIDByName(ByVal LibraryName As String) As Integer
        Dim i As Integer = IndexOf("LibraryName", LibraryName)
        Return If(i < 0, 0, Item(i))
    End Function

    Public Function GetLibraryPathByLibraryID(ByVal LibraryID As Integer) As String
        Dim i As Integer = IndexOf("LibraryID", LibraryID)
        Return If(i < 0, String.Empty, GetLibrary(i))
    End Function

    Public Function GetDatatPathByLibraryID(ByVal LibraryID As Integer) As String
        Dim i As Integer = IndexOf("LibraryID", LibraryID)
        Return If(i < 0, String.Empty, GetDatabasePath(i))
    End Function

    Public Function GetNameByLibraryID(ByVal LibraryID As Integer) As String
        Dim i As Integer = IndexOf("LibraryID", LibraryID)
        Return If(i < 0, String.Empty, GetLibraryName(i))
    End Function

    Public Function IsUserDataByInternalName(ByVal LibraryName As String) As Boolean
        Dim i As Integer = IndexOf("LibraryName", LibraryName)
        Return i >= 0 AndAlso IsUserData(i)
    End Function

    ''' <summary>
    ''' The parent library's ID; 0 for a top-level or unknown library.
    ''' </summary>
    Public Function BasLibraryIDByInternalName(ByVal LibraryName As String) As Integer
        Dim i As Integer = IndexOf("LibraryName", LibraryName)
        Return If(i < 0, 0, mLibraries.Rows(i)("ParentLibraryID"))
    End Function
End Class
