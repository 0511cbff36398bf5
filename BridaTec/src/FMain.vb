Imports VestLocalization

''' <summary>
''' The main window: hosts SymbolLibraryUI and opens the library paths and About from its menu.
''' </summary>
Public Class FMain

    Private Sub FMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SymbolLibraryUI1.ShowTreview()
    End Sub

    Private Sub SetLibraryPathToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetLibraryPathToolStripMenuItem.Click
        If SetLibraryPath() Then
            SymbolLibraryUI1.ShowTreview()
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim About As New FAbout
        About.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Shows fSetLibraryPath; on OK the utility and the library list are made again from the saved
    ''' paths.
    ''' </summary>
    Public Shared Function SetLibraryPath() As Boolean
        fSetLibraryPath.SetResourceManager(New ResManager)
        Dim PathDialog As New fSetLibraryPath
        If PathDialog.ShowDialog() <> DialogResult.OK Then
            Return False
        End If
        oUtility = New HyDrawLibraryManager_Utility.CUtility
        myLibrary = New CLibraryList
        Return True
    End Function
End Class
