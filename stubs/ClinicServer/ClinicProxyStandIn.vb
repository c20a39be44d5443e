' Stand-in for the clinic server: the family searches over the Family, Member and Alias tables.
Imports TALMEBEX.ClinicProxyService
Imports TALMEBEX.Services.ClinicServices.BusinessObjects

''' <summary>
''' A member matches when every given criterion holds. Names compare case-insensitively with %
''' matching any run of characters, or by Soundex code; the other criteria compare exactly.
''' </summary>
Public Class ClinicProxyStandIn
    Implements IClinicProxyService

    Private ReadOnly _data As DataSet = ClinicServerData.SharedData

    ''' <summary>Every member of each family that has a matching member.</summary>
    Public Function AdvancedSearch(ByVal laid As Integer?, ByVal clinicid As Integer?, ByVal soundex As Boolean, _
        ByVal aliasname As Boolean, ByVal waitinglist As Boolean?, ByVal lastname As String, ByVal firstname As String, _
        ByVal birthdate As String, ByVal zip As String, ByVal areacode As String, ByVal phonenbr As String) _
        As FamilySearchNonSimpleDatasetEntity Implements IClinicProxyService.AdvancedSearch
        Dim families As New List(Of Integer)
        For Each member As DataRow In _data.Tables("Member").Rows
            If Matches(member, laid, clinicid, soundex, aliasname, lastname, firstname, birthdate, zip, areacode, phonenbr) Then
                families.Add(CInt(member("FFFamilyID")))
            End If
        Next
        Dim found As New List(Of DataRow)
        For Each member As DataRow In _data.Tables("Member").Rows
            If families.Contains(CInt(member("FFFamilyID"))) Then found.Add(member)
        Next
        Return Result(found)
    End Function

    ''' <summary>Only the matching participants, with their sketch fields; n is not used.</summary>
    Public Function ParticipantSketchSearch(ByVal laid As Integer?, ByVal clinicid As Integer?, ByVal soundex As Boolean, _
        ByVal waitinglist As Boolean?, ByVal lastname As String, ByVal firstname As String, _
        ByVal birthdate As String, ByVal zip As String, ByVal areacode As String, ByVal phonenbr As String, _
        ByVal n As Integer) As FamilySearchNonSimpleDatasetEntity Implements IClinicProxyService.ParticipantSketchSearch
        Dim found As New List(Of DataRow)
        For Each member As DataRow In _data.Tables("Member").Rows
            If Matches(member, laid, clinicid, soundex, False, lastname, firstname, birthdate, zip, areacode, phonenbr) Then
                found.Add(member)
            End If
        Next
        Return Result(found)
    End Function

    Private Function Matches(ByVal member As DataRow, ByVal laid As Integer?, ByVal clinicid As Integer?, ByVal soundex As Boolean, _
        ByVal aliasname As Boolean, ByVal lastname As String, ByVal firstname As String, ByVal birthdate As String, _
        ByVal zip As String, ByVal areacode As String, ByVal phonenbr As String) As Boolean
        Dim family As DataRow = FamilyOf(member)
        If laid.HasValue AndAlso CInt(family("FFLocalAgencyID")) <> laid.Value Then Return False
        If clinicid.HasValue AndAlso CInt(family("FFClinicID")) <> clinicid.Value Then Return False
        If Not String.IsNullOrEmpty(birthdate) AndAlso _
            (member.IsNull("BirthDt") OrElse CDate(member("BirthDt")).ToString("MM/dd/yyyy") <> birthdate) Then Return False
        If Not (TextEquals(family("ZipCode"), zip) AndAlso TextEquals(family("HomePhoneAreaCd"), areacode) _
            AndAlso TextEquals(family("HomePhoneNr"), phonenbr)) Then Return False
        If NameMatches(member("LastName"), lastname, soundex) AndAlso NameMatches(member("FirstName"), firstname, soundex) Then Return True
        If aliasname Then
            For Each [alias] As DataRow In _data.Tables("Alias").Rows
                If [alias]("FFMemberID").Equals(member("FFMemberID")) AndAlso NameMatches([alias]("LastName"), lastname, soundex) _
                    AndAlso NameMatches([alias]("FirstName"), firstname, soundex) Then Return True
            Next
        End If
        Return False
    End Function

    Private Function FamilyOf(ByVal member As DataRow) As DataRow
        For Each family As DataRow In _data.Tables("Family").Rows
            If family("FFFamilyID").Equals(member("FFFamilyID")) Then Return family
        Next
        Return Nothing
    End Function

    Private Shared Function TextEquals(ByVal value As Object, ByVal given As String) As Boolean
        Return String.IsNullOrEmpty(given) OrElse (Not IsDBNull(value) AndAlso CStr(value) = given)
    End Function

    ''' <summary>True when no name is given, or the name matches it by pattern or by Soundex code.</summary>
    Private Shared Function NameMatches(ByVal value As Object, ByVal given As String, ByVal soundex As Boolean) As Boolean
        If String.IsNullOrEmpty(given) Then Return True
        Dim name As String = If(IsDBNull(value), String.Empty, CStr(value))
        If soundex Then Return SoundexCode(name) = SoundexCode(given)
        Dim pattern As String = "^" & String.Join(".*", given.Split("%"c).Select(Function(part) Regex.Escape(part))) & "$"
        Return Regex.IsMatch(name, pattern, RegexOptions.IgnoreCase Or RegexOptions.CultureInvariant)
    End Function

    ''' <summary>American Soundex: the first letter and three digits; H and W do not separate equal digits.</summary>
    Private Shared Function SoundexCode(ByVal name As String) As String
        Const Digits As String = "01230120022455012623010202"
        Dim letters As String = New String(name.ToUpperInvariant().Where(Function(c) c >= "A"c AndAlso c <= "Z"c).ToArray())
        If letters.Length = 0 Then Return String.Empty
        Dim code As String = letters(0)
        Dim previous As Char = Digits(AscW(letters(0)) - AscW("A"c))
        For i As Integer = 1 To letters.Length - 1
            Dim digit As Char = Digits(AscW(letters(i)) - AscW("A"c))
            If digit <> "0"c AndAlso digit <> previous Then code &= digit
            If letters(i) <> "H"c AndAlso letters(i) <> "W"c Then previous = digit
        Next
        Return (code & "000").Substring(0, 4)
    End Function

    ''' <summary>One table of the members' and their families' columns; ResultCount is the row count.
    ''' An absent DoNotCallIn, DeceasedIn or OverageIn reads False.</summary>
    Private Function Result(ByVal members As List(Of DataRow)) As FamilySearchNonSimpleDatasetEntity
        Dim table As New DataTable("FamilySearch")
        AddColumns(table, GetType(Integer), "FFFamilyID FFMemberID FFLocalAgencyID FFClinicID ResultCount")
        AddColumns(table, GetType(Guid), "BFam_ID")
        AddColumns(table, GetType(String), "BFam_InvestigatorCd LastName FirstName Part_TypeCd Part_DN_WICStatusCd")
        AddColumns(table, GetType(Date), "BirthDt")
        AddColumns(table, GetType(String), "ZipCode HomePhoneAreaCd HomePhoneNr")
        AddColumns(table, GetType(Boolean), "DoNotCallIn DeceasedIn OverageIn")
        AddColumns(table, GetType(String), "EBTCardNr FIIssuanceCd WICStatusCd ApplicationTypeCd SexCd")
        AddColumns(table, GetType(Date), "CertificationEndDt RecordedDt FirstUseDt LastUseDt")
        For Each member As DataRow In members
            Dim family As DataRow = FamilyOf(member)
            Dim row As DataRow = table.NewRow()
            For Each column As DataColumn In table.Columns
                If member.Table.Columns.Contains(column.ColumnName) Then
                    If Not member.IsNull(column.ColumnName) Then row(column) = member(column.ColumnName)
                ElseIf family.Table.Columns.Contains(column.ColumnName) Then
                    row(column) = family(column.ColumnName)
                End If
            Next
            row("WICStatusCd") = member("Part_DN_WICStatusCd")
            row("ResultCount") = members.Count
            table.Rows.Add(row)
        Next
        Dim entity As New FamilySearchNonSimpleDatasetEntity
        entity.Tables.Add(table)
        Return entity
    End Function

    Private Shared Sub AddColumns(ByVal table As DataTable, ByVal type As Type, ByVal names As String)
        For Each name As String In names.Split(" "c)
            Dim column As DataColumn = table.Columns.Add(name, type)
            If type Is GetType(Boolean) Then column.DefaultValue = False
        Next
    End Sub
End Class
