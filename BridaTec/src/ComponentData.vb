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

        ''' <summary>
        ''' The models linked to a symbol of a library: ModelCodeID, ModelCode, Description,
        ''' Manufacturer.
        ''' </summary>
        Public Function GetModelDataLinkedToSymbol(ByVal DrawingName As String, ByVal LibraryID As Integer) As DataTable
            Return GetTable("SELECT m.ModelCodeID, m.ModelCode, m.Description, m.Manufacturer FROM Models m JOIN ModelSymbolLinks l ON l.ModelCodeID = m.ModelCodeID " &
                            "WHERE l.DrawingName = @p0 AND l.LibraryID = @p1 ORDER BY m.ModelCode", DrawingName, LibraryID)
        End Function

        ''' <summary>
        ''' A link already made is kept once.
        ''' </summary>
        Public Sub LinkComponentToSymbol(ByVal DrawingName As String, ByVal ModelCodeID As Integer, ByVal LibraryID As Integer)
            Execute("INSERT OR IGNORE INTO ModelSymbolLinks (ModelCodeID, DrawingName, LibraryID) VALUES (@p0, @p1, @p2)", ModelCodeID, DrawingName, LibraryID)
        End Sub

        ''' <summary>
        ''' True when the link was there and is now gone.
        ''' </summary>
        Public Function DeleteModelCodeSymbolLink(ByVal ModelCodeID As Integer, ByVal DrawingName As String, ByVal LibraryID As Integer) As Boolean
            Return Execute("DELETE FROM ModelSymbolLinks WHERE ModelCodeID = @p0 AND DrawingName = @p1 AND LibraryID = @p2", ModelCodeID, DrawingName, LibraryID) > 0
        End Function

        ''' <summary>
        ''' Removes every link of the symbol in that library.
        ''' </summary>
        Public Sub DeleteModelCodeSymbolLink(ByVal DrawingName As String, ByVal LibraryID As Integer)
            Execute("DELETE FROM ModelSymbolLinks WHERE DrawingName = @p0 AND LibraryID = @p1", DrawingName, LibraryID)
        End Sub

        ''' <summary>
        ''' 0 when no model has that code.
        ''' </summary>
        Public Function getModelCodeIDbyModelCode(ByVal ModelCode As String) As Integer
            Return If(GetValue("SELECT ModelCodeID FROM Models WHERE ModelCode = @p0", ModelCode), 0)
        End Function

        Public Function GetCompTypeFromCompTypeID(ByVal ComponentTypeID As Integer) As String
            Return If(GetValue("SELECT ComponentTypeName FROM ComponentTypes WHERE ComponentTypeID = @p0", ComponentTypeID), String.Empty)
        End Function

        ''' <summary>
        ''' ComponentTypeName, ComponentTypeID of the types whose IDs the table's ComponentTypeID
        ''' column holds.
        ''' </summary>
        Public Function GetComponentTypeNames(ByVal ComponentTypeIDs As DataTable) As DataTable
            Dim Names As DataTable = GetTable("SELECT ComponentTypeName, ComponentTypeID FROM ComponentTypes ORDER BY ComponentTypeName")
            Dim Used As New List(Of Long)
            For Each Row As DataRow In ComponentTypeIDs.Rows
                Used.Add(Row("ComponentTypeID"))
            Next
            For i As Integer = Names.Rows.Count - 1 To 0 Step -1
                If Not Used.Contains(Names.Rows(i)("ComponentTypeID")) Then
                    Names.Rows.RemoveAt(i)
                End If
            Next
            Return Names
        End Function

        ''' <summary>
        ''' DrawingName of the symbols linked to models whose code and description contain the
        ''' texts given (case ignored; empty matches any), of any type when ComponentTypeID is -1.
        ''' </summary>
        Public Function GetSymbolsLinkedToModelCode(ByVal ModelCode As String, ByVal Description As String, ByVal ComponentTypeID As Integer) As DataTable
            Return GetTable("SELECT DISTINCT l.DrawingName FROM ModelSymbolLinks l JOIN Models m ON l.ModelCodeID = m.ModelCodeID " &
                            "WHERE instr(lower(m.ModelCode), lower(@p0)) > 0 AND instr(lower(m.Description), lower(@p1)) > 0 " &
                            "AND (@p2 = -1 OR m.ComponentTypeID = @p2)", ModelCode, Description, ComponentTypeID)
        End Function

        ''' <summary>
        ''' Each manufacturer that has models, once: column 0 its number of models, column 1 its
        ''' name.
        ''' </summary>
        Public Function GetManufacturersWithComponentData() As DataTable
            Return GetTable("SELECT COUNT(*) AS Models, Manufacturer FROM Models WHERE Manufacturer <> '' GROUP BY Manufacturer ORDER BY Manufacturer")
        End Function

        ''' <summary>
        ''' DrawingName of the library's symbols linked to a model of that manufacturer.
        ''' </summary>
        Public Function GetSymbolsLinkedToManufacturer(ByVal Manufacturer As String, ByVal LibraryID As Integer) As DataTable
            Return GetTable("SELECT DISTINCT l.DrawingName FROM ModelSymbolLinks l JOIN Models m ON l.ModelCodeID = m.ModelCodeID " &
                            "WHERE m.Manufacturer = @p0 AND l.LibraryID = @p1", Manufacturer, LibraryID)
        End Function

        Public Sub UpdatePropertyValue(ByVal PropertyName As String, ByVal ModelCodeID As Integer, ByVal Value As Object)
            Execute("INSERT OR REPLACE INTO ModelProperties (ModelCodeID, PropertyName, PropertyValue) VALUES (@p0, @p1, @p2)", ModelCodeID, PropertyName, Value)
        End Sub

        ''' <summary>
        ''' True when the data holds the version row "7.00"; False when it has no DataVersion table.
        ''' </summary>
        Public ReadOnly Property isDataAlreadyMigratedIn700() As Boolean
            Get
                If GetValue("SELECT COUNT(*) FROM sqlite_master WHERE type = 'table' AND name = 'DataVersion'") = 0 Then
                    Return False
                End If
                Return GetValue("SELECT COUNT(*) FROM DataVersion WHERE Version = '7.00'") > 0
            End Get
        End Property
    End Class
End Namespace
