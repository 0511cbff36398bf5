Imports <xmlns="http://schemas.openxmlformats.org/spreadsheetml/2006/main">
Imports System.IO.Compression
Imports HyDrawDataManger
Imports VestLocalization

''' <summary>
''' Tests of the dialogs that edit, create, link and import models and that migrate old data, each
''' run against a fresh root.
''' </summary>
Public Class ModelDialogsTests
    ''' <summary>
    ''' Adds a model for application 1, looking up the component type's ID by name, sets its
    ''' Pressure property to 200 and returns the new ModelCodeID.
    ''' </summary>
    Private Shared Function AddModel(ByVal ModelCode As String, ByVal ComponentType As String) As Integer
        Using oComp As New ComponentData
            Dim ID As Integer = oComp.AddModel(ModelCode, "Desc " & ModelCode, "Maker", 1, oComp.GetCompTypeIDFromCompType(ComponentType, 1))
            oComp.UpdatePropertyValue("Pressure", ID, "200")
            Return ID
        End Using
    End Function

    <Fact>
    Public Sub EditedModelIsSavedAndSavedAsNew()
        TestLibrary.NewRoot()
        Using Edit As New EditModelProperties
            ' The model is added after the control exists but before the control loads M1.
            Dim ID As Integer = AddModel("M1", "Valve")
            Edit.ShowModelProperties("M1")
            ' Right after loading, nothing counts as changed.
            Assert.False(Edit.IsAnyChange())
            Edit.TextDescription.Text = "Edited"
            ' The value cell of the first property row goes from 200 to 250.
            Edit.DataGridViewAccessories.Rows(0).Cells(1).Value = "250"
            Assert.True(Edit.IsAnyChange())
            ' Saving writes the description and the new value to the model with this ID.
            Assert.True(Edit.SaveModel(ID, True))
            Assert.Equal("Edited", Edit.oReturnModelData().Item("Description").Value)

            ' A new code makes SaveAsNewModel add a second model and return its ID through NewID.
            Edit.TextModelCode.Text = "M2"
            Dim NewID As Integer
            Assert.True(Edit.SaveAsNewModel(NewID))
            Using oComp As New ComponentData
                Assert.Equal("Edited", oComp.GetModelByModelCode("M1").Rows(0).Item("Description"))
                ' The original keeps 250, and the copy checked below takes the same component type
                ' and property value.
                Assert.Equal("250", oComp.GetModelProperties(ID).Rows(0).Item("PropertyValue"))
                Dim Model As DataRow = oComp.GetModelByModelCode("M2").Rows(0)
                Assert.Equal(NewID, CInt(Model.Item("ModelCodeID")))
                Assert.Equal(oComp.GetCompTypeIDFromCompType("Valve", 1), CInt(Model.Item("ComponentTypeID")))
                Assert.Equal("250", oComp.GetModelProperties(NewID).Rows(0).Item("PropertyValue"))
            End Using

            ' Without a prompt an empty code refuses the save.
            Edit.TextModelCode.Text = ""
            ' SaveModel returns False and shows exactly one message.
            Assert.Equal({"Enter the model code"}, Modal.Answering(DialogResult.OK, Sub() Assert.False(Edit.SaveModel(NewID, False))))
        End Using
    End Sub

    <Fact>
    Public Sub NewModelIsCreatedAndEmptyOrTakenCodeRefused()
        TestLibrary.NewRoot()
        AddModel("M1", "Valve")
        fAddNewModelProperties.SetResourceManager(New ResManager)
        ' Opens the dialog for application 1 and the Valve type.
        Dim Form As New fAddNewModelProperties(1, "Valve", False)
        Form.Show()
        Dim Seen As New List(Of String)
        ' "" is refused as empty and "m1" as already taken, so the code check ignores case; NEW1
        ' succeeds without a message, which leaves two texts in Seen.
        For Each Code As String In {"", "m1", "NEW1"}
            Form.EditModelProperties1.TextModelCode.Text = Code
            Seen.AddRange(Modal.Answering(DialogResult.OK, Sub() Form.ButtonOK.PerformClick()))
        Next
        Assert.Equal({"Enter the model code", "The model code already exists. Enter a different model code."}, Seen)
        ' The last, accepted code leaves DialogResult set to OK and NewModelID set to NEW1's ID.
        Assert.Equal(DialogResult.OK, Form.DialogResult)
        Using oComp As New ComponentData
            Assert.Equal(oComp.getModelCodeIDbyModelCode("NEW1"), Form.NewModelID)
        End Using
    End Sub

    <Fact>
    Public Sub ChosenModelIsLinkedToSymbol()
        TestLibrary.NewRoot()
        AddModel("M1", "Valve")
        AddModel("M2", "Valve")
        AddModel("P1", "Pump")
        AddSymbolDataLink.SetResourceManager(New ResManager)
        ' Only Valve models are listed, so P1 is left out and row 1 is M2.
        Using Form As New AddSymbolDataLink("Hydraulic", "Miscellaneous Symbols", "Valve", "Symbol1", False)
            Form.Show()
            Assert.Equal(2, Form.DataGridViewModels.Rows.Count)
            Form.DataGridViewModels.ClearSelection()
            Form.DataGridViewModels.Rows(1).Selected = True
            Form.ButtonOK.PerformClick()
        End Using
        Using oComp As New ComponentData, oGen As New HyDrawGenData
            ' The link is stored under the library's ID.
            Dim Links As DataTable = oComp.GetModelDataLinkedToSymbol("Symbol1", oGen.GetLibraryID("Miscellaneous Symbols"))
            Assert.Equal("M2", Links.Rows.Cast(Of DataRow).Single().Item("ModelCode"))
        End Using
    End Sub

    <Fact>
    Public Sub WorkbookRowsBecomeModels()
        Dim Root As String = TestLibrary.NewRoot()
        Dim Workbook As String = IO.Path.Combine(Root, "Models.xlsx")
        WriteWorkbook(Workbook, {"Model Code", "Description", "Manufacturer", "Flow"}, {"X1", "First", "Maker", "40"}, {"X2", "Second", "Maker", "60"})
        HyDraw_ImportModelData.ImportfromExcel.SetResourceManager(New ResManager)
        Using Form As New HyDraw_ImportModelData.ImportfromExcel(1, "Pump", True, True)
            ' There are no IDs before the import runs.
            Assert.Null(Form.NewModelCodeIDArray())
            Form.Show()
            Form.TextFileName.Text = Workbook
            Form.ButtonOK.PerformClick()
            Dim IDs() As Integer = Form.NewModelCodeIDArray()
            Using oComp As New ComponentData
                ' The IDs come back in workbook row order.
                Assert.Equal({oComp.getModelCodeIDbyModelCode("X1"), oComp.getModelCodeIDbyModelCode("X2")}, IDs)
                Assert.Equal("Second", oComp.GetModelByModelCode("X2").Rows(0).Item("Description"))
                Assert.Equal(oComp.GetCompTypeIDFromCompType("Pump", 1), CInt(oComp.GetModelByModelCode("X2").Rows(0).Item("ComponentTypeID")))
                ' The extra Flow column becomes the model's property, with value 60 for X2.
                Assert.Equal("60", oComp.GetModelProperties(IDs(1)).Rows(0).Item("PropertyValue"))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A one-sheet .xlsx of inline strings, the first row the column names.
    ''' </summary>
    Friend Shared Sub WriteWorkbook(ByVal Path As String, ByVal ParamArray Rows()() As String)
        ' The namespace base shared by both relationship types.
        Dim Rel As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        ' Builds a minimal package: the root relationships point at the workbook, whose
        ' relationships point at the one sheet; inline-string cells need no shared string table.
        ' Cells are named by a letter from A and a 1-based row, so Rows(1)(2) becomes C2.
        Dim Parts As New Dictionary(Of String, XElement) From {
            {"_rels/.rels", <Relationships xmlns="http://schemas.openxmlformats.org/package/2006/relationships"><Relationship Id="r1" Type=<%= Rel & "/officeDocument" %> Target="xl/workbook.xml"/></Relationships>},
            {"xl/workbook.xml", <workbook xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships"><sheets><sheet name="Models" sheetId="1" r:id="r1"/></sheets></workbook>},
            {"xl/_rels/workbook.xml.rels", <Relationships xmlns="http://schemas.openxmlformats.org/package/2006/relationships"><Relationship Id="r1" Type=<%= Rel & "/worksheet" %> Target="worksheets/sheet1.xml"/></Relationships>},
            {"xl/worksheets/sheet1.xml", <worksheet><sheetData>
                                             <%= From r In Enumerable.Range(0, Rows.Length) Select <row r=<%= r + 1 %>>
                                                     <%= From c In Enumerable.Range(0, Rows(r).Length) Select <c r=<%= ChrW(65 + c) & (r + 1) %> t="inlineStr"><is><t><%= Rows(r)(c) %></t></is></c> %>
                                                 </row> %></sheetData></worksheet>}}
        ' Each part is written into the zip as an entry whose path is its key.
        Using Zip As ZipArchive = ZipFile.Open(Path, ZipArchiveMode.Create)
            For Each Part As KeyValuePair(Of String, XElement) In Parts
                Using Stream As IO.Stream = Zip.CreateEntry(Part.Key).Open()
                    Part.Value.Save(Stream)
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub OldDataFolderIsMigrated()
        Dim Data As String = IO.Path.Combine(TestLibrary.NewRoot(), "Data")
        ' Data of an older version: tables the 7.00 data layer needs are missing.
        TestLibrary.Execute(IO.Path.Combine(Data, "HyDrawData.mdb"), "DROP TABLE DataVersion; DROP TABLE ModelProperties")
        fSetLibraryPath.SetResourceManager(New ResManager)
        Using Form As New fSetLibraryPath
            Form.Show()
            ' OK on the set-path dialog opens the migration dialog, and that dialog's own OK runs
            ' the migration.
            Assert.Equal({"Migrate Data"}, Modal.Answering(Sub() Form.OK_Button.PerformClick(), Sub(Shown) CType(Shown, MigrateDatabase).ButtonOK.PerformClick()))
        End Using
        Using oComp As New ComponentData(Data, Nothing)
            ' After the migration the data layer reports the data as migrated, and the recreated
            ' ModelProperties table is empty.
            Assert.True(oComp.isDataAlreadyMigratedIn700)
            Assert.Equal(0, oComp.GetModelProperties(1).Rows.Count)
        End Using
    End Sub
End Class
