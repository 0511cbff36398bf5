Imports VestLocalization
Imports HyDrawDataManger

''' <summary>
''' Dialog where the user enters a new model of the symbol's application and component type; OK
''' saves it (an empty or taken model code is refused) and NewModelID holds its ID.
''' </summary>
Public Class fAddNewModelProperties
    Private Shared oResManager As ResManager
    Private mvarNewModelID As Integer

    ''' <summary>
    ''' IsSubSystem is not needed: the component type's name and application identify it.
    ''' </summary>
    Public Sub New(ByVal ApplicationID As Integer, ByVal ComponentType As String, ByVal IsSubSystem As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
        Dim oComp As New ComponentData("", Nothing)
        EditModelProperties1.ShowNewModel(ApplicationID, oComp.GetCompTypeIDFromCompType(ComponentType, ApplicationID))
        oComp.Dispose()
    End Sub

    Public Shared Sub SetResourceManager(ByVal oResMgr As ResManager)
        oResManager = oResMgr
    End Sub

    Public ReadOnly Property NewModelID() As Integer
        Get
            Return mvarNewModelID
        End Get
    End Property

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If EditModelProperties1.SaveAsNewModel(mvarNewModelID) = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
