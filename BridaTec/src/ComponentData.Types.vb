Namespace Global.HyDrawDataManger

    Partial Public Class ComponentData

        ''' <summary>
        ''' The known sub-system types (IsSubSystem True) or component types (False), by name:
        ''' columns ComponentTypeID, ComponentTypeName.
        ''' </summary>
        Public Function GetComponentTypes(ByVal IsSubSystem As Boolean) As DataTable
            Return GetTable("SELECT ComponentTypeID, ComponentTypeName FROM ComponentTypes WHERE IsSubSystem = @p0 ORDER BY ComponentTypeName", IsSubSystem)
        End Function
    End Class
End Namespace
