' Copies symbol records from a parent library's database into the current library, asks whether to
' save edited model properties, mirrors edits into the linked-models grid, writes a property value
' across linked models, and opens a symbol-property editor. During an import, rows are read
' through one LibrariesData on the parent database and written through a second on the current
' library's database, each under mvarTreeNodeID, and then that node's page is redrawn.
' oSelectedRow must hold a valid grid row before the grid is updated. oDataLayer is released when
' the control is disposed.
Imports HyDrawDataManger
Imports HyDrawSystem
Imports VestLocalization

Partial Public Class SymbolLibraryUI
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Node ID that imported symbols are filed under and whose page is redrawn after an import.
    ''' </summary>
    Private mvarTreeNodeID As Integer

    ''' <summary>
    ''' Orders ListViewItems by their current position, so sorting with it keeps the on-screen
    ''' order; items at index 2 and 5 give -3, so the first stays ahead.
    ''' </summary>
    Private Class ListViewIndexComparer
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Return CType(x, ListViewItem).Index - CType(y, ListViewItem).Index
        End Function
    End Class
    Private oSelectedRow As Integer
    Private oDataLayer As LibrariesData
    ''' <summary>
    ''' Needs a selected tree node first; the dialog receives the current library's existing drawing
    ''' names along with the parent library name.
    ''' </summary>
    Private Sub tsmImportSymbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImportSymbol.Click, tsbImportSymbol.Click, tsImportSymbol.Click

        If TreeViewHyDwExplorer.SelectedNode Is Nothing Then
            MsgBox(oResManager.GetString("SelectFolderToImportSymbol"), MsgBoxStyle.OkOnly, Me.ParentForm.Text)
            Exit Sub
        End If
        'add reference of existing symbol drawing names of the subject library
        Dim mHXARefSymbolNames As Collection = GetSymbolDrawingNames(mvarCurrentLibraryName)

        ImportSymbol.SetResourceManager(oResManager)
        Dim frmImportSymbol As New ImportSymbol(mvarParentLibraryName, mHXARefSymbolNames)

        If frmImportSymbol.ShowDialog = DialogResult.OK Then
            Dim mHXARefSelectedSymbols As Collection = frmImportSymbol.SelectedSymbols
            If mHXARefSelectedSymbols.Count > 0 Then

                Dim lDatabasePath As String = String.Empty
                Dim lDataLibrary As String = String.Empty
                ' The same path variables are filled here for the parent library and again for the
                ' current library once rows arrive, so reads must finish before they are
                ' overwritten.
                GetDatabaseNamebyLibraryName(mvarParentLibraryName, lDataLibrary, lDatabasePath)

                '1 fetch symbol data from library
                Dim oSymbolDataLayer As New LibrariesData(lDatabasePath, String.Empty, Nothing)
                Dim oNewTable As DataTable
                Try
                    oNewTable = oSymbolDataLayer.FetchDataTablebyDrawingNames(mHXARefSelectedSymbols)
                Finally
                    oSymbolDataLayer.Dispose()
                End Try
                oSymbolDataLayer = Nothing

                ' The current library's database is opened only when the fetch returned at least
                ' one row.
                If oNewTable.Rows.Count > 0 Then
                    GetDatabaseNamebyLibraryName(mvarCurrentLibraryName, lDataLibrary, lDatabasePath)
                    oSymbolDataLayer = New LibrariesData(lDatabasePath, String.Empty, Nothing)
                    For Each dr As DataRow In oNewTable.Rows

                        Dim DrawingName, Path As String
                        Dim ApplicationID, ComponentTypeID As Integer
                        Dim DateCreated, DateModified As Date
                        Dim IsStackable As Boolean
                        Dim DisplayOrder As Integer

                        DrawingName = dr("DrawingName")
                        Path = dr("Path")
                        IsStackable = dr("IsStackable")
                        ComponentTypeID = dr("ComponentTypeID")

                        ApplicationID = dr("ApplicationID")
                        DateCreated = dr("DateCreated")
                        DateModified = dr("DateModified")
                        DisplayOrder = 0
                        ' An empty or null DisplayOrder keeps 0; any other value is converted from
                        ' its string form to Integer, so a non-numeric value would throw.
                        If dr("DisplayOrder").ToString() <> String.Empty Then
                            DisplayOrder = dr("DisplayOrder").ToString()

                        End If

                        ' Each row keeps its path, application, component type, stacking flag and
                        ' dates, but is attached to mvarTreeNodeID instead of its original folder.
                        oSymbolDataLayer.AddNewSymbolData(DrawingName, mvarTreeNodeID, Path, ApplicationID, ComponentTypeID, IsStackable, DateCreated, DateModified, DisplayOrder)

                    Next
                    oSymbolDataLayer.Dispose()
                    oSymbolDataLayer = Nothing

                    ViewPageDetails(mvarTreeNodeID)


                End If
            End If
        End If
        ' Disposed whether the dialog returned OK or not.
        frmImportSymbol.Dispose()
    End Sub

    ''' <summary>
    ''' Returns False only when the user chooses to save and saving fails. Any other outcome sets
    ''' oModelChangesHandled, so later calls return True without asking again.
    ''' </summary>
    Public Function SaveModelDataChanges() As Boolean
        If Not oModelChangesHandled Then
            If EditModelProperties1.IsAnyChange() = True Then
                Dim ans As MsgBoxResult = MsgBox(oResManager.GetString("DoYouWantToSaveChangesof") & " " &
                                                 Parent.Text & "?", MsgBoxStyle.YesNo, Parent.Text)
                If ans = MsgBoxResult.Yes Then
                    If saveModelData(False) = True Then
                        oModelChangesHandled = True
                        Return True
                    Else
                        ' Leaving the flag False makes the next call ask the user again.
                        oModelChangesHandled = False
                        Return False

                    End If
                Else
                    oModelChangesHandled = True
                    Return True
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies code, description and manufacturer from the model editor into the grid row at
    ''' oSelectedRow; an index outside the grid's rows makes Rows.Item throw.
    ''' </summary>
    Private Sub UpdateDGVLinkedModel()

        Dim lModels As Properties = EditModelProperties1.oReturnModelData()
        dgvLinkedModels.Rows.Item(oSelectedRow).Cells(0).Value = lModels.Item("ModelCode").Value
        dgvLinkedModels.Rows.Item(oSelectedRow).Cells(1).Value = lModels.Item("Description").Value
        dgvLinkedModels.Rows.Item(oSelectedRow).Cells(2).Value = lModels.Item("Manufacturer").Value

    End Sub

    ''' <summary>
    ''' Leaving the main split container shows the search options' second panel again.
    ''' </summary>
    Private Sub SplitContnrMain_Leave(sender As Object, e As EventArgs) Handles SplitContnrMain.Leave

        SplitContainerSearchOptions.Panel2Collapsed = False

    End Sub

    ''' <summary>
    ''' Writes the fixed value 180 to ProductionTestTime for every model code in the linked-models
    ''' grid. An error stops the loop and shows its message, and rows already written stay changed.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim oPropertyName As String = "ProductionTestTime"
            Dim oModelCode, oModelCodeID As String

            Dim oComponentData As New ComponentData("", Nothing)
            For Each row As DataGridViewRow In dgvLinkedModels.Rows

                oModelCode = row.Cells(0).Value
                'get modelcodeid of selected model code
                oModelCodeID = oComponentData.getModelCodeIDbyModelCode(oModelCode)

                oComponentData.UpdatePropertyValue(oPropertyName, oModelCodeID, 180)

            Next
            oComponentData = Nothing
            MsgBox("Data updated.")
        Catch ex As Exception
            MsgBox("Error! " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Releases the shared data layer once and clears the field so a second Disposed event does
    ''' nothing.
    ''' </summary>
    Private Sub SymbolLibraryUI_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If oDataLayer IsNot Nothing Then
            oDataLayer.Dispose()
            oDataLayer = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the first selected list item; with no selection nothing happens.
    ''' </summary>
    Private Sub tsbEditSymbolProp_Click(sender As System.Object, e As System.EventArgs) Handles tsbEditSymbolProp.Click
        Dim item As ListViewItem = Nothing
        Dim lDataLibrary As String
        Dim lDatabasePath As String
        If ListViewHyDwExplorer.SelectedItems.Count > 0 Then
            item = ListViewHyDwExplorer.SelectedItems(0)

            Dim lDatabaseName As String
            ' Subsystem libraries keep their database under SubSystemDataPath\MenuData with the
            ' library's database name; other libraries look the path up directly.
            If mvarIsSubSystem Then
                lDatabaseName = GetDatabaseNamebyLibraryName(mvarCurrentLibraryName, lDataLibrary, lDatabasePath)
                lDatabasePath = oUtility.SubSystemDataPath & "\MenuData\" & lDatabaseName
            Else
                lDatabasePath = GetDataBasePathByLibraryName(mvarCurrentLibraryName)
            End If
            Dim lDrawingName As String
            ' The drawing name is the item Tag's file name without extension, so a Tag ending in
            ' "\Valve.abc" gives "Valve".
            lDrawingName = oUtility.GetFileName(item.Tag)
            lDrawingName = oUtility.GetFileNameWithOutExt(lDrawingName)
            EditSymbolProperties.SetResourceManager(oResManager)
            Dim frmEditSymbolProperties As New EditSymbolProperties(lDrawingName, lDatabasePath, mvarCurrentLibraryID, mvarIsSubSystem)
            frmEditSymbolProperties.ShowDialog()
            frmEditSymbolProperties.Dispose()
        End If
    End Sub
End Class
