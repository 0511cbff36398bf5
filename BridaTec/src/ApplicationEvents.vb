Imports System.IO

Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Before the main window: makes the utility and the library list, showing fSetLibraryPath
        ''' first when the saved paths are missing or fail its checks. Cancel there ends the program.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            oUtility = New HyDrawLibraryManager_Utility.CUtility
            If File.Exists(oUtility.DataPath & "\HyDrawData.mdb") AndAlso
               Directory.Exists(oUtility.SymbolLibraryPath & "\Miscellaneous Symbols") AndAlso
               File.Exists(oUtility.SubSystemDataPath & "\MenuData\SubsystemData.mdb") Then
                myLibrary = New CLibraryList
            Else
                e.Cancel = Not FMain.SetLibraryPath()
            End If
        End Sub
    End Class
End Namespace
