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
    Public ReadOnly OnShown As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Watcher As New Timer With {.Interval = 30}

    Friend ReadOnly Property Forms As App.My.MyProject.MyForms
        Get
            Return App.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property WinDir As String
        Get
            Return Environment.GetEnvironmentVariable("WINDIR")
        End Get
    End Property

    Public Sub StartWatching()
        Watcher.Start()
    End Sub

    ''' <summary>Runs act on the form named strForm (or of that class) once it shows.</summary>
    Public Sub WhenShown(ByVal strForm As String, ByVal act As Action(Of Form))
        OnShown(strForm) = act
    End Sub

    Private Sub Watcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watcher.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim strKey As String = If(OnShown.ContainsKey(f.Name), f.Name, f.GetType().Name)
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
            ElseIf f.Visible AndAlso OnShown.ContainsKey(strKey) Then
                Dim act As Action(Of Form) = OnShown(strKey)
                OnShown.Remove(strKey)
                ' Run from the message loop, not inside this tick, so that its own dialogs get answered.
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 act(f)
                                             Catch ex As Exception
                                                 Messages.Add("Test step failed: " & ex.Message)
                                                 f.Close()
                                             End Try
                                         End Sub))
            End If
        Next
    End Sub

    ''' <summary>A private field of o's class or of a class it derives from.</summary>
    Public Function Field(ByVal o As Object, ByVal strName As String) As Object
        Dim t As Type = o.GetType()
        Do While t.GetField(strName, BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
            t = t.BaseType
        Loop
        Return t.GetField(strName, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
    End Function

    ''' <summary>Answers the next file dialog with strPath, typed in and opened.</summary>
    Public Sub ChooseFile(ByVal strPath As String)
        WhenShown("DialogForm", Sub(f)
                                    Dim dialog As Object = Field(f, "owner")
                                    CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = strPath
                                    CType(Field(dialog, "openSaveButton"), Button).PerformClick()
                                End Sub)
    End Sub

    ''' <summary>Clicks a control that has no click method of its own, such as a picture.</summary>
    Public Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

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

    ''' <summary>Closes the main form with Exit and starts the program again.</summary>
    Public Sub Restart()
        Forms.frmMain.cmdExit.PerformClick()
        Pump()
        StartProgram()
    End Sub

    Public Function NewCommand(ByVal db As ADODB.Connection, ByVal strSQL As String, ByVal Values() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command With {.ActiveConnection = db, .CommandText = strSQL}
        For Each Value As Object In Values
            cmd.Parameters.Append(cmd.CreateParameter(, , , , Value))
        Next
        Return cmd
    End Function

    ''' <summary>Runs SQL on the program's database, values bound to its ? marks.</summary>
    Public Sub Execute(ByVal strSQL As String, ByVal ParamArray Values() As Object)
        NewCommand(App.ChequeDB, strSQL, Values).Execute()
    End Sub

    ''' <summary>Another program holding a write on the program's database, until it closes.</summary>
    Public Function LockDatabase() As ADODB.Connection
        Dim db As New ADODB.Connection
        db.Open("data source=" & IO.Path.Combine(Application.StartupPath, "chequedb.mdb"))
        NewCommand(db, "BEGIN IMMEDIATE", {}).Execute()
        Return db
    End Function

    Public Function Query(ByVal strSQL As String, ByVal ParamArray Values() As Object) As List(Of Object())
        Dim rs As New ADODB.Recordset
        Dim rows As New List(Of Object())
        rs.Open(NewCommand(App.ChequeDB, strSQL, Values))
        Do While Not rs.EOF
            rows.Add(Enumerable.Range(0, rs.Fields.Count).Select(Function(i) rs.Fields(i).Value).ToArray())
            rs.MoveNext()
        Loop
        Return rows
    End Function

    Public Function Scalar(ByVal strSQL As String, ByVal ParamArray Values() As Object) As Object
        Return Query(strSQL, Values)(0)(0)
    End Function

    ''' <summary>A picture file of the given size in the test's home.</summary>
    Public Function NewPicture(ByVal strName As String, ByVal intWidth As Integer, ByVal intHeight As Integer) As String
        Dim strPath As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), strName)
        Using bmp As New Drawing.Bitmap(intWidth, intHeight)
            bmp.Save(strPath, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return strPath
    End Function

    ''' <summary>
    ''' Goes through the Getting Started wizard with a company and one or two banks, by code, to
    ''' its Finish page, then Finish: the main form shows and its first-use prompt is answered.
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
        Assert.IsTrue(wiz.panFinish.Visible, "finish page: " & String.Join(" | ", Messages))
        wiz.btnFinish.PerformClick()
        WaitFor(Function() Messages.Any(Function(m) m.StartsWith("This is your first time")))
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
        Dim strDB As String = IO.Path.Combine(Application.StartupPath, "chequedb.mdb")
        IO.File.Delete(strDB)
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & strDB & """ "".read chequedb.sql""") With {.UseShellExecute = False, .WorkingDirectory = TestContext.CurrentContext.TestDirectory})
        p.WaitForExit()
        ' Each key by the name the program opens it by: Mono keeps a key that only a parent's
        ' deletion removed.
        Registry.LocalMachine.DeleteSubKeyTree(KEY_PATH, False)
        Registry.CurrentUser.DeleteSubKeyTree(SETTINGS_PATH, False)
        IO.File.Delete(WinDir & "/ecconfig.dll")
        Messages.Clear()
        Answers.Clear()
        OnShown.Clear()
    End Sub

    <TearDown>
    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
        Next
        Pump(100)
        Assert.IsFalse(Messages.Any(Function(m) m.StartsWith("Test step failed")), String.Join(" | ", Messages))
    End Sub
End Class

<SetUpFixture>
Public Class Machine
    ''' <summary>The home CUPS writes printed PDFs under, before HOME moves.</summary>
    Public Shared RealHome As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)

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
