Namespace Global.HyDrawDataManger

    ''' <summary>
    ''' The data folder's HyDrawData.mdb: models and their property values, component types,
    ''' manufacturers, model-symbol links and the 7.00 migration mark.
    ''' </summary>
    Partial Public Class ComponentData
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
