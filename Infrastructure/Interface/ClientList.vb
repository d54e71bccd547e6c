Namespace Infrastructure.[Interface].BusinessEntities
    ''' <summary>A list of client entities that can sort itself by one of their properties.</summary>
    Public Class ClientList(Of T)
        Inherits List(Of T)

        Public Sub New()
        End Sub

        Public Sub New(ByVal items As IEnumerable(Of T))
            MyBase.New(items)
        End Sub

        ''' <summary>Sorts in place by the named property; equal values keep their order.</summary>
        Public Sub SortList(ByVal propertyName As String, ByVal direction As ListSortDirection)
            Dim prop = GetType(T).GetProperty(propertyName)
            Dim key As Func(Of T, Object) = Function(item) prop.GetValue(item, Nothing)
            Dim sorted = If(direction = ListSortDirection.Ascending,
                            Me.OrderBy(key, Comparer(Of Object).Default),
                            Me.OrderByDescending(key, Comparer(Of Object).Default)).ToList()
            Clear()
            AddRange(sorted)
        End Sub
    End Class
End Namespace
