' Runs a family search form: the user enters agency, clinic, names, birth date, ZIP Code and
' phone, and the matching families appear in a grid that can be narrowed and opened. A search
' click checks the "%" wildcards, then CheckValues validates the controls and copies them into the
' criteria fields, which are passed to the presenter's Bindvalues. Results come in through
' BindData, which copies them into FilteredList; FilterValues narrows them by the on-screen values
' when Show All Family is unchecked, and BindFilteredList rebuilds a DataTable from the result
' properties by reflection and binds it to the grid. Nearly every member goes through _presenter,
' so the Presenter property must be set before the form loads. Clicking an id cell looks up the
' row's record and hands it back to the presenter.
Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface

Imports TALMEBEX.ClinicServices.AdvancedSearch.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports Microsoft.Practices.ObjectBuilder
Imports TALMEBEX.ClinicServices.LoginController
Imports TALMEBEX.ErrorMessageController.Interface
Imports System.ComponentModel
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports System.Reflection

<SmartPart()> _
Partial Public Class AdvancedSearch
    Inherits Infrastructure.Layout.BaseClass_Form
    Implements IAdvancedSearchView

#Region "Variables"
    ''' <summary>
    ''' Assigned only through the Presenter setter; PopupMode, OnLoad and every handler dereference
    ''' it.
    ''' </summary>
    Dim _presenter As AdvancedSearchViewPresenter = Nothing
    ''' <summary>
    ''' The criteria fields from laId to phoneno hold the values accepted by the last CheckValues
    ''' pass and are sent to Bindvalues; ClearLocalvariables resets them, and the nullable ids stay
    ''' Nothing when no agency or clinic was chosen.
    ''' </summary>
    Dim laId As Integer? = Nothing
    Dim clinicId As Integer? = Nothing
    Dim lastname As String = Nothing
    Dim firstname As String = Nothing
    ''' <summary>
    ''' ClearLocalvariables assigns Nothing to this Boolean, which leaves it False.
    ''' </summary>
    Dim aliasname As Boolean
    Dim dob As String = Nothing
    Dim soundex As Boolean
    Dim zipcode As String = Nothing
    Dim areacode As String = Nothing
    Dim phoneno As String = Nothing
    Dim partsketch As Boolean
    ''' <summary>
    ''' Becomes True once any agency, clinic, name, birth date, ZIP Code or phone value is accepted;
    ''' checkboxes alone never set it.
    ''' </summary>
    Dim hasCriterion As Boolean
    ''' <summary>
    ''' Set by CheckValues to "PartSketch" when the sketch checkbox is ticked and to "AdvSrch"
    ''' otherwise.
    ''' </summary>
    Dim searchoption As String = Nothing
    Dim hasbinded As Boolean
    ''' <summary>
    ''' Chooses between message-box checks and a full CheckValues pass in the ZIP Code and phone
    ''' Validating handlers.
    ''' </summary>
    Dim _ValidationPopupMode As Boolean = False
    ''' <summary>
    ''' Records the DataPropertyName of every header click; only the last two entries decide the
    ''' sort direction, and the list is never trimmed.
    ''' </summary>
    Private clickeditems As New ArrayList
    ''' <summary>
    ''' Compared with "Yes" to decide whether the SSN column is shown or the phone column fills the
    ''' remaining width.
    ''' </summary>
    Dim _ssnumber As String

