Imports TALMEBEX.Infrastructure.Interface.Services
Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface.BusinessEntities

Namespace EntityTranslators

    ''' <summary>One row of the server's search DataSet into a result; codes stay codes.</summary>
    Public Class FamilySearchResultTranslator
        Implements IEntityTranslator

        Public Function CanTranslate(ByVal targetType As Type, ByVal sourceType As Type) As Boolean Implements IEntityTranslator.CanTranslate
            ' Accepts a DataRow, or any type derived from it, as the source, and only
            ' cFamilySearchResult as the target. Translate casts its source without checking it,
            ' so it handles only the sources that pass this test.
            Return targetType Is GetType(cFamilySearchResult) AndAlso GetType(DataRow).IsAssignableFrom(sourceType)
        End Function

        Public Function Translate(ByVal service As IEntityTranslatorService, ByVal targetType As Type, ByVal source As Object) As Object Implements IEntityTranslator.Translate
            Dim row As DataRow = CType(source, DataRow)
            Dim r As New cFamilySearchResult
            ' Every field is read through Value, so a column that is missing from the row's table
            ' or holds DBNull yields Nothing. A Nullable property then has no value, a string
            ' stays Nothing, and the Guid BFam_ID becomes Guid.Empty.
            r.FFFamilyID = Value(row, "FFFamilyID")
            r.FFMemberID = Value(row, "FFMemberID")
            r.FFLocalAgencyID = Value(row, "FFLocalAgencyID")
            r.FFClinicID = Value(row, "FFClinicID")
            r.ResultCount = Value(row, "ResultCount")
            r.BFam_ID = Value(row, "BFam_ID")
            r.BFam_InvestigatorCd = Value(row, "BFam_InvestigatorCd")
            ' Pads each number to at least two digits: agency 3 and clinic 7 give "03-07", and
            ' agency 123 gives "123-07". When both IDs are missing they format as blank, giving
            ' "-". This line must run after both IDs have been read.
            r.LAClinic = String.Format("{0:00}-{1:00}", r.FFLocalAgencyID, r.FFClinicID)
            r.LastName = Value(row, "LastName")
            r.FirstName = Value(row, "FirstName")
            r.Part_TypeCd = Value(row, "Part_TypeCd")
            r.Part_DN_WICStatusCd = Value(row, "Part_DN_WICStatusCd")
            r.BirthDt = Value(row, "BirthDt")
            r.ZipCode = Value(row, "ZipCode")
            r.HomePhoneAreaCd = Value(row, "HomePhoneAreaCd")
            r.HomePhoneNr = Value(row, "HomePhoneNr")
            If Not String.IsNullOrEmpty(r.HomePhoneNr) Then
                ' Splits the number after its third character, so area code 608 and number 5551234
                ' give "(608) 555-1234". The number needs at least three characters, and an empty
                ' or missing number leaves PhoneNo as Nothing.
                r.PhoneNo = String.Format("({0}) {1}-{2}", r.HomePhoneAreaCd, r.HomePhoneNr.Substring(0, 3), r.HomePhoneNr.Substring(3))
            End If
            r.DoNotCallIn = Value(row, "DoNotCallIn")
            r.DeceasedIn = Value(row, "DeceasedIn")
            r.OverageIn = Value(row, "OverageIn")
            r.EBTCardNr = Value(row, "EBTCardNr")
            r.FIIssuanceCd = Value(row, "FIIssuanceCd")
            r.WICStatusCd = Value(row, "WICStatusCd")
            r.ApplicationTypeCd = Value(row, "ApplicationTypeCd")
            r.SexCd = Value(row, "SexCd")
            r.CertificationEndDtString = DateText(row, "CertificationEndDt")
            r.RecordedDtString = DateText(row, "RecordedDt")
            r.FirstUseDtString = DateText(row, "FirstUseDt")
            r.LastUseDtString = DateText(row, "LastUseDt")
            Return r
        End Function

        Private Shared Function Value(ByVal row As DataRow, ByVal column As String) As Object
            ' Checking for the column first lets rows from a table that lacks the column translate
            ' instead of throwing. DBNull is turned into Nothing so it is never assigned into a
            ' typed property.
            If Not row.Table.Columns.Contains(column) OrElse row.IsNull(column) Then Return Nothing
            Return row(column)
        End Function

        Private Shared Function DateText(ByVal row As DataRow, ByVal column As String) As String
            Dim d As Object = Value(row, column)
            If d Is Nothing Then Return String.Empty
            ' An absent date gives an empty string rather than Nothing. The "/" in the pattern is
            ' the current culture's date separator, so the text depends on the thread's culture.
            Return CDate(d).ToString("MM/dd/yyyy")
        End Function
    End Class

End Namespace
