Imports Microsoft.Win32
Imports App = ezyCheque_Lite_Edition_2

Public Class MainFormTests
    Inherits ProgramTest

    Private ReadOnly Property Main As App.frmMain
        Get
            Return Forms.frmMain
        End Get
    End Property

    <Test>
    Public Sub LoadsCompanyBanksPayeesAndNextChequeNumber()
        FinishWizard("Acme Trading", "MBB", "CIMB")
        ' A third bank is inserted so the check below shows that only the first two BankDetails
        ' rows are listed.
        Execute("INSERT INTO BankDetails (BankName, BankCode) VALUES (?, ?)", "Third", "RHB")
        Execute("INSERT INTO Recipients (Name) VALUES (?), (?)", "Zed", "Ali")
        ' Only CIMB gets a run number and a memo, so selecting it is expected to change the next
        ' cheque number from 1001 to 2501 and to enable the memo box.
        Execute("UPDATE BankDetails SET ChequeRunNo = ?, PrintMemo = ? WHERE BankCode = ?", "2500", 1, "CIMB")
        Restart()
        Assert.AreEqual("Acme Trading", Main.lblCoName.Text)
        Assert.AreEqual({"MBB - MBB Bank", "CIMB - CIMB Bank"}, Main.cboBanks.Items)
        Assert.AreEqual({"Ali", "Zed"}, Main.cboRecipient.Items)
        Assert.AreEqual("1001", Main.txtChequeNo.Text)
        Assert.IsFalse(Main.txtMemo.Enabled)
        Main.cboBanks.SelectedIndex = 1
        Assert.AreEqual("2501", Main.txtChequeNo.Text)
        Assert.IsTrue(Main.txtMemo.Enabled)
    End Sub

    <Test>
    Public Sub AmountIsReformattedOnLeaving()
        FinishWizard("Acme Trading", "MBB")
        ' Each pair is the typed text and the text expected once focus leaves the box: the minus
        ' and dollar signs are dropped, thousands are separated and two decimals are shown.
        For Each pair As String() In {New String() {"-$1,250.5", "1,250.50"}, New String() {"1234567", "1,234,567.00"}}
            Main.txtAmount.Focus()
            Main.txtAmount.Text = pair(0)
            Main.cboRecipient.Focus()
            Pump(100)
            Assert.AreEqual(pair(1), Main.txtAmount.Text)
        Next
    End Sub

    <Test>
    Public Sub WriteRefusesUntilFieldsAreRight()
        FinishWizard("Acme Trading", "MBB")
        Dim shown As Integer = 0
        Main.cboRecipient.Text = ""
        Main.txtAmount.Text = "100.00"
        Main.btnWriteCheque.PerformClick()
        Main.cboRecipient.Text = "Ali"
        Main.txtAmount.Text = ""
        Main.btnWriteCheque.PerformClick()
        ' One trillion is refused; NumberInWords in the print preview handles whole numbers only
        ' below a trillion.
        Main.txtAmount.Text = "1,000,000,000,000.00"
        Main.btnWriteCheque.PerformClick()
        Main.txtAmount.Text = "100.00"
        Main.dpDate.Value = Today.AddDays(-1)
        Main.btnWriteCheque.PerformClick()
        ' Skip(1) leaves out the first recorded message; the wording of the rest, spelling
        ' included, must match exactly.
        Assert.AreEqual({"No emtpy Pay To field is allowed.", "No empty Amount field is allowed.", "Amount can't exceed trillion dollar.", "Cheque date is set earlier than today. Continue anyway?"}, Messages.Skip(1))
        ' The Yes answer is queued before the click so that the earlier-date question lets the
        ' preview open; the handler counts the preview and closes it.
        Answers.Enqueue(DialogResult.Yes)
        WhenShown("frmPrintPreview", Sub(f)
                                         shown += 1
                                         f.Close()
                                     End Sub)
        Main.btnWriteCheque.PerformClick()
        Assert.AreEqual(1, shown)
        ' The test expects 21 more payees to reach the recipient limit, so writing is refused
        ' again.
        For i As Integer = 1 To 21
            Main.cboRecipient.Items.Add("Payee " & i)
        Next
        Main.btnWriteCheque.PerformClick()
        StringAssert.StartsWith("Maximum number of recipients reached.", Messages.Last())
        ' With no bank rows left and the bank list reloaded, writing is refused for lack of bank
        ' data.
        Execute("DELETE FROM BankDetails")
        Main.LoadBanksComboBox()
        Main.btnWriteCheque.PerformClick()
        Assert.AreEqual("Unable to perform operation. No bank data found.", Messages.Last())
    End Sub

    <Test>
    Public Sub RecipientsAndPrintDateAreNotInTrial()
        FinishWizard("Acme Trading", "MBB")
        Main.btnRecipients.PerformClick()
        Main.btnPrintDate.PerformClick()
        ' Both buttons are expected to answer with the trial message; the first recorded message
        ' is left out of the count.
        Assert.AreEqual(2, Messages.Skip(1).Count(Function(m) m.StartsWith("Not available for trial version.")))
        Execute("DELETE FROM BankDetails")
        Main.LoadBanksComboBox()
        Main.btnPrintDate.PerformClick()
        Assert.AreEqual("Unable to perform operation. No bank data found.", Messages.Last())
    End Sub

    <Test>
    Public Sub ExitSavesSettingsThatNextStartRestores()
        FinishWizard("Acme Trading", "MBB", "CIMB")
        Main.cboBanks.SelectedIndex = 1
        Main.DateFormat = "d/M/yyyy"
        Main.WordCase = "Title Case"
        ' After restart, inches are expected to come back as measurement 2 and MScale 1440, the
        ' twips in an inch.
        Main.chequeMeasurement = App.frmMain.M_INCHES
        Main.ShowChequeImage = False
        Main.ShowGridLine = True
        Main.EnableChequeNo = True
        Main.ClearFields = False
        Main.AlertUser = False
        Restart()
        Assert.AreEqual(1, Main.cboBanks.SelectedIndex)
        ' The date picker's custom format is expected to follow the restored DateFormat.
        Assert.AreEqual({"d/M/yyyy", "Title Case", "d/M/yyyy"}, {Main.DateFormat, Main.WordCase, Main.dpDate.CustomFormat})
        Assert.AreEqual(2, Main.chequeMeasurement)
        Assert.AreEqual(1440, App.MScale)
        Assert.AreEqual({False, True, True, False, False}, {Main.ShowChequeImage, Main.ShowGridLine, Main.EnableChequeNo, Main.ClearFields, Main.AlertUser})
        ' EnableChequeNo restored as True is expected to leave the cheque number box enabled.
        Assert.IsTrue(Main.txtChequeNo.Enabled)
    End Sub
End Class
