Namespace [Interface].BusinessEntities

    ''' <summary>
    ''' One participant found by a search. The screen makes a DataTable column of every public
    ''' property, so each is a String, Integer, Boolean, Guid or Date, or a Nullable of those.
    ''' </summary>
    Public Class cFamilySearchResult
        Public Property FFFamilyID As Integer?
        Public Property FFMemberID As Integer?
        Public Property FFLocalAgencyID As Integer?
        Public Property FFClinicID As Integer?
        Public Property ResultCount As Integer?
        ''' <summary>
        ''' This is not Nullable, so a search row without this value leaves Guid.Empty here.
        ''' </summary>
        Public Property BFam_ID As Guid
        Public Property BFam_InvestigatorCd As String
        ''' <summary>
        ''' The translator fills this with the agency and clinic numbers, each padded to two digits
        ''' and joined by a dash.
        ''' </summary>
        Public Property LAClinic As String
        Public Property LastName As String
        Public Property FirstName As String
        ''' <summary>"Yes" shows the first name first.</summary>
        Public Property DisplayName As String
        Public Property Part_TypeCd As String
        Public Property Part_DN_WICStatusCd As String
        Public Property BirthDt As Date?
        Public Property ZipCode As String
        Public Property HomePhoneAreaCd As String
        Public Property HomePhoneNr As String
        Public Property PhoneNo As String
        Public Property DoNotCallIn As Boolean?
        Public Property DeceasedIn As Boolean?
        Public Property OverageIn As Boolean?
        Public Property EBTCardNr As String
        Public Property FIIssuanceCd As String
        Public Property WICStatusCd As String
        Public Property ApplicationTypeCd As String
        Public Property SexCd As String
        ''' <summary>
        ''' These four hold dates already formatted as MM/dd/yyyy, or an empty string when the row
        ''' had no date, so they can be shown without any conversion.
        ''' </summary>
        Public Property CertificationEndDtString As String
        Public Property RecordedDtString As String
        Public Property FirstUseDtString As String
        Public Property LastUseDtString As String

        ''' <summary>
        ''' Only the exact text "Yes" switches the order: with first name Ann and last name Lee it
        ''' gives "Ann Lee", and otherwise "Lee, Ann". A missing part concatenates as empty, so no
        ''' first name gives "Lee, ".
        ''' </summary>
        Public ReadOnly Property Name As String
            Get
                If DisplayName = "Yes" Then Return FirstName & " " & LastName
                Return LastName & ", " & FirstName
            End Get
        End Property

        Public ReadOnly Property BirthDateString As String
            Get
                ' Uses the same MM/dd/yyyy pattern that the translator uses for the other dates,
                ' so all the date columns read alike. No birth date gives an empty string.
                If BirthDt.HasValue Then Return BirthDt.Value.ToString("MM/dd/yyyy")
                Return String.Empty
            End Get
        End Property
    End Class

End Namespace
