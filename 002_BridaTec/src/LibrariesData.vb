Namespace Global.HyDrawDataManger

    ''' <summary>
    ''' One library's database: its folders (MenuItems) and its symbols.
    ''' </summary>
    Partial Public Class LibrariesData
        Inherits DataStore

        Public Sub New(ByVal DatabasePath As String)
            MyBase.New(DatabasePath)
        End Sub

        Public Sub New(ByVal DatabasePath As String, ByVal Password As String, ByVal Connection As Object)
            Me.New(DatabasePath)
        End Sub
    End Class
End Namespace
