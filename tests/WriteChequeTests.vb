Imports Microsoft.Win32
Imports App = ezyCheque_Lite_Edition_2

Public Class WriteChequeTests
    Inherits ProgramTest

    ''' <summary>The words of the page printed last, line by line: left and top in points, then the word.</summary>
    Private Words As List(Of Text.RegularExpressions.Match)

    ''' <summary>Clicks Write, then Print on the preview; returns the words of the page printed.</summary>
    Private Function WriteAndPrint(Optional ByVal beforePrint As Action(Of App.frmPrintPreview) = Nothing) As String
        ' Only a PDF that appears in this folder after the click counts as this print, so the
        ' files already there are recorded first.
        Dim strDir As String = Machine.RealHome & "/PDF"
        IO.Directory.CreateDirectory(strDir)
        Dim known As New HashSet(Of String)(IO.Directory.GetFiles(strDir))
        ' The handler is registered before Write is clicked because the preview opens during that
        ' click. It runs the optional setup on the preview and then presses its Print button.
        WhenShown("frmPrintPreview", Sub(f)
                                         If beforePrint IsNot Nothing Then beforePrint(f)
                                         CType(f, App.frmPrintPreview).btnPrint.PerformClick()
                                     End Sub)
        Forms.frmMain.btnWriteCheque.PerformClick()
        Dim strPdf As String = Nothing
        ' Polls with a limit of 60 until a new PDF exists and has a nonzero length, so a file that
        ' is still empty right after creation is not read.
        WaitFor(Function()
                    strPdf = IO.Directory.GetFiles(strDir, "*.pdf").FirstOrDefault(Function(f) Not known.Contains(f))
                    Return strPdf IsNot Nothing AndAlso New IO.FileInfo(strPdf).Length > 0
                End Function, 60)
        ' Pumps for a further interval after the file appears and before it is read and deleted.
        Pump(1000)
        ' With -bbox, pdftotext writes each word as an element carrying its coordinates in points,
        ' and "-" sends that output to standard output. The output is read to the end before
        ' WaitForExit so a full pipe cannot stall the process.
        Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & strPdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim strText As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        IO.File.Delete(strPdf)
        ' Sorting by top rounded to whole points, then by left, keeps words of one printed line
        ' together in reading order. For example, tops of 99.6 and 100.4 both round to 100, and
        ' those words are then ordered by xMin.
        Words = Text.RegularExpressions.Regex.Matches(strText, "<word xMin=""([\d.]+)"" yMin=""([\d.]+)""[^>]*>([^<]*)</word>").Cast(Of Text.RegularExpressions.Match)().OrderBy(Function(w) Math.Round(Val(w.Groups(2).Value))).ThenBy(Function(w) Val(w.Groups(1).Value)).ToList()
        Return String.Join(" ", Words.Select(Function(w) w.Groups(3).Value))
    End Function

    ''' <summary>Asserts that strWord was printed where the bank's layout puts strPlace, within 2 points.</summary>
    Private Sub AssertPrintedAt(ByVal strWord As String, ByVal strPlace As String)
        ' Takes the first word whose text matches exactly and throws if none was printed. strPlace
        ' is spliced into column names, so it must name a layout prefix such as Recipient or
        ' Amount.
        Dim word As Text.RegularExpressions.Match = Words.First(Function(w) w.Groups(3).Value = strWord)
        ' Layout values are stored in twentieths of a point and are added to the cheque origin.
        ' With ChequeLeft 1440 and ChequeTop 720, the origin is 72 and 36 points, and the field
        ' offsets add to that.
        Dim place() As Object = Query("SELECT (ChequeLeft + " & strPlace & "Left) / 20.0, (ChequeTop + " & strPlace & "Top) / 20.0 FROM BankDetails")(0)
        Assert.AreEqual(CDbl(place(0)), Val(word.Groups(1).Value), 2, strWord)
        Assert.AreEqual(CDbl(place(1)), Val(word.Groups(2).Value), 2, strWord)
    End Sub

    <Test>
    Public Sub WriteAndPrintFinalizesCheque()
        FinishWizard("Acme Trading", "MBB")
        Dim main As App.frmMain = Forms.frmMain
        main.cboRecipient.Text = "Ali Enterprise"
        main.txtAmount.Text = "1,250.50"
        Dim strPage As String = WriteAndPrint(Sub(preview)
                                                  preview.chkShowImage.Checked = False
                                                  preview.chkShowGrid.Checked = True
                                              End Sub)
        ' The two preview checkbox choices made before Print must be carried back to the main
        ' form.
        Assert.AreEqual({False, True}, {main.ShowChequeImage, main.ShowGridLine})
        StringAssert.Contains("Ali Enterprise", strPage)
        AssertPrintedAt("Ali", "Recipient")
        StringAssert.Contains("1,250.50", strPage)
        StringAssert.Contains("ONE THOUSAND TWO HUNDRED FIFTY AND CENTS FIFTY ONLY", strPage)
        StringAssert.Contains(Format(Today, "dd MMM yyyy"), strPage)
        Assert.AreEqual(1, Query("SELECT * FROM Recipients WHERE Name = 'Ali Enterprise'").Count)
        Assert.Contains("Ali Enterprise", main.cboRecipient.Items)
        ' After one successful print, the stored run number is 1001 and the next cheque number
        ' shown is 1002. The failing-printer test leaves the run number at 1000.
        Assert.AreEqual("1001", Scalar("SELECT ChequeRunNo FROM BankDetails"))
        Assert.AreEqual("1002", main.txtChequeNo.Text)
        Assert.AreEqual("G", Registry.LocalMachine.OpenSubKey(KEY_PATH).GetValue("Cached Code"))
        StringAssert.EndsWith(";" & App.AnjuanRang("1", 5, True), IO.File.ReadAllLines(WinDir & "/ecconfig.dll")(0))
        ' A successful print clears the amount, whereas a failed print keeps it.
        Assert.AreEqual("", main.txtAmount.Text)
    End Sub
    <Test>
    Public Sub AmountInWordsInBothLanguages()
        Dim preview As App.frmPrintPreview = Forms.frmPrintPreview
        ' Each row gives the amount text, the language and the expected words in upper case.
        Dim cases As String(,) = {
            {"1,250.50", "English", "ONE THOUSAND TWO HUNDRED FIFTY AND CENTS FIFTY ONLY"},
            {"100.00", "English", "ONE HUNDRED ONLY"},
            {"21.05", "English", "TWENTY ONE AND CENTS FIVE ONLY"},
            {"999,999,999,999.99", "English", "NINE HUNDRED NINETY NINE BILLION NINE HUNDRED NINETY NINE MILLION NINE HUNDRED NINETY NINE THOUSAND NINE HUNDRED NINETY NINE AND CENTS NINETY NINE ONLY"},
            {"1,250.50", "B. Malaysia", "SATU RIBU DUA RATUS LIMA PULUH DAN SEN LIMA PULUH SAHAJA"},
            {"100.00", "B. Malaysia", "SERATUS SAHAJA"},
            {"11.00", "B. Malaysia", "SEBELAS SAHAJA"},
            {"15.00", "B. Malaysia", "LIMA BELAS SAHAJA"},
            {"1,000.00", "B. Malaysia", "SERIBU SAHAJA"},
            {"2,000,000.00", "B. Malaysia", "DUA JUTA SAHAJA"},
            {"3,000,000,000.00", "B. Malaysia", "TIGA BILION SAHAJA"}}
        For i As Integer = 0 To cases.GetUpperBound(0)
            ' The amount is passed as the message so a failure names its row.
            Assert.AreEqual(cases(i, 2), preview.AmountInWords(cases(i, 0), cases(i, 1), "UPPER CASE"), cases(i, 0))
        Next
        Assert.AreEqual("Twenty One And Cents Five Only", preview.AmountInWords("21.05", "English", "Title Case"))
    End Sub

    <Test>
    Public Sub PrintsBoxedDateAndSecuredAmount()
        FinishWizard("Acme Trading", "MBB")
        ' Values bind to the placeholders in order: DateType 1, SecureStyle 1, SecureChar "*",
        ' AmountWidth 4000, Orientation 0, and a cheque origin of 1440 and 720.
        Execute("UPDATE BankDetails SET DateType = ?, SecureStyle = ?, SecureChar = ?, AmountWidth = ?, Orientation = ?, ChequeLeft = ?, ChequeTop = ?", 1, 1, "*", 4000, 0, 1440, 720)
        Forms.frmMain.cboRecipient.Text = "Ali Enterprise"
        Forms.frmMain.txtAmount.Text = "1,250.50"
        Dim strPage As String = WriteAndPrint()
        ' With these settings the amount is printed after ten asterisks as a single word.
        StringAssert.Contains("**********1,250.50", strPage)
        AssertPrintedAt("**********1,250.50", "Amount")
        ' The page text joins words with spaces, so spaces are removed before looking for the date
        ' digits, which can come out as separate words.
        StringAssert.Contains(Format(Today, "ddMMyyyy"), strPage.Replace(" ", ""))
        StringAssert.DoesNotContain(Format(Today, "dd MMM yyyy"), strPage)
    End Sub

    <Test>
    Public Sub PrintToMissingPrinterSavesNothing()
        FinishWizard("Acme Trading", "MBB")
        Execute("UPDATE BankDetails SET PrinterName = ?", "No Such Printer")
        Forms.frmMain.cboRecipient.Text = "Ali Enterprise"
        Forms.frmMain.txtAmount.Text = "1,250.50"
        ' Print is pressed against the missing printer, and the handler then closes the preview
        ' itself.
        WhenShown("frmPrintPreview", Sub(f)
                                         CType(f, App.frmPrintPreview).btnPrint.PerformClick()
                                         f.Close()
                                     End Sub)
        Forms.frmMain.btnWriteCheque.PerformClick()
        ' A failed print shows a message and then saves no recipient. It also leaves the run
        ' number, the cached registry value and the amount as they were.
        StringAssert.StartsWith("Printing failed.", Messages.Last())
        Assert.IsEmpty(Query("SELECT * FROM Recipients"))
        Assert.AreEqual("1000", Scalar("SELECT ChequeRunNo FROM BankDetails"))
        Assert.AreEqual("F", Registry.LocalMachine.OpenSubKey(KEY_PATH).GetValue("Cached Code"))
        Assert.AreEqual("1,250.50", Forms.frmMain.txtAmount.Text)
    End Sub
End Class
