Namespace Global.HyDrawDataManger

    ''' <summary>
    ''' A model's values by name (ModelCode, Description, Manufacturer and its other properties),
    ''' as EditModelProperties.oReturnModelData gives them; names are matched without regard to
    ''' case.
    ''' </summary>
    Public Class Properties
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, ModelProperty)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Protected Overrides Function GetKeyForItem(ByVal Item As ModelProperty) As String
            Return Item.Name
        End Function
    End Class

    Public Class ModelProperty
        Public ReadOnly Name As String
        Public Value As Object

        Public Sub New(ByVal Name As String, ByVal Value As Object)
            Me.Name = Name
            Me.Value = Value
        End Sub
    End Class
End Namespace
