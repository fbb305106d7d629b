' Splash form that, one timer tick after loading, opens the cheque database stored beside the
' executable, then reads a registry key to choose which form to show next. It closes itself on
' every path.
Imports System.Windows.Forms
Imports Microsoft.Win32

Public Class frmInitialize

    Private Sub frmInitialize_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose(True)
    End Sub

    Private Sub frmInitialize_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblVersion.Text = "Trial Version " + Application.ProductVersion
        Me.lblStatus.Text = "loading"
        ' The work is deferred to the first tick so the form can appear before the database open
        ' begins.
        Me.Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping the timer first keeps this one-shot work from running twice.
        Me.Timer1.Stop()
        Me.lblStatus.Text = "loading database..."
        FirstTime = False
        ChequeDBDir = Application.StartupPath + "\chequedb.mdb"
        ' A return of zero counts as failure, and the form closes without reading the registry.
        If OpenChequeDB(ChequeDBDir) = 0 Then
            MsgBox("Opening database failed.", MsgBoxStyle.Exclamation)
            Me.Close()
            Exit Sub
        End If
        Me.lblStatus.Text = "completed"

        TrialVersion = True

        Dim ezyRegKey As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2")
        ' If the key is missing, the form closes. If App is 1, frmStart is shown. Any other value,
        ' including an absent App read as 0, runs ValidateSW and then shows frmMain.
        If ezyRegKey Is Nothing Then
            MsgBox("Unauthorized used of ezyCheque software. Please log on to http://www.vendor-site.example to download.", MsgBoxStyle.Exclamation)
            Me.Close()
        ElseIf ezyRegKey.GetValue("App", 0) = 1 Then
            frmStart.Show()
        Else
            ValidateSW()
            frmMain.Show()
        End If

        ' This runs after either form is shown, so the splash form never stays open.
        Me.Close()
    End Sub

End Class
