Imports System.Reflection

''' <summary>
''' Answers the modal windows (message boxes and dialogs) that an action opens, so a test can drive
''' a path that shows one.
''' </summary>
Friend Module Modal

    ''' <summary>
    ''' Runs Action; each modal window that opens meanwhile is handed once to Answer. Returns the
    ''' texts of the windows seen (a message box's message, else the window's title).
    ''' </summary>
    Public Function Answering(ByVal Action As Action, ByVal Answer As Action(Of Form)) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Handled As New HashSet(Of Form)
        Dim Ticker As New Timer With {.Interval = 50}
        AddHandler Ticker.Tick,
            Sub()
                For Each Shown As Form In Application.OpenForms
                    If Shown.Modal AndAlso Handled.Add(Shown) Then
                        Dim Message As FieldInfo = Shown.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        Seen.Add(If(Message Is Nothing, Shown.Text, CStr(Message.GetValue(Shown))))
                        Answer(Shown)
                        Exit For
                    End If
                Next
            End Sub
        Ticker.Start()
        Try
            Action()
        Finally
            Ticker.Stop()
            Ticker.Dispose()
        End Try
        Return Seen
    End Function

    ''' <summary>
    ''' Answers every modal window with Result.
    ''' </summary>
    Public Function Answering(ByVal Result As DialogResult, ByVal Action As Action) As List(Of String)
        Return Answering(Action, Sub(Shown) Shown.DialogResult = Result)
    End Function
End Module
