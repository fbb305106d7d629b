''' <summary>
''' Checks the three outcomes of starting at the splash form: with installation key 1 the wizard
''' shows without any message, while a missing key or a missing database file gives a single message
''' box and leaves no form open.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Test>
    Public Sub StartWithNewInstallShowsWizard()
        InstallKey(1)
        StartProgram()
        Assert.IsTrue(Forms.frmStart.Visible)
        Assert.IsEmpty(Messages)
    End Sub

    <Test>
    Public Sub StartWithoutKeyRefuses()
        StartProgram()
        Assert.AreEqual(1, Messages.Count)
        StringAssert.StartsWith("Unauthorized used", Messages(0))
        Assert.AreEqual(0, Application.OpenForms.Count)
    End Sub

    <Test>
    Public Sub StartWithoutDatabaseFails()
        InstallKey(1)
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "chequedb.mdb"))
        StartProgram()
        Assert.AreEqual({"Opening database failed."}, Messages)
        Assert.AreEqual(0, Application.OpenForms.Count)
    End Sub
End Class
