' Renames a symbol library by changing both its data record and its folder under the symbol
' library store. At load the combo box is filled from myLibrary and the first name is selected.
' Each selection is copied into the text box as the starting point for the new name. On OK, the
' new name is validated and checked against existing folders and records.
' HyDrawGenData.EditLibrary then updates the record, and the folder is moved last. IsOKClicked
' becomes True only when both steps succeed.
#Region "Imports directives"
Imports VestLocalization
Imports System.IO
Imports HyDrawDataManger
#End Region

Public Class FEditLibrary

#Region "Declarations"
    Public mSelectedLibrary As String
    Private mIsOKClicked As Boolean = False
#End Region

#Region "Constructor"
	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Passes the designer-built controls and the form caption to ResWriter.SaveToResourceFile
		' before the form is used.
		Dim oRes As New ResWriter
		oRes.SaveToResourceFile(Me.Controls, Me.Text)
		oRes = Nothing


		' Add any initialization after the InitializeComponent() call.

	End Sub
#End Region

#Region "Properties"
    Public WriteOnly Property SelectedLibrary() As String
        Set(ByVal Value As String)
            mSelectedLibrary = Value
        End Set
    End Property

    Public Property IsOKClicked() As Boolean
        Get
            Return mIsOKClicked
        End Get
        Set(ByVal Value As Boolean)
            mIsOKClicked = Value
        End Set
    End Property
#End Region

#Region "Control Events Handler"
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' LibStore is the library root; both the old and new folder paths are built by appending
        ' "\" and a library name to it.
        Dim LibStore As String = oUtility.UnqualifyPath(oUtility.SymbolLibraryPath)
        Dim LibraryName As String
        Dim OldLibraryName As String
        Dim LibraryPath As String
        Dim LibraryID As String = ""

        Dim LibraryExist As Boolean
        Dim Msg As String

        OldLibraryName = Trim(ComboBoxLibraryName.Text)
        LibraryName = Trim(TextBoxLibraryName.Text)

        ' Checks run in order (selection, new name, allowed characters); each failure focuses the
        ' offending control and leaves the dialog open.
        If OldLibraryName = "" Then
            MsgBox("Select library name", MsgBoxStyle.OkOnly, Me.Text)
            ComboBoxLibraryName.Focus()
            Exit Sub
        End If

        If LibraryName = "" Then
            MsgBox("Enter library name", MsgBoxStyle.OkOnly, Me.Text)
            TextBoxLibraryName.Focus()
            Exit Sub
        End If


        If Not IsLibraryNameValid(LibraryName) Then
            MsgBox("Enter correct library name. " & vbCr & "Library name can contain A-Z, a-z, 0-9, spaces etc. characters", MsgBoxStyle.OkOnly, Me.Text)
            TextBoxLibraryName.Focus()
            Exit Sub
        End If

        ' The comparison ignores case, so renaming "Pipes" to "PIPES" counts as no change: the
        ' dialog closes without touching the record or folder, and IsOKClicked stays False.
        If UCase(OldLibraryName) = UCase(LibraryName) Then
            Me.Close()
            Exit Sub
        Else
            LibraryPath = LibStore & "\" & LibraryName
            If Directory.Exists(LibraryPath) = True Then
                MsgBox("Library name already exists. Enter different library name.", MsgBoxStyle.OkOnly, Me.Text)
                TextBoxLibraryName.Focus()
                Exit Sub
            End If
        End If

        Msg = ""
        ' The ID is looked up by the old name before the record is edited, because afterwards the
        ' old name no longer matches any record.
        LibraryID = GetLibraryIDByLibraryName(OldLibraryName)

        Dim HyGen As New HyDrawGenData("", Nothing)
        ' A second duplicate check, against the stored records rather than the folders, since
        ' either can exist without the other.
        LibraryExist = HyGen.isLibraryExist(LibraryName)

        If LibraryExist = True Then
            MsgBox("Library name already exists. Enter different library name.", MsgBoxStyle.OkOnly, Me.Text)
            HyGen.Dispose()
            HyGen = Nothing
            TextBoxLibraryName.Focus()
            Exit Sub
        End If

        ' HyGen is disposed on every path out of this block, including the duplicate-name exit
        ' above.
        If HyGen.EditLibrary(LibraryID, LibraryName) = False Then
            MsgBox(Msg, MsgBoxStyle.OkOnly, Me.Text)
            HyGen.Dispose()
            HyGen = Nothing
            Exit Sub
        Else
            HyGen.Dispose()
            HyGen = Nothing

            ' The folder is moved only after EditLibrary returns True and HyGen is disposed. When
            ' it cannot be moved, the record goes back to the old name.
            Try
                Directory.Move(LibStore & "\" & OldLibraryName, LibraryPath)
            Catch ex As Exception
                ' A new HyGen is needed here because the earlier instance was already disposed
                ' before the move.
                HyGen = New HyDrawGenData("", Nothing)
                HyGen.EditLibrary(LibraryID, OldLibraryName)
                HyGen.Dispose()
                HyGen = Nothing
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End Try

            ' This is the only place the dialog reports success through IsOKClicked.
            Me.Close()
            mIsOKClicked = True
        End If

    End Sub

	Private Sub FEditLibrary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim LibraryName As String

		ComboBoxLibraryName.Items.Clear()
		' Names are listed in myLibrary's index order, 0 to GetCount - 1.
		For Cnt As Integer = 0 To myLibrary.GetCount - 1
			LibraryName = myLibrary.GetLibraryName(Cnt)
            ComboBoxLibraryName.Items.Add(LibraryName)
        Next

        If ComboBoxLibraryName.Items.Count > 0 Then ComboBoxLibraryName.Text = ComboBoxLibraryName.Items(0)


    End Sub

#End Region


    Private Sub ComboBoxLibraryName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxLibraryName.SelectedIndexChanged

    End Sub

    Private Sub ComboBoxLibraryName_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBoxLibraryName.SelectedValueChanged

        ' A blank or space-only selection clears the text box instead of copying whitespace into
        ' it.
        If Trim(ComboBoxLibraryName.Text) = "" Then
            TextBoxLibraryName.Text = ""
        Else
            TextBoxLibraryName.Text = ComboBoxLibraryName.Text
        End If

    End Sub
End Class
