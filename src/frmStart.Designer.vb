<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.panBanner = New System.Windows.Forms.Panel()
        Me.picPanImage = New System.Windows.Forms.PictureBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.picInformation = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.panBBorder = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.pan1Main = New System.Windows.Forms.Panel()
        Me.lbl1MainTitle = New System.Windows.Forms.Label()
        Me.panCoDetails = New System.Windows.Forms.Panel()
        Me.lblNoLogo = New System.Windows.Forms.Label()
        Me.btnChangeLogo = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblCoLogo = New System.Windows.Forms.Label()
        Me.txtCoEmail = New System.Windows.Forms.TextBox()
        Me.lblCoEmail = New System.Windows.Forms.Label()
        Me.txtCoFax = New System.Windows.Forms.TextBox()
        Me.lblCoFax = New System.Windows.Forms.Label()
        Me.txtCoTel = New System.Windows.Forms.TextBox()
        Me.lblCoTel = New System.Windows.Forms.Label()
        Me.lblCoAddress = New System.Windows.Forms.Label()
        Me.txtCoAddress = New System.Windows.Forms.TextBox()
        Me.txtCoName = New System.Windows.Forms.TextBox()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblCoDetailsDesc = New System.Windows.Forms.Label()
        Me.OpenFile_Logo = New System.Windows.Forms.OpenFileDialog()
        Me.panNoBanks = New System.Windows.Forms.Panel()
        Me.lblNoBanks = New System.Windows.Forms.Label()
        Me.txtNoBanks = New System.Windows.Forms.NumericUpDown()
        Me.lblBankNoDesc = New System.Windows.Forms.Label()
        Me.panBankDetails = New System.Windows.Forms.Panel()
        Me.lblChequeNoSample = New System.Windows.Forms.Label()
        Me.txtChequeNo = New System.Windows.Forms.TextBox()
        Me.lblChequeNo = New System.Windows.Forms.Label()
        Me.txtAccNo = New System.Windows.Forms.TextBox()
        Me.lblAccNo = New System.Windows.Forms.Label()
        Me.lblBranchSample = New System.Windows.Forms.Label()
        Me.lblBankCodeSample = New System.Windows.Forms.Label()
        Me.lblBankNameSample = New System.Windows.Forms.Label()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.txtBankCode = New System.Windows.Forms.TextBox()
        Me.lblBankCode = New System.Windows.Forms.Label()
        Me.txtBankName = New System.Windows.Forms.TextBox()
        Me.lblBankName = New System.Windows.Forms.Label()
        Me.lblBankNo = New System.Windows.Forms.Label()
        Me.lblPanBankDetailsDesc = New System.Windows.Forms.Label()
        Me.panFinish = New System.Windows.Forms.Panel()
        Me.lblFinalDesc = New System.Windows.Forms.Label()
        Me.panBanner.SuspendLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan1Main.SuspendLayout()
        Me.panCoDetails.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panNoBanks.SuspendLayout()
        CType(Me.txtNoBanks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panBankDetails.SuspendLayout()
        Me.panFinish.SuspendLayout()
        Me.SuspendLayout()
        '
        'panBanner
        '
        Me.panBanner.BackColor = System.Drawing.Color.White
        Me.panBanner.Controls.Add(Me.picPanImage)
        Me.panBanner.Controls.Add(Me.lblDescription)
        Me.panBanner.Controls.Add(Me.picInformation)
        Me.panBanner.Controls.Add(Me.lblTitle)
        Me.panBanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBanner.Location = New System.Drawing.Point(0, 0)
        Me.panBanner.Name = "panBanner"
        Me.panBanner.Size = New System.Drawing.Size(443, 66)
        Me.panBanner.TabIndex = 3
        '
        'picPanImage
        '
        Me.picPanImage.Image = CType(resources.GetObject("picPanImage.Image"), System.Drawing.Image)
        Me.picPanImage.Location = New System.Drawing.Point(385, 11)
        Me.picPanImage.Name = "picPanImage"
        Me.picPanImage.Size = New System.Drawing.Size(48, 48)
        Me.picPanImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPanImage.TabIndex = 5
        Me.picPanImage.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(49, 36)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(195, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Welcome to the Getting Started Wizard"
        '
        'picInformation
        '
        Me.picInformation.Image = CType(resources.GetObject("picInformation.Image"), System.Drawing.Image)
        Me.picInformation.Location = New System.Drawing.Point(25, 35)
        Me.picInformation.Name = "picInformation"
        Me.picInformation.Size = New System.Drawing.Size(16, 16)
        Me.picInformation.TabIndex = 1
        Me.picInformation.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(11, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(137, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Getting Started Wizard"
        '
        'panBBorder
        '
        Me.panBBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBBorder.Location = New System.Drawing.Point(0, 66)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(443, 2)
        Me.panBBorder.TabIndex = 4
        Me.panBBorder.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(357, 399)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnFinish
        '
        Me.btnFinish.Location = New System.Drawing.Point(273, 399)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(75, 23)
        Me.btnFinish.TabIndex = 11
        Me.btnFinish.Text = "&Finish"
        Me.btnFinish.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(192, 399)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 10
        Me.btnNext.Text = "&Next >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(111, 399)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevious.TabIndex = 9
        Me.btnPrevious.Text = "< &Previous"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'pan1Main
        '
        Me.pan1Main.Controls.Add(Me.lbl1MainTitle)
        Me.pan1Main.Location = New System.Drawing.Point(12, 72)
        Me.pan1Main.Name = "pan1Main"
        Me.pan1Main.Size = New System.Drawing.Size(421, 321)
        Me.pan1Main.TabIndex = 15
        Me.pan1Main.Visible = False
        '
        'lbl1MainTitle
        '
        Me.lbl1MainTitle.Location = New System.Drawing.Point(3, 11)
        Me.lbl1MainTitle.Name = "lbl1MainTitle"
        Me.lbl1MainTitle.Size = New System.Drawing.Size(415, 143)
        Me.lbl1MainTitle.TabIndex = 0
        Me.lbl1MainTitle.Text = resources.GetString("lbl1MainTitle.Text")
        '
        'panCoDetails
        '
        Me.panCoDetails.Controls.Add(Me.lblNoLogo)
        Me.panCoDetails.Controls.Add(Me.btnChangeLogo)
        Me.panCoDetails.Controls.Add(Me.picLogo)
        Me.panCoDetails.Controls.Add(Me.lblCoLogo)
        Me.panCoDetails.Controls.Add(Me.txtCoEmail)
        Me.panCoDetails.Controls.Add(Me.lblCoEmail)
        Me.panCoDetails.Controls.Add(Me.txtCoFax)
        Me.panCoDetails.Controls.Add(Me.lblCoFax)
        Me.panCoDetails.Controls.Add(Me.txtCoTel)
        Me.panCoDetails.Controls.Add(Me.lblCoTel)
        Me.panCoDetails.Controls.Add(Me.lblCoAddress)
        Me.panCoDetails.Controls.Add(Me.txtCoAddress)
        Me.panCoDetails.Controls.Add(Me.txtCoName)
        Me.panCoDetails.Controls.Add(Me.lblCompanyName)
        Me.panCoDetails.Controls.Add(Me.lblCoDetailsDesc)
        Me.panCoDetails.Location = New System.Drawing.Point(12, 72)
        Me.panCoDetails.Name = "panCoDetails"
        Me.panCoDetails.Size = New System.Drawing.Size(421, 321)
        Me.panCoDetails.TabIndex = 16
        Me.panCoDetails.Visible = False
        '
        'lblNoLogo
        '
        Me.lblNoLogo.Location = New System.Drawing.Point(116, 235)
        Me.lblNoLogo.Name = "lblNoLogo"
        Me.lblNoLogo.Size = New System.Drawing.Size(48, 47)
        Me.lblNoLogo.TabIndex = 29
        Me.lblNoLogo.Text = "No Logo"
        Me.lblNoLogo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoLogo.Visible = False
        '
        'btnChangeLogo
        '
        Me.btnChangeLogo.Location = New System.Drawing.Point(284, 232)
        Me.btnChangeLogo.Name = "btnChangeLogo"
        Me.btnChangeLogo.Size = New System.Drawing.Size(94, 23)
        Me.btnChangeLogo.TabIndex = 27
        Me.btnChangeLogo.Text = "Add Logo"
        Me.btnChangeLogo.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Location = New System.Drawing.Point(113, 232)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(54, 54)
        Me.picLogo.TabIndex = 26
        Me.picLogo.TabStop = False
        '
        'lblCoLogo
        '
        Me.lblCoLogo.AutoSize = True
        Me.lblCoLogo.Location = New System.Drawing.Point(26, 236)
        Me.lblCoLogo.Name = "lblCoLogo"
        Me.lblCoLogo.Size = New System.Drawing.Size(79, 13)
        Me.lblCoLogo.TabIndex = 25
        Me.lblCoLogo.Text = "Company logo:"
        '
        'txtCoEmail
        '
        Me.txtCoEmail.Location = New System.Drawing.Point(113, 205)
        Me.txtCoEmail.MaxLength = 255
        Me.txtCoEmail.Name = "txtCoEmail"
        Me.txtCoEmail.Size = New System.Drawing.Size(265, 21)
        Me.txtCoEmail.TabIndex = 24
        '
        'lblCoEmail
        '
        Me.lblCoEmail.AutoSize = True
        Me.lblCoEmail.Location = New System.Drawing.Point(26, 208)
        Me.lblCoEmail.Name = "lblCoEmail"
        Me.lblCoEmail.Size = New System.Drawing.Size(76, 13)
        Me.lblCoEmail.TabIndex = 23
        Me.lblCoEmail.Text = "Email address:"
        '
        'txtCoFax
        '
        Me.txtCoFax.Location = New System.Drawing.Point(113, 178)
        Me.txtCoFax.MaxLength = 255
        Me.txtCoFax.Name = "txtCoFax"
        Me.txtCoFax.Size = New System.Drawing.Size(265, 21)
        Me.txtCoFax.TabIndex = 22
        '
        'lblCoFax
        '
        Me.lblCoFax.AutoSize = True
        Me.lblCoFax.Location = New System.Drawing.Point(26, 181)
        Me.lblCoFax.Name = "lblCoFax"
        Me.lblCoFax.Size = New System.Drawing.Size(44, 13)
        Me.lblCoFax.TabIndex = 21
        Me.lblCoFax.Text = "Fax no:"
        '
        'txtCoTel
        '
        Me.txtCoTel.Location = New System.Drawing.Point(113, 151)
        Me.txtCoTel.MaxLength = 255
        Me.txtCoTel.Name = "txtCoTel"
        Me.txtCoTel.Size = New System.Drawing.Size(265, 21)
        Me.txtCoTel.TabIndex = 20
        '
        'lblCoTel
        '
        Me.lblCoTel.AutoSize = True
        Me.lblCoTel.Location = New System.Drawing.Point(26, 154)
        Me.lblCoTel.Name = "lblCoTel"
        Me.lblCoTel.Size = New System.Drawing.Size(76, 13)
        Me.lblCoTel.TabIndex = 19
        Me.lblCoTel.Text = "Telephone no:"
        '
        'lblCoAddress
        '
        Me.lblCoAddress.AutoSize = True
        Me.lblCoAddress.Location = New System.Drawing.Point(26, 73)
        Me.lblCoAddress.Name = "lblCoAddress"
        Me.lblCoAddress.Size = New System.Drawing.Size(50, 13)
        Me.lblCoAddress.TabIndex = 18
        Me.lblCoAddress.Text = "Address:"
        '
        'txtCoAddress
        '
        Me.txtCoAddress.Location = New System.Drawing.Point(113, 70)
        Me.txtCoAddress.MaxLength = 255
        Me.txtCoAddress.Multiline = True
        Me.txtCoAddress.Name = "txtCoAddress"
        Me.txtCoAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCoAddress.Size = New System.Drawing.Size(265, 75)
        Me.txtCoAddress.TabIndex = 17
        '
        'txtCoName
        '
        Me.txtCoName.Location = New System.Drawing.Point(113, 43)
        Me.txtCoName.MaxLength = 255
        Me.txtCoName.Name = "txtCoName"
        Me.txtCoName.Size = New System.Drawing.Size(265, 21)
        Me.txtCoName.TabIndex = 16
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Location = New System.Drawing.Point(26, 47)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(86, 13)
        Me.lblCompanyName.TabIndex = 15
        Me.lblCompanyName.Text = "Company Name:"
        '
        'lblCoDetailsDesc
        '
        Me.lblCoDetailsDesc.AutoSize = True
        Me.lblCoDetailsDesc.Location = New System.Drawing.Point(3, 11)
        Me.lblCoDetailsDesc.Name = "lblCoDetailsDesc"
        Me.lblCoDetailsDesc.Size = New System.Drawing.Size(176, 13)
        Me.lblCoDetailsDesc.TabIndex = 0
        Me.lblCoDetailsDesc.Text = "Please enter your company details."
        '
        'OpenFile_Logo
        '
        Me.OpenFile_Logo.FileName = "OpenFileDialog1"
        '
        'panNoBanks
        '
        Me.panNoBanks.Controls.Add(Me.lblNoBanks)
        Me.panNoBanks.Controls.Add(Me.txtNoBanks)
        Me.panNoBanks.Controls.Add(Me.lblBankNoDesc)
        Me.panNoBanks.Location = New System.Drawing.Point(12, 72)
        Me.panNoBanks.Name = "panNoBanks"
        Me.panNoBanks.Size = New System.Drawing.Size(421, 321)
        Me.panNoBanks.TabIndex = 17
        Me.panNoBanks.Visible = False
        '
        'lblNoBanks
        '
        Me.lblNoBanks.AutoSize = True
        Me.lblNoBanks.Location = New System.Drawing.Point(95, 75)
        Me.lblNoBanks.Name = "lblNoBanks"
        Me.lblNoBanks.Size = New System.Drawing.Size(145, 13)
        Me.lblNoBanks.TabIndex = 2
        Me.lblNoBanks.Text = "Number of current accounts:"
        '
        'txtNoBanks
        '
        Me.txtNoBanks.Location = New System.Drawing.Point(244, 73)
        Me.txtNoBanks.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.txtNoBanks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtNoBanks.Name = "txtNoBanks"
        Me.txtNoBanks.Size = New System.Drawing.Size(48, 21)
        Me.txtNoBanks.TabIndex = 1
        Me.txtNoBanks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblBankNoDesc
        '
        Me.lblBankNoDesc.Location = New System.Drawing.Point(3, 11)
        Me.lblBankNoDesc.Name = "lblBankNoDesc"
        Me.lblBankNoDesc.Size = New System.Drawing.Size(415, 49)
        Me.lblBankNoDesc.TabIndex = 0
        Me.lblBankNoDesc.Text = "Please enter the number of bank accounts you would like to add. You must at least" & _
            " add one (1) bank account and can add not more than two (2) bank accounts."
        '
        'panBankDetails
        '
        Me.panBankDetails.Controls.Add(Me.lblChequeNoSample)
        Me.panBankDetails.Controls.Add(Me.txtChequeNo)
        Me.panBankDetails.Controls.Add(Me.lblChequeNo)
        Me.panBankDetails.Controls.Add(Me.txtAccNo)
        Me.panBankDetails.Controls.Add(Me.lblAccNo)
        Me.panBankDetails.Controls.Add(Me.lblBranchSample)
        Me.panBankDetails.Controls.Add(Me.lblBankCodeSample)
        Me.panBankDetails.Controls.Add(Me.lblBankNameSample)
        Me.panBankDetails.Controls.Add(Me.txtBranch)
        Me.panBankDetails.Controls.Add(Me.lblBranch)
        Me.panBankDetails.Controls.Add(Me.txtBankCode)
        Me.panBankDetails.Controls.Add(Me.lblBankCode)
        Me.panBankDetails.Controls.Add(Me.txtBankName)
        Me.panBankDetails.Controls.Add(Me.lblBankName)
        Me.panBankDetails.Controls.Add(Me.lblBankNo)
        Me.panBankDetails.Controls.Add(Me.lblPanBankDetailsDesc)
        Me.panBankDetails.Location = New System.Drawing.Point(12, 72)
        Me.panBankDetails.Name = "panBankDetails"
        Me.panBankDetails.Size = New System.Drawing.Size(421, 321)
        Me.panBankDetails.TabIndex = 18
        Me.panBankDetails.Visible = False
        '
        'lblChequeNoSample
        '
        Me.lblChequeNoSample.AutoSize = True
        Me.lblChequeNoSample.Location = New System.Drawing.Point(116, 255)
        Me.lblChequeNoSample.Name = "lblChequeNoSample"
        Me.lblChequeNoSample.Size = New System.Drawing.Size(148, 13)
        Me.lblChequeNoSample.TabIndex = 15
        Me.lblChequeNoSample.Text = "(Latest used cheque number)"
        '
        'txtChequeNo
        '
        Me.txtChequeNo.Location = New System.Drawing.Point(113, 231)
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(247, 21)
        Me.txtChequeNo.TabIndex = 14
        '
        'lblChequeNo
        '
        Me.lblChequeNo.AutoSize = True
        Me.lblChequeNo.Location = New System.Drawing.Point(42, 235)
        Me.lblChequeNo.Name = "lblChequeNo"
        Me.lblChequeNo.Size = New System.Drawing.Size(63, 13)
        Me.lblChequeNo.TabIndex = 13
        Me.lblChequeNo.Text = "Cheque no:"
        '
        'txtAccNo
        '
        Me.txtAccNo.Location = New System.Drawing.Point(113, 204)
        Me.txtAccNo.Name = "txtAccNo"
        Me.txtAccNo.Size = New System.Drawing.Size(247, 21)
        Me.txtAccNo.TabIndex = 12
        '
        'lblAccNo
        '
        Me.lblAccNo.AutoSize = True
        Me.lblAccNo.Location = New System.Drawing.Point(42, 208)
        Me.lblAccNo.Name = "lblAccNo"
        Me.lblAccNo.Size = New System.Drawing.Size(65, 13)
        Me.lblAccNo.TabIndex = 11
        Me.lblAccNo.Text = "Account no:"
        '
        'lblBranchSample
        '
        Me.lblBranchSample.AutoSize = True
        Me.lblBranchSample.Location = New System.Drawing.Point(116, 186)
        Me.lblBranchSample.Name = "lblBranchSample"
        Me.lblBranchSample.Size = New System.Drawing.Size(106, 13)
        Me.lblBranchSample.TabIndex = 10
        Me.lblBranchSample.Text = "(Sample: Shah Alam)"
        '
        'lblBankCodeSample
        '
        Me.lblBankCodeSample.AutoSize = True
        Me.lblBankCodeSample.Location = New System.Drawing.Point(116, 144)
        Me.lblBankCodeSample.Name = "lblBankCodeSample"
        Me.lblBankCodeSample.Size = New System.Drawing.Size(76, 13)
        Me.lblBankCodeSample.TabIndex = 9
        Me.lblBankCodeSample.Text = "(Sample: MBB)"
        '
        'lblBankNameSample
        '
        Me.lblBankNameSample.AutoSize = True
        Me.lblBankNameSample.Location = New System.Drawing.Point(116, 102)
        Me.lblBankNameSample.Name = "lblBankNameSample"
        Me.lblBankNameSample.Size = New System.Drawing.Size(173, 13)
        Me.lblBankNameSample.TabIndex = 8
        Me.lblBankNameSample.Text = "(Sample: Malayan Banking Berhad)"
        '
        'txtBranch
        '
        Me.txtBranch.Location = New System.Drawing.Point(113, 162)
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(247, 21)
        Me.txtBranch.TabIndex = 7
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Location = New System.Drawing.Point(42, 165)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(44, 13)
        Me.lblBranch.TabIndex = 6
        Me.lblBranch.Text = "Branch:"
        '
        'txtBankCode
        '
        Me.txtBankCode.Location = New System.Drawing.Point(116, 120)
        Me.txtBankCode.Name = "txtBankCode"
        Me.txtBankCode.Size = New System.Drawing.Size(247, 21)
        Me.txtBankCode.TabIndex = 5
        '
        'lblBankCode
        '
        Me.lblBankCode.AutoSize = True
        Me.lblBankCode.Location = New System.Drawing.Point(42, 123)
        Me.lblBankCode.Name = "lblBankCode"
        Me.lblBankCode.Size = New System.Drawing.Size(60, 13)
        Me.lblBankCode.TabIndex = 4
        Me.lblBankCode.Text = "Bank code:"
        '
        'txtBankName
        '
        Me.txtBankName.Location = New System.Drawing.Point(116, 78)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(247, 21)
        Me.txtBankName.TabIndex = 3
        '
        'lblBankName
        '
        Me.lblBankName.AutoSize = True
        Me.lblBankName.Location = New System.Drawing.Point(42, 81)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(63, 13)
        Me.lblBankName.TabIndex = 2
        Me.lblBankName.Text = "Bank name:"
        '
        'lblBankNo
        '
        Me.lblBankNo.AutoSize = True
        Me.lblBankNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBankNo.Location = New System.Drawing.Point(42, 46)
        Me.lblBankNo.Name = "lblBankNo"
        Me.lblBankNo.Size = New System.Drawing.Size(90, 13)
        Me.lblBankNo.TabIndex = 1
        Me.lblBankNo.Text = "Bank no # of #"
        '
        'lblPanBankDetailsDesc
        '
        Me.lblPanBankDetailsDesc.Location = New System.Drawing.Point(3, 11)
        Me.lblPanBankDetailsDesc.Name = "lblPanBankDetailsDesc"
        Me.lblPanBankDetailsDesc.Size = New System.Drawing.Size(415, 29)
        Me.lblPanBankDetailsDesc.TabIndex = 0
        Me.lblPanBankDetailsDesc.Text = "Please enter bank account details."
        '
        'panFinish
        '
        Me.panFinish.Controls.Add(Me.lblFinalDesc)
        Me.panFinish.Location = New System.Drawing.Point(12, 72)
        Me.panFinish.Name = "panFinish"
        Me.panFinish.Size = New System.Drawing.Size(421, 321)
        Me.panFinish.TabIndex = 22
        Me.panFinish.Visible = False
        '
        'lblFinalDesc
        '
        Me.lblFinalDesc.Location = New System.Drawing.Point(3, 11)
        Me.lblFinalDesc.Name = "lblFinalDesc"
        Me.lblFinalDesc.Size = New System.Drawing.Size(415, 62)
        Me.lblFinalDesc.TabIndex = 0
        Me.lblFinalDesc.Text = "You had successfully configured this software and had completed the Getting Start" & _
            "ed Wizard." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click Finish t" & _
            "o start using ezyCheque Lite Edition."
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 434)
        Me.Controls.Add(Me.panFinish)
        Me.Controls.Add(Me.panNoBanks)
        Me.Controls.Add(Me.pan1Main)
        Me.Controls.Add(Me.panCoDetails)
        Me.Controls.Add(Me.panBankDetails)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.panBanner)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStart"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ezyCheque Lite Edition (Trial Version) - Getting Started Wizard"
        Me.panBanner.ResumeLayout(False)
        Me.panBanner.PerformLayout()
        CType(Me.picPanImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan1Main.ResumeLayout(False)
        Me.panCoDetails.ResumeLayout(False)
        Me.panCoDetails.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panNoBanks.ResumeLayout(False)
        Me.panNoBanks.PerformLayout()
        CType(Me.txtNoBanks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panBankDetails.ResumeLayout(False)
        Me.panBankDetails.PerformLayout()
        Me.panFinish.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panBanner As System.Windows.Forms.Panel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents picInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents panBBorder As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents pan1Main As System.Windows.Forms.Panel
    Friend WithEvents lbl1MainTitle As System.Windows.Forms.Label
    Friend WithEvents panCoDetails As System.Windows.Forms.Panel
    Friend WithEvents lblCoDetailsDesc As System.Windows.Forms.Label
    Friend WithEvents lblNoLogo As System.Windows.Forms.Label
    Friend WithEvents btnChangeLogo As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblCoLogo As System.Windows.Forms.Label
    Friend WithEvents txtCoEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblCoEmail As System.Windows.Forms.Label
    Friend WithEvents txtCoFax As System.Windows.Forms.TextBox
    Friend WithEvents lblCoFax As System.Windows.Forms.Label
    Friend WithEvents txtCoTel As System.Windows.Forms.TextBox
    Friend WithEvents lblCoTel As System.Windows.Forms.Label
    Friend WithEvents lblCoAddress As System.Windows.Forms.Label
    Friend WithEvents txtCoAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCoName As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents OpenFile_Logo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents panNoBanks As System.Windows.Forms.Panel
    Friend WithEvents lblBankNoDesc As System.Windows.Forms.Label
    Friend WithEvents lblNoBanks As System.Windows.Forms.Label
    Friend WithEvents txtNoBanks As System.Windows.Forms.NumericUpDown
    Friend WithEvents panBankDetails As System.Windows.Forms.Panel
    Friend WithEvents txtBankCode As System.Windows.Forms.TextBox
    Friend WithEvents lblBankCode As System.Windows.Forms.Label
    Friend WithEvents txtBankName As System.Windows.Forms.TextBox
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents lblBankNo As System.Windows.Forms.Label
    Friend WithEvents lblPanBankDetailsDesc As System.Windows.Forms.Label
    Friend WithEvents lblBankNameSample As System.Windows.Forms.Label
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents lblBankCodeSample As System.Windows.Forms.Label
    Friend WithEvents lblBranchSample As System.Windows.Forms.Label
    Friend WithEvents txtAccNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAccNo As System.Windows.Forms.Label
    Friend WithEvents panFinish As System.Windows.Forms.Panel
    Friend WithEvents lblFinalDesc As System.Windows.Forms.Label
    Friend WithEvents lblChequeNoSample As System.Windows.Forms.Label
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents lblChequeNo As System.Windows.Forms.Label
    Friend WithEvents picPanImage As System.Windows.Forms.PictureBox

End Class
