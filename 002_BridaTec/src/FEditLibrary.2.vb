Imports System.IO
Imports HyDrawSystem.HyDrawAddHydrawDataManger
Imports VestLocalization

Public Class FEditLibrary
    Dim mIsOKClicked As Boolean = False
    Public mSelectedLibrary As String

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim resWriter As New ResWriter
        resWriter.SaveToResourceFile(Me.Controls, Me.Text)
        resWriter = Nothing
    End Sub
    Public WriteOnly Property SelectedLibrary() As String
        Set(ByVal strValue As String)
            mSelectedLibrary = strValue
        End Set
    End Property

    ''' <summary>
    ''' This form sets it only after both the database record and the folder were renamed.
    ''' </summary>
    Public Property IsOKClicked() As Boolean
        Get
            Return mIsOKClicked
        End Get
        Set(ByVal bValue As Boolean)
            mIsOKClicked = bValue
        End Set
    End Property

    ''' <summary>
    ''' Checks run in this order: empty selection, empty name, invalid characters, unchanged name,
    ''' existing folder. Nothing is written until EditLibrary is called.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim pLibraryPath As String
        Dim strSelectedLibrary As String
        Dim strNewLibraryName As String
        Dim strNewLibraryPath As String

        pLibraryPath = oUtility.UnqualifyPath(oUtility.SymbolLibraryPath)
        strSelectedLibrary = Trim(ComboBoxLibraryName.Text)
        strNewLibraryName = Trim(TextBoxLibraryName.Text)

        If strSelectedLibrary = "" Then
            MsgBox("Select library name", vbOKOnly, Me.Text)
            ComboBoxLibraryName.Focus()
            Exit Sub
        End If

        If strNewLibraryName = "" Then
            MsgBox("Enter library name", vbOKOnly, Me.Text)
            TextBoxLibraryName.Focus()
            Exit Sub
        End If

        If IsLibraryNameValid(strNewLibraryName) = False Then
            MsgBox("Enter correct library name. " & vbCr & _
            "Library name can contain A-Z, a-z, 0-9, spaces etc. characters", vbOKOnly, Me.Text)
            TextBoxLibraryName.Focus()
            Exit Sub
        End If

        ' The comparison ignores case, so a rename that only changes letter case closes the dialog
        ' without touching the database or disk, and IsOKClicked stays False.
        If UCase(strSelectedLibrary) = UCase(strNewLibraryName) Then
            Me.Close()
            Exit Sub
        End If

        ' For example, a library path of C:\Lib and a new name of Pipes gives C:\Lib\Pipes.
        strNewLibraryPath = pLibraryPath & "\" & strNewLibraryName
        If Directory.Exists(strNewLibraryPath) = True Then
            MsgBox("Library name already exists. Enter different library name.", vbOKOnly, Me.Text)
            TextBoxLibraryName.Focus()
            Exit Sub
        End If

        Dim strMessage As String
        Dim strLibID As String
        Dim blnIsDuplicateLibName As Boolean
        Dim pHyDrawGenData As HyDrawDataManger.HyDrawGenData

        strMessage = String.Empty
        strLibID = GetLibraryIDByLibraryName(strSelectedLibrary)

        pHyDrawGenData = New HyDrawDataManger.HyDrawGenData("", Nothing)

        'check duplicate libarary name.
        blnIsDuplicateLibName = False

        If pHyDrawGenData.isLibraryExist(strNewLibraryName) = False Then
            MsgBox(strMessage, vbOKOnly, Me.Text)
            pHyDrawGenData.Dispose()
            pHyDrawGenData = Nothing
            Exit Sub
        End If

        If blnIsDuplicateLibName = True Then
            MsgBox("Library name already exists. Enter different library name.", vbOKOnly, Me.Text)
            pHyDrawGenData.Dispose()
            pHyDrawGenData = Nothing
            TextBoxLibraryName.Focus()
            Exit Sub
        End If

        If pHyDrawGenData.EditLibrary(strLibID, strNewLibraryName) = False Then
            MsgBox(strMessage, vbOKOnly, Me.Text)
            pHyDrawGenData.Dispose()
            pHyDrawGenData = Nothing
            Exit Sub
        End If

        pHyDrawGenData.Dispose()
        pHyDrawGenData = Nothing

        ' This runs only after EditLibrary returned True, so the database record already holds the
        ' new name when the folder is moved.
        Directory.Move(pLibraryPath & "\" & strSelectedLibrary, pLibraryPath & "\" & strNewLibraryName)

        Me.Close()
        ' Close does not leave this handler, so the flag is still set before a modal caller reads
        ' it.
        mIsOKClicked = True

    End Sub

    Private Sub FEditLibrary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ilibIndex As Integer
        Dim strLibraryName As String
        ComboBoxLibraryName.Items.Clear()
        For ilibIndex = 0 To MExplorer.myLibrary.GetCount - 1
            strLibraryName = MExplorer.myLibrary.GetLibraryName(ilibIndex)
            ComboBoxLibraryName.Items.Add(strLibraryName)
        Next

        If ComboBoxLibraryName.Items.Count > 0 Then
            ' Setting Text on a DropDownList selects the matching item, which raises
            ' SelectedValueChanged and prefills TextBoxLibraryName.
            ComboBoxLibraryName.Text = ComboBoxLibraryName.Items(0)
        End If
    End Sub

    Private Sub ComboBoxLibraryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLibraryName.SelectedIndexChanged

    End Sub

    Private Sub ComboBoxLibraryName_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLibraryName.SelectedValueChanged
        ' A blank selection clears the new name. Otherwise the box starts with the current name
        ' for the user to edit.
        If Trim(ComboBoxLibraryName.Text) = "" Then
            TextBoxLibraryName.Text = ""
        Else
            TextBoxLibraryName.Text = ComboBoxLibraryName.Text
        End If
    End Sub
End Class
