Imports App = ezyCheque_Lite_Edition_2

Public Class BankSetupTests
    Inherits ProgramTest

    ''' <summary>Opens Bank Setup from the main form, sets the given settings and clicks OK.</summary>
    Private Sub EditBank(ByVal ParamArray strSettings() As String)
        ' The handler fills the grid from pairs of setting name and value, then clicks OK; an odd
        ' number of arguments would index past the end of the array.
        WhenShown("frmBankSetup", Sub(f)
                                      Dim setup As App.frmBankSetup = f
                                      For i As Integer = 0 To strSettings.Length - 1 Step 2
                                          Row(setup, strSettings(i)).Cells(1).Value = strSettings(i + 1)
                                      Next
                                      setup.btnOK.PerformClick()
                                      ' btnOK_Click returns without closing when it refuses a
                                      ' value, so the form is still open and Cancel closes it;
                                      ' after a save it has already closed and disposed itself.
                                      If Not setup.IsDisposed Then setup.btnCancel.PerformClick()
                                  End Sub)
        Forms.frmMain.btnBanksSetup.PerformClick()
    End Sub

    Private Function Row(ByVal setup As App.frmBankSetup, ByVal strSetting As String) As DataGridViewRow
        ' Single fails the test unless exactly one grid row names the setting; Bank Setup adds one
        ' row for each BankDetails column except ID.
        Return setup.dgvSettings.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = strSetting)
    End Function

    <Test>
    Public Sub EditsNameAndAlignmentInCentimetres()
        FinishWizard("Acme Trading", "MBB")
        Dim strShown As String = Nothing
        WhenShown("frmBankSetup", Sub(f)
                                      strShown = Row(f, "DateLeft").Cells(1).Value
                                      Row(f, "BankName").Cells(1).Value = "Maybank Berhad"
                                      Row(f, "DateLeft").Cells(1).Value = "2.5"
                                      CType(f, App.frmBankSetup).btnOK.PerformClick()
                                  End Sub)
        Forms.frmMain.btnBanksSetup.PerformClick()
        Assert.AreEqual("11.22", strShown)
        ' 2.5 cm is saved as CLng(2.5 * 567) = CLng(1417.5) = 1418, rounded to the even whole
        ' number; DateTop was left as shown, so its stored 360 is saved back unchanged.
        Assert.AreEqual({"Maybank Berhad", 1418L, 360L}, Query("SELECT BankName, DateLeft, DateTop FROM BankDetails")(0))
        Assert.AreEqual("MBB - Maybank Berhad", Forms.frmMain.cboBanks.Text)
    End Sub

    <Test>
    Public Sub ReadsAndWritesInches()
        FinishWizard("Acme Trading", "MBB")
        ' MScale is set before Bank Setup opens because its Load and ShownValue read it; 1440 is
        ' the twips in an inch.
        App.MScale = 1440
        Dim strShown As String = Nothing
        WhenShown("frmBankSetup", Sub(f)
                                      strShown = Row(f, "ChequeWidth").Cells(1).Value
                                      Row(f, "ChequeWidth").Cells(1).Value = "7.5"
                                      CType(f, App.frmBankSetup).btnOK.PerformClick()
                                  End Sub)
        Forms.frmMain.btnBanksSetup.PerformClick()
        Assert.AreEqual("8.00", strShown)
        ' 7.5 inches give 7.5 * 1440 = 10800 twips.
        Assert.AreEqual(10800L, Scalar("SELECT ChequeWidth FROM BankDetails"))
    End Sub

    <Test>
    Public Sub RefusesEmptyCodeOtherBanksCodeAndWordForNumber()
        FinishWizard("Acme Trading", "MBB", "CIMB")
        Dim before As Object() = Query("SELECT * FROM BankDetails WHERE BankCode = ?", "MBB")(0)
        EditBank("BankName", "Changed", "BankCode", "")
        EditBank("BankName", "Changed", "BankCode", "CIMB")
        EditBank("BankName", "Changed", "DateTop", "high")
        ' Each refusal shows its message and exits before the UPDATE, so only the last three
        ' messages are checked, and the MBB row must still match its earlier copy field by field.
        Assert.AreEqual({"BankCode cannot be empty.", "Bank Code already exist. Please re-type again.", "DateTop must be a number."}, Messages.Skip(Messages.Count - 3))
        Assert.AreEqual(before, Query("SELECT * FROM BankDetails WHERE BankCode = ?", "MBB")(0))
    End Sub
End Class
