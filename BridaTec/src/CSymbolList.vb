''' <summary>
''' The symbols shown in the list view, by index; setting an index past the end grows the list.
''' </summary>
Public Class CSymbolList
    ''' <summary>
    ''' One symbol's entry. A new entry holds an empty drawing name and path and zero order and
    ''' image size, and that is what any property returns for an index that was never set.
    ''' </summary>
    Private Class Symbol
        Public DrawingName As String = String.Empty
        Public DrawingPath As String = String.Empty
        Public DisplayOrder, ImageWidth, ImageHeight As Integer
    End Class

    Private ReadOnly mSymbols As New List(Of Symbol)

    ''' <summary>
    ''' Adds blank entries until Index exists, then returns that entry: with 2 entries, At(4) adds
    ''' three and Count becomes 5. The getters call it too, so reading past the end also grows the
    ''' list. A negative Index adds nothing, and the list indexer throws.
    ''' </summary>
    Private Function At(ByVal Index As Integer) As Symbol
        While mSymbols.Count <= Index
            mSymbols.Add(New Symbol)
        End While
        Return mSymbols(Index)
    End Function

    ''' <summary>
    ''' Includes the blank entries made by reads as well as by writes.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return mSymbols.Count
        End Get
    End Property

    Public Property DrawingName(ByVal Index As Integer) As String
        Get
            Return At(Index).DrawingName
        End Get
        Set(ByVal Value As String)
            At(Index).DrawingName = Value
        End Set
    End Property

    Public Property DrawingPath(ByVal Index As Integer) As String
        Get
            Return At(Index).DrawingPath
        End Get
        Set(ByVal Value As String)
            At(Index).DrawingPath = Value
        End Set
    End Property

    Public Property DisplayOrder(ByVal Index As Integer) As Integer
        Get
            Return At(Index).DisplayOrder
        End Get
        Set(ByVal Value As Integer)
            At(Index).DisplayOrder = Value
        End Set
    End Property

    Public Property ImageWidth(ByVal Index As Integer) As Integer
        Get
            Return At(Index).ImageWidth
        End Get
        Set(ByVal Value As Integer)
            At(Index).ImageWidth = Value
        End Set
    End Property

    Public Property ImageHeight(ByVal Index As Integer) As Integer
        Get
            Return At(Index).ImageHeight
        End Get
        Set(ByVal Value As Integer)
            At(Index).ImageHeight = Value
        End Set
    End Property
End Class
