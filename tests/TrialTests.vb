Imports Microsoft.Win32
Imports App = ezyCheque_Lite_Edition_2

''' <summary>
''' Checks how the trial limits end cheque writing by rewriting the trial start date and print count
''' in both the registry and ecconfig.dll, then restarting so the program reads them again. Write
''' reports whether the print preview opened, and AboutLicence reads the licence text from the
''' Options dialog. Both register their form step before the click that opens the form.
''' </summary>
Public Class TrialTests
    Inherits ProgramTest

    ''' <summary>
    ''' Sets the trial data, registry and ecconfig.dll alike, to a start date and a print count,
    ''' encoded as the wizard and FinalizeCheque encode them, and starts the program again.
    ''' </summary>
    Private Sub SetTrial(ByVal dtStart As Date, ByVal intPrints As Integer)
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(KEY_PATH, True)
        key.SetValue("Cached Resource", App.ConvertDate(Format(dtStart, "ddMMyyyy"), True))
        key.SetValue("Cached Code", App.ConvertUsage(intPrints))
        ' The file is written with the same values as the registry, because the second test shows
        ' that a registry change on its own ends the trial.
        IO.File.WriteAllText(WinDir & "/ecconfig.dll", App.AnjuanRang(Format(dtStart, "ddMMyyyy"), 3, True) & ";" & App.AnjuanRang(intPrints.ToString, 5, True) & vbCrLf)
        Restart()
    End Sub

    ''' <summary>Clicks Write with a payee and amount; True when the preview opened.</summary>
    Private Function Write() As Boolean
        Dim blnShown As Boolean = False
        WhenShown("frmPrintPreview", Sub(f)
                                         blnShown = True
                                         f.Close()
                                     End Sub)
        Forms.frmMain.cboRecipient.Text = "Ali"
        Forms.frmMain.txtAmount.Text = "10.00"
        Forms.frmMain.btnWriteCheque.PerformClick()
        ' Pump gives the preview time to appear; if it never shows, blnShown stays False instead
        ' of the test failing.
        Pump(100)
        Return blnShown
    End Function

    Private Function AboutLicence() As String
        Dim strLicence As String = Nothing
        WhenShown("frmOptions", Sub(f)
                                    strLicence = CType(f, App.frmOptions).lblLicenseName.Text
                                    f.Close()
                                End Sub)
        Forms.frmMain.btnOptions.PerformClick()
        Return strLicence
    End Function

    <Test>
    Public Sub EndsAfterFiftyPrintsOrFifteenDays()
        FinishWizard("Acme Trading", "MBB")
        ' Fifteen days back with 49 prints is the last allowed state: the write succeeds and About
        ' shows 0 days left.
        SetTrial(Today.AddDays(-15), 49)
        Assert.IsTrue(Write())
        Assert.AreEqual("Trial Version (0 days left)", AboutLicence())
        ' Either limit ends the trial on its own: 50 prints today, or 16 days back with no prints.
        ' Messages is cleared each time so that the end-of-trial box is the only one.
        For Each trial As Object() In {New Object() {Today, 50}, New Object() {Today.AddDays(-16), 0}}
            SetTrial(trial(0), trial(1))
            Messages.Clear()
            Assert.IsFalse(Write())
            StringAssert.StartsWith("End of Trial version.", Messages.Single())
        Next
        ' About counts days only.
        Assert.AreEqual("End of Trial Version. Please click ""Buy Now"" to purchase.", AboutLicence())
    End Sub

    <Test>
    Public Sub TrialDataNotMatchingEcconfigEndsTrial()
        FinishWizard("Acme Trading", "MBB")
        ' Only the registry count changes, so the ecconfig.dll written by the wizard no longer
        ' agrees with it.
        Registry.LocalMachine.OpenSubKey(KEY_PATH, True).SetValue("Cached Code", App.ConvertUsage(3))
        Restart()
        Messages.Clear()
        Assert.IsFalse(Write())
        StringAssert.StartsWith("End of Trial version.", Messages.Single())
        ' Without ecconfig.dll there is nothing to match either.
        SetTrial(Today, 0)
        IO.File.Delete(WinDir & "/ecconfig.dll")
        Restart()
        Messages.Clear()
        Assert.IsFalse(Write())
        StringAssert.StartsWith("End of Trial version.", Messages.Single())
    End Sub
End Class
