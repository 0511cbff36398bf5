Namespace Global.HyDrawDataManger

    ''' <summary>
    ''' Models read, saved and added by the model dialogs, and the 7.00 migration.
    ''' </summary>
    Partial Public Class ComponentData

        ''' <summary>
        ''' One row (ModelCodeID, ModelCode, Description, Manufacturer, ApplicationID,
        ''' ComponentTypeID), or none when no model has this code.
        ''' </summary>
        Public Function GetModelByModelCode(ByVal ModelCode As String) As DataTable
            Return GetTable("SELECT ModelCodeID, ModelCode, Description, Manufacturer, ApplicationID, ComponentTypeID " &
                            "FROM Models WHERE ModelCode = @p0", ModelCode)
        End Function

        ''' <summary>
        ''' The model's other property values: PropertyName, PropertyValue.
        ''' </summary>
        Public Function GetModelProperties(ByVal ModelCodeID As Integer) As DataTable
            Return GetTable("SELECT PropertyName, PropertyValue FROM ModelProperties WHERE ModelCodeID = @p0 " &
                            "ORDER BY PropertyName", ModelCodeID)
        End Function

        ''' <summary>
        ''' The models of one application and component type: ModelCodeID, ModelCode, Description,
        ''' Manufacturer.
        ''' </summary>
        Public Function GetModelsByComponentType(ByVal ApplicationID As Integer, ByVal ComponentTypeID As Integer) As DataTable
            Return GetTable("SELECT ModelCodeID, ModelCode, Description, Manufacturer FROM Models " &
                            "WHERE ApplicationID = @p0 AND ComponentTypeID = @p1 ORDER BY ModelCode", ApplicationID, ComponentTypeID)
        End Function

        ''' <summary>
        ''' The ID of the component type of this name in this application; 0 when there is none.
        ''' </summary>
        Public Function GetCompTypeIDFromCompType(ByVal ComponentType As String, ByVal ApplicationID As Integer) As Integer
            Return If(GetValue("SELECT ComponentTypeID FROM ComponentTypes " &
                               "WHERE ComponentTypeName = @p0 AND ApplicationID = @p1", ComponentType, ApplicationID), 0)
        End Function

        Public Sub UpdateModel(ByVal ModelCodeID As Integer, ByVal ModelCode As String, ByVal Description As String, ByVal Manufacturer As String)
            Execute("UPDATE Models SET ModelCode = @p1, Description = @p2, Manufacturer = @p3, DateModified = @p4 " &
                    "WHERE ModelCodeID = @p0", ModelCodeID, ModelCode, Description, Manufacturer, Now)
        End Sub

        ''' <summary>
        ''' Adds a model and returns its ID. The code must not be taken.
        ''' </summary>
        Public Function AddModel(ByVal ModelCode As String, ByVal Description As String, ByVal Manufacturer As String,
                                 ByVal ApplicationID As Integer, ByVal ComponentTypeID As Integer) As Integer
            Execute("INSERT INTO Models (ModelCode, Description, Manufacturer, ApplicationID, ComponentTypeID, DateCreated, DateModified) " &
                    "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p5)", ModelCode, Description, Manufacturer, ApplicationID, ComponentTypeID, Now)
            Return CInt(GetValue("SELECT last_insert_rowid()"))
        End Function

        ''' <summary>
        ''' Brings the database to the 7.00 data: runs the schema script (its statements may run
        ''' again on an older database) and marks the version 7.00.
        ''' </summary>
        Public Sub MigrateTo700(ByVal SchemaScript As String)
            Execute(SchemaScript)
            Execute("INSERT INTO DataVersion (Version) VALUES (@p0)", "7.00")
        End Sub
    End Class
End Namespace
