Imports Microsoft.Win32
Imports App = ezyCheque_Lite_Edition_2

Public Class WriteChequeTests
    Inherits ProgramTest

    ''' <summary>Clicks Write, then Print on the preview; returns the text of the page printed.</summary>
    Private Function WriteAndPrint() As String
        Dim strDir As String = Machine.RealHome & "/PDF"
        IO.Directory.CreateDirectory(strDir)
        Dim known As New HashSet(Of String)(IO.Directory.GetFiles(strDir))
        WhenShown("frmPrintPreview", Sub(f) CType(f, App.frmPrintPreview).btnPrint.PerformClick())
        Forms.frmMain.btnWriteCheque.PerformClick()
        Dim strPdf As String = Nothing
        WaitFor(Function()
                    strPdf = IO.Directory.GetFiles(strDir, "*.pdf").FirstOrDefault(Function(f) Not known.Contains(f))
                    Return strPdf IsNot Nothing AndAlso New IO.FileInfo(strPdf).Length > 0
                End Function, 60)
        Pump(1000)
        Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & strPdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim strText As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return System.Text.RegularExpressions.Regex.Replace(strText, "\s+", " ")
    End Function

    <Test>
    Public Sub WriteAndPrintFinalizesCheque()
        FinishWizard("Acme Trading", "MBB")
        Dim main As App.frmMain = Forms.frmMain
        main.cboRecipient.Text = "Ali Enterprise"
        main.txtAmount.Text = "1,250.50"
        Dim strPage As String = WriteAndPrint()
        StringAssert.Contains("Ali Enterprise", strPage)
        StringAssert.Contains("1,250.50", strPage)
        StringAssert.Contains("ONE THOUSAND TWO HUNDRED FIFTY AND CENTS FIFTY ONLY", strPage)
        StringAssert.Contains(Format(Today, "dd MMM yyyy"), strPage)
        Assert.AreEqual(1, Query("SELECT * FROM Recipients WHERE Name = 'Ali Enterprise'").Count)
        Assert.Contains("Ali Enterprise", main.cboRecipient.Items)
        Assert.AreEqual("1001", Scalar("SELECT ChequeRunNo FROM BankDetails"))
        Assert.AreEqual("1002", main.txtChequeNo.Text)
        Assert.AreEqual("G", Registry.LocalMachine.OpenSubKey(KEY_PATH).GetValue("Cached Code"))
        StringAssert.EndsWith(";" & App.AnjuanRang("1", 5, True), IO.File.ReadAllLines(Environment.GetEnvironmentVariable("WINDIR") & "/ecconfig.dll")(0))
        Assert.AreEqual("", main.txtAmount.Text)
    End Sub
End Class
