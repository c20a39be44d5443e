Imports TALMEBEX.Infrastructure.Layout
Imports System.ComponentModel
Imports TALMEBEX.Infrastructure.Control
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.Microsoft.Practices.CompositeUI.SmartParts.SmartPartAttribute()> _
Partial Class StateWideSketchPopupView
    Inherits BaseClass_Simple_Popup

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lblEndorserText = New System.Windows.Forms.Label()
        Me.lblLaClinic = New System.Windows.Forms.Label()
        Me.bsStatewideSearch = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblfamilyId = New System.Windows.Forms.Label()
        Me.lblEndorser = New System.Windows.Forms.Label()
        Me.lblZipCode = New System.Windows.Forms.Label()
        Me.lblHomePhone = New System.Windows.Forms.Label()
        Me.lblPersonId = New System.Windows.Forms.Label()
        Me.grpPartInformation = New System.Windows.Forms.GroupBox()
        Me.lblCardNo = New System.Windows.Forms.Label()
        Me.lblFbLastDate = New System.Windows.Forms.Label()
        Me.lblFbFirstDate = New System.Windows.Forms.Label()
        Me.lblFbIssCode = New System.Windows.Forms.Label()
        Me.lblCertEndDate = New System.Windows.Forms.Label()
        Me.lblWicStatusDate = New System.Windows.Forms.Label()
        Me.lblWicStatus = New System.Windows.Forms.Label()
        Me.lblAppType = New System.Windows.Forms.Label()
        Me.lblSex = New System.Windows.Forms.Label()
        Me.lblDob = New System.Windows.Forms.Label()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.lblParticipant = New System.Windows.Forms.Label()
        Me.lbl2PersonId = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnWalkinTransfer = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.hpHelp = New System.Windows.Forms.HelpProvider()
        CType(Me.bsStatewideSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPartInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblModifiedUser
        '
        Me.lblModifiedUser.Location = New System.Drawing.Point(61, 597)
        Me.lblModifiedUser.UseMnemonic = False
        '
        'lblModifiedDate
        '
        Me.lblModifiedDate.Location = New System.Drawing.Point(301, 597)
        Me.lblModifiedDate.UseMnemonic = False
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl1.Location = New System.Drawing.Point(71, 11)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(54, 13)
        Me.lbl1.TabIndex = 7
        Me.lbl1.Text = "LA/Clinic :"
        Me.lbl1.UseMnemonic = False
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl2.Location = New System.Drawing.Point(68, 39)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(57, 13)
        Me.lbl2.TabIndex = 8
        Me.lbl2.Text = "Family Id :"
        Me.lbl2.UseMnemonic = False
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl6.Location = New System.Drawing.Point(4, 151)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(123, 13)
        Me.lbl6.TabIndex = 9
        Me.lbl6.Text = "Primary Phone Number :"
        Me.lbl6.UseMnemonic = False
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl5.Location = New System.Drawing.Point(72, 123)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(55, 13)
        Me.lbl5.TabIndex = 10
        Me.lbl5.Text = "ZIPCode :"
        Me.lbl5.UseMnemonic = False
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl4.Location = New System.Drawing.Point(65, 95)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(60, 13)
        Me.lbl4.TabIndex = 11
        Me.lbl4.Text = "Person Id :"
        Me.lbl4.UseMnemonic = False
        '
        'lblEndorserText
        '
        Me.lblEndorserText.AutoSize = True
        Me.lblEndorserText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEndorserText.Location = New System.Drawing.Point(19, 67)
        Me.lblEndorserText.Name = "lblEndorserText"
        Me.lblEndorserText.Size = New System.Drawing.Size(0, 13)
        Me.lblEndorserText.TabIndex = 12
        Me.lblEndorserText.UseMnemonic = False
        '
        'lblLaClinic
        '
        Me.lblLaClinic.AutoSize = True
        Me.lblLaClinic.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "LAClinic", True))
        Me.lblLaClinic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLaClinic.Location = New System.Drawing.Point(131, 11)
        Me.lblLaClinic.Name = "lblLaClinic"
        Me.lblLaClinic.Size = New System.Drawing.Size(0, 13)
        Me.lblLaClinic.TabIndex = 13
        Me.lblLaClinic.UseMnemonic = False
        '
        'bsStatewideSearch
        '
        Me.bsStatewideSearch.DataMember = "StateWideFilteredList"
        Me.bsStatewideSearch.DataSource = GetType(TALMEBEX.ClinicServices.AdvancedSearch.Interface.BusinessEntities.cFamilySearchNonSimpleDatasetEntity)
        '
        'lblfamilyId
        '
        Me.lblfamilyId.AutoSize = True
        Me.lblfamilyId.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "FFFamilyID", True))
        Me.lblfamilyId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblfamilyId.Location = New System.Drawing.Point(131, 39)
        Me.lblfamilyId.Name = "lblfamilyId"
        Me.lblfamilyId.Size = New System.Drawing.Size(0, 13)
        Me.lblfamilyId.TabIndex = 14
        Me.lblfamilyId.UseMnemonic = False
        '
        'lblEndorser
        '
        Me.lblEndorser.AutoSize = True
        Me.lblEndorser.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "Name", True))
        Me.lblEndorser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEndorser.Location = New System.Drawing.Point(131, 67)
        Me.lblEndorser.Name = "lblEndorser"
        Me.lblEndorser.Size = New System.Drawing.Size(0, 13)
        Me.lblEndorser.TabIndex = 15
        Me.lblEndorser.UseMnemonic = False
        '
        'lblZipCode
        '
        Me.lblZipCode.AutoSize = True
        Me.lblZipCode.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "Zipcode", True))
        Me.lblZipCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZipCode.Location = New System.Drawing.Point(131, 123)
        Me.lblZipCode.Name = "lblZipCode"
        Me.lblZipCode.Size = New System.Drawing.Size(0, 13)
        Me.lblZipCode.TabIndex = 17
        Me.lblZipCode.UseMnemonic = False
        '
        'lblHomePhone
        '
        Me.lblHomePhone.AutoSize = True
        Me.lblHomePhone.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "PhoneNo", True))
        Me.lblHomePhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHomePhone.Location = New System.Drawing.Point(131, 151)
        Me.lblHomePhone.Name = "lblHomePhone"
        Me.lblHomePhone.Size = New System.Drawing.Size(0, 13)
        Me.lblHomePhone.TabIndex = 18
        Me.lblHomePhone.UseMnemonic = False
        '
        'lblPersonId
        '
        Me.lblPersonId.AutoSize = True
        Me.lblPersonId.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "FFMemberID", True))
        Me.lblPersonId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPersonId.Location = New System.Drawing.Point(131, 95)
        Me.lblPersonId.Name = "lblPersonId"
        Me.lblPersonId.Size = New System.Drawing.Size(0, 13)
        Me.lblPersonId.TabIndex = 16
        Me.lblPersonId.UseMnemonic = False
        '
        'grpPartInformation
        '
        Me.grpPartInformation.Controls.Add(Me.lblCardNo)
        Me.grpPartInformation.Controls.Add(Me.lblFbLastDate)
        Me.grpPartInformation.Controls.Add(Me.lblFbFirstDate)
        Me.grpPartInformation.Controls.Add(Me.lblFbIssCode)
        Me.grpPartInformation.Controls.Add(Me.lblCertEndDate)
        Me.grpPartInformation.Controls.Add(Me.lblWicStatusDate)
        Me.grpPartInformation.Controls.Add(Me.lblWicStatus)
        Me.grpPartInformation.Controls.Add(Me.lblAppType)
        Me.grpPartInformation.Controls.Add(Me.lblSex)
        Me.grpPartInformation.Controls.Add(Me.lblDob)
        Me.grpPartInformation.Controls.Add(Me.lblCategory)
        Me.grpPartInformation.Controls.Add(Me.lblParticipant)
        Me.grpPartInformation.Controls.Add(Me.lbl2PersonId)
        Me.grpPartInformation.Controls.Add(Me.Label13)
        Me.grpPartInformation.Controls.Add(Me.Label7)
        Me.grpPartInformation.Controls.Add(Me.Label8)
        Me.grpPartInformation.Controls.Add(Me.Label9)
        Me.grpPartInformation.Controls.Add(Me.Label10)
        Me.grpPartInformation.Controls.Add(Me.Label11)
        Me.grpPartInformation.Controls.Add(Me.Label12)
        Me.grpPartInformation.Controls.Add(Me.Label1)
        Me.grpPartInformation.Controls.Add(Me.Label2)
        Me.grpPartInformation.Controls.Add(Me.Label3)
        Me.grpPartInformation.Controls.Add(Me.Label4)
        Me.grpPartInformation.Controls.Add(Me.Label5)
        Me.grpPartInformation.Controls.Add(Me.Label6)
        Me.grpPartInformation.Location = New System.Drawing.Point(12, 177)
        Me.grpPartInformation.Name = "grpPartInformation"
        Me.grpPartInformation.Size = New System.Drawing.Size(353, 371)
        Me.grpPartInformation.TabIndex = 19
        Me.grpPartInformation.TabStop = False
        Me.grpPartInformation.Text = "Participant Information"
        '
        'lblCardNo
        '
        Me.lblCardNo.AutoSize = True
        Me.lblCardNo.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "EBTCardNr", True))
        Me.lblCardNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCardNo.Location = New System.Drawing.Point(136, 321)
        Me.lblCardNo.Name = "lblCardNo"
        Me.lblCardNo.Size = New System.Drawing.Size(0, 13)
        Me.lblCardNo.TabIndex = 39
        Me.lblCardNo.UseMnemonic = False
        '
        'lblFbLastDate
        '
        Me.lblFbLastDate.AutoSize = True
        Me.lblFbLastDate.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "LastUseDtString", True))
        Me.lblFbLastDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFbLastDate.Location = New System.Drawing.Point(136, 296)
        Me.lblFbLastDate.Name = "lblFbLastDate"
        Me.lblFbLastDate.Size = New System.Drawing.Size(0, 13)
        Me.lblFbLastDate.TabIndex = 38
        Me.lblFbLastDate.UseMnemonic = False
        '
        'lblFbFirstDate
        '
        Me.lblFbFirstDate.AutoSize = True
        Me.lblFbFirstDate.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "FirstUseDtString", True))
        Me.lblFbFirstDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFbFirstDate.Location = New System.Drawing.Point(136, 271)
        Me.lblFbFirstDate.Name = "lblFbFirstDate"
        Me.lblFbFirstDate.Size = New System.Drawing.Size(0, 13)
        Me.lblFbFirstDate.TabIndex = 37
        Me.lblFbFirstDate.UseMnemonic = False
        '
        'lblFbIssCode
        '
        Me.lblFbIssCode.AutoSize = True
        Me.lblFbIssCode.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "FIIssuanceCd", True))
        Me.lblFbIssCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFbIssCode.Location = New System.Drawing.Point(136, 246)
        Me.lblFbIssCode.Name = "lblFbIssCode"
        Me.lblFbIssCode.Size = New System.Drawing.Size(0, 13)
        Me.lblFbIssCode.TabIndex = 36
        Me.lblFbIssCode.UseMnemonic = False
        '
        'lblCertEndDate
        '
        Me.lblCertEndDate.AutoSize = True
        Me.lblCertEndDate.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "CertificationEndDtString", True))
        Me.lblCertEndDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCertEndDate.Location = New System.Drawing.Point(136, 221)
        Me.lblCertEndDate.Name = "lblCertEndDate"
        Me.lblCertEndDate.Size = New System.Drawing.Size(0, 13)
        Me.lblCertEndDate.TabIndex = 35
        Me.lblCertEndDate.UseMnemonic = False
        '
        'lblWicStatusDate
        '
        Me.lblWicStatusDate.AutoSize = True
        Me.lblWicStatusDate.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "RecordedDtString", True))
        Me.lblWicStatusDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWicStatusDate.Location = New System.Drawing.Point(136, 196)
        Me.lblWicStatusDate.Name = "lblWicStatusDate"
        Me.lblWicStatusDate.Size = New System.Drawing.Size(0, 13)
        Me.lblWicStatusDate.TabIndex = 34
        Me.lblWicStatusDate.UseMnemonic = False
        '
        'lblWicStatus
        '
        Me.lblWicStatus.AutoSize = True
        Me.lblWicStatus.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "WICStatusCd", True))
        Me.lblWicStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWicStatus.Location = New System.Drawing.Point(136, 171)
        Me.lblWicStatus.Name = "lblWicStatus"
        Me.lblWicStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblWicStatus.TabIndex = 33
        Me.lblWicStatus.UseMnemonic = False
        '
        'lblAppType
        '
        Me.lblAppType.AutoSize = True
        Me.lblAppType.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "ApplicationTypeCd", True))
        Me.lblAppType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAppType.Location = New System.Drawing.Point(136, 146)
        Me.lblAppType.Name = "lblAppType"
        Me.lblAppType.Size = New System.Drawing.Size(0, 13)
        Me.lblAppType.TabIndex = 32
        Me.lblAppType.UseMnemonic = False
        '
        'lblSex
        '
        Me.lblSex.AutoSize = True
        Me.lblSex.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "SexCd", True))
        Me.lblSex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSex.Location = New System.Drawing.Point(136, 121)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(0, 13)
        Me.lblSex.TabIndex = 31
        Me.lblSex.UseMnemonic = False
        '
        'lblDob
        '
        Me.lblDob.AutoSize = True
        Me.lblDob.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "BirthDateString", True))
        Me.lblDob.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDob.Location = New System.Drawing.Point(136, 96)
        Me.lblDob.Name = "lblDob"
        Me.lblDob.Size = New System.Drawing.Size(0, 13)
        Me.lblDob.TabIndex = 30
        Me.lblDob.UseMnemonic = False
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "Part_TypeCd", True))
        Me.lblCategory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCategory.Location = New System.Drawing.Point(136, 71)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(0, 13)
        Me.lblCategory.TabIndex = 29
        Me.lblCategory.UseMnemonic = False
        '
        'lblParticipant
        '
        Me.lblParticipant.AutoSize = True
        Me.lblParticipant.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "Name", True))
        Me.lblParticipant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParticipant.Location = New System.Drawing.Point(136, 21)
        Me.lblParticipant.Name = "lblParticipant"
        Me.lblParticipant.Size = New System.Drawing.Size(0, 13)
        Me.lblParticipant.TabIndex = 28
        Me.lblParticipant.UseMnemonic = False
        '
        'lbl2PersonId
        '
        Me.lbl2PersonId.AutoSize = True
        Me.lbl2PersonId.DataBindings.Add(New WicBinding("Text", Me.bsStatewideSearch, "FFMemberID", True))
        Me.lbl2PersonId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl2PersonId.Location = New System.Drawing.Point(136, 46)
        Me.lbl2PersonId.Name = "lbl2PersonId"
        Me.lbl2PersonId.Size = New System.Drawing.Size(0, 13)
        Me.lbl2PersonId.TabIndex = 27
        Me.lbl2PersonId.UseMnemonic = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(53, 321)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Card Number :"
        Me.Label13.UseMnemonic = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(11, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Certification End Date :"
        Me.Label7.UseMnemonic = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(20, 271)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "FB First Date to Use :"
        Me.Label8.UseMnemonic = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(21, 296)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "FB Last Date to Use :"
        Me.Label9.UseMnemonic = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(39, 196)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Wic Status Date :"
        Me.Label10.UseMnemonic = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(30, 246)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "FB Issuance Code :"
        Me.Label11.UseMnemonic = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(65, 171)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Wic Status :"
        Me.Label12.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(71, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Category :"
        Me.Label1.UseMnemonic = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(98, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Sex :"
        Me.Label2.UseMnemonic = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(37, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Application Type :"
        Me.Label3.UseMnemonic = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(70, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Person Id :"
        Me.Label4.UseMnemonic = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(55, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Date of Birth :"
        Me.Label5.UseMnemonic = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(65, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Participant :"
        Me.Label6.UseMnemonic = False
        '
        'btnWalkinTransfer
        '
        Me.btnWalkinTransfer.Location = New System.Drawing.Point(89, 554)
        Me.btnWalkinTransfer.Name = "btnWalkinTransfer"
        Me.btnWalkinTransfer.Size = New System.Drawing.Size(88, 38)
        Me.btnWalkinTransfer.TabIndex = 404
        Me.btnWalkinTransfer.Text = "Walk - In Transfer"
        Me.btnWalkinTransfer.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(200, 554)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 38)
        Me.btnClose.TabIndex = 405
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'hpHelp
        '
        Me.hpHelp.HelpNamespace = "TALMEBEX_Help.chm"
        '
        'StateWideSketchPopupView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 631)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWalkinTransfer)
        Me.Controls.Add(Me.grpPartInformation)
        Me.Controls.Add(Me.lblHomePhone)
        Me.Controls.Add(Me.lblZipCode)
        Me.Controls.Add(Me.lblPersonId)
        Me.Controls.Add(Me.lblEndorser)
        Me.Controls.Add(Me.lblfamilyId)
        Me.Controls.Add(Me.lblLaClinic)
        Me.Controls.Add(Me.lblEndorserText)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.hpHelp.SetHelpKeyword(Me, "/Clinic_Services_Panels/Search_Panels/Statewide_Sketch_Pop-Up_Window.htm")
        Me.hpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "StateWideSketchPopupView"
        Me.hpHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.SetChildIndex(Me.lbl1, 0)
        Me.Controls.SetChildIndex(Me.lbl4, 0)
        Me.Controls.SetChildIndex(Me.lbl2, 0)
        Me.Controls.SetChildIndex(Me.lbl6, 0)
        Me.Controls.SetChildIndex(Me.lbl5, 0)
        Me.Controls.SetChildIndex(Me.lblEndorserText, 0)
        Me.Controls.SetChildIndex(Me.lblLaClinic, 0)
        Me.Controls.SetChildIndex(Me.lblfamilyId, 0)
        Me.Controls.SetChildIndex(Me.lblEndorser, 0)
        Me.Controls.SetChildIndex(Me.lblPersonId, 0)
        Me.Controls.SetChildIndex(Me.lblZipCode, 0)
        Me.Controls.SetChildIndex(Me.lblHomePhone, 0)
        Me.Controls.SetChildIndex(Me.lblModifiedDate, 0)
        Me.Controls.SetChildIndex(Me.lblModifiedUser, 0)
        Me.Controls.SetChildIndex(Me.grpPartInformation, 0)
        Me.Controls.SetChildIndex(Me.btnWalkinTransfer, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        CType(Me.bsStatewideSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPartInformation.ResumeLayout(False)
        Me.grpPartInformation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lblEndorserText As System.Windows.Forms.Label
    Friend WithEvents lblLaClinic As System.Windows.Forms.Label
    Friend WithEvents lblfamilyId As System.Windows.Forms.Label
    Friend WithEvents lblEndorser As System.Windows.Forms.Label
    Friend WithEvents lblZipCode As System.Windows.Forms.Label
    Friend WithEvents lblHomePhone As System.Windows.Forms.Label
    Friend WithEvents lblPersonId As System.Windows.Forms.Label
    Friend WithEvents grpPartInformation As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnWalkinTransfer As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblCardNo As System.Windows.Forms.Label
    Friend WithEvents lblFbLastDate As System.Windows.Forms.Label
    Friend WithEvents lblFbFirstDate As System.Windows.Forms.Label
    Friend WithEvents lblFbIssCode As System.Windows.Forms.Label
    Friend WithEvents lblCertEndDate As System.Windows.Forms.Label
    Friend WithEvents lblWicStatusDate As System.Windows.Forms.Label
    Friend WithEvents lblWicStatus As System.Windows.Forms.Label
    Friend WithEvents lblAppType As System.Windows.Forms.Label
    Friend WithEvents lblSex As System.Windows.Forms.Label
    Friend WithEvents lblDob As System.Windows.Forms.Label
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents lblParticipant As System.Windows.Forms.Label
    Friend WithEvents lbl2PersonId As System.Windows.Forms.Label
    Friend WithEvents bsStatewideSearch As System.Windows.Forms.BindingSource
    Friend WithEvents hpHelp As System.Windows.Forms.HelpProvider

End Class
