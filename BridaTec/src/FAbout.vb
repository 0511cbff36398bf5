' Shows an about dialog: its controls are localized when it is constructed, the build and version
' labels are filled on load with the version tagged 32 or 64 bit from the pointer size, and the
' resource manager is released when the form closes.
Imports System.Runtime.InteropServices
Imports VestLocalization
Imports HyDrawLibraryManager_Utility
Imports HyDrawSystem.HyDrawAddHydrawDataManger
Imports HyDrawSystem.HyDrawRefreshHydrawDB

Public Class FAbout
    Private resManager As ResManager = New ResManager
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        resManager.UpdateFromResourceFile(Me.Controls, Me.Text)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

    Private Sub FAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oUtility As CUtility

        oUtility = New CUtility()
        Me.LblBuild.Text = resManager.GetString("Build") & " " & oUtility.ProductBuildVersion

        ' IntPtr is 8 bytes in a 64-bit process, so 8 * 8 = 64 selects the 64 Bit suffix; a 4-byte
        ' pointer gives 32.
        If (Marshal.SizeOf(GetType(System.IntPtr)) * 8) = 64 Then
            Me.LblVersion.Text = resManager.GetString("Version") & " " & oUtility.ProductVersion & " (64 Bit)"
        Else
            Me.LblVersion.Text = resManager.GetString("Version") & " " & oUtility.ProductVersion & " (32 Bit)"
        End If

        oUtility = Nothing
    End Sub

    Private Sub FAbout_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Drops the form's reference to the resource manager once the dialog has closed.
        resManager = Nothing
    End Sub
End Class
