Imports BridaTec

Namespace Global.HyDrawLibraryManager_Utility
    ''' <summary>
    ''' The program's saved library paths and settings, and small path helpers. The three paths are
    ''' user settings kept across runs; UseSQLLibrary and SQLSymbolLibrary are read-only application
    ''' settings.
    ''' </summary>
    Public Class CUtility

        Public Property DataPath() As String
            Get
                Return My.Settings.DataPath
            End Get
            Set(ByVal Value As String)
                My.Settings.DataPath = Value
                My.Settings.Save()
            End Set
        End Property

        Public Property SymbolLibraryPath() As String
            Get
                Return My.Settings.SymbolLibraryPath
            End Get
            Set(ByVal Value As String)
                My.Settings.SymbolLibraryPath = Value
                My.Settings.Save()
            End Set
        End Property

        Public Property SubSystemDataPath() As String
            Get
                Return My.Settings.SubSystemDataPath
            End Get
            Set(ByVal Value As String)
                My.Settings.SubSystemDataPath = Value
                My.Settings.Save()
            End Set
        End Property

        Public ReadOnly Property UseSQLLibrary() As Boolean
            Get
                Return My.Settings.UseSQLLibrary
            End Get
        End Property

        Public ReadOnly Property SQLSymbolLibrary() As String
            Get
                Return My.Settings.SQLSymbolLibrary
            End Get
        End Property

        Public ReadOnly Property ProductVersion() As String
            Get
                Return My.Application.Info.Version.ToString(2)
            End Get
        End Property

        Public ReadOnly Property ProductBuildVersion() As String
            Get
                Return My.Application.Info.Version.Build.ToString()
            End Get
        End Property

        ''' <summary>
        ''' "C:\Lib\Valve.gif" gives "Valve.gif". Both separators count, since the program joins
        ''' paths with "\" whatever the machine.
        ''' </summary>
        Public Function GetFileName(ByVal Path As String) As String
            Return Path.Substring(Path.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        End Function

        ''' <summary>
        ''' "Valve.gif" gives "Valve"; a name without a dot is returned as it is.
        ''' </summary>
        Public Function GetFileNameWithOutExt(ByVal FileName As String) As String
            Dim Dot As Integer = FileName.LastIndexOf("."c)
            If Dot < 0 Then
                Return FileName
            End If
            Return FileName.Substring(0, Dot)
        End Function

        ''' <summary>
        ''' "C:\Lib\" gives "C:\Lib".
        ''' </summary>
        Public Function UnqualifyPath(ByVal Path As String) As String
            Return Path.TrimEnd("\"c, "/"c)
        End Function
    End Class
End Namespace
