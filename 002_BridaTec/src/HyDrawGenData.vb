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
    End Class
End Namespace
