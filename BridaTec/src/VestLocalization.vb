Imports BridaTec
Imports System.Collections
Imports System.Resources

Namespace Global.VestLocalization

    ''' <summary>
    ''' Reads the program's texts from the one resource file beside the program. Message texts are
    ''' kept under their own key; a form's control texts under "form text.control name" and its
    ''' tool tips under "form text.control name.ToolTip".
    ''' </summary>
    Public Class ResManager
        Private ReadOnly mTexts As Dictionary(Of String, String) = ReadResourceFile()

        Friend Shared ReadOnly Property ResourceFile() As String
            Get
                Return IO.Path.Combine(My.Application.Info.DirectoryPath, "Localization", "English.resx")
            End Get
        End Property

        Friend Shared Function ReadResourceFile() As Dictionary(Of String, String)
            Dim Texts As New Dictionary(Of String, String)
            If IO.File.Exists(ResourceFile) Then
                Using Reader As New ResXResourceReader(ResourceFile)
                    For Each Entry As DictionaryEntry In Reader
                        Texts(CStr(Entry.Key)) = CStr(Entry.Value)
                    Next
                End Using
            End If
            Return Texts
        End Function

        Public Function GetString(ByVal Key As String) As String
            Dim Text As String = Nothing
            If mTexts.TryGetValue(Key, Text) Then
                Return Text
            End If
            Return Key
        End Function

        ''' <summary>
        ''' Sets the text of each control, nested ones too, that the file holds for this form.
        ''' </summary>
        Public Sub UpdateFromResourceFile(ByVal Controls As Control.ControlCollection, ByVal FormText As String)
            Dim Text As String = Nothing
            For Each Ctl As Control In Controls
                If mTexts.TryGetValue(FormText & "." & Ctl.Name, Text) Then
                    Ctl.Text = Text
                End If
                UpdateFromResourceFile(Ctl.Controls, FormText)
            Next
        End Sub

        Public Sub UpdateToolTipFromResourseFile(ByVal Controls As Control.ControlCollection, ByVal oToolTip As ToolTip)
            Dim Text As String = Nothing
            For Each Ctl As Control In Controls
                If mTexts.TryGetValue(Ctl.FindForm().Text & "." & Ctl.Name & ".ToolTip", Text) Then
                    oToolTip.SetToolTip(Ctl, Text)
                End If
                UpdateToolTipFromResourseFile(Ctl.Controls, oToolTip)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Writes a form's control texts into the resource file, keeping what it already holds.
    ''' </summary>
    Public Class ResWriter
        Public Sub SaveToResourceFile(ByVal Controls As Control.ControlCollection, ByVal FormText As String)
            Dim Texts As Dictionary(Of String, String) = ResManager.ReadResourceFile()
            AddTexts(Texts, Controls, FormText)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ResManager.ResourceFile))
            Using Writer As New ResXResourceWriter(ResManager.ResourceFile)
                For Each Entry As KeyValuePair(Of String, String) In Texts
                    Writer.AddResource(Entry.Key, Entry.Value)
                Next
            End Using
        End Sub

        Private Sub AddTexts(ByVal Texts As Dictionary(Of String, String), ByVal Controls As Control.ControlCollection, ByVal FormText As String)
            For Each Ctl As Control In Controls
                If Ctl.Name <> String.Empty And Ctl.Text <> String.Empty Then
                    Texts(FormText & "." & Ctl.Name) = Ctl.Text
                End If
                AddTexts(Texts, Ctl.Controls, FormText)
            Next
        End Sub
    End Class
End Namespace
