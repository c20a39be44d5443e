Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.Services.ClinicServices.BusinessObjects
Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface.BusinessEntities

Namespace EntityTranslators

    ''' <summary>The server's search DataSet into the screen's result entity, row by row.</summary>
    Public Class FamilySearchNonSimpleDatasetTranslator
        Implements IEntityTranslator

        Public Function CanTranslate(ByVal targetType As Type, ByVal sourceType As Type) As Boolean Implements IEntityTranslator.CanTranslate
            ' The target must be exactly the screen's entity, while the source may be the server's
            ' DataSet or a type derived from it.
            Return targetType Is GetType(cFamilySearchNonSimpleDatasetEntity) AndAlso GetType(FamilySearchNonSimpleDatasetEntity).IsAssignableFrom(sourceType)
        End Function

        Public Function Translate(ByVal service As IEntityTranslatorService, ByVal targetType As Type, ByVal source As Object) As Object Implements IEntityTranslator.Translate
            Dim result As New cFamilySearchNonSimpleDatasetEntity
            ' Rows of every table go into one list, table by table and then row by row: tables of
            ' 3 and 2 rows give 5 results.
            For Each table As DataTable In CType(source, FamilySearchNonSimpleDatasetEntity).Tables
                For Each row As DataRow In table.Rows
                    ' Each row goes back through the service, so a DataRow to cFamilySearchResult
                    ' translator must be registered, or the service throws
                    ' InvalidOperationException.
                    result.cFamilySearchResultList.Add(service.Translate(Of cFamilySearchResult)(row))
                Next
            Next
            Return result
        End Function
    End Class

End Namespace
