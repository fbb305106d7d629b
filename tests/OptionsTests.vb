Imports App = ezyCheque_Lite_Edition_2

''' <summary>
''' Drives the Options dialog from the main form's Options button and checks when its pages change
''' the main form, the database and files. Each test first runs FinishWizard so that a company and a
''' bank exist. It then hands WithOptions a list of steps that ends by clicking OK or Cancel.
''' Messages records every message box text in order, including the first-use prompt from the
''' wizard. Answers queues replies to confirmations, so a test must enqueue an answer before the
''' click that raises the box.
''' </summary>
Public Class OptionsTests
    Inherits ProgramTest

    ''' <summary>Opens Options from the main form and runs act on it; act closes it.</summary>
    Private Sub WithOptions(ByVal act As Action(Of App.frmOptions))
        ' The step is registered before the click because the checks after WithOptions rely on the
        ' click returning only after act has closed the dialog.
        WhenShown("frmOptions", Sub(f) act(f))
        Forms.frmMain.btnOptions.PerformClick()
    End Sub

    <Test>
    Public Sub GeneralAndWriteChequeSettingsReachMainForm()
        FinishWizard("Acme Trading", "MBB")
        Dim strSample As String = Nothing
        WithOptions(Sub(opt)
                        ' Choosing a format updates the sample label straight away, so the label
                        ' is read before OK and compared with today's date in that format.
                        opt.cboDateFormat.SelectedItem = "MMMM dd, yyyy"
                        strSample = opt.lblDateFormatSample.Text
                        ' Inches is expected to give chequeMeasurement 2 and MScale 1440 once
                        ' saved, where the wizard's setting and Default give 1 and 567.
                        opt.radioInches.Checked = True
                        opt.chkEnableChequeNo.Checked = True
                        opt.chkClearFields.Checked = False
                        opt.chkAlertUser.Checked = False
                        opt.btnOK.PerformClick()
                    End Sub)
        Dim main As App.frmMain = Forms.frmMain
        Assert.AreEqual("Sample: " & Format(Today, "MMMM dd, yyyy"), strSample)
        ' The format must reach both the stored DateFormat and the date picker's CustomFormat.
        Assert.AreEqual({"MMMM dd, yyyy", "MMMM dd, yyyy"}, {main.DateFormat, main.dpDate.CustomFormat})
        Assert.AreEqual({2, 1440}, {main.chequeMeasurement, App.MScale})
        ' Enabling cheque numbers must also enable the main form's cheque number box, not just set
        ' the flag.
        Assert.AreEqual({True, False, False, True}, {main.EnableChequeNo, main.ClearFields, main.AlertUser, main.txtChequeNo.Enabled})
        ' Reopening with Inches still checked shows the choice was kept; Default then resets the
        ' measurement and the date format, and OK applies them.
        WithOptions(Sub(opt)
                        Assert.IsTrue(opt.radioInches.Checked)
                        opt.btnDefault.PerformClick()
                        opt.btnOK.PerformClick()
                    End Sub)
        Assert.AreEqual({1, 567}, {main.chequeMeasurement, App.MScale})
        Assert.AreEqual("d/M/yyyy", main.DateFormat)
    End Sub

    <Test>
    Public Sub CompanyDetailsAndLogoAreSavedOnOK()
        FinishWizard("Acme Trading", "MBB")
        ' The chosen logo is expected to be copied beside the program under its own file name, but
        ' only on OK, so inside the dialog no copy may exist yet.
        Dim strCopy As String = Application.StartupPath & "\optionslogo.png"
        ' ChooseFile answers the file dialog that Change Logo opens with a new 30 by 60 picture.
        ChooseFile(NewPicture("optionslogo.png", 30, 60))
        WithOptions(Sub(opt)
                        opt.LBNav.SelectedItem = "Company Details"
                        opt.txtCoName.Text = "Acme Holdings"
                        opt.txtCoTel.Text = "03-1234"
                        opt.btnChangeLogo.PerformClick()
                        Assert.IsFalse(IO.File.Exists(strCopy))
                        opt.btnOK.PerformClick()
                    End Sub)
        ' Query returns each row as an object array, so row 0 holds name, phone and the copied
        ' logo path in select order.
        Assert.AreEqual({"Acme Holdings", "03-1234", strCopy}, Query("SELECT CoName, CoTel, LogoDir FROM CoDetails")(0))
        Assert.IsTrue(IO.File.Exists(strCopy))
        Assert.AreEqual("Acme Holdings", Forms.frmMain.lblCoName.Text)
        Assert.IsTrue(Forms.frmMain.picLogo.Visible)
        ' Delete Logo asks for confirmation, and the watcher answers an unqueued Yes/No box with
        ' No, so Yes is queued first.
        Answers.Enqueue(DialogResult.Yes)
        WithOptions(Sub(opt)
                        opt.LBNav.SelectedItem = "Company Details"
                        opt.btnDeleteLogo.PerformClick()
                        Assert.AreEqual(54, opt.picLogo.Width)
                        opt.btnOK.PerformClick()
                    End Sub)
        ' Deleting and then clicking OK removes the copied file, stores an empty LogoDir and hides
        ' the main form's logo.
        Assert.IsFalse(IO.File.Exists(strCopy))
        Assert.AreEqual("", Scalar("SELECT LogoDir FROM CoDetails"))
        Assert.IsFalse(Forms.frmMain.picLogo.Visible)
    End Sub

    <Test>
    Public Sub OkOnLockedDatabaseShowsErrorThenSavesOnceFree()
        FinishWizard("Acme Trading", "MBB")
        WithOptions(Sub(opt)
                        opt.txtCoName.Text = "Acme Holdings"
                        ' The lock is taken after the edit but before OK, so the first save meets
                        ' a write held by a second connection and must show an error ending in
                        ' Saving Company Details.
                        Dim db As ADODB.Connection = LockDatabase()
                        opt.btnOK.PerformClick()
                        ' Releasing the lock before the second OK lets that save go through, which
                        ' shows the dialog stayed open and usable after the failure.
                        db.Close()
                        StringAssert.EndsWith("Saving Company Details", Messages.Last())
                        opt.btnOK.PerformClick()
                    End Sub)
        Assert.AreEqual("Acme Holdings", Scalar("SELECT CoName FROM CoDetails"))
    End Sub

    <Test>
    Public Sub CancelLeavesEverything()
        FinishWizard("Acme Trading", "MBB")
        ' A picture is chosen too, so Cancel is also checked to copy no logo file.
        ChooseFile(NewPicture("cancelledlogo.png", 30, 60))
        WithOptions(Sub(opt)
                        opt.txtCoName.Text = "Changed"
                        opt.radioInches.Checked = True
                        opt.chkAlertUser.Checked = False
                        opt.cboDateFormat.Text = "d/M/yy"
                        opt.LBNav.SelectedItem = "Company Details"
                        opt.btnChangeLogo.PerformClick()
                        opt.btnCancel.PerformClick()
                    End Sub)
        Dim main As App.frmMain = Forms.frmMain
        ' Every field keeps the wizard's values: name unchanged, empty LogoDir, measurement 1 and
        ' 567, date format dd MMM yyyy and the alert still on.
        Assert.AreEqual({"Acme Trading", ""}, Query("SELECT CoName, LogoDir FROM CoDetails")(0))
        Assert.IsFalse(IO.File.Exists(Application.StartupPath & "\cancelledlogo.png"))
        Assert.AreEqual({1, 567}, {main.chequeMeasurement, App.MScale})
        Assert.AreEqual({"dd MMM yyyy", "Acme Trading"}, {main.DateFormat, main.lblCoName.Text})
        Assert.IsTrue(main.AlertUser)
    End Sub

    <Test>
    Public Sub PasswordAndAboutInTrial()
        FinishWizard("Acme Trading", "MBB")
        WithOptions(Sub(opt)
                        opt.LBNav.SelectedItem = "Password"
                        ' In a trial, Change Password only shows a message; it is checked after
                        ' Cancel, as the last message, because the About checks run in between.
                        opt.btnChangePass.PerformClick()
                        opt.LBNav.SelectedItem = "About"
                        Assert.IsTrue(opt.panAbout.Visible)
                        StringAssert.StartsWith("Trial Version ", opt.lblVersion.Text)
                        ' A company just set up by the wizard starts with the full 15 days.
                        Assert.AreEqual("Trial Version (15 days left)", opt.lblLicenseName.Text)
                        opt.btnCancel.PerformClick()
                    End Sub)
        StringAssert.StartsWith("Not available for trial version.", Messages.Last())
    End Sub

    <Test>
    Public Sub BuyNowNeedsNameAndEmailThenCopiesOrder()
        FinishWizard("Acme Trading", "MBB")
        WithOptions(Sub(opt)
                        ' The email is cleared first, so Buy Now must refuse and switch to Company
                        ' Details; then the name is cleared to get the second refusal.
                        opt.txtCoEmail.Text = ""
                        opt.LBNav.SelectedItem = "Buy Now"
                        opt.btnBuyNow.PerformClick()
                        Assert.IsTrue(opt.panCompanyDetails.Visible)
                        opt.txtCoName.Text = ""
                        opt.LBNav.SelectedItem = "Buy Now"
                        opt.btnBuyNow.PerformClick()
                        opt.btnCancel.PerformClick()
                    End Sub)
        ' Skip(1) passes over the first-use prompt from FinishWizard, leaving the two refusals in
        ' order.
        Assert.AreEqual({"Please fill in Company Email address.", "Please fill in Company Name."}, Messages.Skip(1))
        ' From the banner: Options opens on Buy Now and runs it. Mono can't open the order page,
        ' so the code's own error message follows.
        WhenShown("frmOptions", Sub(f)
                                    ' The count reaches 4 when the banner's Buy Now adds its own
                                    ' message after the prompt and the two refusals.
                                    WaitFor(Function() Messages.Count = 4)
                                    Assert.IsTrue(CType(f, App.frmOptions).panBuyNow.Visible)
                                    f.Close()
                                End Sub)
        Assert.AreEqual(New Drawing.Size(78, 23), Forms.frmMain.imgBuyNow.Size)
        ' Click raises OnClick by reflection, since a picture box has no PerformClick.
        Click(Forms.frmMain.imgBuyNow)
        StringAssert.EndsWith("Buy Now", Messages.Last())
        ' The order details go to the clipboard as semicolon separated fields; the email cleared
        ' in the cancelled dialog was never saved, so the stored one still ends the line.
        StringAssert.StartsWith("ezyCheque Lite Edition;", Clipboard.GetText())
        StringAssert.EndsWith(";Acme Trading;;;;Emailaccounts@example.com", Clipboard.GetText())
    End Sub
End Class
