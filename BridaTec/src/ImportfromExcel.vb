Imports VestLocalization
Imports HyDrawDataManger
Imports ExcelDataReader

Namespace Global.HyDraw_ImportModelData

    ''' <summary>
    ''' Dialog that imports models from a workbook (.xls or .xlsx) the user picks. Its first sheet's
    ''' first row names the columns; each later row holds a model code, description, manufacturer
    ''' and, under the further column names, property values. Each becomes a model of the given
    ''' application and component type.
    ''' </summary>
    Public Class ImportfromExcel
        Private Shared oResManager As ResManager
        Private mvarApplicationID As Integer
        Private mvarComponentType As String
        Private mvarNewModelCodeIDs As New List(Of Integer)

        ''' <summary>
        ''' The two flags are True from the only caller and change nothing here.
        ''' </summary>
        Public Sub New(ByVal ApplicationID As Integer, ByVal ComponentType As String, ByVal Flag1 As Boolean, ByVal Flag2 As Boolean)
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
            mvarApplicationID = ApplicationID
            mvarComponentType = ComponentType
        End Sub

        Public Shared Sub SetResourceManager(ByVal oResMgr As ResManager)
            oResManager = oResMgr
        End Sub

        ''' <summary>
        ''' The IDs of the models imported; Nothing when none was.
        ''' </summary>
        Public Function NewModelCodeIDArray() As Integer()
            If mvarNewModelCodeIDs.Count = 0 Then
                Return Nothing
            End If
            Return mvarNewModelCodeIDs.ToArray()
        End Function

        Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
            OpenFileDialog1.Title = oResManager.GetString("SelectWorkbook")
            If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                TextFileName.Text = OpenFileDialog1.FileName
            End If
        End Sub

        ''' <summary>
        ''' Rows without a model code are passed over; rows whose code is taken are left out and
        ''' named to the user.
        ''' </summary>
        Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
            If IO.File.Exists(TextFileName.Text.Trim()) = False Then
                MsgBox(oResManager.GetString("SelectWorkbook"), MsgBoxStyle.OkOnly, Me.Text)
                TextFileName.Focus()
                Exit Sub
            End If
            Dim Taken As New List(Of String)
            Dim oComp As New ComponentData("", Nothing)
            Dim ComponentTypeID As Integer = oComp.GetCompTypeIDFromCompType(mvarComponentType, mvarApplicationID)
            Using Stream As IO.Stream = IO.File.OpenRead(TextFileName.Text.Trim()), Reader As IExcelDataReader = ExcelReaderFactory.CreateReader(Stream)
                Reader.Read()
                Dim Names(Reader.FieldCount - 1) As String
                For i As Integer = 3 To Reader.FieldCount - 1
                    Names(i) = Convert.ToString(Reader.GetValue(i)).Trim()
                Next
                While Reader.Read()
                    Dim ModelCode As String = Convert.ToString(Reader.GetValue(0)).Trim()
                    If ModelCode = String.Empty Then
                        Continue While
                    End If
                    If oComp.getModelCodeIDbyModelCode(ModelCode) <> 0 Then
                        Taken.Add(ModelCode)
                        Continue While
                    End If
                    Dim ID As Integer = oComp.AddModel(ModelCode, Convert.ToString(Reader.GetValue(1)).Trim(), Convert.ToString(Reader.GetValue(2)).Trim(),
                                                       mvarApplicationID, ComponentTypeID)
                    For i As Integer = 3 To Reader.FieldCount - 1
                        If Names(i) <> String.Empty Then
                            oComp.UpdatePropertyValue(Names(i), ID, Convert.ToString(Reader.GetValue(i)))
                        End If
                    Next
                    mvarNewModelCodeIDs.Add(ID)
                End While
            End Using
            oComp.Dispose()
            If Taken.Count > 0 Then
                MsgBox(oResManager.GetString("ModelCodesAlreadyExistNotImported") & vbCrLf & String.Join(", ", Taken), MsgBoxStyle.OkOnly, Me.Text)
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End Sub
    End Class
End Namespace
