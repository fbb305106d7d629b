Imports Microsoft.Win32

Public Class WizardTests
    Inherits ProgramTest

    <Test>
    Public Sub FinishSavesCompanyBanksAndTrialThenOpensMainForm()
        FinishWizard("Acme Trading", "MBB", "CIMB")
        Assert.AreEqual("Acme Trading", Scalar("SELECT CoName FROM CoDetails"))
        Dim banks As List(Of Object()) = Query("SELECT BankCode, BankName, ChequeRunNo, ChequeWidth, PrinterName FROM BankDetails ORDER BY ID")
        Assert.AreEqual({"MBB", "MBB Bank", "1000", 11520L, "[Default]"}, banks(0))
        Assert.AreEqual("CIMB", banks(1)(0))
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(KEY_PATH)
        Assert.AreEqual(0, key.GetValue("App"))
        Assert.AreEqual("F", key.GetValue("Cached Code"))
        Assert.IsTrue(IO.File.Exists(WinDir & "/ecconfig.dll"))
        Assert.AreEqual("Acme Trading", Forms.frmMain.lblCoName.Text)
        StringAssert.StartsWith("This is your first time", Messages.Last())
    End Sub
End Class
