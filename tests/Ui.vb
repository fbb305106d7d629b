Imports System.Drawing
Imports System.Reflection
Imports Microsoft.Win32
Imports App = ezyCheque_Lite_Edition_2

' The forms run on one STA thread, one test at a time.
<Assembly: NonParallelizable>
<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' Runs the program's forms as a user does: one watcher answers each message box (recording its
''' text) and acts on forms as they show, while the test waits on the message loop.
''' </summary>
Friend Module Ui
    Public Const KEY_PATH As String = "Software\\calriLix\\ezyCheque Lite Edition\\2"
    Public Const SETTINGS_PATH As String = "Software\\calriLix\\ezyCheque Lite Edition\\Settings"
    Public Messages As New List(Of String)
    ''' <summary>Answers for the next message boxes; without one a box gets No, Cancel or OK.</summary>
    Public Answers As New Queue(Of DialogResult)
    Private ReadOnly OnShown As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Watcher As New Timer With {.Interval = 30}

    Friend ReadOnly Property Forms As App.My.MyProject.MyForms
        Get
            Return App.My.MyProject.Forms
        End Get
    End Property

    Public Sub StartWatching()
        Watcher.Start()
    End Sub

    ''' <summary>Runs act on the form named strForm once it shows.</summary>
    Public Sub WhenShown(ByVal strForm As String, ByVal act As Action(Of Form))
        OnShown(strForm) = act
    End Sub

    Private Sub Watcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watcher.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                If Answered.Add(f) Then
                    Messages.Add(Field(f, "msgbox_text"))
                    Dim buttons As MessageBoxButtons = Field(f, "msgbox_buttons")
                    If Answers.Count > 0 Then
                        f.DialogResult = Answers.Dequeue()
                    ElseIf buttons = MessageBoxButtons.YesNo Then
                        f.DialogResult = DialogResult.No
                    ElseIf buttons = MessageBoxButtons.OK Then
                        f.DialogResult = DialogResult.OK
                    Else
                        f.DialogResult = DialogResult.Cancel
                    End If
                End If
            ElseIf OnShown.ContainsKey(f.Name) AndAlso f.Visible Then
                Dim act As Action(Of Form) = OnShown(f.Name)
                OnShown.Remove(f.Name)
                act(f)
            End If
        Next
    End Sub

    Private Function Field(ByVal o As Object, ByVal strName As String) As Object
        Return o.GetType().GetField(strName, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
    End Function

    ''' <summary>Pumps the message loop until cond holds; fails after the timeout.</summary>
    Public Sub WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal intSeconds As Integer = 20)
        Dim dtEnd As Date = Now.AddSeconds(intSeconds)
        Do Until cond()
            If Now > dtEnd Then Assert.Fail("Timed out; messages: " & String.Join(" | ", Messages))
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Pump(Optional ByVal intMs As Integer = 300)
        Dim dtEnd As Date = Now.AddMilliseconds(intMs)
        Do While Now < dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Writes the installation key as the installer does.</summary>
    Public Sub InstallKey(ByVal intApp As Integer)
        Registry.LocalMachine.CreateSubKey(KEY_PATH).SetValue("App", intApp)
    End Sub

    ''' <summary>Starts the program at its main form, the splash, and waits for the splash to go.</summary>
    Public Sub StartProgram()
        Dim splash As Form = Forms.frmInitialize
        splash.Show()
        WaitFor(Function() splash.IsDisposed)
        Pump()
    End Sub

    ''' <summary>One row's columns from the program's database, through its own connection.</summary>
    Public Function Query(ByVal strSQL As String) As List(Of Object())
        Dim rs As New ADODB.Recordset
        Dim rows As New List(Of Object())
        rs.Open(strSQL, App.ChequeDB)
        Do While Not rs.EOF
            rows.Add(Enumerable.Range(0, rs.Fields.Count).Select(Function(i) rs.Fields(i).Value).ToArray())
            rs.MoveNext()
        Loop
        Return rows
    End Function

    Public Function Scalar(ByVal strSQL As String) As Object
        Return Query(strSQL)(0)(0)
    End Function

    ''' <summary>
    ''' Goes through the Getting Started wizard with a company and one or two banks, as codes and
    ''' names, to its Finish page, then Finish: the main form shows.
    ''' </summary>
    Public Sub FinishWizard(ByVal strCoName As String, ByVal ParamArray strBanks() As String)
        InstallKey(1)
        StartProgram()
        Dim wiz As App.frmStart = Forms.frmStart
        wiz.btnNext.PerformClick()
        wiz.txtCoName.Text = strCoName
        wiz.txtCoEmail.Text = "accounts@example.com"
        wiz.btnNext.PerformClick()
        wiz.txtNoBanks.Value = strBanks.Length
        wiz.btnNext.PerformClick()
        For Each strBank As String In strBanks
            wiz.txtBankName.Text = strBank & " Bank"
            wiz.txtBankCode.Text = strBank
            wiz.txtChequeNo.Text = "1000"
            wiz.btnNext.PerformClick()
        Next
        Assert.That(wiz.panFinish.Visible, "finish page: " & String.Join(" | ", Messages))
        wiz.btnFinish.PerformClick()
        WaitFor(Function() Forms.frmMain.Visible)
        Pump()
    End Sub
End Module

''' <summary>
''' Each test begins on an empty database beside the program, an empty registry with no trial data,
''' and no open forms.
''' </summary>
Public MustInherit Class ProgramTest
    <SetUp>
    Public Sub Reset()
        Try
            App.ChequeDB.Close()
        Catch
            ' No database was open.
        End Try
        App.ChequeDB = Nothing
        Dim strDB As String = IO.Path.Combine(Application.StartupPath, "chequedb.mdb")
        IO.File.Delete(strDB)
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & strDB & """ "".read chequedb.sql""") With {.UseShellExecute = False, .WorkingDirectory = TestContext.CurrentContext.TestDirectory})
        p.WaitForExit()
        ' Each key by the name the program opens it by: Mono keeps a key that only a parent's
        ' deletion removed.
        Registry.LocalMachine.DeleteSubKeyTree(KEY_PATH, False)
        Registry.CurrentUser.DeleteSubKeyTree(SETTINGS_PATH, False)
        IO.File.Delete(Environment.GetEnvironmentVariable("WINDIR") & "/ecconfig.dll")
        Messages.Clear()
        Answers.Clear()
    End Sub

    <TearDown>
    Public Sub CloseAll()
        TestContext.Out.WriteLine("MSGS: " & String.Join(" | ", Messages))
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
        Next
        Pump(100)
    End Sub
End Class

<SetUpFixture>
Public Class Machine
    ''' <summary>The home CUPS writes printed PDFs under, before HOME moves.</summary>
    Public Shared RealHome As String = Environment.GetEnvironmentVariable("HOME")

    ''' <summary>A registry, home and Windows folder of the tests' own, before the program runs.</summary>
    <OneTimeSetUp>
    Public Sub Prepare()
        Dim strRoot As String = IO.Path.Combine(IO.Path.GetTempPath(), "ezytests-" & Process.GetCurrentProcess().Id)
        For Each strName As String In {"registry", "home", "windows"}
            IO.Directory.CreateDirectory(IO.Path.Combine(strRoot, strName))
        Next
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(strRoot, "registry"))
        Environment.SetEnvironmentVariable("HOME", IO.Path.Combine(strRoot, "home"))
        Environment.SetEnvironmentVariable("WINDIR", IO.Path.Combine(strRoot, "windows"))
        StartWatching()
    End Sub
End Class
