Imports TALMEBEX.Infrastructure.Interface.BusinessEntities

Namespace [Interface].BusinessEntities

    ''' <summary>
    ''' A search's results: every row found, the rows the screen shows, and the rows of the family
    ''' that the statewide popup shows.
    ''' </summary>
    Public Class cFamilySearchNonSimpleDatasetEntity
        Public Property cFamilySearchResultList As New ClientList(Of cFamilySearchResult)
        Public Property FilteredList As New ClientList(Of cFamilySearchResult)
        Public Property StateWideFilteredList As New ClientList(Of cFamilySearchResult)
    End Class

End Namespace
