Namespace Global.HyDrawDataManger

    Partial Public Class LibrariesData

        Public Sub UpdateSymbolComponentType(ByVal DrawingName As String, ByVal ComponentTypeID As Integer)
            Execute("UPDATE Symbols SET ComponentTypeID = @p0 WHERE DrawingName = @p1", ComponentTypeID, DrawingName)
        End Sub

        ''' <summary>
        ''' Sets the type of the symbols filed directly in the folder NodeID.
        ''' </summary>
        Public Sub UpdateFolderComponentType(ByVal NodeID As Integer, ByVal ComponentTypeID As Integer)
            Execute("UPDATE Symbols SET ComponentTypeID = @p0 WHERE NodeID = @p1", ComponentTypeID, NodeID)
        End Sub
    End Class
End Namespace