#End Region

    ''' <summary>
    ''' The value is stored on the presenter; setting True also switches the help keyword, but
    ''' setting False leaves the keyword unchanged.
    ''' </summary>
    Public Property PopupMode() As Boolean
        Get
            Return _presenter.PopupMode
        End Get
        Set(ByVal value As Boolean)
            _presenter.PopupMode = value

            If value Then
                hpHelp.SetHelpKeyword(Me, "/Scheduler_Panels/Search_Schedule_Appointment_Pop-Up_Window.htm")
            End If
        End Set
    End Property

    ''' <summary>
    ''' TopLevel is False so the form can be hosted as a child control inside another container.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.TopLevel = False
    End Sub

    ''' <summary>
    ''' CreateNew has ObjectBuilder build a fresh presenter and inject it here; the setter also
    ''' gives the presenter its back-reference to this view.
    ''' </summary>
    <CreateNew()> _
    Public WriteOnly Property Presenter() As AdvancedSearchViewPresenter
        Set(ByVal value As AdvancedSearchViewPresenter)
            _presenter = value
            _presenter.View = Me
        End Set
    End Property

    ''' <summary>
    ''' The presenter is readied before ShowSearchCriteria reads MaxSearchResults and DisplayName
    ''' from it, and both run before the base OnLoad.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        _presenter.OnViewReady()
        ShowSearchCriteria()
        MyBase.OnLoad(e)
        grdAdvancedSearch.SetGridStyle()
        ' Setting Checked raises CheckedChanged, but that handler only refilters once results
        ' exist, so nothing is bound yet.
        chkShowAllFamily.Checked = True
        cboLocalAgency.Focus()

        ' Popup mode hides the sketch, family and alias checkboxes, moves Soundex up beside the
        ' first name and gives it tab index 4.
        If PopupMode Then
            chkPartSketch.Visible = False
            chkShowAllFamily.Visible = False
            chkShowAllFamily.Checked = True
            chkAliasName.Visible = False
            chkSondex.Location = New Point(chkSondex.Location.X, txtFirstName.Location.Y + 3)
            HeaderText = "Search (Schedule Appointment)"
            lblSearchResults.Text = "Search Results (Schedule Appointment)"
            chkPartSketch.TabStop = False
            chkShowAllFamily.TabStop = False
            chkAliasName.TabStop = False
            chkSondex.TabIndex = 4
        End If
        ' The clinic list stays disabled until an agency past index 0 is picked, which
        ' cboLocalAgency_SelectedIndexChanged enforces.
        cboClinic.Enabled = False
        If _ssnumber = "Yes" Then
            SSnTextBoxColumn.Visible = True
        Else
            PhoneTextBoxColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End If
    End Sub

    ''' <summary>
    ''' Lists all the data in the CFamilySearchResultList of the business entity
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub BindData() Implements IAdvancedSearchView.BindData

        ' Every raw result is appended to FilteredList before FilterValues narrows it.
        For Each item As cFamilySearchResult In _presenter.Data.cFamilySearchResultList
            _presenter.Data.FilteredList.Add(item)
        Next

        FilterValues()

        ' The count passed on is ResultCount from the first raw result, not the filtered count;
        ' with 3 filtered rows and a first raw row carrying 250, Validate receives 250.
        If (_presenter.Data.FilteredList.Count > 0) Then
            _presenter.Validate(_presenter.Data.cFamilySearchResultList(0).ResultCount.Value)
        Else
            _presenter.Validate(0)
        End If
        ' FilterValues bound the grid to the BindingSource, and this call replaces that with a
        ' DataTable view.
        BindFilteredList()
    End Sub

    ''' <summary>
    ''' Turning off RaiseListChangedEvents before dropping each BindingSource stops ListChanged
    ''' handlers such as bsClinic_ListChanged from firing during teardown.
    ''' </summary>
    Public Sub PrepareToClose() Implements IAdvancedSearchView.PrepareToClose
        If Not (bsClinic Is Nothing) Then
            bsClinic.RaiseListChangedEvents = False
            bsClinic = Nothing
        End If

        If Not (bsLocalAgency Is Nothing) Then
            bsLocalAgency.RaiseListChangedEvents = False
            bsLocalAgency = Nothing
        End If

        If Not (bsAdvancedSearch Is Nothing) Then
            bsAdvancedSearch.RaiseListChangedEvents = False
            bsAdvancedSearch = Nothing
        End If

        If (extBase IsNot Nothing) Then
            extBase.CleanUp()
            extBase.Dispose()
            extBase = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Lists all the data in the FilteredList of the business entity
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub BindFilteredList() Implements IAdvancedSearchView.BindFilteredList
        ' One column is made per public property of the first item's runtime type, and each row
        ' takes the values of the same properties.
        Dim Result_Table As New DataTable
        Dim columnNames As List(Of String)

        If _presenter.Data.FilteredList.Count > 0 Then
            Dim props() As PropertyInfo = _presenter.Data.FilteredList(0).GetType.GetProperties
            columnNames = New List(Of String)

            For Each p As PropertyInfo In props
                ' Nullable Int32, DateTime and DateTimeOffset map to their underlying types, and
                ' any other Nullable becomes String; for example Nullable(Of Guid) becomes
                ' "System.String", and a plain Boolean becomes "System.Boolean".
                Dim ptype As String = p.PropertyType.Name.ToString()
                If ptype.StartsWith("Nullable`1") Then
                    ptype = "String"
                End If

                If p.PropertyType.FullName.StartsWith("System.Nullable`1[[System.Int32") Then
                    ptype = "Int32"
                End If

                If p.PropertyType.FullName.StartsWith("System.Nullable`1[[System.DateTime") Then
                    ptype = "DateTime"
                End If
                If p.PropertyType.FullName.StartsWith("System.Nullable`1[[System.DateTimeOffset") Then
                    ptype = "DateTimeOffset"
                End If

                ptype = "System." + ptype
                Dim columnType As Type = Type.GetType(ptype)
                ' "System.Hashtable" does not resolve, because Hashtable lives in
                ' System.Collections, so such properties get an untyped column, which a DataTable
                ' treats as String.
                If ptype <> "System.Hashtable" Then
                    Result_Table.Columns.Add(p.Name, columnType)
                    columnNames.Add(p.Name)
                Else
                    Result_Table.Columns.Add(p.Name)
                    columnNames.Add(p.Name)
                End If
            Next

            For Each m As cFamilySearchResult In _presenter.Data.FilteredList
                ' The values come back in columnNames order, which matches the column order added
                ' above, so each row lines up with its columns.
                Dim values() As Object = getValues(columnNames, m)
                Result_Table.Rows.Add(values)
            Next

            ' dView is kept in a field so that grid sorting acts on the current table; each bind
            ' replaces it.
            dView = Result_Table.DefaultView
            grdAdvancedSearch.DataSource = dView
        Else
            ' With no results the grid is bound to the empty FilteredList itself, so it shows no
            ' rows.
            grdAdvancedSearch.DataSource = _presenter.Data.FilteredList
        End If


    End Sub

    ''' <summary>
    ''' Reads each named property from the instance's runtime type in list order; an empty list
    ''' yields an empty array, because the loop from 0 to -1 never runs.
    ''' </summary>
    Function getValues(ByVal columns As List(Of String), ByVal instance As Object) As Object()
        Dim output(columns.Count - 1) As Object
        Dim index As Int16 = 0
        Dim indexEnd As Int16 = output.Length - 1

        For index = 0 To indexEnd
            Dim value As Object = instance.GetType.GetProperty(columns(index)).GetValue(instance, Nothing)
            output(index) = value
        Next

        Return output
    End Function


    ''' <summary>
    ''' bsClinic is chained to bsLocalAgency through the "cClinicListList" member, so the clinic
    ''' list follows the selected agency; each change raises bsClinic_ListChanged, which replaces
    ''' cboClinic's data source.
    ''' </summary>
    Public Sub BindLaId() Implements IAdvancedSearchView.BindLaId
        bsLocalAgency.DataSource = _presenter.GetLocalAgency
        cboLocalAgency.DisplayMember = "LANumberInString"
        cboLocalAgency.ValueMember = "ID"
        cboLocalAgency.DataSource = bsLocalAgency
        bsClinic.DataMember = "cClinicListList"
        bsClinic.DataSource = bsLocalAgency
        cboClinic.DisplayMember = "Clinicnumberinstring"
        cboClinic.ValueMember = "ID"
        cboClinic.DataSource = bsClinic
        hasbinded = True
    End Sub

    ''' <summary>
    ''' Focus only takes effect once the control is visible, so the agency list is focused again
    ''' after the form is shown.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        cboLocalAgency.Focus()
    End Sub

    ''' <summary>
    ''' Performs a Search based on the Entry values.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' Each name may hold at most one "%"; a name such as "SM%TH%" counts 2 and goes to
        ' validateWildCard, and any wildcard combined with Soundex goes to
        ' validateWildCardforsoundex.
        Dim lastNameWildcards, firstNameWildcards As Integer
        _clearclicked = False

        firstNameWildcards = InstrCount(txtFirstName.Text, "%")
        lastNameWildcards = InstrCount(txtLastName.Text, "%")

        If firstNameWildcards = 0 Or firstNameWildcards = 1 Then

            If lastNameWildcards = 0 Or lastNameWildcards = 1 Then
                If chkSondex.Checked = True AndAlso (firstNameWildcards >= 1 Or lastNameWildcards >= 1) Then
                    _presenter.validateWildCardforsoundex()
                    Exit Sub
                Else

                    ' The new results start unfiltered, since a checked Show All Family leaves the
                    ' FilterValues table empty.
                    chkShowAllFamily.Checked = True
                    ClearLocalvariables()
                    _presenter.ClearAllMessages()
                    If CheckValues() = True Then
                        ' The fifth argument is always Nothing here; all other criteria come from
                        ' the fields CheckValues just filled.
                        _presenter.Bindvalues(laId, clinicId, soundex, aliasname, Nothing, lastname, firstname, dob, zipcode, areacode, phoneno, searchoption)
                        If _ssnumber = "Yes" Then
                            SSnTextBoxColumn.Visible = True
                        Else
                            PhoneTextBoxColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                        End If
                    End If
                End If

            Else
                _presenter.validateWildCard()
                Exit Sub
            End If
        Else
            _presenter.validateWildCard()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Counts occurrences as the upper bound of the Split result, so "A%B" splits into two parts
    ''' and gives 1; an empty search string returns Nothing, which is 0 for an Integer.
    ''' </summary>
    Private Function InstrCount(ByVal StringToSearch As String, ByVal StringToFind As String) As Integer

        If Len(StringToFind) Then
            Return UBound(Split(StringToSearch, StringToFind))
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the presenter's maximum result count and display name into fields declared in the
    ''' Grid Events region.
    ''' </summary>
    Private Sub ShowSearchCriteria()
        _maxSearchResults = _presenter.MaxSearchResults
        _diplayname = _presenter.DisplayName
    End Sub

    ''' <summary>
    ''' Refilters only when results exist and Clear was not the last action; ClearValues sets
    ''' _clearclicked and a search click resets it, so results from before a Clear are not shown
    ''' again.
    ''' </summary>
    Private Sub chkShowAllFamily_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAllFamily.CheckedChanged
        If Not _presenter.Data Is Nothing AndAlso _presenter.Data.cFamilySearchResultList.Count > 0 AndAlso Not _clearclicked Then
            FilterValues()
            BindFilteredList()
        End If
    End Sub

    ''' <summary>
    ''' Builds a table that maps result property names to required values; when Show All Family is
    ''' checked the table stays empty. The agency and clinic values come from the last CheckValues
    ''' pass, not from the current combo selection.
    ''' </summary>
    Private Sub FilterValues() Implements IAdvancedSearchView.FilterValues
        grdAdvancedSearch.DataSource = Nothing
        Dim filterTable As New Collections.Hashtable
        If chkShowAllFamily.Checked = False Then
            If Me.cboLocalAgency.SelectedIndex > 0 Then
                filterTable.Add("FFLocalAgencyID", laId)
            End If
            If Me.cboClinic.SelectedValue.Equals(Guid.Empty) = False Then
                filterTable.Add("FFClinicID", clinicId)
            End If
            If Me.txtLastName.Text.Length > 0 Then
                filterTable.Add("LastName", txtLastName.Text.Trim)
            End If
            If Me.txtFirstName.Text.Length > 0 Then
                filterTable.Add("FirstName", txtFirstName.Text.Trim)
            End If
            If Me.dtmBirthDate.NullableValue.HasValue Then
                filterTable.Add("BirthDateString", dtmBirthDate.Value.ToString("MM/dd/yyyy"))
            End If
            ' The ZIP Code is matched only when the untrimmed text is exactly 5 characters long.
            If Me.txtZipCode.Text.Length = 5 Then
                filterTable.Add("ZipCode", txtZipCode.Text.Trim)
            End If
            ' For "5551234567" the area code is "555" and the number is "1234567"; characters
            ' after the tenth are ignored, and the criteria fields are overwritten as well.
            If Me.txtPhone.Text.Length >= 10 Then
                areacode = txtPhone.Text.Substring(0, 3)
                phoneno = txtPhone.Text.Substring(3, 7)
                filterTable.Add("HomePhoneAreaCd", areacode)
                filterTable.Add("HomePhoneNr", phoneno)
            End If
        End If

        ' Runs only while results and the BindingSource exist, which PrepareToClose stops by
        ' clearing bsAdvancedSearch; FindIntheList gets the filter table and FilteredList, then
        ' the presenter's overage and deceased filter runs before binding.
        If Not _presenter.Data Is Nothing AndAlso Not bsAdvancedSearch Is Nothing Then
            _presenter.Data.cFamilySearchResultList.FindIntheList(filterTable, _presenter.Data.FilteredList)
            _presenter.FilterOverageAndDeceased()

            bsAdvancedSearch.DataSource = _presenter.Data.FilteredList
            grdAdvancedSearch.DataSource = bsAdvancedSearch

        End If

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearValues()
    End Sub

    ''' <summary>
    ''' Resetting the agency index to 0 also disables the clinic list through its
    ''' SelectedIndexChanged handler; the criteria fields are not cleared here.
    ''' </summary>
    Private Sub ClearValues()
        cboLocalAgency.SelectedIndex = 0
        txtLastName.Text = String.Empty
        txtFirstName.Text = String.Empty
        chkAliasName.Checked = False
        dtmBirthDate.CanBeNull = True


        chkSondex.Checked = False
        txtZipCode.Text = String.Empty
        txtPhone.Text = String.Empty
        chkPartSketch.Checked = False
        cboLocalAgency.Focus()
        grdAdvancedSearch.DataSource = Nothing
        chkShowAllFamily.Enabled = True
        _presenter.ClearAllMessages()
        _clearclicked = True
    End Sub

    ''' <summary>
    ''' Popup mode takes priority over the sketch checkbox when the results label is chosen.
    ''' </summary>
    Private Sub chkPartSketch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPartSketch.CheckedChanged
        If PopupMode = True Then
            lblSearchResults.Text = "Search Results (Schedule Appointment)"
        ElseIf chkPartSketch.Checked = True Then
            lblSearchResults.Text = "Search Results (Statewide Sketch)"
        Else
            lblSearchResults.Text = "Search Results (Advanced)"
        End If
    End Sub
    ''' <summary>
    ''' Performs the validation for the controls
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckValues() As Boolean
        ' Returns True only when the presenter accepts the collected messages, at least one
        ' criterion was given, and a set birth date passes ValidateDate.
        Dim errormgs As New ClientList(Of cErrorMessage)
        Dim IsValidate As Boolean = False
        ClearLocalvariables()
        hasCriterion = False

        If cboLocalAgency.SelectedIndex > 0 Then
            ' The agency id is parsed from the displayed text (the LANumberInString member), not
            ' from the bound ID value.
            laId = Convert.ToInt32(cboLocalAgency.Text)
            hasCriterion = True
        End If

        ' The clinic number is likewise parsed from the displayed text, and only when some text is
        ' shown.
        If Not cboClinic.Text.Equals(String.Empty) AndAlso cboClinic.SelectedIndex >= 0 Then
            clinicId = Convert.ToInt32(cboClinic.Text)
            hasCriterion = True
        End If

        If txtLastName.Text.Trim.Length > 0 Then
            lastname = txtLastName.Text.Trim
            hasCriterion = True
        End If

        If txtFirstName.Text.Trim.Length > 0 Then
            firstname = txtFirstName.Text.Trim
            hasCriterion = True
        End If

        aliasname = chkAliasName.Checked

        If dtmBirthDate.NullableValue.HasValue Then
            dob = dtmBirthDate.Value.ToString("MM/dd/yyyy")
            hasCriterion = True
        End If
        soundex = chkSondex.Checked

        ' Empty is accepted without adding a criterion, exactly 5 numeric characters are accepted,
        ' and every other length adds message 9056; the length is checked on the trimmed text, but
        ' the untrimmed text is stored.
        Select Case txtZipCode.Text.Trim.Length
            Case 0
            Case 5
                If IsNumeric(txtZipCode.Text) Then
                    zipcode = txtZipCode.Text
                    hasCriterion = True
                Else
                    _presenter.AddErrorMessage(errormgs, 9056, "ZIP Code")
                End If
            Case Else
                _presenter.AddErrorMessage(errormgs, 9056, "ZIP Code")
        End Select

        ' Exactly 10 numeric characters are split into a 3-digit area code and a 7-digit number,
        ' empty is skipped, and anything else adds message 9055.
        Select Case txtPhone.Text.Trim.Length
            Case 0
            Case 10
                If IsNumeric(txtPhone.Text) Then
                    areacode = txtPhone.Text.Substring(0, 3)
                    phoneno = txtPhone.Text.Substring(3, 7)
                    hasCriterion = True
                Else
                    _presenter.AddErrorMessage(errormgs, 9055, "Primary Phone Number")
                End If

            Case Else
                _presenter.AddErrorMessage(errormgs, 9055, "Primary Phone Number")
        End Select

        partsketch = chkPartSketch.Checked
        If partsketch = True Then
            searchoption = "PartSketch"
        Else
            searchoption = "AdvSrch"
        End If

        IsValidate = False

        ' hasCriterion stays False when no agency, clinic, name, birth date, ZIP Code or phone was
        ' given. The alias, Soundex and sketch checkboxes alone do not count as a criterion, so
        ' the form is cleared and the no-criteria message is shown.
        If _presenter.Validate(errormgs) Then
            If hasCriterion Then
                ' ValidateDate runs only when the birth date control holds something other than
                ' Date.MinValue.
                If dtmBirthDate.Value.Date <> Date.MinValue Then
                    If _presenter.ValidateDate(dtmBirthDate.Value) Then
                        EnableShowAllFamilyCheckbox()
                        IsValidate = True
                    End If
                Else
                    EnableShowAllFamilyCheckbox()
                    IsValidate = True
                End If
            Else
                ClearValues()
                _presenter.Validate()
                cboLocalAgency.Focus()
            End If
        End If
        Return IsValidate


    End Function

    Public Function GetForm() As Form Implements IAdvancedSearchView.GetForm
        Return Me
    End Function

    ''' <summary>
    ''' hasCriterion, partsketch and searchoption are not reset here; CheckValues sets each of them
    ''' on every pass.
    ''' </summary>
    Private Sub ClearLocalvariables()
        laId = Nothing
        clinicId = Nothing
        lastname = Nothing
        firstname = Nothing
        aliasname = Nothing
        dob = Nothing
        soundex = Nothing
        zipcode = Nothing
        phoneno = Nothing
        areacode = Nothing
    End Sub

    Public Sub SetCursor(ByVal theCursor As System.Windows.Forms.Cursor) Implements IAdvancedSearchView.SetCursor
        Me.Cursor = theCursor
    End Sub
