<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvancedSearch
    Inherits TALMEBEX.Infrastructure.Layout.BaseClass_Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.chkShowAllFamily = New System.Windows.Forms.CheckBox
        Me.pnlSearchCriteria = New System.Windows.Forms.Panel
        Me.grpSearchCriteria = New System.Windows.Forms.GroupBox
        Me.cboClinic = New TALMEBEX.Infrastructure.Control.WICComboBox
        Me.cboLocalAgency = New TALMEBEX.Infrastructure.Control.WICComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkSondex = New System.Windows.Forms.CheckBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.chkPartSketch = New System.Windows.Forms.CheckBox
        Me.txtPhone = New System.Windows.Forms.MaskedTextBox
        Me.lblPhone = New System.Windows.Forms.Label
        Me.txtZipCode = New System.Windows.Forms.TextBox
        Me.lblZipCode = New System.Windows.Forms.Label
        Me.dtmBirthDate = New TALMEBEX.Infrastructure.Control.WICDateTimePicker
        Me.lblDateofBirth = New System.Windows.Forms.Label
        Me.chkAliasName = New System.Windows.Forms.CheckBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.lblLastName = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.grdAdvancedSearch = New TALMEBEX.Infrastructure.Control.WICDataGridView
        Me.bsAdvancedSearch = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblSearchResults = New System.Windows.Forms.Label
        Me.extBase = New TALMEBEX.Infrastructure.Control.WICExtender(Me.components)
        Me.bsLocalAgency = New System.Windows.Forms.BindingSource(Me.components)
        Me.bsClinic = New System.Windows.Forms.BindingSource(Me.components)
        Me.hpHelp = New System.Windows.Forms.HelpProvider
        Me.FFLocalAgencyID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FFClinicID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BFam_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FamilyIdColumn = New System.Windows.Forms.DataGridViewLinkColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PersonIdColumn = New System.Windows.Forms.DataGridViewLinkColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PhoneTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlSearchCriteria.SuspendLayout()
        Me.grpSearchCriteria.SuspendLayout()
        CType(Me.grdAdvancedSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsAdvancedSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsLocalAgency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsClinic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblmodifiedDate
        '
        Me.extBase.SetNeverResize(Me.lblmodifiedDate, False)
        Me.extBase.SetRequired(Me.lblmodifiedDate, False)
        Me.lblmodifiedDate.UseMnemonic = False
        Me.lblmodifiedDate.Visible = False
        '
        'lblModifiedUser
        '
        Me.extBase.SetNeverResize(Me.lblModifiedUser, False)
        Me.extBase.SetRequired(Me.lblModifiedUser, False)
        Me.lblModifiedUser.UseMnemonic = False
        Me.lblModifiedUser.Visible = False
        '
        'txtFocus
        '
        Me.extBase.SetCanBeNegative(Me.txtFocus, False)
        Me.extBase.SetIntegerLength(Me.txtFocus, CType(0, Byte))
        Me.extBase.SetValueType(Me.txtFocus, TALMEBEX.Infrastructure.Control.AcceptedType.NonWhiteSpace)
        '
        'chkShowAllFamily
        '
        Me.chkShowAllFamily.AutoSize = True
        Me.chkShowAllFamily.Location = New System.Drawing.Point(629, 164)
        Me.chkShowAllFamily.Name = "chkShowAllFamily"
        Me.chkShowAllFamily.Size = New System.Drawing.Size(145, 17)
        Me.chkShowAllFamily.TabIndex = 12
        Me.chkShowAllFamily.Text = "Show All Family Members"
        Me.chkShowAllFamily.UseVisualStyleBackColor = True
        '
        'pnlSearchCriteria
        '
        Me.pnlSearchCriteria.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlSearchCriteria.Controls.Add(Me.grpSearchCriteria)
        Me.pnlSearchCriteria.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSearchCriteria.Location = New System.Drawing.Point(1, 28)
        Me.pnlSearchCriteria.Name = "pnlSearchCriteria"
        Me.pnlSearchCriteria.Size = New System.Drawing.Size(792, 133)
        Me.pnlSearchCriteria.TabIndex = 2
        '
        'grpSearchCriteria
        '
        Me.grpSearchCriteria.AutoSize = True
        Me.grpSearchCriteria.Controls.Add(Me.cboClinic)
        Me.grpSearchCriteria.Controls.Add(Me.cboLocalAgency)
        Me.grpSearchCriteria.Controls.Add(Me.Label1)
        Me.grpSearchCriteria.Controls.Add(Me.Label2)
        Me.grpSearchCriteria.Controls.Add(Me.chkSondex)
        Me.grpSearchCriteria.Controls.Add(Me.btnClear)
        Me.grpSearchCriteria.Controls.Add(Me.chkPartSketch)
        Me.grpSearchCriteria.Controls.Add(Me.txtPhone)
        Me.grpSearchCriteria.Controls.Add(Me.lblPhone)
        Me.grpSearchCriteria.Controls.Add(Me.txtZipCode)
        Me.grpSearchCriteria.Controls.Add(Me.lblZipCode)
        Me.grpSearchCriteria.Controls.Add(Me.dtmBirthDate)
        Me.grpSearchCriteria.Controls.Add(Me.lblDateofBirth)
        Me.grpSearchCriteria.Controls.Add(Me.chkAliasName)
        Me.grpSearchCriteria.Controls.Add(Me.txtFirstName)
        Me.grpSearchCriteria.Controls.Add(Me.lblFirstName)
        Me.grpSearchCriteria.Controls.Add(Me.txtLastName)
        Me.grpSearchCriteria.Controls.Add(Me.lblLastName)
        Me.grpSearchCriteria.Controls.Add(Me.btnSearch)
        Me.grpSearchCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSearchCriteria.Location = New System.Drawing.Point(0, 0)
        Me.grpSearchCriteria.Name = "grpSearchCriteria"
        Me.grpSearchCriteria.Size = New System.Drawing.Size(792, 133)
        Me.grpSearchCriteria.TabIndex = 0
        Me.grpSearchCriteria.TabStop = False
        Me.grpSearchCriteria.Text = "Enter one or any combination of search fields"
        '
        'cboClinic
        '
        Me.cboClinic.AllowNull = False
        Me.cboClinic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClinic.FormattingEnabled = True
        Me.cboClinic.Location = New System.Drawing.Point(222, 23)
        Me.cboClinic.MyActiveList = Nothing
        Me.cboClinic.MyList = Nothing
        Me.cboClinic.Name = "cboClinic"
        Me.cboClinic.ReadOnly = False
        Me.cboClinic.Size = New System.Drawing.Size(81, 21)
        Me.cboClinic.TabIndex = 1
        Me.cboClinic.Type = TALMEBEX.Infrastructure.Control.AcceptedType.NonWhiteSpace
        '
        'cboLocalAgency
        '
        Me.cboLocalAgency.AllowNull = False
        Me.cboLocalAgency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocalAgency.FormattingEnabled = True
        Me.cboLocalAgency.Location = New System.Drawing.Point(77, 23)
        Me.cboLocalAgency.MyActiveList = Nothing
        Me.cboLocalAgency.MyList = Nothing
        Me.cboLocalAgency.Name = "cboLocalAgency"
        Me.cboLocalAgency.ReadOnly = False
        Me.cboLocalAgency.Size = New System.Drawing.Size(81, 21)
        Me.cboLocalAgency.TabIndex = 0
        Me.cboLocalAgency.Type = TALMEBEX.Infrastructure.Control.AcceptedType.NonWhiteSpace
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(171, 27)
        Me.Label1.Name = "Label1"
        Me.extBase.SetNeverResize(Me.Label1, False)
        Me.extBase.SetRequired(Me.Label1, False)
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Clinic ID"
        Me.Label1.UseMnemonic = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(39, 27)
        Me.Label2.Name = "Label2"
        Me.extBase.SetNeverResize(Me.Label2, False)
        Me.extBase.SetRequired(Me.Label2, False)
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "LA ID"
        Me.Label2.UseMnemonic = False
        '
        'chkSondex
        '
        Me.chkSondex.AutoSize = True
        Me.chkSondex.Location = New System.Drawing.Point(644, 79)
        Me.chkSondex.Name = "chkSondex"
        Me.chkSondex.Size = New System.Drawing.Size(68, 17)
        Me.chkSondex.TabIndex = 6
        Me.chkSondex.Text = "Soundex"
        Me.chkSondex.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(564, 102)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(91, 23)
        Me.btnClear.TabIndex = 10
        Me.btnClear.Text = "C&lear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'chkPartSketch
        '
        Me.chkPartSketch.AutoSize = True
        Me.chkPartSketch.Location = New System.Drawing.Point(374, 105)
        Me.chkPartSketch.Name = "chkPartSketch"
        Me.chkPartSketch.Size = New System.Drawing.Size(109, 17)
        Me.chkPartSketch.TabIndex = 9
        Me.chkPartSketch.Text = "Statewide Sketch"
        Me.chkPartSketch.UseVisualStyleBackColor = True
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(251, 103)
        Me.txtPhone.Mask = "(999) 000-0000"
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(108, 20)
        Me.txtPhone.TabIndex = 8
        Me.txtPhone.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhone.Location = New System.Drawing.Point(134, 107)
        Me.lblPhone.Name = "lblPhone"
        Me.extBase.SetNeverResize(Me.lblPhone, False)
        Me.extBase.SetRequired(Me.lblPhone, False)
        Me.lblPhone.Size = New System.Drawing.Size(116, 13)
        Me.lblPhone.TabIndex = 28
        Me.lblPhone.Text = "Primary Phone Number"
        Me.lblPhone.UseMnemonic = False
        '
        'txtZipCode
        '
        Me.extBase.SetCanBeNegative(Me.txtZipCode, False)
        Me.extBase.SetIntegerLength(Me.txtZipCode, CType(0, Byte))
        Me.txtZipCode.Location = New System.Drawing.Point(77, 103)
        Me.txtZipCode.MaxLength = 5
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(47, 20)
        Me.txtZipCode.TabIndex = 7
        Me.extBase.SetValueType(Me.txtZipCode, TALMEBEX.Infrastructure.Control.AcceptedType.Integer)
        '
        'lblZipCode
        '
        Me.lblZipCode.AutoSize = True
        Me.lblZipCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZipCode.Location = New System.Drawing.Point(21, 107)
        Me.lblZipCode.Name = "lblZipCode"
        Me.extBase.SetNeverResize(Me.lblZipCode, False)
        Me.extBase.SetRequired(Me.lblZipCode, False)
        Me.lblZipCode.Size = New System.Drawing.Size(51, 13)
        Me.lblZipCode.TabIndex = 26
        Me.lblZipCode.Text = "ZIP Code"
        Me.lblZipCode.UseMnemonic = False
        '
        'dtmBirthDate
        '
        Me.dtmBirthDate.BindType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.BindTypes.Full
        Me.dtmBirthDate.CalendarForeColor = System.Drawing.Color.Black
        Me.dtmBirthDate.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtmBirthDate.CanBeNull = True
        Me.dtmBirthDate.CustomFormat = "MM/dd/yyyy"
        Me.dtmBirthDate.DateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
        Me.dtmBirthDate.DateOnly = New Date(CType(0, Long))
        Me.dtmBirthDate.DateType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.DateTypes.[Date]
        Me.dtmBirthDate.IncompleteDate = False
        Me.dtmBirthDate.Location = New System.Drawing.Point(77, 79)
        Me.dtmBirthDate.MaxDate = New Date(2079, 6, 6, 23, 59, 59, 0)
        Me.dtmBirthDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtmBirthDate.Name = "dtmBirthDate"
        Me.dtmBirthDate.NullableDateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
        Me.dtmBirthDate.Offset = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("-05:00:00"))
        Me.dtmBirthDate.ReadOnly = False
        Me.dtmBirthDate.Size = New System.Drawing.Size(110, 20)
        Me.dtmBirthDate.SuppressValidation = False
        Me.dtmBirthDate.TabIndex = 5
        Me.dtmBirthDate.UseTime = False
        Me.dtmBirthDate.UseUTC = False
        Me.dtmBirthDate.UsingShortDate = False
        Me.dtmBirthDate.Value = New Date(CType(0, Long))
        '
        'lblDateofBirth
        '
        Me.lblDateofBirth.AutoSize = True
        Me.lblDateofBirth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateofBirth.Location = New System.Drawing.Point(4, 83)
        Me.lblDateofBirth.Name = "lblDateofBirth"
        Me.extBase.SetNeverResize(Me.lblDateofBirth, False)
        Me.extBase.SetRequired(Me.lblDateofBirth, False)
        Me.lblDateofBirth.Size = New System.Drawing.Size(68, 13)
        Me.lblDateofBirth.TabIndex = 24
        Me.lblDateofBirth.Text = "Date of Birth"
        Me.lblDateofBirth.UseMnemonic = False
        '
        'chkAliasName
        '
        Me.chkAliasName.AutoSize = True
        Me.chkAliasName.Location = New System.Drawing.Point(644, 54)
        Me.chkAliasName.Name = "chkAliasName"
        Me.chkAliasName.Size = New System.Drawing.Size(116, 17)
        Me.chkAliasName.TabIndex = 4
        Me.chkAliasName.Text = "Include Alias Name"
        Me.chkAliasName.UseVisualStyleBackColor = True
        '
        'txtFirstName
        '
        Me.extBase.SetCanBeNegative(Me.txtFirstName, False)
        Me.extBase.SetIntegerLength(Me.txtFirstName, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(408, 52)
        Me.txtFirstName.MaxLength = 30
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(223, 20)
        Me.txtFirstName.TabIndex = 3
        Me.extBase.SetValueType(Me.txtFirstName, TALMEBEX.Infrastructure.Control.AcceptedType.NonWhiteSpace)
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirstName.Location = New System.Drawing.Point(344, 56)
        Me.lblFirstName.Name = "lblFirstName"
        Me.extBase.SetNeverResize(Me.lblFirstName, False)
        Me.extBase.SetRequired(Me.lblFirstName, False)
        Me.lblFirstName.Size = New System.Drawing.Size(58, 13)
        Me.lblFirstName.TabIndex = 21
        Me.lblFirstName.Text = "First Name"
        Me.lblFirstName.UseMnemonic = False
        '
        'txtLastName
        '
        Me.extBase.SetCanBeNegative(Me.txtLastName, False)
        Me.extBase.SetIntegerLength(Me.txtLastName, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(77, 52)
        Me.txtLastName.MaxLength = 30
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(260, 20)
        Me.txtLastName.TabIndex = 2
        Me.extBase.SetValueType(Me.txtLastName, TALMEBEX.Infrastructure.Control.AcceptedType.NonWhiteSpace)
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastName.Location = New System.Drawing.Point(16, 56)
        Me.lblLastName.Name = "lblLastName"
        Me.extBase.SetNeverResize(Me.lblLastName, False)
        Me.extBase.SetRequired(Me.lblLastName, False)
        Me.lblLastName.Size = New System.Drawing.Size(57, 13)
        Me.lblLastName.TabIndex = 19
        Me.lblLastName.Text = "Last Name"
        Me.lblLastName.UseMnemonic = False
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(665, 102)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(91, 23)
        Me.btnSearch.TabIndex = 11
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'grdAdvancedSearch
        '
        Me.grdAdvancedSearch.AddRowButton = Nothing
        Me.grdAdvancedSearch.AllowUserToAddRows = False
        Me.grdAdvancedSearch.AllowUserToDeleteRows = False
        Me.grdAdvancedSearch.AllowUserToResizeColumns = False
        Me.grdAdvancedSearch.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdAdvancedSearch.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdAdvancedSearch.AutoGenerateColumns = False
        Me.grdAdvancedSearch.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdAdvancedSearch.BackgroundColor = System.Drawing.SystemColors.Window
        Me.grdAdvancedSearch.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAdvancedSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdAdvancedSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAdvancedSearch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FFLocalAgencyID, Me.FFClinicID, Me.BFam_ID, Me.FamilyIdColumn, Me.DataGridViewTextBoxColumn3, Me.PersonIdColumn, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn7, Me.PhoneTextBoxColumn})
        Me.grdAdvancedSearch.DataSource = Me.bsAdvancedSearch
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAdvancedSearch.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdAdvancedSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdAdvancedSearch.EnableHeadersVisualStyles = False
        Me.grdAdvancedSearch.GridColor = System.Drawing.SystemColors.Control
        Me.grdAdvancedSearch.Location = New System.Drawing.Point(1, 197)
        Me.grdAdvancedSearch.MultiSelect = False
        Me.grdAdvancedSearch.Name = "grdAdvancedSearch"
        Me.grdAdvancedSearch.RemoveRowButton = Nothing
        Me.grdAdvancedSearch.RowEditing = -1
        Me.grdAdvancedSearch.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAdvancedSearch.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdAdvancedSearch.RowHeadersWidth = 21
        Me.grdAdvancedSearch.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.grdAdvancedSearch.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grdAdvancedSearch.RowValid = True
        Me.grdAdvancedSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdAdvancedSearch.Size = New System.Drawing.Size(781, 264)
        Me.grdAdvancedSearch.TabIndex = 13
        '
        'bsAdvancedSearch
        '
        Me.bsAdvancedSearch.DataMember = "FilteredList"
        Me.bsAdvancedSearch.DataSource = GetType(TALMEBEX.ClinicServices.AdvancedSearch.Interface.BusinessEntities.cFamilySearchNonSimpleDatasetEntity)
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.Location = New System.Drawing.Point(1, 184)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.extBase.SetNeverResize(Me.lblSearchResults, False)
        Me.extBase.SetRequired(Me.lblSearchResults, False)
        Me.lblSearchResults.Size = New System.Drawing.Size(781, 13)
        Me.lblSearchResults.TabIndex = 403
        Me.lblSearchResults.Text = "Search Results (Advanced)"
        Me.lblSearchResults.UseMnemonic = False
        '
        'hpHelp
        '
        Me.hpHelp.HelpNamespace = "TALMEBEX_Help.chm"
        '
        'FFLocalAgencyID
        '
        Me.FFLocalAgencyID.DataPropertyName = "FFLocalAgencyID"
        Me.FFLocalAgencyID.HeaderText = "FFLocalAgencyID"
        Me.FFLocalAgencyID.Name = "FFLocalAgencyID"
        Me.FFLocalAgencyID.Visible = False
        '
        'FFClinicID
        '
        Me.FFClinicID.DataPropertyName = "FFClinicID"
        Me.FFClinicID.HeaderText = "FFClinicID"
        Me.FFClinicID.Name = "FFClinicID"
        Me.FFClinicID.Visible = False
        '
        'BFam_ID
        '
        Me.BFam_ID.DataPropertyName = "BFam_ID"
        Me.BFam_ID.HeaderText = "BFam_ID"
        Me.BFam_ID.Name = "BFam_ID"
        Me.BFam_ID.Visible = False
        '
        'FamilyIdColumn
        '
        Me.FamilyIdColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FamilyIdColumn.DataPropertyName = "FFFamilyID"
        Me.FamilyIdColumn.HeaderText = "Family ID"
        Me.FamilyIdColumn.Name = "FamilyIdColumn"
        Me.FamilyIdColumn.ReadOnly = True
        Me.FamilyIdColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FamilyIdColumn.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "LAClinic"
        Me.DataGridViewTextBoxColumn3.HeaderText = "LA-Clinic"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'PersonIdColumn
        '
        Me.PersonIdColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PersonIdColumn.DataPropertyName = "FFMemberID"
        Me.PersonIdColumn.HeaderText = "Person ID"
        Me.PersonIdColumn.Name = "PersonIdColumn"
        Me.PersonIdColumn.ReadOnly = True
        Me.PersonIdColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PersonIdColumn.Width = 70
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Name"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 180
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Part_TypeCd"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Category"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 75
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "BirthDt"
        DataGridViewCellStyle8.Format = "MM/dd/yyyy"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn5.HeaderText = "DOB"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 68
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Part_DN_WICStatusCd"
        Me.DataGridViewTextBoxColumn1.HeaderText = "WIC Status"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "ZipCode"
        Me.DataGridViewTextBoxColumn7.HeaderText = "ZIP"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 40
        '
        'PhoneTextBoxColumn
        '
        Me.PhoneTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PhoneTextBoxColumn.DataPropertyName = "PhoneNo"
        Me.PhoneTextBoxColumn.HeaderText = "Phone"
        Me.PhoneTextBoxColumn.MinimumWidth = 80
        Me.PhoneTextBoxColumn.Name = "PhoneTextBoxColumn"
        Me.PhoneTextBoxColumn.ReadOnly = True
        Me.PhoneTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AdvancedSearch
        '
        Me.AcceptButton = Me.btnSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.grdAdvancedSearch)
        Me.Controls.Add(Me.lblSearchResults)
        Me.Controls.Add(Me.chkShowAllFamily)
        Me.Controls.Add(Me.pnlSearchCriteria)
        Me.HeaderText = "Advanced"
        Me.hpHelp.SetHelpKeyword(Me, "/Clinic_Services_Panels/Search_Panels/Advanced_Panel.htm")
        Me.hpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "AdvancedSearch"
        Me.hpHelp.SetShowHelp(Me, True)
        Me.Controls.SetChildIndex(Me.pnlSearchCriteria, 0)
        Me.Controls.SetChildIndex(Me.chkShowAllFamily, 0)
        Me.Controls.SetChildIndex(Me.txtFocus, 0)
        Me.Controls.SetChildIndex(Me.lblmodifiedDate, 0)
        Me.Controls.SetChildIndex(Me.lblModifiedUser, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResults, 0)
        Me.Controls.SetChildIndex(Me.grdAdvancedSearch, 0)
        Me.pnlSearchCriteria.ResumeLayout(False)
        Me.pnlSearchCriteria.PerformLayout()
        Me.grpSearchCriteria.ResumeLayout(False)
        Me.grpSearchCriteria.PerformLayout()
        CType(Me.grdAdvancedSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsAdvancedSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsLocalAgency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsClinic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchCriteria As System.Windows.Forms.Panel
    Friend WithEvents chkShowAllFamily As System.Windows.Forms.CheckBox
    Friend WithEvents grpSearchCriteria As System.Windows.Forms.GroupBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents bsAdvancedSearch As System.Windows.Forms.BindingSource
    Friend WithEvents grdAdvancedSearch As TALMEBEX.Infrastructure.Control.WICDataGridView
    Friend WithEvents FFFamilyIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents LAClinicDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FFMemberIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PartTypeCdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BirthDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SSNDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PartDNWICStatusCdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZipCodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HomePhoneNrDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents chkAliasName As System.Windows.Forms.CheckBox
    Friend WithEvents lblDateofBirth As System.Windows.Forms.Label
    Friend WithEvents dtmBirthDate As TALMEBEX.Infrastructure.Control.WICDateTimePicker
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents lblZipCode As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents chkPartSketch As System.Windows.Forms.CheckBox
    Friend WithEvents txtPhone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblSearchResults As System.Windows.Forms.Label
    Friend WithEvents chkSondex As System.Windows.Forms.CheckBox
    Friend WithEvents extBase As TALMEBEX.Infrastructure.Control.WICExtender
    Friend WithEvents cboClinic As TALMEBEX.Infrastructure.Control.WICComboBox
    Friend WithEvents cboLocalAgency As TALMEBEX.Infrastructure.Control.WICComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bsLocalAgency As System.Windows.Forms.BindingSource
    Friend WithEvents bsClinic As System.Windows.Forms.BindingSource
    Friend WithEvents hpHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents SSnTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FFLocalAgencyID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FFClinicID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BFam_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FamilyIdColumn As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PersonIdColumn As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PhoneTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
