Imports VestLocalization

Namespace Global.HyDrawDataManger

    ''' <summary>
    ''' Shows one model for editing: its code, description and manufacturer, its application and
    ''' component type (the type grid) and its other property values (the accessories grid, where
    ''' rows may also be added).
    ''' </summary>
    Public Class EditModelProperties
        ''' <summary>
        ''' Each control builds its own resource manager; the dialogs instead share one that must be
        ''' set before they are constructed.
        ''' </summary>
        Private oResManager As ResManager = New ResManager
        ''' <summary>
        ''' ID of the shown model: 0 after Clear and for a new model, until SaveAsNewModel stores
        ''' the ID that AddModel returns.
        ''' </summary>
        Private mvarModelCodeID As Integer
        ''' <summary>
        ''' Set only by ShowType; SaveAsNewModel gives the new model this application and the
        ''' component type below, so both stay 0 unless a model was shown first.
        ''' </summary>
        Private mvarApplicationID As Integer
        Private mvarComponentTypeID As Integer
        ''' <summary>
        ''' Set by Edited on any text or accessory-cell change; reset by loading, Clear and each
        ''' successful save.
        ''' </summary>
        Private mvarChanged As Boolean
        ''' <summary>
        ''' Kept apart from the group box, because a control's Visible reads False while its form is
        ''' hidden; this field reports what was last set.
        ''' </summary>
        Private mvarTypeGridVisible As Boolean = True
        Private mvarAccessoriesGridVisible As Boolean = True

        Public Sub New()
            InitializeComponent()
            ' Runs after InitializeComponent, because the controls it localizes exist only from
            ' then on.
            oResManager.UpdateFromResourceFile(Me.Controls, Me.Name)
        End Sub

        Public Property TypeGridVisible() As Boolean
            Get
                Return mvarTypeGridVisible
            End Get
            Set(ByVal Value As Boolean)
                mvarTypeGridVisible = Value
                GroupBoxType.Visible = Value
            End Set
        End Property

        Public Property AccessoriesGridVisible() As Boolean
            Get
                Return mvarAccessoriesGridVisible
            End Get
            Set(ByVal Value As Boolean)
                mvarAccessoriesGridVisible = Value
                GroupBoxAccessories.Visible = Value
            End Set
        End Property

        ''' <summary>
        ''' Shows the model of this code; an unknown code leaves the control empty.
        ''' </summary>
        Public Sub ShowModelProperties(ByVal ModelCode As String)
            ' Clearing first means that an unknown code leaves nothing of the previously shown
            ' model.
            Clear()
            Dim oComp As New ComponentData("", Nothing)
            Dim Model As DataTable = oComp.GetModelByModelCode(ModelCode)
            If Model.Rows.Count > 0 Then
                mvarModelCodeID = Model.Rows(0).Item("ModelCodeID")
                TextModelCode.Text = Model.Rows(0).Item("ModelCode")
                TextDescription.Text = Model.Rows(0).Item("Description")
                TextManufacturer.Text = Model.Rows(0).Item("Manufacturer")
                ' Adds one accessories row per stored property, in property-name order.
                For Each Row As DataRow In oComp.GetModelProperties(mvarModelCodeID).Rows
                    DataGridViewAccessories.Rows.Add(Row.Item("PropertyName"), Row.Item("PropertyValue"))
                Next
                ShowType(Model.Rows(0).Item("ApplicationID"), Model.Rows(0).Item("ComponentTypeID"))
            End If
            oComp.Dispose()
            ' Setting the text boxes above raised TextChanged, which marked the control as edited;
            ' a freshly loaded model must count as unchanged.
            mvarChanged = False
        End Sub

        ''' <summary>
        ''' Empties the control for a new model of this application and component type.
        ''' </summary>
        Friend Sub ShowNewModel(ByVal ApplicationID As Integer, ByVal ComponentTypeID As Integer)
            Clear()
            ' The model ID stays 0 from Clear, so this control now describes a model that is not
            ' yet stored.
            ShowType(ApplicationID, ComponentTypeID)
        End Sub

        Private Sub ShowType(ByVal ApplicationID As Integer, ByVal ComponentTypeID As Integer)
            mvarApplicationID = ApplicationID
            mvarComponentTypeID = ComponentTypeID
            Dim oGen As New HyDrawGenData("", Nothing)
            ' The type grid gets two rows, application then component type; an unknown component
            ' type ID shows an empty name.
            DataGridViewType.Rows.Add(oResManager.GetString("Application"), oGen.GetApplicationName(ApplicationID))
            oGen.Dispose()
            Dim oComp As New ComponentData("", Nothing)
            DataGridViewType.Rows.Add(oResManager.GetString("ComponentType"), oComp.GetCompTypeFromCompTypeID(ComponentTypeID))
            oComp.Dispose()
        End Sub

        Public Sub Clear()
            mvarModelCodeID = 0
            mvarApplicationID = 0
            mvarComponentTypeID = 0
            TextModelCode.Text = String.Empty
            TextDescription.Text = String.Empty
            TextManufacturer.Text = String.Empty
            DataGridViewType.Rows.Clear()
            DataGridViewAccessories.Rows.Clear()
            ' Clearing the text boxes raised TextChanged, so the flag is reset after they are
            ' emptied.
            mvarChanged = False
        End Sub

        Public Function IsAnyChange() As Boolean
            Return mvarChanged
        End Function

        ''' <summary>
        ''' Stores the shown values in the model ModelCodeID. An empty model code is asked for when
        ''' PromptForRequired is True; an empty or taken code refuses the save.
        ''' </summary>
        Public Function SaveModel(ByVal ModelCodeID As Integer, ByVal PromptForRequired As Boolean) As Boolean
            If TextModelCode.Text.Trim() = String.Empty AndAlso PromptForRequired Then
                ' InputBox returns an empty string on Cancel, so the check below then refuses the
                ' save.
                TextModelCode.Text = InputBox(oResManager.GetString("EnterModelCode"), LabelModelCode.Text)
            End If
            Dim ModelCode As String = TextModelCode.Text.Trim()
            ' Passing the model's own ID lets it keep its code: if model 12 already has "V1",
            ' saving "V1" looks up 12, which equals OwnID, so the save is allowed; a code held by
            ' model 15 is refused.
            If IsModelCodeAllowed(ModelCode, ModelCodeID) = False Then
                Return False
            End If
            Dim oComp As New ComponentData("", Nothing)
            oComp.UpdateModel(ModelCodeID, ModelCode, TextDescription.Text.Trim(), TextManufacturer.Text.Trim())
            ' Each named row is written with insert-or-replace, so a property name that is already
            ' stored takes the new value.
            SaveAccessories(oComp, ModelCodeID)
            oComp.Dispose()
            mvarChanged = False
            Return True
        End Function

        ''' <summary>
        ''' Stores the shown values as a new model of the shown application and component type;
        ''' an empty or taken code refuses it.
        ''' </summary>
        Public Function SaveAsNewModel(ByRef NewModelCodeID As Integer) As Boolean
            Dim ModelCode As String = TextModelCode.Text.Trim()
            ' OwnID 0 means that any existing model with this code refuses the add.
            If IsModelCodeAllowed(ModelCode, 0) = False Then
                Return False
            End If
            Dim oComp As New ComponentData("", Nothing)
            ' AddModel reads the new ID from the same connection that made the insert.
            NewModelCodeID = oComp.AddModel(ModelCode, TextDescription.Text.Trim(), TextManufacturer.Text.Trim(), mvarApplicationID, mvarComponentTypeID)
            SaveAccessories(oComp, NewModelCodeID)
            oComp.Dispose()
            mvarModelCodeID = NewModelCodeID
            mvarChanged = False
            Return True
        End Function

        ''' <summary>
        ''' False, after telling the user, when the code is empty or another model than OwnID has it.
        ''' </summary>
        Private Function IsModelCodeAllowed(ByVal ModelCode As String, ByVal OwnID As Integer) As Boolean
            If ModelCode = String.Empty Then
                MsgBox(oResManager.GetString("EnterModelCode"), MsgBoxStyle.OkOnly, LabelModelCode.Text)
                Return False
            End If
            Dim oComp As New ComponentData("", Nothing)
            Dim ID As Integer = oComp.getModelCodeIDbyModelCode(ModelCode)
            oComp.Dispose()
            ' The lookup gives 0 when no model has the code, so only a different, existing model
            ' blocks it.
            If ID <> 0 AndAlso ID <> OwnID Then
                MsgBox(oResManager.GetString("ModelCodeAlreadyExists"), MsgBoxStyle.OkOnly, LabelModelCode.Text)
                Return False
            End If
            Return True
        End Function

        Private Sub SaveAccessories(ByVal oComp As ComponentData, ByVal ModelCodeID As Integer)
            ' Commits the cell being edited; without this, the last typed value would not yet be
            ' in the grid and would be lost.
            DataGridViewAccessories.EndEdit()
            For Each Row As DataGridViewRow In DataGridViewAccessories.Rows
                ' Skips the grid's blank new-row placeholder and rows without a name; the value
                ' becomes text, so an empty cell is saved as an empty string.
                If Row.IsNewRow = False AndAlso CStr(Row.Cells(0).Value) <> String.Empty Then
                    oComp.UpdatePropertyValue(CStr(Row.Cells(0).Value), ModelCodeID, Convert.ToString(Row.Cells(1).Value))
                End If
            Next
        End Sub

        ''' <summary>
        ''' The shown values: ModelCode, Description, Manufacturer, then each other property once.
        ''' </summary>
        Public Function oReturnModelData() As Properties
            Dim Data As New Properties
            Data.Add(New ModelProperty("ModelCode", TextModelCode.Text.Trim()))
            Data.Add(New ModelProperty("Description", TextDescription.Text.Trim()))
            Data.Add(New ModelProperty("Manufacturer", TextManufacturer.Text.Trim()))
            For Each Row As DataGridViewRow In DataGridViewAccessories.Rows
                If Row.IsNewRow = False AndAlso CStr(Row.Cells(0).Value) <> String.Empty AndAlso Data.Contains(CStr(Row.Cells(0).Value)) = False Then
                    ' Unlike SaveAccessories, this passes the value exactly as the cell holds it,
                    ' without converting it to text.
                    Data.Add(New ModelProperty(CStr(Row.Cells(0).Value), Row.Cells(1).Value))
                End If
            Next
            Return Data
        End Function

        ''' <summary>
        ''' The type grid is not listed, so filling it never marks the control as edited.
        ''' </summary>
        Private Sub Edited(ByVal sender As Object, ByVal e As EventArgs) Handles TextModelCode.TextChanged, TextDescription.TextChanged,
            TextManufacturer.TextChanged, DataGridViewAccessories.CellValueChanged
            mvarChanged = True
        End Sub
    End Class
End Namespace