#Region "Grid Events"
    ''' <summary>
    ''' Asc records whether the last header sort was ascending, so a repeated click on the same
    ''' column can reverse it.
    ''' </summary>
    Dim Asc As Boolean = False
    Dim dView As New System.Data.DataView
    Dim _diplayname As String
    Dim _clearclicked As Boolean = False
    Private _maxSearchResults As Integer

    ''' <summary>
    ''' Acts only on data-row cells in the family or person id columns; the row's person id finds
    ''' the record in FilteredList by FFMemberID. Sketch mode or an empty BFam_ID opens the family
    ''' popup, and any other record goes to SetSearchGuidID.
    ''' </summary>
    Private Sub grdAdvancedSearch_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAdvancedSearch.CellContentClick
        Dim list As New Hashtable

        If e.RowIndex >= 0 _
        AndAlso (grdAdvancedSearch.Columns(e.ColumnIndex).Name = "FamilyIdColumn" _
        Or grdAdvancedSearch.Columns(e.ColumnIndex).Name = "PersonIdColumn") Then

            Dim memberID As Integer = CType(grdAdvancedSearch.Rows(e.RowIndex).Cells.Item("PersonIdColumn").Value, Integer)
            list.Add("FFMemberID", memberID)
            Dim record As cFamilySearchResult = _presenter.Data.FilteredList.FindFirstInTheList(list)
            If chkPartSketch.Checked = True Then
                _presenter.RaiseEventPopUp(record.FFFamilyID.Value, True)
            Else
                If Not record.BFam_ID.Equals(Guid.Empty) Then
                    _presenter.SetSearchGuidID(record.BFam_ID, record.FFLocalAgencyID, record.FFClinicID, record.BFam_InvestigatorCd, record.FFMemberID, record.FFFamilyID)
                Else
                    _presenter.RaiseEventPopUp(record.FFFamilyID.Value, True)
                End If
            End If
        End If
    End Sub

    Private Sub cboLocalAgency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLocalAgency.SelectedIndexChanged
        If cboLocalAgency.SelectedIndex > 0 Then
            cboClinic.Enabled = True
        Else
            cboClinic.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A different column from the previous click always sorts ascending, and the same column flips
    ''' direction; clicking Name three times gives ascending, descending, ascending, and then
    ''' clicking Zip gives ascending.
    ''' </summary>
    Private Sub grdAdvancedSearch_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdAdvancedSearch.ColumnHeaderMouseClick
        If grdAdvancedSearch.RowCount > 0 Then
            Dim clickedcolumn As Integer = e.ColumnIndex
            Dim clickcolltext As String = grdAdvancedSearch.Columns(clickedcolumn).DataPropertyName
            clickeditems.Add(clickcolltext)
            Dim itemcount As Integer = clickeditems.Count
            Dim itm As Integer
            If itemcount >= 2 Then
                If Not clickeditems.Item(itemcount - 2).ToString = clickcolltext Then
                    itm = 0
                Else
                    If Not Asc = True Then
                        itm = 0
                    Else
                        itm = 1
                    End If
                End If

            Else
                itm = 0
            End If


            If itm = 0 Then
                grdAdvancedSearch.Sort(grdAdvancedSearch.Columns(clickedcolumn), System.ComponentModel.ListSortDirection.Ascending)
                Asc = True
            Else
                grdAdvancedSearch.Sort(grdAdvancedSearch.Columns(clickedcolumn), System.ComponentModel.ListSortDirection.Descending)
                Asc = False
            End If

            grdAdvancedSearch.Refresh()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the clinic list with a new empty cClinicList first, so index 0 of the combo is
    ''' always a blank entry ahead of the agency's clinics.
    ''' </summary>
    Private Sub bsClinic_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles bsClinic.ListChanged
        Dim newList As New List(Of LAClinicCountiesController.Interface.BusinessEntities.cClinicList)
        newList.Add(New LAClinicCountiesController.Interface.BusinessEntities.cClinicList)
        If Not bsClinic.List Is Nothing AndAlso bsClinic.List.Count > 0 Then
            newList.AddRange(bsClinic.List)
        End If

        cboClinic.DataSource = newList

    End Sub

    Private Sub txtZipCode_Validating(ByVal sender As Object, _
       ByVal e As CancelEventArgs) Handles txtZipCode.Validating

        ' In popup validation mode, OK keeps focus in the field and Cancel empties it. Otherwise
        ' a filled-in field runs the full CheckValues pass, which reports its own messages.
        If _ValidationPopupMode Then

            Select Case txtZipCode.Text.Trim.Length
                Case 0
                Case 5

                ' Only the length is checked here; CheckValues also requires the value to be
                ' numeric.
                Case Else
                    Dim result As DialogResult = _
                        MessageBox.Show _
                        ("ZIP Code must be a 5 digit number", "Invalid ZIP Code", _
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                    If result = DialogResult.OK Then
                        e.Cancel = True
                    Else
                        txtZipCode.Text = ""
                    End If
            End Select

        ElseIf txtZipCode.Text.Trim.Length > 0 Then
            ' The Boolean result is ignored; the call is made for the field values and the
            ' messages CheckValues posts.
            CheckValues()

        End If
    End Sub

    ''' <summary>
    ''' Applies the same two modes as the ZIP Code handler, with 10 characters as the accepted phone
    ''' length.
    ''' </summary>
    Private Sub txtPhone_Validating(ByVal sender As Object, _
              ByVal e As CancelEventArgs) Handles txtPhone.Validating

        If _ValidationPopupMode Then

            Select Case txtPhone.Text.Trim.Length
                Case 0
                Case 10

                Case Else
                    Dim result As DialogResult = _
                        MessageBox.Show _
                        ("Primary Phone Number must be a 10 digit number", "Invalid Phone Number", _
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                    If result = DialogResult.OK Then
                        e.Cancel = True
                    Else
                        txtPhone.Text = ""
                    End If

            End Select

        ElseIf txtPhone.Text.Trim.Length > 0 Then
            CheckValues()

        End If

    End Sub
    ''' <summary>
    ''' Soundex or alias searches force Show All Family on and lock it; otherwise the checkbox is
    ''' unlocked but its state is left unchanged.
    ''' </summary>
    Private Sub EnableShowAllFamilyCheckbox()
        If (chkSondex.Checked OrElse chkAliasName.Checked) Then
            chkShowAllFamily.Checked = True
            chkShowAllFamily.Enabled = False
        Else
            chkShowAllFamily.Enabled = True

        End If
    End Sub

End Class
