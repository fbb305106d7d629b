' Options dialog that loads the settings held on frmMain, the first CoDetails row and the trial
' status into panels picked from a side list, and writes settings and company details back only
' when OK is clicked. A logo change is kept as a pending path and previewed until OK copies the
' file next to the executable, deletes the replaced file and stores the path with the other
' company fields in one parameterised update inside a transaction. Cancel discards the pending
' values. Buy Now first requires a company name and email, then copies the details to the
' clipboard and opens an order page with them in the query string. BuyNowFromExternal opens the
' dialog straight onto that step.
Imports ADODB
Imports System.IO
Imports System.Drawing.Printing
Imports Microsoft.Win32

Public Class frmOptions
    ''' <summary>
    ''' strCoLogoDir is the logo path as saved in CoDetails. strCoLogoDirTemp is the pending choice
    ''' from Change or Delete. OK compares the two to decide whether any file work is needed.
    ''' </summary>
    Dim strCoLogoDir As String
    Dim strCoLogoDirTemp As String

    ''' <summary>
    ''' The ID of the CoDetails row that was loaded. It stays 0 when the table has no rows, and OK
    ''' uses it as the update's key.
    ''' </summary>
    Dim CompID As Long
    Dim PVID As Long
    Dim WarrantyType As String

    Private Sub frmOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A form closed after ShowDialog is not disposed automatically, so it is disposed here and
        ' its pending logo path and edits are not carried into a later showing.
        Me.Dispose()
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        'Load Navigation panels
        LBNav.Items.Add("General")
        ' Order matters: other handlers select panels by index (2 = Company Details, 5 = Buy Now)
        ' and the panel switch matches this text.
        LBNav.Items.Add("Write Cheque")
        LBNav.Items.Add("Company Details")
        LBNav.Items.Add("Password")
        LBNav.Items.Add("About")
        LBNav.Items.Add("Buy Now")

        'Load data

        'Load date format
        cboDateFormat.Items.Add("d/M/yyyy")
        cboDateFormat.Items.Add("d/M/yy")
        cboDateFormat.Items.Add("dd/MM/yy")
        cboDateFormat.Items.Add("M/d/yyyy")
        cboDateFormat.Items.Add("M/d/yy")
        cboDateFormat.Items.Add("MM/dd/yy")
        cboDateFormat.Items.Add("d-MMM-yy")
        cboDateFormat.Items.Add("dd-MMM-yy")
        cboDateFormat.Items.Add("dd-MMM-yyyy")
        cboDateFormat.Items.Add("d MMM yy")
        cboDateFormat.Items.Add("dd MMM yy")
        cboDateFormat.Items.Add("dd MMM yyyy")
        cboDateFormat.Items.Add("MMMM dd, yyyy")

        ' Assigned through Text, so a stored format that is not among the list items still shows
        ' and is saved back unchanged.
        cboDateFormat.Text = frmMain.DateFormat

        If frmMain.chequeMeasurement = frmMain.M_CM Then
            'Cm
            radioCM.Checked = True
        Else
            'Inches
            radioInches.Checked = True
        End If

        'Load Write Cheque selection options
        chkEnableChequeNo.Checked = frmMain.EnableChequeNo
        chkClearFields.Checked = frmMain.ClearFields
        chkAlertUser.Checked = frmMain.AlertUser

        'Load Co Details
        Dim rstCo As New Recordset
        With rstCo
            ' Only the first row is read. If the table is empty, the text boxes stay blank and the
            ' logo paths stay unset.
            .Open("SELECT * FROM CoDetails", ChequeDB, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)

            If .EOF Then
            Else
                CompID = .Fields("ID").Value
                txtCoName.Text = .Fields("CoName").Value
                txtCoAddress.Text = .Fields("CoAddress").Value
                txtCoTel.Text = .Fields("CoTel").Value
                txtCoFax.Text = .Fields("CoFax").Value
                txtCoEmail.Text = .Fields("CoEmail").Value
                strCoLogoDir = .Fields("LogoDir").Value

                ' The "no logo" label shows whenever InsertLogo reports that it did not place an
                ' image in picLogo.
                lblNoLogo.Visible = Not InsertLogo(strCoLogoDir, picLogo)
                ' Both paths start equal, so OK does no file work unless Change or Delete has run.
                strCoLogoDirTemp = strCoLogoDir
            End If
            .Close()
        End With

        'Load about product
        lblTitle.Text = Application.ProductName
        lblVersion.Text = "Trial Version " & Application.ProductVersion

        ' Days left is 15 minus CachedResource, e.g. 4 gives "11 days left". A negative value or
        ' one above 15 falls to the end-of-trial text.
        If CachedResource >= 0 And CachedResource <= 15 Then
            lblLicenseName.Text = "Trial Version (" & 15 - CachedResource & " days left)"
        Else
            lblLicenseName.Text = "End of Trial Version. Please click ""Buy Now"" to purchase."
        End If

        lblLicenseSerial.Text = ""

        txtSoftwareID.Text = GetSID()

        LBNav.SelectedIndex = 0

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cboDateFormat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDateFormat.LostFocus
        ' Covers a format typed into the combo. Picking from the list is handled by
        ' SelectedIndexChanged. For example, "dd-MMM-yyyy" shows a two-digit day, abbreviated
        ' month and four-digit year.
        lblDateFormatSample.Text = "Sample: " & Format(Today, cboDateFormat.Text)
    End Sub

    Private Sub cboDateFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDateFormat.SelectedIndexChanged
        lblDateFormatSample.Text = "Sample: " & Format(Today, cboDateFormat.Text)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Cursor.Current = Cursors.WaitCursor

        frmMain.EnableChequeNo = chkEnableChequeNo.Checked
        frmMain.ClearFields = chkClearFields.Checked
        frmMain.AlertUser = chkAlertUser.Checked

        ' Both sides of the logo change are settled here, before the database update, so the
        ' update stores the final path. If the paths are equal, the existing file is left alone.
        If strCoLogoDir <> strCoLogoDirTemp Then
            'Delete the old one
            If strCoLogoDir <> "" Then
                If File.Exists(strCoLogoDir) Then
                    File.Delete(strCoLogoDir)
                End If
            End If

            'Replace with the new one
            If strCoLogoDirTemp <> "" Then
                ' The chosen image is copied beside the executable under its own file name,
                ' overwriting any file with that name. The saved path points at the copy, not at
                ' the original.
                strCoLogoDir = Application.StartupPath & "\" & System.IO.Path.GetFileName(strCoLogoDirTemp)
                File.Copy(strCoLogoDirTemp, strCoLogoDir, True)
            Else
                strCoLogoDir = ""
            End If
        End If

        ChequeDB.BeginTrans()
        Dim cmdCo As New ADODB.Command
        cmdCo.ActiveConnection = ChequeDB
        cmdCo.CommandText = "UPDATE CoDetails SET CoName = ?, CoAddress = ?, CoTel = ?, CoFax = ?, CoEmail = ?, LogoDir = ? WHERE ID = ?"
        ' ADO binds "?" placeholders by position, so this array order must match the column order
        ' in the UPDATE. The ID parameter is appended last for the WHERE clause. Appending ""
        ' turns an unset path into an empty string.
        For Each strValue As String In New String() {txtCoName.Text, txtCoAddress.Text, txtCoTel.Text, txtCoFax.Text, txtCoEmail.Text, strCoLogoDir & ""}
            ' Size is the text length plus one, so an empty field still gets a size of 1.
            cmdCo.Parameters.Append(cmdCo.CreateParameter(, DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Len(strValue) + 1, strValue))
        Next
        cmdCo.Parameters.Append(cmdCo.CreateParameter(, DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , CInt(CompID)))
        Try
            cmdCo.Execute()
            ChequeDB.CommitTrans()
        Catch
            ' A failed save, e.g. on a locked database, is undone and Options stays open.
            ChequeDB.RollbackTrans()
            MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Saving Company Details", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        ' Called only after a successful commit, so the main form re-reads company details that
        ' are actually stored.
        frmMain.Retrieve_Co_Details()

        frmMain.DateFormat = cboDateFormat.Text
        If radioCM.Checked = True Then
            frmMain.chequeMeasurement = frmMain.M_CM
            ' Twips per centimetre and per inch (1440 / 2.54 ≈ 567). Load reads anything but M_CM
            ' as inches.
            MScale = 567
        Else
            'Inches
            frmMain.chequeMeasurement = frmMain.M_INCHES
            MScale = 1440
        End If

        ' Runs after DateFormat and the measurement unit are set on frmMain.
        frmMain.SetEnable()

        Cursor.Current = Cursors.Default

        Me.Close()
    End Sub

    Private Sub LBNav_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBNav.SelectedIndexChanged
        ' All panels are hidden first, so exactly one is visible afterwards and switching never
        ' leaves two overlaid.
        panGeneral.Visible = False
        panWriteCheque.Visible = False
        panCompanyDetails.Visible = False
        panUser.Visible = False
        panAbout.Visible = False
        panBuyNow.Visible = False

        Select Case LBNav.Text
            Case "General"
                panGeneral.Visible = True
            Case "Write Cheque"
                panWriteCheque.Visible = True
            Case "Recipient"
            Case "Company Details"
                panCompanyDetails.Visible = True
            Case "Password"
                panUser.Visible = True
            Case "About"
                panAbout.Visible = True
            Case "Buy Now"
                panBuyNow.Visible = True
        End Select
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' Only the measurement and date format are reset. As with other edits, nothing is applied
        ' until OK.
        radioCM.Checked = True
        cboDateFormat.Text = "d/M/yyyy"
    End Sub

    Private Sub btnChangeLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeLogo.Click
        Dim AppKey As RegistryKey

        ' Opened writable so the folder of a chosen logo can be remembered. If the key does not
        ' exist it is not created: the dialog starts in My Pictures and nothing is stored.
        AppKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)

        OpenFile.Title = "Change Company Logo"
        OpenFile.Multiselect = False
        If AppKey Is Nothing Then
            OpenFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        Else
            OpenFile.InitialDirectory = AppKey.GetValue("LogoDir", My.Computer.FileSystem.SpecialDirectories.MyPictures)

        End If
        OpenFile.FileName = ""
        OpenFile.Filter = "All Images (*.bmp,*.gif,*.jpg,*.jpeg,*.png)|*.bmp;*.gif;*.jpg;*.jpeg;*.png"

        If OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            If File.Exists(OpenFile.FileName) = True Then
                ' Only the pending path and preview change here. The file is copied, and the old
                ' one deleted, when OK is clicked.
                strCoLogoDirTemp = OpenFile.FileName

                lblNoLogo.Visible = Not InsertLogo(strCoLogoDirTemp, picLogo)

                If Not AppKey Is Nothing Then
                    AppKey.SetValue("LogoDir", Path.GetDirectoryName(OpenFile.FileName))
                End If
            End If
        End If

        If Not AppKey Is Nothing Then AppKey.Close()
        AppKey = Nothing
    End Sub

    Private Sub btnDeleteLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteLogo.Click
        If MsgBox("Are you sure you want to delete company logo?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Clearing the pending path makes OK delete the saved logo file and store an empty
            ' path. Cancel keeps the logo.
            strCoLogoDirTemp = ""
            picLogo.Image = Nothing
            lblNoLogo.Visible = True
            picLogo.Width = 54
        End If
    End Sub

    Private Sub btnChangePass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePass.Click
        MsgBox("Not available for trial version." & vbCrLf & "This section allow you to change login password.", MsgBoxStyle.Information)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub lnkEzyCheque_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEzyCheque.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    Private Function ChangeNewPass(ByVal newPass As String) As Integer
        ' Returns 1 when the update commits and 0 on any error.
        On Error GoTo ERROR_EXIT

        ChequeDB.BeginTrans()
        Dim cmdPass As New ADODB.Command
        cmdPass.ActiveConnection = ChequeDB
        cmdPass.CommandText = "UPDATE usersinfo SET pID = ? WHERE ID = 1"
        cmdPass.Parameters.Append(cmdPass.CreateParameter(, DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Len(newPass) + 1, newPass & ""))
        cmdPass.Execute()
        ChequeDB.CommitTrans()

        ' Updated only after the commit. Any error jumps to ERROR_EXIT and returns 0 instead of 1.
        pID = newPass

        Return 1

ERROR_EXIT:
        ' Undoes the update's transaction; with none open the rollback's own error is passed over.
        On Error GoTo -1
        On Error Resume Next
        ChequeDB.RollbackTrans()
        Return 0
    End Function

    Private Sub btnGenerateRegistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ERROR_EXIT

        If txtCoName.Text = "" Then
            LBNav.SelectedIndex = 2
            MsgBox("Please fill in Company Name.", MsgBoxStyle.Exclamation, "ezyCheque - Item Missing")
            txtCoName.Focus()
            Exit Sub
        End If

        If txtCoEmail.Text = "" Then
            LBNav.SelectedIndex = 2
            MsgBox("Please fill in Company Email address.", MsgBoxStyle.Exclamation, "ezyCheque - Item Missing")
            txtCoEmail.Focus()
            Exit Sub
        End If

        Dim strRegistry As String = "Registration Information for" & vbCrLf & Application.ProductName & vbCrLf & "Version " & Application.ProductVersion & vbCrLf & vbCrLf & "Company Name: " & txtCoName.Text & vbCrLf & "Address: " & txtCoAddress.Text & vbCrLf & "Tel No: " & txtCoTel.Text & vbCrLf & "Fax No: " & txtCoFax.Text & vbCrLf & "Email" & txtCoEmail.Text
        ' CreateText overwrites any earlier file. Process.Start then opens the text file with
        ' whatever program is associated with .txt.
        Dim myfile As StreamWriter = File.CreateText(Application.StartupPath & "\registry.txt")
        myfile.WriteLine(strRegistry)
        myfile.Close()
        System.Diagnostics.Process.Start(Application.StartupPath & "\registry.txt")
        Exit Sub
ERROR_EXIT:
        MsgBox("Error generating registry information", MsgBoxStyle.Exclamation, "ezyCheque")
    End Sub

    Private Sub linkRegister_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example/order.html")
    End Sub

    Private Sub btnBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyNow.Click
        BuyNow()
    End Sub

    Private Sub linkOrder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkOrder.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/order.php")
    End Sub

    Private Sub BuyNowTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyNowTimer.Tick
        BuyNowTimer.Stop()
        ' Moving to index 5 shows the Buy Now panel before BuyNow runs. BuyNow may switch to index
        ' 2 if a required field is empty.
        LBNav.SelectedIndex = 5
        BuyNow()
    End Sub

    Private Sub BuyNow()
        On Error GoTo ERROR_EXIT

        If txtCoName.Text = "" Then
            LBNav.SelectedIndex = 2
            MsgBox("Please fill in Company Name.", MsgBoxStyle.Exclamation, "ezyCheque - Item Missing")
            txtCoName.Focus()
            Exit Sub
        End If

        If txtCoEmail.Text = "" Then
            LBNav.SelectedIndex = 2
            MsgBox("Please fill in Company Email address.", MsgBoxStyle.Exclamation, "ezyCheque - Item Missing")
            txtCoEmail.Focus()
            Exit Sub
        End If

        ' Fields are joined with semicolons and are not escaped, so a semicolon inside a field
        ' looks like a separator to whoever reads the clipboard.
        Dim cbTxt As String = "ezyCheque Lite Edition;" & Application.ProductVersion & ";" & txtCoName.Text & ";" & txtCoAddress.Text & ";" & txtCoTel.Text & ";" & txtCoFax.Text & ";Email" & txtCoEmail.Text
        Clipboard.SetText(cbTxt)

        ' Each value is escaped with Uri.EscapeDataString, so "A&B Ltd" is sent as "A%26B%20Ltd"
        ' and cannot break the query string.
        System.Diagnostics.Process.Start("http://www.vendor.example/order.php?ID=1&a=&b=" & Uri.EscapeDataString(txtCoName.Text) & "&c=" & Uri.EscapeDataString(txtCoEmail.Text) & "&d=" & Uri.EscapeDataString(txtCoTel.Text) & "&e=" & Uri.EscapeDataString(txtCoAddress.Text) & "&f=" & Uri.EscapeDataString(txtSoftwareID.Text))

        Exit Sub
ERROR_EXIT:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Buy Now", MsgBoxStyle.Exclamation)
    End Sub

    Public Sub BuyNowFromExternal()
        ' The timer is started before ShowDialog, which blocks until the form closes. Its tick is
        ' therefore handled while the dialog is showing, after Load has selected the first panel.
        ' The tick handler stops the timer, so it fires once.
        BuyNowTimer.Start()

        Me.ShowDialog()
    End Sub

End Class
