<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.LBNav = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.panBBorder = New System.Windows.Forms.GroupBox
        Me.panGeneral = New System.Windows.Forms.Panel
        Me.btnDefault = New System.Windows.Forms.Button
        Me.gbMeasurement = New System.Windows.Forms.GroupBox
        Me.radioInches = New System.Windows.Forms.RadioButton
        Me.radioCM = New System.Windows.Forms.RadioButton
        Me.gbDateFormat = New System.Windows.Forms.GroupBox
        Me.lblDateFormatSample = New System.Windows.Forms.Label
        Me.lblDateFormatDesc = New System.Windows.Forms.Label
        Me.cboDateFormat = New System.Windows.Forms.ComboBox
        Me.panWriteCheque = New System.Windows.Forms.Panel
        Me.chkAlertUser = New System.Windows.Forms.CheckBox
        Me.chkClearFields = New System.Windows.Forms.CheckBox
        Me.chkShowRecipientUpdate = New System.Windows.Forms.CheckBox
        Me.chkEnableChequeNo = New System.Windows.Forms.CheckBox
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.panUser = New System.Windows.Forms.Panel
        Me.gbLogin = New System.Windows.Forms.GroupBox
        Me.btnChangePass = New System.Windows.Forms.Button
        Me.txtNewPass2 = New System.Windows.Forms.TextBox
        Me.lblNewPass2 = New System.Windows.Forms.Label
        Me.txtNewPass1 = New System.Windows.Forms.TextBox
        Me.lblNewPass1 = New System.Windows.Forms.Label
        Me.txtOldPass = New System.Windows.Forms.TextBox
        Me.lblOldPass = New System.Windows.Forms.Label
        Me.PrintWarranty = New System.Drawing.Printing.PrintDocument
        Me.picAbout = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblCopyRight = New System.Windows.Forms.Label
        Me.lblLicense = New System.Windows.Forms.Label
        Me.lblLicenseName = New System.Windows.Forms.Label
        Me.lblLicenseSerial = New System.Windows.Forms.Label
        Me.gbLineAbout = New System.Windows.Forms.GroupBox
        Me.lblNotice = New System.Windows.Forms.Label
        Me.lnkEzyCheque = New System.Windows.Forms.LinkLabel
        Me.panAbout = New System.Windows.Forms.Panel
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.txtCoName = New System.Windows.Forms.TextBox
        Me.txtCoAddress = New System.Windows.Forms.TextBox
        Me.lblCoAddress = New System.Windows.Forms.Label
        Me.lblCoTel = New System.Windows.Forms.Label
        Me.txtCoTel = New System.Windows.Forms.TextBox
        Me.lblCoFax = New System.Windows.Forms.Label
        Me.txtCoFax = New System.Windows.Forms.TextBox
        Me.lblCoEmail = New System.Windows.Forms.Label
        Me.txtCoEmail = New System.Windows.Forms.TextBox
        Me.lblCoLogo = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.btnChangeLogo = New System.Windows.Forms.Button
        Me.btnDeleteLogo = New System.Windows.Forms.Button
        Me.lblNoLogo = New System.Windows.Forms.Label
        Me.panCompanyDetails = New System.Windows.Forms.Panel
        Me.panBuyNow = New System.Windows.Forms.Panel
        Me.gbBuyNow = New System.Windows.Forms.GroupBox
        Me.txtSoftwareID = New System.Windows.Forms.TextBox
        Me.lblSoftID = New System.Windows.Forms.Label
        Me.linkOrder = New System.Windows.Forms.LinkLabel
        Me.lblDesc = New System.Windows.Forms.Label
        Me.btnBuyNow = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.HelpOptions = New System.Windows.Forms.HelpProvider
        Me.BuyNowTimer = New System.Windows.Forms.Timer(Me.components)
        Me.panGeneral.SuspendLayout()
        Me.gbMeasurement.SuspendLayout()
        Me.gbDateFormat.SuspendLayout()
        Me.panWriteCheque.SuspendLayout()
        Me.panUser.SuspendLayout()
        Me.gbLogin.SuspendLayout()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panAbout.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panCompanyDetails.SuspendLayout()
        Me.panBuyNow.SuspendLayout()
        Me.gbBuyNow.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBNav
        '
        Me.LBNav.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBNav.FormattingEnabled = True
        Me.LBNav.Location = New System.Drawing.Point(5, 5)
        Me.LBNav.Name = "LBNav"
        Me.LBNav.Size = New System.Drawing.Size(161, 277)
        Me.LBNav.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(376, 288)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(457, 288)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'panBBorder
        '
        Me.panBBorder.Location = New System.Drawing.Point(180, 280)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(350, 2)
        Me.panBBorder.TabIndex = 3
        Me.panBBorder.TabStop = False
        '
        'panGeneral
        '
        Me.panGeneral.Controls.Add(Me.btnDefault)
        Me.panGeneral.Controls.Add(Me.gbMeasurement)
        Me.panGeneral.Controls.Add(Me.gbDateFormat)
        Me.panGeneral.Location = New System.Drawing.Point(180, 5)
        Me.panGeneral.Name = "panGeneral"
        Me.panGeneral.Size = New System.Drawing.Size(352, 269)
        Me.panGeneral.TabIndex = 4
        Me.panGeneral.Visible = False
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(258, 243)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(94, 23)
        Me.btnDefault.TabIndex = 4
        Me.btnDefault.Text = "Set Default"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'gbMeasurement
        '
        Me.gbMeasurement.Controls.Add(Me.radioInches)
        Me.gbMeasurement.Controls.Add(Me.radioCM)
        Me.gbMeasurement.Location = New System.Drawing.Point(0, 88)
        Me.gbMeasurement.Name = "gbMeasurement"
        Me.gbMeasurement.Size = New System.Drawing.Size(352, 71)
        Me.gbMeasurement.TabIndex = 3
        Me.gbMeasurement.TabStop = False
        Me.gbMeasurement.Text = "Mesurement unit in"
        '
        'radioInches
        '
        Me.radioInches.AutoSize = True
        Me.radioInches.Location = New System.Drawing.Point(12, 43)
        Me.radioInches.Name = "radioInches"
        Me.radioInches.Size = New System.Drawing.Size(57, 17)
        Me.radioInches.TabIndex = 1
        Me.radioInches.TabStop = True
        Me.radioInches.Text = "Inches"
        Me.radioInches.UseVisualStyleBackColor = True
        '
        'radioCM
        '
        Me.radioCM.AutoSize = True
        Me.radioCM.Location = New System.Drawing.Point(12, 20)
        Me.radioCM.Name = "radioCM"
        Me.radioCM.Size = New System.Drawing.Size(109, 17)
        Me.radioCM.TabIndex = 0
        Me.radioCM.TabStop = True
        Me.radioCM.Text = "Centimeters (CM)"
        Me.radioCM.UseVisualStyleBackColor = True
        '
        'gbDateFormat
        '
        Me.gbDateFormat.Controls.Add(Me.lblDateFormatSample)
        Me.gbDateFormat.Controls.Add(Me.lblDateFormatDesc)
        Me.gbDateFormat.Controls.Add(Me.cboDateFormat)
        Me.gbDateFormat.Location = New System.Drawing.Point(0, 0)
        Me.gbDateFormat.Name = "gbDateFormat"
        Me.gbDateFormat.Size = New System.Drawing.Size(352, 76)
        Me.gbDateFormat.TabIndex = 0
        Me.gbDateFormat.TabStop = False
        Me.gbDateFormat.Text = "Date format"
        '
        'lblDateFormatSample
        '
        Me.lblDateFormatSample.AutoSize = True
        Me.lblDateFormatSample.Location = New System.Drawing.Point(139, 23)
        Me.lblDateFormatSample.Name = "lblDateFormatSample"
        Me.lblDateFormatSample.Size = New System.Drawing.Size(48, 13)
        Me.lblDateFormatSample.TabIndex = 2
        Me.lblDateFormatSample.Text = "Sample: "
        '
        'lblDateFormatDesc
        '
        Me.lblDateFormatDesc.AutoSize = True
        Me.lblDateFormatDesc.Location = New System.Drawing.Point(9, 49)
        Me.lblDateFormatDesc.Name = "lblDateFormatDesc"
        Me.lblDateFormatDesc.Size = New System.Drawing.Size(225, 13)
        Me.lblDateFormatDesc.TabIndex = 1
        Me.lblDateFormatDesc.Text = "Description: [d] - day, [M] - month, [y] - year"
        '
        'cboDateFormat
        '
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.Location = New System.Drawing.Point(12, 20)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(121, 21)
        Me.cboDateFormat.TabIndex = 0
        '
        'panWriteCheque
        '
        Me.panWriteCheque.Controls.Add(Me.chkAlertUser)
        Me.panWriteCheque.Controls.Add(Me.chkClearFields)
        Me.panWriteCheque.Controls.Add(Me.chkShowRecipientUpdate)
        Me.panWriteCheque.Controls.Add(Me.chkEnableChequeNo)
        Me.panWriteCheque.Location = New System.Drawing.Point(180, 5)
        Me.panWriteCheque.Name = "panWriteCheque"
        Me.panWriteCheque.Size = New System.Drawing.Size(352, 269)
        Me.panWriteCheque.TabIndex = 5
        Me.panWriteCheque.Visible = False
        '
        'chkAlertUser
        '
        Me.chkAlertUser.AutoSize = True
        Me.chkAlertUser.Location = New System.Drawing.Point(0, 60)
        Me.chkAlertUser.Name = "chkAlertUser"
        Me.chkAlertUser.Size = New System.Drawing.Size(218, 17)
        Me.chkAlertUser.TabIndex = 4
        Me.chkAlertUser.Text = "Alert user if the 'Pay To' field is not filled"
        Me.chkAlertUser.UseVisualStyleBackColor = True
        '
        'chkClearFields
        '
        Me.chkClearFields.AutoSize = True
        Me.chkClearFields.Location = New System.Drawing.Point(0, 40)
        Me.chkClearFields.Name = "chkClearFields"
        Me.chkClearFields.Size = New System.Drawing.Size(131, 17)
        Me.chkClearFields.TabIndex = 3
        Me.chkClearFields.Text = "Clear fields after print"
        Me.chkClearFields.UseVisualStyleBackColor = True
        '
        'chkShowRecipientUpdate
        '
        Me.chkShowRecipientUpdate.AutoSize = True
        Me.chkShowRecipientUpdate.Enabled = False
        Me.chkShowRecipientUpdate.Location = New System.Drawing.Point(0, 20)
        Me.chkShowRecipientUpdate.Name = "chkShowRecipientUpdate"
        Me.chkShowRecipientUpdate.Size = New System.Drawing.Size(301, 17)
        Me.chkShowRecipientUpdate.TabIndex = 2
        Me.chkShowRecipientUpdate.Text = "Show recipient update when new recipient name is added"
        Me.chkShowRecipientUpdate.UseVisualStyleBackColor = True
        '
        'chkEnableChequeNo
        '
        Me.chkEnableChequeNo.AutoSize = True
        Me.chkEnableChequeNo.Location = New System.Drawing.Point(0, 0)
        Me.chkEnableChequeNo.Name = "chkEnableChequeNo"
        Me.chkEnableChequeNo.Size = New System.Drawing.Size(199, 17)
        Me.chkEnableChequeNo.TabIndex = 1
        Me.chkEnableChequeNo.Text = "Allow editing of cheque number field"
        Me.chkEnableChequeNo.UseVisualStyleBackColor = True
        '
        'OpenFile
        '
        Me.OpenFile.FileName = "OpenFileDialog1"
        '
        'panUser
        '
        Me.panUser.Controls.Add(Me.gbLogin)
        Me.panUser.Location = New System.Drawing.Point(180, 5)
        Me.panUser.Name = "panUser"
        Me.panUser.Size = New System.Drawing.Size(352, 269)
        Me.panUser.TabIndex = 8
        Me.panUser.Visible = False
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnChangePass)
        Me.gbLogin.Controls.Add(Me.txtNewPass2)
        Me.gbLogin.Controls.Add(Me.lblNewPass2)
        Me.gbLogin.Controls.Add(Me.txtNewPass1)
        Me.gbLogin.Controls.Add(Me.lblNewPass1)
        Me.gbLogin.Controls.Add(Me.txtOldPass)
        Me.gbLogin.Controls.Add(Me.lblOldPass)
        Me.gbLogin.Location = New System.Drawing.Point(0, 0)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(352, 132)
        Me.gbLogin.TabIndex = 0
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Change Login password"
        '
        'btnChangePass
        '
        Me.btnChangePass.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangePass.Location = New System.Drawing.Point(244, 100)
        Me.btnChangePass.Name = "btnChangePass"
        Me.btnChangePass.Size = New System.Drawing.Size(102, 23)
        Me.btnChangePass.TabIndex = 8
        Me.btnChangePass.Text = "Change Password"
        Me.btnChangePass.UseVisualStyleBackColor = True
        '
        'txtNewPass2
        '
        Me.txtNewPass2.Location = New System.Drawing.Point(139, 73)
        Me.txtNewPass2.MaxLength = 10
        Me.txtNewPass2.Name = "txtNewPass2"
        Me.txtNewPass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPass2.Size = New System.Drawing.Size(207, 21)
        Me.txtNewPass2.TabIndex = 7
        '
        'lblNewPass2
        '
        Me.lblNewPass2.AutoSize = True
        Me.lblNewPass2.Location = New System.Drawing.Point(9, 74)
        Me.lblNewPass2.Name = "lblNewPass2"
        Me.lblNewPass2.Size = New System.Drawing.Size(118, 13)
        Me.lblNewPass2.TabIndex = 6
        Me.lblNewPass2.Text = "Retype new password:"
        '
        'txtNewPass1
        '
        Me.txtNewPass1.Location = New System.Drawing.Point(139, 46)
        Me.txtNewPass1.MaxLength = 10
        Me.txtNewPass1.Name = "txtNewPass1"
        Me.txtNewPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPass1.Size = New System.Drawing.Size(207, 21)
        Me.txtNewPass1.TabIndex = 5
        '
        'lblNewPass1
        '
        Me.lblNewPass1.AutoSize = True
        Me.lblNewPass1.Location = New System.Drawing.Point(9, 47)
        Me.lblNewPass1.Name = "lblNewPass1"
        Me.lblNewPass1.Size = New System.Drawing.Size(81, 13)
        Me.lblNewPass1.TabIndex = 4
        Me.lblNewPass1.Text = "New password:"
        '
        'txtOldPass
        '
        Me.txtOldPass.Location = New System.Drawing.Point(139, 19)
        Me.txtOldPass.MaxLength = 10
        Me.txtOldPass.Name = "txtOldPass"
        Me.txtOldPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPass.Size = New System.Drawing.Size(207, 21)
        Me.txtOldPass.TabIndex = 3
        '
        'lblOldPass
        '
        Me.lblOldPass.AutoSize = True
        Me.lblOldPass.Location = New System.Drawing.Point(9, 20)
        Me.lblOldPass.Name = "lblOldPass"
        Me.lblOldPass.Size = New System.Drawing.Size(97, 13)
        Me.lblOldPass.TabIndex = 2
        Me.lblOldPass.Text = "Current password:"
        '
        'PrintWarranty
        '
        '
        'picAbout
        '
        Me.picAbout.Image = CType(resources.GetObject("picAbout.Image"), System.Drawing.Image)
        Me.picAbout.Location = New System.Drawing.Point(3, 0)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(68, 68)
        Me.picAbout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAbout.TabIndex = 0
        Me.picAbout.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(74, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(38, 13)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Label1"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(74, 17)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(38, 13)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Label1"
        '
        'lblCopyRight
        '
        Me.lblCopyRight.AutoSize = True
        Me.lblCopyRight.Location = New System.Drawing.Point(74, 34)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(219, 26)
        Me.lblCopyRight.TabIndex = 3
        Me.lblCopyRight.Text = "Copyright (C) 2006-2009 calriLix Solutions. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All rights reserved." & _
            ""
        '
        'lblLicense
        '
        Me.lblLicense.AutoSize = True
        Me.lblLicense.Location = New System.Drawing.Point(74, 77)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(134, 13)
        Me.lblLicense.TabIndex = 4
        Me.lblLicense.Text = "This product is licensed to:"
        '
        'lblLicenseName
        '
        Me.lblLicenseName.AutoSize = True
        Me.lblLicenseName.Location = New System.Drawing.Point(74, 95)
        Me.lblLicenseName.Name = "lblLicenseName"
        Me.lblLicenseName.Size = New System.Drawing.Size(38, 13)
        Me.lblLicenseName.TabIndex = 5
        Me.lblLicenseName.Text = "Label1"
        '
        'lblLicenseSerial
        '
        Me.lblLicenseSerial.AutoSize = True
        Me.lblLicenseSerial.Location = New System.Drawing.Point(74, 112)
        Me.lblLicenseSerial.Name = "lblLicenseSerial"
        Me.lblLicenseSerial.Size = New System.Drawing.Size(38, 13)
        Me.lblLicenseSerial.TabIndex = 6
        Me.lblLicenseSerial.Text = "Label1"
        '
        'gbLineAbout
        '
        Me.gbLineAbout.Location = New System.Drawing.Point(77, 131)
        Me.gbLineAbout.Name = "gbLineAbout"
        Me.gbLineAbout.Size = New System.Drawing.Size(270, 2)
        Me.gbLineAbout.TabIndex = 7
        Me.gbLineAbout.TabStop = False
        '
        'lblNotice
        '
        Me.lblNotice.Location = New System.Drawing.Point(75, 139)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(274, 87)
        Me.lblNotice.TabIndex = 8
        Me.lblNotice.Text = resources.GetString("lblNotice.Text")
        '
        'lnkEzyCheque
        '
        Me.lnkEzyCheque.AutoSize = True
        Me.lnkEzyCheque.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEzyCheque.Location = New System.Drawing.Point(75, 230)
        Me.lnkEzyCheque.Name = "lnkEzyCheque"
        Me.lnkEzyCheque.Size = New System.Drawing.Size(110, 13)
        Me.lnkEzyCheque.TabIndex = 9
        Me.lnkEzyCheque.TabStop = True
        Me.lnkEzyCheque.Text = "www.vendor.example"
        '
        'panAbout
        '
        Me.panAbout.Controls.Add(Me.lnkEzyCheque)
        Me.panAbout.Controls.Add(Me.lblNotice)
        Me.panAbout.Controls.Add(Me.gbLineAbout)
        Me.panAbout.Controls.Add(Me.lblLicenseSerial)
        Me.panAbout.Controls.Add(Me.lblLicenseName)
        Me.panAbout.Controls.Add(Me.lblLicense)
        Me.panAbout.Controls.Add(Me.lblCopyRight)
        Me.panAbout.Controls.Add(Me.lblVersion)
        Me.panAbout.Controls.Add(Me.lblTitle)
        Me.panAbout.Controls.Add(Me.picAbout)
        Me.panAbout.Location = New System.Drawing.Point(180, 5)
        Me.panAbout.Name = "panAbout"
        Me.panAbout.Size = New System.Drawing.Size(352, 269)
        Me.panAbout.TabIndex = 9
        Me.panAbout.Visible = False
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Location = New System.Drawing.Point(0, 4)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(86, 13)
        Me.lblCompanyName.TabIndex = 0
        Me.lblCompanyName.Text = "Company Name:"
        '
        'txtCoName
        '
        Me.txtCoName.Location = New System.Drawing.Point(87, 0)
        Me.txtCoName.MaxLength = 255
        Me.txtCoName.Name = "txtCoName"
        Me.txtCoName.Size = New System.Drawing.Size(265, 21)
        Me.txtCoName.TabIndex = 1
        '
        'txtCoAddress
        '
        Me.txtCoAddress.Location = New System.Drawing.Point(87, 27)
        Me.txtCoAddress.MaxLength = 255
        Me.txtCoAddress.Multiline = True
        Me.txtCoAddress.Name = "txtCoAddress"
        Me.txtCoAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCoAddress.Size = New System.Drawing.Size(265, 75)
        Me.txtCoAddress.TabIndex = 2
        '
        'lblCoAddress
        '
        Me.lblCoAddress.AutoSize = True
        Me.lblCoAddress.Location = New System.Drawing.Point(0, 30)
        Me.lblCoAddress.Name = "lblCoAddress"
        Me.lblCoAddress.Size = New System.Drawing.Size(50, 13)
        Me.lblCoAddress.TabIndex = 3
        Me.lblCoAddress.Text = "Address:"
        '
        'lblCoTel
        '
        Me.lblCoTel.AutoSize = True
        Me.lblCoTel.Location = New System.Drawing.Point(0, 111)
        Me.lblCoTel.Name = "lblCoTel"
        Me.lblCoTel.Size = New System.Drawing.Size(76, 13)
        Me.lblCoTel.TabIndex = 4
        Me.lblCoTel.Text = "Telephone no:"
        '
        'txtCoTel
        '
        Me.txtCoTel.Location = New System.Drawing.Point(87, 108)
        Me.txtCoTel.MaxLength = 255
        Me.txtCoTel.Name = "txtCoTel"
        Me.txtCoTel.Size = New System.Drawing.Size(265, 21)
        Me.txtCoTel.TabIndex = 5
        '
        'lblCoFax
        '
        Me.lblCoFax.AutoSize = True
        Me.lblCoFax.Location = New System.Drawing.Point(0, 138)
        Me.lblCoFax.Name = "lblCoFax"
        Me.lblCoFax.Size = New System.Drawing.Size(44, 13)
        Me.lblCoFax.TabIndex = 6
        Me.lblCoFax.Text = "Fax no:"
        '
        'txtCoFax
        '
        Me.txtCoFax.Location = New System.Drawing.Point(87, 135)
        Me.txtCoFax.MaxLength = 255
        Me.txtCoFax.Name = "txtCoFax"
        Me.txtCoFax.Size = New System.Drawing.Size(265, 21)
        Me.txtCoFax.TabIndex = 7
        '
        'lblCoEmail
        '
        Me.lblCoEmail.AutoSize = True
        Me.lblCoEmail.Location = New System.Drawing.Point(0, 165)
        Me.lblCoEmail.Name = "lblCoEmail"
        Me.lblCoEmail.Size = New System.Drawing.Size(76, 13)
        Me.lblCoEmail.TabIndex = 8
        Me.lblCoEmail.Text = "Email address:"
        '
        'txtCoEmail
        '
        Me.txtCoEmail.Location = New System.Drawing.Point(87, 162)
        Me.txtCoEmail.MaxLength = 255
        Me.txtCoEmail.Name = "txtCoEmail"
        Me.txtCoEmail.Size = New System.Drawing.Size(265, 21)
        Me.txtCoEmail.TabIndex = 9
        '
        'lblCoLogo
        '
        Me.lblCoLogo.AutoSize = True
        Me.lblCoLogo.Location = New System.Drawing.Point(0, 193)
        Me.lblCoLogo.Name = "lblCoLogo"
        Me.lblCoLogo.Size = New System.Drawing.Size(79, 13)
        Me.lblCoLogo.TabIndex = 10
        Me.lblCoLogo.Text = "Company logo:"
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Location = New System.Drawing.Point(87, 189)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(54, 54)
        Me.picLogo.TabIndex = 11
        Me.picLogo.TabStop = False
        '
        'btnChangeLogo
        '
        Me.btnChangeLogo.Location = New System.Drawing.Point(258, 189)
        Me.btnChangeLogo.Name = "btnChangeLogo"
        Me.btnChangeLogo.Size = New System.Drawing.Size(94, 23)
        Me.btnChangeLogo.TabIndex = 12
        Me.btnChangeLogo.Text = "Change Logo"
        Me.btnChangeLogo.UseVisualStyleBackColor = True
        '
        'btnDeleteLogo
        '
        Me.btnDeleteLogo.Location = New System.Drawing.Point(258, 218)
        Me.btnDeleteLogo.Name = "btnDeleteLogo"
        Me.btnDeleteLogo.Size = New System.Drawing.Size(94, 23)
        Me.btnDeleteLogo.TabIndex = 13
        Me.btnDeleteLogo.Text = "Delete Logo"
        Me.btnDeleteLogo.UseVisualStyleBackColor = True
        '
        'lblNoLogo
        '
        Me.lblNoLogo.Location = New System.Drawing.Point(90, 192)
        Me.lblNoLogo.Name = "lblNoLogo"
        Me.lblNoLogo.Size = New System.Drawing.Size(48, 47)
        Me.lblNoLogo.TabIndex = 14
        Me.lblNoLogo.Text = "No Logo"
        Me.lblNoLogo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoLogo.Visible = False
        '
        'panCompanyDetails
        '
        Me.panCompanyDetails.Controls.Add(Me.lblNoLogo)
        Me.panCompanyDetails.Controls.Add(Me.btnDeleteLogo)
        Me.panCompanyDetails.Controls.Add(Me.btnChangeLogo)
        Me.panCompanyDetails.Controls.Add(Me.picLogo)
        Me.panCompanyDetails.Controls.Add(Me.lblCoLogo)
        Me.panCompanyDetails.Controls.Add(Me.txtCoEmail)
        Me.panCompanyDetails.Controls.Add(Me.lblCoEmail)
        Me.panCompanyDetails.Controls.Add(Me.txtCoFax)
        Me.panCompanyDetails.Controls.Add(Me.lblCoFax)
        Me.panCompanyDetails.Controls.Add(Me.txtCoTel)
        Me.panCompanyDetails.Controls.Add(Me.lblCoTel)
        Me.panCompanyDetails.Controls.Add(Me.lblCoAddress)
        Me.panCompanyDetails.Controls.Add(Me.txtCoAddress)
        Me.panCompanyDetails.Controls.Add(Me.txtCoName)
        Me.panCompanyDetails.Controls.Add(Me.lblCompanyName)
        Me.panCompanyDetails.Location = New System.Drawing.Point(180, 5)
        Me.panCompanyDetails.Name = "panCompanyDetails"
        Me.panCompanyDetails.Size = New System.Drawing.Size(352, 269)
        Me.panCompanyDetails.TabIndex = 7
        Me.panCompanyDetails.Visible = False
        '
        'panBuyNow
        '
        Me.panBuyNow.Controls.Add(Me.gbBuyNow)
        Me.panBuyNow.Location = New System.Drawing.Point(180, 5)
        Me.panBuyNow.Name = "panBuyNow"
        Me.panBuyNow.Size = New System.Drawing.Size(352, 269)
        Me.panBuyNow.TabIndex = 10
        Me.panBuyNow.Visible = False
        '
        'gbBuyNow
        '
        Me.gbBuyNow.Controls.Add(Me.txtSoftwareID)
        Me.gbBuyNow.Controls.Add(Me.lblSoftID)
        Me.gbBuyNow.Controls.Add(Me.linkOrder)
        Me.gbBuyNow.Controls.Add(Me.lblDesc)
        Me.gbBuyNow.Controls.Add(Me.btnBuyNow)
        Me.gbBuyNow.Controls.Add(Me.GroupBox7)
        Me.gbBuyNow.Location = New System.Drawing.Point(0, 0)
        Me.gbBuyNow.Name = "gbBuyNow"
        Me.gbBuyNow.Size = New System.Drawing.Size(352, 269)
        Me.gbBuyNow.TabIndex = 13
        Me.gbBuyNow.TabStop = False
        Me.gbBuyNow.Text = "Buy Now"
        '
        'txtSoftwareID
        '
        Me.txtSoftwareID.Location = New System.Drawing.Point(147, 29)
        Me.txtSoftwareID.Name = "txtSoftwareID"
        Me.txtSoftwareID.ReadOnly = True
        Me.txtSoftwareID.Size = New System.Drawing.Size(133, 21)
        Me.txtSoftwareID.TabIndex = 27
        Me.txtSoftwareID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSoftID
        '
        Me.lblSoftID.AutoSize = True
        Me.lblSoftID.Location = New System.Drawing.Point(80, 32)
        Me.lblSoftID.Name = "lblSoftID"
        Me.lblSoftID.Size = New System.Drawing.Size(69, 13)
        Me.lblSoftID.TabIndex = 26
        Me.lblSoftID.Text = "Software ID:"
        '
        'linkOrder
        '
        Me.linkOrder.AutoSize = True
        Me.linkOrder.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkOrder.Location = New System.Drawing.Point(9, 133)
        Me.linkOrder.Name = "linkOrder"
        Me.linkOrder.Size = New System.Drawing.Size(194, 13)
        Me.linkOrder.TabIndex = 14
        Me.linkOrder.TabStop = True
        Me.linkOrder.Text = "http://www.vendor.example/order.php"
        '
        'lblDesc
        '
        Me.lblDesc.Location = New System.Drawing.Point(9, 92)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(335, 46)
        Me.lblDesc.TabIndex = 13
        Me.lblDesc.Text = "To buy ezyCheque Lite Edition, click on the ""Buy Now"" button below and a webpage " & _
            "will open. Please fill up the details and click submit. If the webpage is not sho" & _
            "w up, please click the link below:"
        '
        'btnBuyNow
        '
        Me.btnBuyNow.Location = New System.Drawing.Point(132, 188)
        Me.btnBuyNow.Name = "btnBuyNow"
        Me.btnBuyNow.Size = New System.Drawing.Size(102, 23)
        Me.btnBuyNow.TabIndex = 12
        Me.btnBuyNow.Text = "Buy Now"
        Me.btnBuyNow.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(9, 73)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(335, 2)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        '
        'HelpOptions
        '
        Me.HelpOptions.HelpNamespace = "http://www.vendor.example/onlinemanuals/ezychequelite/options.html"
        '
        'BuyNowTimer
        '
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 323)
        Me.Controls.Add(Me.panAbout)
        Me.Controls.Add(Me.panBuyNow)
        Me.Controls.Add(Me.panCompanyDetails)
        Me.Controls.Add(Me.panUser)
        Me.Controls.Add(Me.panGeneral)
        Me.Controls.Add(Me.panWriteCheque)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LBNav)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpOptions.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.HelpOptions.SetShowHelp(Me, True)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.panGeneral.ResumeLayout(False)
        Me.gbMeasurement.ResumeLayout(False)
        Me.gbMeasurement.PerformLayout()
        Me.gbDateFormat.ResumeLayout(False)
        Me.gbDateFormat.PerformLayout()
        Me.panWriteCheque.ResumeLayout(False)
        Me.panWriteCheque.PerformLayout()
        Me.panUser.ResumeLayout(False)
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panAbout.ResumeLayout(False)
        Me.panAbout.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panCompanyDetails.ResumeLayout(False)
        Me.panCompanyDetails.PerformLayout()
        Me.panBuyNow.ResumeLayout(False)
        Me.gbBuyNow.ResumeLayout(False)
        Me.gbBuyNow.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBNav As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents panBBorder As System.Windows.Forms.GroupBox
    Friend WithEvents panGeneral As System.Windows.Forms.Panel
    Friend WithEvents gbDateFormat As System.Windows.Forms.GroupBox
    Friend WithEvents cboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblDateFormatSample As System.Windows.Forms.Label
    Friend WithEvents lblDateFormatDesc As System.Windows.Forms.Label
    Friend WithEvents gbMeasurement As System.Windows.Forms.GroupBox
    Friend WithEvents radioInches As System.Windows.Forms.RadioButton
    Friend WithEvents radioCM As System.Windows.Forms.RadioButton
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents panWriteCheque As System.Windows.Forms.Panel
    Friend WithEvents chkShowRecipientUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableChequeNo As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents panUser As System.Windows.Forms.Panel
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents txtNewPass1 As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPass1 As System.Windows.Forms.Label
    Friend WithEvents txtOldPass As System.Windows.Forms.TextBox
    Friend WithEvents lblOldPass As System.Windows.Forms.Label
    Friend WithEvents txtNewPass2 As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPass2 As System.Windows.Forms.Label
    Friend WithEvents btnChangePass As System.Windows.Forms.Button
    Friend WithEvents PrintWarranty As System.Drawing.Printing.PrintDocument
    Friend WithEvents chkClearFields As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlertUser As System.Windows.Forms.CheckBox
    Friend WithEvents picAbout As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents lblLicenseName As System.Windows.Forms.Label
    Friend WithEvents lblLicenseSerial As System.Windows.Forms.Label
    Friend WithEvents gbLineAbout As System.Windows.Forms.GroupBox
    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Friend WithEvents lnkEzyCheque As System.Windows.Forms.LinkLabel
    Friend WithEvents panAbout As System.Windows.Forms.Panel
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents txtCoName As System.Windows.Forms.TextBox
    Friend WithEvents txtCoAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblCoAddress As System.Windows.Forms.Label
    Friend WithEvents lblCoTel As System.Windows.Forms.Label
    Friend WithEvents txtCoTel As System.Windows.Forms.TextBox
    Friend WithEvents lblCoFax As System.Windows.Forms.Label
    Friend WithEvents txtCoFax As System.Windows.Forms.TextBox
    Friend WithEvents lblCoEmail As System.Windows.Forms.Label
    Friend WithEvents txtCoEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblCoLogo As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnChangeLogo As System.Windows.Forms.Button
    Friend WithEvents btnDeleteLogo As System.Windows.Forms.Button
    Friend WithEvents lblNoLogo As System.Windows.Forms.Label
    Friend WithEvents panCompanyDetails As System.Windows.Forms.Panel
    Friend WithEvents panBuyNow As System.Windows.Forms.Panel
    Friend WithEvents gbBuyNow As System.Windows.Forms.GroupBox
    Friend WithEvents txtSoftwareID As System.Windows.Forms.TextBox
    Friend WithEvents lblSoftID As System.Windows.Forms.Label
    Friend WithEvents linkOrder As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents btnBuyNow As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents HelpOptions As System.Windows.Forms.HelpProvider
    Friend WithEvents BuyNowTimer As System.Windows.Forms.Timer
End Class
