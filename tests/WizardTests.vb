Imports Microsoft.Win32
Imports App = ezyCheque_Lite_Edition_2

''' <summary>
''' Walks the Getting Started wizard through its Next, Previous, Finish and Cancel buttons and
''' checks what it refuses, keeps and saves. Wizard reads the frmStart default instance, so the
''' helpers and the tests act on the form that StartProgram showed. EnterBank fills one bank page
''' and moves on, using up one of the bank count. The last two tests build an earlier version's
''' database under Program Files and start a new install that answers Yes to importing it. They then
''' check what reaches the new database and the settings key.
''' </summary>
Public Class WizardTests
    Inherits ProgramTest

    Private ReadOnly Property Wizard As App.frmStart
        Get
            Return Forms.frmStart
        End Get
    End Property

    ''' <summary>Fills the bank page and clicks Next.</summary>
    Private Sub EnterBank(ByVal strName As String, ByVal strCode As String, ByVal strChequeNo As String)
        Wizard.txtBankName.Text = strName
        Wizard.txtBankCode.Text = strCode
        Wizard.txtChequeNo.Text = strChequeNo
        Wizard.btnNext.PerformClick()
    End Sub

    <Test>
    Public Sub FinishSavesCompanyBanksAndTrialThenOpensMainForm()
        Dim blnSetup As Boolean = False
        ' The first-use prompt after Finish takes this queued OK, and OK is expected to open Bank
        ' Setup, which the registered step records and closes.
        Answers.Enqueue(DialogResult.OK)
        WhenShown("frmBankSetup", Sub(f)
                                      blnSetup = True
                                      f.Close()
                                  End Sub)
        FinishWizard("Acme Trading", "MBB", "CIMB")
        ' The first-use prompt, answered OK, opens Bank Setup.
        WaitFor(Function() blnSetup)
        Assert.AreEqual("Acme Trading", Scalar("SELECT CoName FROM CoDetails"))
        Dim banks As List(Of Object()) = Query("SELECT BankCode, BankName, ChequeRunNo, ChequeWidth, PrinterName FROM BankDetails ORDER BY ID")
        ' Banks keep their entry order by ID, and the first row fixes the stored code, name, run
        ' number as text, the default width and the printer placeholder.
        Assert.AreEqual({"MBB", "MBB Bank", "1000", 11520L, "[Default]"}, banks(0))
        Assert.AreEqual("CIMB", banks(1)(0))
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(KEY_PATH)
        ' Finish changes the App value from 1 to 0 and starts the trial; both cached values are
        ' compared with the encoders TrialTests uses, and ecconfig.dll must exist.
        Assert.AreEqual(0, key.GetValue("App"))
        Assert.AreEqual("F", key.GetValue("Cached Code"))
        Assert.AreEqual(App.ConvertDate(Format(Today, "ddMMyyyy"), True), key.GetValue("Cached Resource"))
        Assert.IsTrue(IO.File.Exists(WinDir & "/ecconfig.dll"))
        Assert.AreEqual("Acme Trading", Forms.frmMain.lblCoName.Text)
        StringAssert.StartsWith("This is your first time", Messages.Last())
    End Sub

    <Test>
    Public Sub RefusesMissingEntriesAndRepeatedBankCode()
        InstallKey(1)
        StartProgram()
        ' The first Next leaves the welcome page, and the second, with no company name, must be
        ' refused and stay on the company page.
        Wizard.btnNext.PerformClick()
        Wizard.btnNext.PerformClick()
        Assert.IsTrue(Wizard.panCoDetails.Visible)
        Wizard.txtCoName.Text = "Acme Trading"
        Wizard.btnNext.PerformClick()
        Wizard.txtNoBanks.Value = 2
        Wizard.btnNext.PerformClick()
        ' The first three banks each leave one field empty and are refused in turn before a
        ' complete first bank is accepted; the last one repeats its code and is refused, so the
        ' page stays on bank 2 of 2.
        EnterBank("", "MBB", "1000")
        EnterBank("Maybank", "", "1000")
        EnterBank("Maybank", "MBB", "")
        EnterBank("Maybank", "MBB", "1000")
        EnterBank("Second", "MBB", "5000")
        ' The message texts are matched exactly, so any change to them in the program must be made
        ' here too.
        Assert.AreEqual({"You must at least enter company name in order to proceed.", "Bank name cannot left emtpy.", "Bank code cannot left emtpy.", "Cheque number cannot left emtpy.", "Bank Code already exist. Please re-type again."}, Messages)
        Assert.IsTrue(Wizard.panBankDetails.Visible)
        Assert.AreEqual("Bank no 2 of 2", Wizard.lblBankNo.Text)
    End Sub

    <Test>
    Public Sub PreviousWalksBackWithEntriesKept()
        InstallKey(1)
        StartProgram()
        Wizard.btnNext.PerformClick()
        Wizard.txtCoName.Text = "Acme Trading"
        Wizard.btnNext.PerformClick()
        Wizard.txtNoBanks.Value = 2
        Wizard.btnNext.PerformClick()
        EnterBank("Maybank", "MBB", "1000")
        ' The second bank's name is typed but not submitted; Previous must show bank 1 as saved,
        ' and coming forward again must still show the typed name on bank 2.
        Wizard.txtBankName.Text = "CIMB Bank"
        Wizard.btnPrevious.PerformClick()
        Assert.AreEqual({"Maybank", "MBB", "1000"}, {Wizard.txtBankName.Text, Wizard.txtBankCode.Text, Wizard.txtChequeNo.Text})
        Wizard.btnPrevious.PerformClick()
        Assert.IsTrue(Wizard.panNoBanks.Visible)
        Wizard.btnPrevious.PerformClick()
        Assert.AreEqual("Acme Trading", Wizard.txtCoName.Text)
        ' Three Nexts lead from the company page through the bank count page back to bank 2.
        Wizard.btnNext.PerformClick()
        Wizard.btnNext.PerformClick()
        Wizard.btnNext.PerformClick()
        Assert.AreEqual("Bank no 2 of 2", Wizard.lblBankNo.Text)
        Assert.AreEqual("CIMB Bank", Wizard.txtBankName.Text)
    End Sub

    <Test>
    Public Sub AddLogoIsCopiedBesideProgramOnFinish()
        Dim strPicture As String = NewPicture("wizardlogo.png", 80, 40)
        Dim strCopy As String = Application.StartupPath & "\wizardlogo.png"
        InstallKey(1)
        StartProgram()
        Wizard.btnNext.PerformClick()
        ' ChooseFile must be registered before Change Logo is clicked, because the file dialog
        ' waits for an answer.
        ChooseFile(strPicture)
        Wizard.btnChangeLogo.PerformClick()
        Assert.IsFalse(Wizard.lblNoLogo.Visible)
        Assert.IsFalse(IO.File.Exists(strCopy))
        Wizard.txtCoName.Text = "Acme Trading"
        Wizard.btnNext.PerformClick()
        Wizard.btnNext.PerformClick()
        EnterBank("Maybank", "MBB", "1000")
        ' With the default single bank, that bank's Next already saves, so the copy and LogoDir
        ' exist before Finish is clicked.
        Assert.IsTrue(IO.File.Exists(strCopy))
        Assert.AreEqual(strCopy, Scalar("SELECT LogoDir FROM CoDetails"))
        Wizard.btnFinish.PerformClick()
        WaitFor(Function() Forms.frmMain.Visible)
        Assert.IsTrue(Forms.frmMain.picLogo.Visible)
        ' The picture is 80 by 40, so the shown logo must keep its two-to-one shape.
        Assert.AreEqual(2 * Forms.frmMain.picLogo.Height, Forms.frmMain.picLogo.Width)
        ' The copy sits beside the program, where Reset deletes only the database, so the test
        ' removes the copy itself.
        IO.File.Delete(strCopy)
    End Sub

    <Test>
    Public Sub FinishOnLockedDatabaseLeavesLaterSavesWorking()
        InstallKey(1)
        StartProgram()
        Wizard.btnNext.PerformClick()
        Wizard.txtCoName.Text = "Acme Trading"
        Wizard.btnNext.PerformClick()
        Wizard.btnNext.PerformClick()
        ' The lock is held only while the single bank page saves, so that save reports an error
        ' ending in Creating Database., and Finish must still work afterwards.
        Dim db As ADODB.Connection = LockDatabase()
        EnterBank("Maybank", "MBB", "1000")
        db.Close()
        StringAssert.EndsWith("Creating Database.", Messages.Last())
        Wizard.btnFinish.PerformClick()
        WaitFor(Function() Messages.Any(Function(m) m.StartsWith("This is your first time")))
        ' Saving the company name through Options afterwards shows the database can still be
        ' written after the failed save.
        WhenShown("frmOptions", Sub(f)
                                    CType(f, App.frmOptions).txtCoName.Text = "Acme Trading"
                                    CType(f, App.frmOptions).btnOK.PerformClick()
                                End Sub)
        Forms.frmMain.btnOptions.PerformClick()
        Assert.AreEqual("Acme Trading", Scalar("SELECT CoName FROM CoDetails"))
    End Sub

    <Test>
    Public Sub CancelCloses()
        InstallKey(1)
        StartProgram()
        ' Cancel closes every form and leaves the App value at 1, where Finish sets it to 0.
        Wizard.btnCancel.PerformClick()
        Pump()
        Assert.AreEqual(0, Application.OpenForms.Count)
        Assert.AreEqual(1, Registry.LocalMachine.OpenSubKey(KEY_PATH).GetValue("App"))
    End Sub

    ''' <summary>
    ''' An old database where the previous version installs it, through the stand-in: payees, settings
    ''' and two banks.
    ''' </summary>
    Private Function MakeOldDatabase() As String
        ' An empty file is written first, and the connection then creates the old tables inside
        ' it.
        Dim strDir As String = Microsoft.VisualBasic.FileIO.SpecialDirectories.ProgramFiles & "/ezyCheque Lite"
        IO.Directory.CreateDirectory(strDir)
        IO.File.WriteAllBytes(strDir & "/chequedb.mdb", {})
        Dim db As New ADODB.Connection
        db.Open("data source=" & strDir & "/chequedb.mdb")
        ' Column names follow a pattern: bank fields, then position and font fields for each
        ' printed item and position fields for each separate date digit box, then shared date font
        ' fields.
        Dim columns As New List(Of String) From {"BankName", "BankCode", "AccNo", "BankAdd", "Notes", "PrinterName", "Orientation", "AmountLanguage", "ChequeWidth", "ChequeHeight", "ChequeTop", "ChequeLeft", "DateType"}
        For Each strField As String In {"Date", "Recipient", "Amount", "Word1", "Word2"}
            columns.AddRange({strField & "Left", strField & "Top", strField & "Width", strField & "Font", strField & "FontSize", strField & "FontStyle"})
        Next
        For Each strBox As String In {"D1", "D2", "M1", "M2", "Y1", "Y2", "Y3", "Y4"}
            columns.AddRange({"SDate" & strBox & "Left", "SDate" & strBox & "Top", "SDate" & strBox & "Width"})
        Next
        columns.AddRange({"SDateFont", "SDateFontSize", "SDateFontStyle"})
        For Each strSQL As String In {"CREATE TABLE Company (Name TEXT)", "CREATE TABLE Settings (DateFormat TEXT, WordCase TEXT, ClearData BOOLEAN, AlertUser BOOLEAN, RegisterUser TEXT)", "CREATE TABLE BankCheque (" & String.Join(", ", columns) & ")"}
            NewCommand(db, strSQL, {}).Execute()
        Next
        NewCommand(db, "INSERT INTO Company VALUES (?), (?)", {"Old Payee", "Other Payee"}).Execute()
        ' The old settings hold a lower-case mm date format, and the import is expected to store
        ' dd/MM/yyyy in the settings key and take the company name from the last value.
        NewCommand(db, "INSERT INTO Settings VALUES (?, ?, ?, ?, ?)", {"dd/mm/yyyy", "Title Case", False, True, "Old Company"}).Execute()
        For Each strCode As String In {"OLD1", "OLD2"}
            ' Every column is 100, or Arial where the name ends in Font; indexes 6 and 7 are
            ' Orientation and AmountLanguage, set to L and 2, which the import must turn into 1
            ' and the text the test expects.
            Dim values As Object() = columns.Select(Function(c) CObj(If(c.EndsWith("Font"), "Arial", "100"))).ToArray()
            values(0) = strCode & " Bank"
            values(1) = strCode
            values(6) = "L"
            values(7) = 2
            NewCommand(db, "INSERT INTO BankCheque VALUES (" & String.Join(", ", columns.Select(Function(c) "?")) & ")", values).Execute()
        Next
        db.Close()
        Return strDir
    End Function

    ''' <summary>Starts a new install, answers Yes to the import and removes the old database.</summary>
    Private Sub StartAndImport(ByVal strDir As String)
        InstallKey(1)
        Answers.Enqueue(DialogResult.Yes)
        ' The old folder is deleted even if starting fails, so that it cannot reach later tests,
        ' which all expect a new install.
        Try
            StartProgram()
        Finally
            IO.Directory.Delete(strDir, True)
        End Try
    End Sub

    <Test>
    Public Sub ImportsPreviousVersion()
        Dim strDir As String = MakeOldDatabase()
        StartAndImport(strDir)
        ' After the import the wizard shows the old company name, recipients come from the old
        ' Company table, and each bank gets run number 100000.
        StringAssert.StartsWith("Total banks record(s) imported: 2", Messages.Last())
        Assert.AreEqual("Old Company", Wizard.txtCoName.Text)
        Assert.AreEqual({"Old Payee", "Other Payee"}, Query("SELECT Name FROM Recipients ORDER BY Name").Select(Function(r) r(0)))
        Assert.AreEqual({"OLD1", "OLD1 Bank", "100000", "B. Malaysia", 1L, 100L, "Arial"}, Query("SELECT BankCode, BankName, ChequeRunNo, AmountLanguage, Orientation, DateLeft, SDateFont FROM BankDetails")(0))
        Dim settings As RegistryKey = Registry.CurrentUser.OpenSubKey(SETTINGS_PATH)
        Assert.AreEqual({"dd/MM/yyyy", "Title Case", "False", "True"}, {"DateFormat", "WordCase", "ClearFields", "AlertUser"}.Select(Function(n) CStr(settings.GetValue(n))))
        ' With banks already imported, two Nexts reach Finish without the bank pages, and no extra
        ' bank rows are added.
        Wizard.btnNext.PerformClick()
        Wizard.btnNext.PerformClick()
        Assert.IsTrue(Wizard.panFinish.Visible)
        Assert.AreEqual(2, Query("SELECT * FROM BankDetails").Count)
    End Sub

    <Test>
    Public Sub FailedBankImportIsUndoneAndWizardGoesOn()
        Dim strDir As String = MakeOldDatabase()
        Dim db As New ADODB.Connection
        db.Open("data source=" & strDir & "/chequedb.mdb")
        ' A NULL width in the second bank makes its import fail, and the first bank's row must be
        ' undone as well, leaving BankDetails empty and Error as the last message.
        NewCommand(db, "UPDATE BankCheque SET ChequeWidth = NULL WHERE BankCode = ?", {"OLD2"}).Execute()
        db.Close()
        StartAndImport(strDir)
        Assert.AreEqual("Error", Messages.Last())
        Assert.IsEmpty(Query("SELECT * FROM BankDetails"))
        ' CoDetails keeps its single row, and with no banks the wizard goes on to its bank count
        ' page as on a new install.
        Assert.AreEqual(1, Query("SELECT * FROM CoDetails").Count)
        Wizard.btnNext.PerformClick()
        Wizard.btnNext.PerformClick()
        Assert.IsTrue(Wizard.panNoBanks.Visible)
    End Sub
End Class
