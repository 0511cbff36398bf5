Imports BridaTec
Imports VestLocalization

Namespace Global.HyDrawDataManger

    ''' <summary>
    ''' Asks whether to bring a data folder's HyDrawData.mdb to the 7.00 data; OK does it (the
    ''' schema beside the program, then the 7.00 mark) and closes with OK, Cancel closes with
    ''' Cancel.
    ''' </summary>
    Public Class MigrateDatabase
        Private Shared oResManager As ResManager
        Private mvarDataFolder As String

        Public Sub New(ByVal DataFolder As String)
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
            mvarDataFolder = DataFolder
            LabelMessage.Text = oResManager.GetString("MigrateDataTo700") & vbCrLf & DataFolder
        End Sub

        Public Shared Sub SetResourceManager(ByVal oResMgr As ResManager)
            oResManager = oResMgr
        End Sub

        ''' <summary>
        ''' ButtonOK carries DialogResult.OK, so the dialog closes after the migration.
        ''' </summary>
        Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
            Dim oComp As New ComponentData(mvarDataFolder, Nothing)
            oComp.MigrateTo700(IO.File.ReadAllText(My.Application.Info.DirectoryPath & "\Schema\HyDrawData.sql"))
            oComp.Dispose()
        End Sub
    End Class
End Namespace
