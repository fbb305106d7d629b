<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.panBBorder = New System.Windows.Forms.GroupBox
        Me.panBanner = New System.Windows.Forms.Panel
        Me.btnBanksSetup = New System.Windows.Forms.Button
        Me.cboBanks = New System.Windows.Forms.ComboBox
        Me.lblCoName = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.GBControl = New System.Windows.Forms.GroupBox
        Me.btnPrintDate = New System.Windows.Forms.Button
        Me.btnRecipients = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.btnOptions = New System.Windows.Forms.Button
        Me.btnWriteCheque = New System.Windows.Forms.Button
        Me.gbCheque = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.lblChequeNo = New System.Windows.Forms.Label
        Me.txtChequeNo = New System.Windows.Forms.TextBox
        Me.lblAmount = New System.Windows.Forms.Label
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.cboRecipient = New System.Windows.Forms.ComboBox
        Me.lblPayTo = New System.Windows.Forms.Label
        Me.chkPrintDate = New System.Windows.Forms.CheckBox
        Me.dpDate = New System.Windows.Forms.DateTimePicker
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.HelpMain = New System.Windows.Forms.HelpProvider
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.imgBuyNow = New System.Windows.Forms.PictureBox
        Me.panBanner.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBControl.SuspendLayout()
        Me.gbCheque.SuspendLayout()
        CType(Me.imgBuyNow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panBBorder
        '
        Me.panBBorder.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBBorder.Location = New System.Drawing.Point(0, 66)
        Me.panBBorder.Name = "panBBorder"
        Me.panBBorder.Size = New System.Drawing.Size(570, 2)
        Me.panBBorder.TabIndex = 2
        Me.panBBorder.TabStop = False
        '
        'panBanner
        '
        Me.panBanner.BackColor = System.Drawing.Color.White
        Me.panBanner.Controls.Add(Me.imgBuyNow)
        Me.panBanner.Controls.Add(Me.btnBanksSetup)
        Me.panBanner.Controls.Add(Me.cboBanks)
        Me.panBanner.Controls.Add(Me.lblCoName)
        Me.panBanner.Controls.Add(Me.picLogo)
        Me.panBanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.panBanner.Location = New System.Drawing.Point(0, 0)
        Me.panBanner.Name = "panBanner"
        Me.panBanner.Size = New System.Drawing.Size(570, 66)
        Me.panBanner.TabIndex = 1
        '
        'btnBanksSetup
        '
        Me.btnBanksSetup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBanksSetup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnBanksSetup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBanksSetup.Location = New System.Drawing.Point(405, 38)
        Me.btnBanksSetup.Name = "btnBanksSetup"
        Me.btnBanksSetup.Size = New System.Drawing.Size(98, 23)
        Me.btnBanksSetup.TabIndex = 4
        Me.btnBanksSetup.Text = "Banks Setup..."
        Me.btnBanksSetup.UseVisualStyleBackColor = True
        '
        'cboBanks
        '
        Me.cboBanks.AllowDrop = True
        Me.cboBanks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBanks.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboBanks.FormattingEnabled = True
        Me.cboBanks.Items.AddRange(New Object() {"a", "b", "c"})
        Me.cboBanks.Location = New System.Drawing.Point(71, 39)
        Me.cboBanks.Name = "cboBanks"
        Me.cboBanks.Size = New System.Drawing.Size(328, 21)
        Me.cboBanks.TabIndex = 2
        '
        'lblCoName
        '
        Me.lblCoName.AutoSize = True
        Me.lblCoName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoName.Location = New System.Drawing.Point(68, 9)
        Me.lblCoName.Name = "lblCoName"
        Me.lblCoName.Size = New System.Drawing.Size(60, 19)
        Me.lblCoName.TabIndex = 1
        Me.lblCoName.Text = "Label1"
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(6, 6)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(54, 54)
        Me.picLogo.TabIndex = 0
        Me.picLogo.TabStop = False
        '
        'GBControl
        '
        Me.GBControl.Controls.Add(Me.btnPrintDate)
        Me.GBControl.Controls.Add(Me.btnRecipients)
        Me.GBControl.Controls.Add(Me.cmdExit)
        Me.GBControl.Controls.Add(Me.btnOptions)
        Me.GBControl.Controls.Add(Me.btnWriteCheque)
        Me.GBControl.Location = New System.Drawing.Point(12, 290)
        Me.GBControl.Name = "GBControl"
        Me.GBControl.Size = New System.Drawing.Size(547, 86)
        Me.GBControl.TabIndex = 4
        Me.GBControl.TabStop = False
        Me.GBControl.Text = "Control"
        '
        'btnPrintDate
        '
        Me.btnPrintDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintDate.Image = CType(resources.GetObject("btnPrintDate.Image"), System.Drawing.Image)
        Me.btnPrintDate.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrintDate.Location = New System.Drawing.Point(393, 20)
        Me.btnPrintDate.Name = "btnPrintDate"
        Me.btnPrintDate.Size = New System.Drawing.Size(71, 59)
        Me.btnPrintDate.TabIndex = 6
        Me.btnPrintDate.Text = "Print Date"
        Me.btnPrintDate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrintDate.UseVisualStyleBackColor = True
        '
        'btnRecipients
        '
        Me.btnRecipients.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecipients.Image = CType(resources.GetObject("btnRecipients.Image"), System.Drawing.Image)
        Me.btnRecipients.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRecipients.Location = New System.Drawing.Point(83, 20)
        Me.btnRecipients.Name = "btnRecipients"
        Me.btnRecipients.Size = New System.Drawing.Size(71, 59)
        Me.btnRecipients.TabIndex = 5
        Me.btnRecipients.Text = "&Recipients"
        Me.btnRecipients.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRecipients.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExit.Location = New System.Drawing.Point(160, 20)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(71, 59)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "&Exit"
        Me.cmdExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.btnOptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOptions.Image = CType(resources.GetObject("btnOptions.Image"), System.Drawing.Image)
        Me.btnOptions.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOptions.Location = New System.Drawing.Point(6, 20)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(71, 59)
        Me.btnOptions.TabIndex = 2
        Me.btnOptions.Text = "Options"
        Me.btnOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'btnWriteCheque
        '
        Me.btnWriteCheque.Image = CType(resources.GetObject("btnWriteCheque.Image"), System.Drawing.Image)
        Me.btnWriteCheque.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWriteCheque.Location = New System.Drawing.Point(470, 20)
        Me.btnWriteCheque.Name = "btnWriteCheque"
        Me.btnWriteCheque.Size = New System.Drawing.Size(71, 59)
        Me.btnWriteCheque.TabIndex = 0
        Me.btnWriteCheque.Text = "Write"
        Me.btnWriteCheque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWriteCheque.UseVisualStyleBackColor = True
        '
        'gbCheque
        '
        Me.gbCheque.Controls.Add(Me.GroupBox1)
        Me.gbCheque.Controls.Add(Me.lblMemo)
        Me.gbCheque.Controls.Add(Me.txtMemo)
        Me.gbCheque.Controls.Add(Me.lblChequeNo)
        Me.gbCheque.Controls.Add(Me.txtChequeNo)
        Me.gbCheque.Controls.Add(Me.lblAmount)
        Me.gbCheque.Controls.Add(Me.txtAmount)
        Me.gbCheque.Controls.Add(Me.cboRecipient)
        Me.gbCheque.Controls.Add(Me.lblPayTo)
        Me.gbCheque.Controls.Add(Me.chkPrintDate)
        Me.gbCheque.Controls.Add(Me.dpDate)
        Me.gbCheque.Location = New System.Drawing.Point(11, 73)
        Me.gbCheque.Name = "gbCheque"
        Me.gbCheque.Size = New System.Drawing.Size(548, 211)
        Me.gbCheque.TabIndex = 5
        Me.gbCheque.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(13, 158)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(523, 2)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Location = New System.Drawing.Point(12, 163)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(118, 13)
        Me.lblMemo.TabIndex = 13
        Me.lblMemo.Text = "Company Name/Memo:"
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(13, 179)
        Me.txtMemo.MaxLength = 100
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(523, 21)
        Me.txtMemo.TabIndex = 12
        '
        'lblChequeNo
        '
        Me.lblChequeNo.AutoSize = True
        Me.lblChequeNo.Location = New System.Drawing.Point(12, 115)
        Me.lblChequeNo.Name = "lblChequeNo"
        Me.lblChequeNo.Size = New System.Drawing.Size(64, 13)
        Me.lblChequeNo.TabIndex = 8
        Me.lblChequeNo.Text = "Cheque No:"
        '
        'txtChequeNo
        '
        Me.txtChequeNo.Location = New System.Drawing.Point(13, 131)
        Me.txtChequeNo.MaxLength = 50
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(126, 21)
        Me.txtChequeNo.TabIndex = 7
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(488, 59)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(48, 13)
        Me.lblAmount.TabIndex = 6
        Me.lblAmount.Text = "Amount:"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(429, 77)
        Me.txtAmount.MaxLength = 50
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(107, 21)
        Me.txtAmount.TabIndex = 5
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboRecipient
        '
        Me.cboRecipient.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRecipient.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRecipient.FormattingEnabled = True
        Me.cboRecipient.Location = New System.Drawing.Point(13, 76)
        Me.cboRecipient.MaxLength = 255
        Me.cboRecipient.Name = "cboRecipient"
        Me.cboRecipient.Size = New System.Drawing.Size(399, 21)
        Me.cboRecipient.TabIndex = 4
        '
        'lblPayTo
        '
        Me.lblPayTo.AutoSize = True
        Me.lblPayTo.Location = New System.Drawing.Point(13, 59)
        Me.lblPayTo.Name = "lblPayTo"
        Me.lblPayTo.Size = New System.Drawing.Size(42, 13)
        Me.lblPayTo.TabIndex = 3
        Me.lblPayTo.Text = "Pay to:"
        '
        'chkPrintDate
        '
        Me.chkPrintDate.AutoSize = True
        Me.chkPrintDate.Checked = True
        Me.chkPrintDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintDate.Enabled = False
        Me.chkPrintDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintDate.Location = New System.Drawing.Point(345, 23)
        Me.chkPrintDate.Name = "chkPrintDate"
        Me.chkPrintDate.Size = New System.Drawing.Size(74, 17)
        Me.chkPrintDate.TabIndex = 2
        Me.chkPrintDate.Text = "Print Date"
        Me.chkPrintDate.UseVisualStyleBackColor = True
        '
        'dpDate
        '
        Me.dpDate.CustomFormat = ""
        Me.dpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpDate.Location = New System.Drawing.Point(429, 20)
        Me.dpDate.Name = "dpDate"
        Me.dpDate.Size = New System.Drawing.Size(108, 21)
        Me.dpDate.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'HelpMain
        '
        Me.HelpMain.HelpNamespace = "http://www.help.example/onlinemanuals/main.html"
        '
        'Timer2
        '
        '
        'imgBuyNow
        '
        Me.imgBuyNow.BackColor = System.Drawing.Color.White
        Me.imgBuyNow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgBuyNow.Image = CType(resources.GetObject("imgBuyNow.Image"), System.Drawing.Image)
        Me.imgBuyNow.Location = New System.Drawing.Point(481, 6)
        Me.imgBuyNow.Name = "imgBuyNow"
        Me.imgBuyNow.Size = New System.Drawing.Size(78, 23)
        Me.imgBuyNow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgBuyNow.TabIndex = 6
        Me.imgBuyNow.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 388)
        Me.Controls.Add(Me.gbCheque)
        Me.Controls.Add(Me.GBControl)
        Me.Controls.Add(Me.panBBorder)
        Me.Controls.Add(Me.panBanner)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpMain.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.HelpMain.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ezyCheque Lite Edition (Trial Version)"
        Me.panBanner.ResumeLayout(False)
        Me.panBanner.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBControl.ResumeLayout(False)
        Me.gbCheque.ResumeLayout(False)
        Me.gbCheque.PerformLayout()
        CType(Me.imgBuyNow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panBBorder As System.Windows.Forms.GroupBox
    Friend WithEvents panBanner As System.Windows.Forms.Panel
    Friend WithEvents btnBanksSetup As System.Windows.Forms.Button
    Friend WithEvents cboBanks As System.Windows.Forms.ComboBox
    Friend WithEvents lblCoName As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GBControl As System.Windows.Forms.GroupBox
    Friend WithEvents btnRecipients As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnWriteCheque As System.Windows.Forms.Button
    Friend WithEvents gbCheque As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblChequeNo As System.Windows.Forms.Label
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents cboRecipient As System.Windows.Forms.ComboBox
    Friend WithEvents lblPayTo As System.Windows.Forms.Label
    Friend WithEvents chkPrintDate As System.Windows.Forms.CheckBox
    Friend WithEvents dpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnPrintDate As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents HelpMain As System.Windows.Forms.HelpProvider
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents imgBuyNow As System.Windows.Forms.PictureBox
End Class
