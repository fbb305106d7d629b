' A first-run setup wizard that shows a welcome page, company details, the number of bank
' accounts, one page per bank and a finish page, then saves the results through the shared
' ChequeDB connection. Load reads the single CoDetails row, or seeds it when the table is empty
' (after offering to import an older .mdb database), and notes whether bank rows already exist.
' Navigation runs through CurrentPage, PreviousPage and NextPage: the buttons shift these and call
' ShowPage, which hides every panel first so the panels' VisibleChanged handlers can validate
' input, save bank entries and redirect the page. Bank entries wait in BankDetails until the
' finish page calls CreateDatabase, which copies the logo, updates the company row, inserts the
' banks with default layouts and writes registry values.
Imports ADODB
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.IO
Public Class frmStart
    'Var to count which page is showing
    Dim CurrentPage, PreviousPage, NextPage As Integer
    ''' <summary>
    ''' Logo path stored in the CoDetails row; CreateDatabase replaces it with a copy of the chosen
    ''' file in the application folder, or with an empty string when no logo is kept.
    ''' </summary>
    Dim strCoLogoDir As String
    ''' <summary>
    ''' Logo path picked in the dialog, held in memory only; CreateDatabase compares it with
    ''' strCoLogoDir to decide whether to delete the old copy and copy the new file.
    ''' </summary>
    Dim strCoLogoDirTemp As String
    ''' <summary>
    ''' One-based number of the bank being edited on page 4; BankDetails rows are addressed as
    ''' CurrBank - 1.
    ''' </summary>
    Dim CurrBank As Integer
    ''' <summary>
    ''' Which bank textbox gets focus when the bank panel is shown: 0 name, 1 code, 4 cheque number,
    ''' matching the BankDetails column of the field that failed validation.
    ''' </summary>
    Dim BankDetailFocus As Integer
    ''' <summary>
    ''' Bank entries kept between pages, one row per bank, with columns 0 name, 1 code, 2 branch, 3
    ''' account number and 4 cheque number, filled by SaveBank and read back by RetrieveBank.
    ''' </summary>
    Dim BankDetails(2, 5) As String
    Dim DongleID As String
    ''' <summary>
    ''' True when the BankDetails table already held rows at load; then the bank pages are skipped
    ''' and CreateDatabase inserts no banks.
    ''' </summary>
    Dim GotBankData As Boolean
    ''' <summary>
    ''' ID of the CoDetails row that CreateDatabase updates.
    ''' </summary>
    Dim CompID As Long
    Private Sub frmStart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the company textboxes from the stored row, or, when the table is empty, runs the
    ''' old-version import and inserts a row from whatever the textboxes then hold; it then records
    ''' whether banks exist and shows page 1.
    ''' </summary>
    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CoDetails As Recordset
        Dim TmpCnt As Int32
        CurrentPage = 1
        strCoLogoDir = "" 'Set default logo dir
        'Load database for update.
        CoDetails = New Recordset
        CoDetails.Open("SELECT * FROM CoDetails", ChequeDB, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If CoDetails.EOF Then
            CoDetails.Close()
            'load data from older version if neccessary.
            'requires the directory for installation
            Call CheckOldVersion()
            ' CheckOldVersion may have filled txtCoName, so the inserted row carries the imported
            ' name.
            With ChequeDB
                .BeginTrans()
                ' The insert runs in its own transaction; on failure it is rolled back and the
                ' exception rethrown, so Load stops before CompID is set.
                Try
                    ExecuteSql("INSERT INTO CoDetails (CoName, CoAddress, CoTel, CoFax, CoEmail, LogoDir) VALUES (?, ?, ?, ?, ?, ?)", txtCoName.Text, txtCoAddress.Text, txtCoTel.Text, txtCoFax.Text, txtCoEmail.Text, strCoLogoDir)
                    .CommitTrans()
                Catch
                    .RollbackTrans()
                    Throw
                End Try
                ' The recordset is reopened after the insert to read the ID the database assigned
                ' to the row just added to the empty table.
                CoDetails.Open("SELECT * FROM CoDetails", ChequeDB, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                CompID = CoDetails.Fields("ID").Value
            End With
            CoDetails.Close()
        Else
            'Record found. therefore get all the data.
            txtCoName.Text = CoDetails.Fields("CoName").Value
            txtCoAddress.Text = CoDetails.Fields("CoAddress").Value
            txtCoTel.Text = CoDetails.Fields("CoTel").Value
            ' Appending an empty string turns a Null fax value into an empty string before it
            ' reaches the textbox.
            txtCoFax.Text = CoDetails.Fields("CoFax").Value & ""
            txtCoEmail.Text = CoDetails.Fields("CoEmail").Value
            strCoLogoDir = CoDetails.Fields("LogoDir").Value 'Logo retrieval
            ' InsertLogo's Boolean result drives lblNoLogo, which shows when the call returns
            ' False.
            lblNoLogo.Visible = Not mGraphic.InsertLogo(strCoLogoDir, picLogo)

            'Set the strCoLogoDirTemp to current location
            strCoLogoDirTemp = strCoLogoDir
            'Change buttons text
            If strCoLogoDir = "" Then
                btnChangeLogo.Text = "Add Logo"
            Else
                btnChangeLogo.Text = "Change Logo"
            End If
            CompID = CoDetails.Fields("ID").Value
            CoDetails.Close()
        End If
        CoDetails = Nothing


        'Reset BankDetails variables
        CurrBank = 1
        ' Blanks the five used columns for the first two banks so RetrieveBank shows empty boxes
        ' on the first visit to page 4.
        For TmpCnt = 0 To 1
            BankDetails(TmpCnt, 0) = ""
            BankDetails(TmpCnt, 1) = ""
            BankDetails(TmpCnt, 2) = ""
            BankDetails(TmpCnt, 3) = ""
            BankDetails(TmpCnt, 4) = ""
        Next

        Dim BankDetailsRec As Recordset
        BankDetailsRec = New Recordset
        BankDetailsRec.Open("SELECT * FROM BankDetails", ChequeDB, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        ' Only the presence of a row matters; GotBankData then decides the page-3 skip in ShowPage
        ' and whether CreateDatabase inserts banks.
        If BankDetailsRec.EOF Then
            GotBankData = False
        Else
            GotBankData = True
        End If
        BankDetailsRec.Close()
        BankDetailsRec = Nothing

        ShowPage()
    End Sub
    ''' <summary>
    ''' Runs Sql on ChequeDB with one input parameter per value, bound in order to the ? marks, so
    ''' Values must follow the placeholder order. Each value is turned into a string first (Nothing
    ''' or Null becomes empty), typed as long text above 255 characters and given a size of at least
    ''' 1, so an empty value is sent with size 1. For example "abc" becomes a 3-character adVarWChar
    ''' and a 300-character address a 300-character adLongVarWChar.
    ''' </summary>
    Private Sub ExecuteSql(ByVal Sql As String, ByVal ParamArray Values() As Object)
        Dim Cmd As New ADODB.Command
        Dim strValue As String
        Cmd.ActiveConnection = ChequeDB
        Cmd.CommandText = Sql
        Cmd.CommandType = CommandTypeEnum.adCmdText
        For Each Value As Object In Values
            strValue = Value & ""
            Cmd.Parameters.Append(Cmd.CreateParameter("", If(Len(strValue) > 255, DataTypeEnum.adLongVarWChar, DataTypeEnum.adVarWChar), ParameterDirectionEnum.adParamInput, Math.Max(1, Len(strValue)), strValue))
        Next
        Cmd.Execute()
    End Sub
    ''' <summary>
    ''' Every panel is hidden before the Select Case, and hiding raises the VisibleChanged handlers,
    ''' which read CurrentPage to validate or save and may rewrite CurrentPage, PreviousPage and
    ''' BankDetailFocus; the Select Case then shows whatever page they left. For example, Next on
    ''' page 2 with no company name sets CurrentPage to 3, hiding panCoDetails puts it back to 2,
    ''' and page 2 reappears.
    ''' </summary>
    Private Sub ShowPage()
        pan1Main.Visible = False
        panCoDetails.Visible = False
        panNoBanks.Visible = False
        panBankDetails.Visible = False
        Select Case CurrentPage
            Case 1
                pan1Main.Visible = True
                btnNext.Enabled = True
                btnPrevious.Enabled = False
                btnFinish.Enabled = False
                ' PreviousPage and NextPage are set per page so btnPrevious and btnNext know where
                ' to go; Previous is disabled here, so 0 is not used as a target.
                PreviousPage = 0
                NextPage = 2
                lblDescription.Text = "Welcome to the Getting Started Wizard"
            Case 2
                panCoDetails.Visible = True
                btnPrevious.Enabled = True
                btnNext.Enabled = True
                PreviousPage = 1
                NextPage = 3
                lblDescription.Text = "Enter Company's Information"
            Case 3
                ' NextPage is still 3 only when arriving forward from page 2, so with banks
                ' already stored the wizard jumps straight to the finish page through a recursive
                ' call with CurrentPage 100; Previous from page 4 sets NextPage to 4, so the count
                ' page is shown instead.
                If GotBankData And (NextPage = 3) Then
                    PreviousPage = 4
                    CurrentPage = 100 'Must fool the system
                    ShowPage()
                Else
                    panNoBanks.Visible = True
                    PreviousPage = 2
                    NextPage = 4
                    lblDescription.Text = "Enter no of Current Accounts"
                End If

            Case 4
                ' With stored banks and PreviousPage 4, page 4 is not shown; the wizard returns to
                ' page 2 with NextPage 3, so a later Next takes the page-3 skip again.
                If GotBankData And (PreviousPage = 4) Then
                    NextPage = 3
                    CurrentPage = 2
                    ShowPage()
                Else
                    panBankDetails.Visible = True
                    PreviousPage = 3
                    ' NextPage 100 makes Next on this page hide panBankDetails with CurrentPage
                    ' already 100, which is where its handler validates the bank and may step on
                    ' to the next one.
                    NextPage = 100
                    lblDescription.Text = "Enter Bank's Information"
                End If
            Case 100
                'Create the Database now.
                Call CreateDatabase()

                'Last Page
                panFinish.Visible = True
                ' CreateDatabase has already run when the finish page appears, so all saving is
                ' done by now; only Finish stays enabled, leaving no way back.
                btnNext.Enabled = False
                btnPrevious.Enabled = False
                btnCancel.Enabled = False
                btnFinish.Enabled = True
                lblDescription.Text = "Start using ezyCheque Lite Edition (Trial Version)"
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Next moves to NextPage and remembers the page being left; the VisibleChanged handlers can
    ''' still change the target during ShowPage.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        PreviousPage = CurrentPage
        CurrentPage = NextPage
        ShowPage()
    End Sub

    ''' <summary>
    ''' Previous mirrors Next: the page being left becomes NextPage.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        NextPage = CurrentPage
        CurrentPage = PreviousPage
        ShowPage()
    End Sub

    ''' <summary>
    ''' FirstTime is set before frmMain is shown; the wizard is hidden, then closed, which disposes
    ''' it through FormClosed.
    ''' </summary>
    Private Sub btnFinish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        FirstTime = True
        Me.Visible = False
        frmMain.Show()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtBankCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankCode.LostFocus
        ' Bank codes are upper-cased when the box loses focus, so the duplicate check in
        ' panBankDetails_VisibleChanged compares typed codes in one case.
        txtBankCode.Text = StrConv(txtBankCode.Text, VbStrConv.Uppercase)
    End Sub
    ''' <summary>
    ''' Lets the user pick a logo file; the choice only goes to strCoLogoDirTemp and the preview,
    ''' and CreateDatabase later copies and saves it. The per-user Settings key is opened for
    ''' writing but not created, so when it is missing the dialog starts in My Pictures and the
    ''' folder is not remembered.
    ''' </summary>
    Private Sub btnChangeLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeLogo.Click
        Dim ReadReq As Microsoft.Win32.RegistryKey 'Read the registry
        ReadReq = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)

        'Get initial directory
        OpenFile_Logo.Title = "Add Company Logo"
        OpenFile_Logo.Multiselect = False
        If ReadReq Is Nothing Then
            OpenFile_Logo.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        Else
            ' GetValue falls back to My Pictures when no LogoDir value is stored.
            OpenFile_Logo.InitialDirectory = ReadReq.GetValue("LogoDir", My.Computer.FileSystem.SpecialDirectories.MyPictures)
        End If
        OpenFile_Logo.FileName = ""
        OpenFile_Logo.Filter = "All Images (*.bmp,*.gif,*.jpg,*.jpeg,*.png)|*.bmp;*.gif;*.jpg;*.jpeg;*.png"
        If OpenFile_Logo.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Check the picture exist first.
            If File.Exists(OpenFile_Logo.FileName) Then
                'Rem the location in memory not the database.
                strCoLogoDirTemp = OpenFile_Logo.FileName
                lblNoLogo.Visible = Not mGraphic.InsertLogo(strCoLogoDirTemp, picLogo)
                'Set the last used path
                If Not ReadReq Is Nothing Then
                    ' Only the folder is stored, so the next dialog opens where this file was
                    ' found.
                    ReadReq.SetValue("LogoDir", Path.GetDirectoryName(OpenFile_Logo.FileName))
                End If
            End If
        End If
        If Not ReadReq Is Nothing Then ReadReq.Close()

    End Sub

    ''' <summary>
    ''' Runs when page 2 is left or shown. Leaving it forward, with CurrentPage already 3, and an
    ''' empty company name warns and resets CurrentPage to 2 and PreviousPage to 1, so ShowPage
    ''' redisplays page 2; going back to page 1 is not checked. When the panel is shown, focus goes
    ''' to the name box.
    ''' </summary>
    Private Sub panCoDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panCoDetails.VisibleChanged
        If panCoDetails.Visible = False Then
            'Check if company's name is entered
            If CurrentPage = 3 Then
                If txtCoName.Text = "" Then
                    Call MsgBox("You must at least enter company name in order to proceed.", MsgBoxStyle.Exclamation)
                    PreviousPage = 1
                    CurrentPage = 2
                End If
            End If
        Else
            txtCoName.Focus()
        End If
    End Sub

    Private Sub panNoBanks_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panNoBanks.VisibleChanged
        If Not panNoBanks.Visible Then
            ' Moving forward from page 3 to page 4 puts the focus on the bank name for the first
            ' bank page.
            If CurrentPage = 4 Then
                'Go to first textbox
                BankDetailFocus = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves and checks bank entries when page 4 is left, and loads the current bank when it is
    ''' shown. Leaving with CurrentPage 3 (Previous) saves the entry and, past the first bank, steps
    ''' CurrBank back and keeps page 4, so Previous walks back through the banks before reaching
    ''' page 3.
    ''' </summary>
    Private Sub panBankDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panBankDetails.VisibleChanged
        If panBankDetails.Visible = False Then
            'save the current bank details
            If CurrentPage = 3 Then
                Call SaveBank(CurrBank - 1)
                If CurrBank = 1 Then
                Else
                    'Go backwards
                    CurrBank -= 1
                    CurrentPage = 4
                    PreviousPage = 3
                    BankDetailFocus = 0
                End If
            ElseIf CurrentPage = 100 Then
                'Finish action
                'Save the current bank details
                Call SaveBank(CurrBank - 1)
                ' Leaving with CurrentPage 100 (Next) saves first, then requires name, code and
                ' cheque number; each failure sets CurrentPage back to 4 and BankDetailFocus to
                ' that field's column, so ShowPage redisplays this bank with the empty box
                ' focused.
                If txtBankName.Text = "" Then
                    Call MsgBox("Bank name cannot left emtpy.", MsgBoxStyle.Exclamation)
                    CurrentPage = 4
                    PreviousPage = 3
                    BankDetailFocus = 0
                ElseIf txtBankCode.Text = "" Then
                    Call MsgBox("Bank code cannot left emtpy.", MsgBoxStyle.Exclamation)
                    CurrentPage = 4
                    PreviousPage = 3
                    BankDetailFocus = 1
                ElseIf txtChequeNo.Text = "" Then
                    Call MsgBox("Cheque number cannot left emtpy.", MsgBoxStyle.Exclamation)
                    CurrentPage = 4
                    PreviousPage = 3
                    BankDetailFocus = 4
                Else
                    'Check for bank code duplication
                    Dim TmpCnt As Integer
                    ' Compares the current code only with the banks before it; for the first bank
                    ' the range 0 to -1 is empty and nothing is checked. Exit Sub leaves
                    ' CurrentPage at 4, so the same bank is shown again.
                    For TmpCnt = 0 To CurrBank - 2
                        If BankDetails(TmpCnt, 1) = BankDetails(CurrBank - 1, 1) Then
                            Call MsgBox("Bank Code already exist. Please re-type again.", MsgBoxStyle.Exclamation, "Duplication of Bank Code Error")
                            CurrentPage = 4
                            PreviousPage = 3
                            BankDetailFocus = 1
                            Exit Sub
                        End If
                    Next

                    'If BankDetails column < txtNoBanks.value then go forward
                    If CurrBank <> txtNoBanks.Value Then
                        ' Not yet the last bank, so CurrBank moves on and page 4 is shown again
                        ' for it. With txtNoBanks at 2, the first Next goes to bank 2; the second
                        ' leaves CurrentPage at 100, and ShowPage calls CreateDatabase.
                        CurrBank += 1
                        CurrentPage = 4
                        PreviousPage = 3
                        BankDetailFocus = 0
                    End If
                End If
            End If
        Else
            ' The label and textboxes follow CurrBank, and focus goes to the box BankDetailFocus
            ' names; values other than 0, 1 and 4 focus nothing.
            lblBankNo.Text = "Bank no " + CurrBank.ToString + " of " + txtNoBanks.Value.ToString
            Call RetrieveBank(CurrBank - 1)
            Select Case BankDetailFocus
                Case 0
                    txtBankName.Focus()
                Case 1
                    txtBankCode.Focus()
                Case 4
                    txtChequeNo.Focus()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Copies the five bank textboxes into row Index of BankDetails; RetrieveBank reverses it with
    ''' the same column order.
    ''' </summary>
    Private Sub SaveBank(ByVal Index As Integer)
        BankDetails(Index, 0) = txtBankName.Text
        BankDetails(Index, 1) = txtBankCode.Text
        BankDetails(Index, 2) = txtBranch.Text
        BankDetails(Index, 3) = txtAccNo.Text
        BankDetails(Index, 4) = txtChequeNo.Text
    End Sub
    Private Sub RetrieveBank(ByVal Index As Integer)
        txtBankName.Text = BankDetails(Index, 0)
        txtBankCode.Text = BankDetails(Index, 1)
        txtBranch.Text = BankDetails(Index, 2)
        txtAccNo.Text = BankDetails(Index, 3)
        txtChequeNo.Text = BankDetails(Index, 4)
    End Sub
    ''' <summary>
    ''' Runs when the finish page is shown. It settles the logo file, updates the company row by
    ''' CompID, inserts each bank held in BankDetails when none existed at load, then writes
    ''' registry values. Any error jumps to Hell, which reports the error number and rolls back.
    ''' </summary>
    Private Sub CreateDatabase()
        On Error GoTo Hell
        Cursor.Current = Cursors.WaitCursor

        Dim TmpCnt As Integer
        Dim ReadReq As Microsoft.Win32.RegistryKey ' Read the registry
        Dim writeb As System.IO.StreamWriter

        'Copy the file
        'Checks the file existance and handle properly.
        If strCoLogoDir <> strCoLogoDirTemp Then
            ' The logo changed: the previous copy is deleted, and a new choice is copied into the
            ' application folder under its own file name, overwriting any file of that name, while
            ' an empty choice stores an empty path. VB string comparison treats an unset
            ' strCoLogoDirTemp as equal to an empty string, so a new company with no logo skips
            ' this block.
            If strCoLogoDir <> "" Then
                'delete the current file.
                If File.Exists(strCoLogoDir) Then
                    File.Delete(strCoLogoDir)
                End If
            End If

            If strCoLogoDirTemp <> "" Then
                ' For example C:\Pics\logo.png becomes logo.png under Application.StartupPath.
                strCoLogoDir = Application.StartupPath + "\" + Path.GetFileName(strCoLogoDirTemp)
                File.Copy(strCoLogoDirTemp, strCoLogoDir, True)
            Else
                strCoLogoDir = ""
            End If
        End If

        'Save to database.
        With ChequeDB
            .BeginTrans()


            ' The company update is committed on its own before the bank inserts, so a later
            ' failure leaves it saved; CompID is joined into the SQL while the text fields go
            ' through parameters.
            ExecuteSql("UPDATE CoDetails SET CoName = ?, CoAddress = ?, CoTel = ?, CoFax = ?, CoEmail = ?, LogoDir = ? WHERE ID = " & CompID, txtCoName.Text, txtCoAddress.Text, txtCoTel.Text, txtCoFax.Text, txtCoEmail.Text, strCoLogoDir)
            .CommitTrans()

            If Not GotBankData Then
                ' Covers banks 0 to txtNoBanks - 1, one transaction each. The five parameters bind
                ' in placeholder order to name, code, account number (column 3), branch (column 2)
                ' and cheque number as ChequeRunNo; BankAdd and all layout columns get fixed
                ' defaults written into the SQL.
                For TmpCnt = 0 To txtNoBanks.Value - 1
                    .BeginTrans()
                    ExecuteSql("INSERT INTO BankDetails (BankName, BankCode, AccNo, Branch, BankAdd, ChequeRunNo, Notes, AmountLanguage, ChequeImgPath, PrinterName, Orientation, ChequeWidth, ChequeHeight, ChequeTop, ChequeLeft, DateType, DateLeft, DateTop, DateWidth, DateFont, DateFontSize, DateFontStyle, RecipientLeft, RecipientTop, RecipientWidth, RecipientFont, RecipientFontSize, RecipientFontStyle, AmountLeft, AmountTop, AmountWidth, AmountFont, AmountFontsize, AmountFontStyle, Word1Left, Word1Top, Word1Width, Word1Font, Word1FontSize, Word1FontStyle, Word2Left, Word2Top, Word2Width, Word2Font, Word2FontSize, Word2FontStyle, SDateD1Left, SDateD1Top, SDateD1Width, SDateD2Left, SDateD2Top, SDateD2Width, SDateM1Left, SDateM1Top, SDateM1Width, SDateM2Left, SDateM2Top, SDateM2Width, SDateY1Left, SDateY1Top, SDateY1Width, SDateY2Left, SDateY2Top, SDateY2Width, SDateY3Left, SDateY3Top, SDateY3Width, SDateY4Left, SDateY4Top, SDateY4Width, SDateFont, SDateFontSize, SDateFontStyle, PrintMemo, MemoLeft, MemoTop, MemoWidth, MemoFont, MemoFontSize, MemoFontStyle, SecureStyle, SecureChar) VALUES (?, ?, ?, ?, " & Chr(34) & Chr(34) & ", ?, " & Chr(34) & Chr(34) & ", " & Chr(34) & "English" & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & "[Default]" & Chr(34) & ", " & 1 & ", " & 11520 & ", " & 5760 & ", " & 0 & ", " & 0 & ", " & 0 & ", " & 6360 & ", " & 360 & ", " & 1575 & ", " & Chr(34) & "Arial" & Chr(34) & ", " & 9 & ", " & 0 & ", " & 600 & ", " & 1440 & ", " & 4695 & ", " & Chr(34) & "Arial" & Chr(34) & ", " & 9 & ", " & 0 & ", " & 6240 & ", " & 1800 & ", " & 1695 & ", " & Chr(34) & "Arial" & Chr(34) & ", " & 9 & ", " & 0 & ", " & 720 & ", " & 1920 & ", " & 5295 & ", " & Chr(34) & "Arial" & Chr(34) & ", " & 9 & ", " & 0 & ", " & 240 & ", " & 2400 & ", " & 5655 & ", " & Chr(34) & "Arial" & Chr(34) & ", " & 9 & ", " & 0 & ", " & 6360 & ", " & 360 & ", " & 255 & ", " & 6600 & ", " & 360 & ", " & 305 & ", " & 6935 & ", " & 360 & ", " & 305 & ", " & 7240 & ", " & 360 & ", " & 305 & ", " & 7545 & ", " & 360 & ", " & 305 & ", " & 7850 & ", " & 360 & ", " & 305 & ", " & 8155 & ", " & 360 & ", " & 305 & ", " & 8460 & ", " & 360 & ", " & 305 & ", " & Chr(34) & "Arial" & Chr(34) & ", " & 9 & ", " & 0 & ", " & "FALSE" & ", " & 240 & ", " & 2880 & ", " & 5655 & ", " & Chr(34) & "Arial" & Chr(34) & ", " & 9 & ", " & 0 & ", " & 0 & ", " & Chr(34) & "*" & Chr(34) & ")", BankDetails(TmpCnt, 0), BankDetails(TmpCnt, 1), BankDetails(TmpCnt, 3), BankDetails(TmpCnt, 2), BankDetails(TmpCnt, 4))
                    .CommitTrans()
                Next
            End If
        End With

        ' Opens a machine-wide key for writing; when it cannot be opened the method ends here,
        ' after the database work is committed.
        ReadReq = My.Computer.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2", True)
        If ReadReq Is Nothing Then Exit Sub

        'Register this user
        ReadReq.SetValue("App", 0)

        'Create license for this user.
        If String.IsNullOrEmpty(ReadReq.GetValue("Cached Resource")) And String.IsNullOrEmpty(ReadReq.GetValue("Cached Code")) And Not File.Exists(GetWinDir() + "\ecconfig.dll") Then
            ' These two values and the file in the folder GetWinDir returns are written only when
            ' all three are absent, so a later run finds them and leaves them as they are.
            ReadReq.SetValue("Cached Resource", ConvertDate(Format(Today, "ddMMyyyy").ToString, True))
            ReadReq.SetValue("Cached Code", "F")

            'Create the file
            writeb = File.CreateText(GetWinDir() + "\ecconfig.dll")
            ' Writes one line: two AnjuanRang results joined by a semicolon, built from today's
            ' date in ddMMyyyy form and from "0".
            writeb.WriteLine(AnjuanRang(Format(Today, "ddMMyyyy"), 3, True) + ";" + AnjuanRang("0", 5, True))
            writeb.Close()
        End If
        Exit Sub
Hell:
        ' The message gives only the error number and a fixed text.
        Call MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & "Creating Database.", MsgBoxStyle.Exclamation)
        ' Undoes the failed statement's transaction; with none open the rollback's own error is
        ' passed over.
        On Error GoTo -1
        On Error Resume Next
        ChequeDB.RollbackTrans()
    End Sub
    ''' <summary>
    ''' Offers to import from an older .mdb database in the Program Files folder: names from its
    ''' Company table become Recipients rows, its first Settings row goes to the per-user registry
    ''' and sets txtCoName, and its BankCheque rows become BankDetails rows. Load calls it only when
    ''' CoDetails is empty and inserts the company row afterwards. Nothing is imported when the file
    ''' is missing or the user answers No.
    ''' </summary>
    Private Sub CheckOldVersion()
        On Error GoTo Hell
        'old microsoft access vesion. need to import the data if required.
        'btw this version of old database runs on ADODB

        ' Check if the software is installed in folder <Program Files>\ezyCheque Lite
        Dim strOldPath As String
        Dim OldChequeDB As Connection
        strOldPath = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\ezyCheque Lite\chequedb.mdb"
        If My.Computer.FileSystem.FileExists(strOldPath) Then
            'Ask if user wants to import data from the older database
            If MsgBox("A previous version of ezyCheque is installed in this computer. Do you want to import the data from the previous version?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                'Access the old database
                Dim AmountLanguage As String
                Dim ImportUrNotes As String
                Dim PrintOrientation As Integer

                ' The old file is opened on a separate connection through the Jet OLE DB provider;
                ' reads use it while all writes go to ChequeDB.
                OldChequeDB = New Connection
                'Provides the ability to access database previously made in Access 97
                With OldChequeDB
                    .Provider = "microsoft.jet.oledb.4.0;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
                    .ConnectionString = "data source=" & strOldPath
                    .Open("", "", "", ConnectOptionEnum.adConnectUnspecified)
                End With

                'Import everything without any comments
                Dim TmpCnt As Integer

                Dim OldPayees, OldRecords As Recordset

                'Insert the data in the list
                ChequeDB.BeginTrans()
                ' All recipient inserts share one transaction, committed after the whole table is
                ' read; only the name is copied and the other columns get empty strings.
                OldPayees = New Recordset
                OldPayees.Open("SELECT * FROM Company", OldChequeDB, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                While Not OldPayees.EOF
                    ExecuteSql("INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES (?, " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ")", OldPayees.Fields("Name").Value)
                    OldPayees.MoveNext()
                End While
                ChequeDB.CommitTrans()
                OldPayees.Close()
                OldPayees = Nothing

                OldRecords = New Recordset
                OldRecords.Open("SELECT * FROM Settings", OldChequeDB, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                ' Only the first Settings row is read.
                If Not OldRecords.EOF Then
                    ' Insert settings in registry
                    Dim WriteReq As Microsoft.Win32.RegistryKey ' Write to the registry
                    WriteReq = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)
                    ' The Settings key is created when missing and reopened for writing, so the
                    ' writes below have a key to go into.
                    If WriteReq Is Nothing Then
                        My.Computer.Registry.CurrentUser.CreateSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings")
                        WriteReq = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)
                    End If
                    'DateFormat from dd/mm/yyyy to dd/MM/yyyy
                    WriteReq.SetValue("DateFormat", Replace(OldRecords.Fields("DateFormat").Value, "m", "M"))
                    WriteReq.SetValue("WordCase", OldRecords.Fields("WordCase").Value)
                    WriteReq.SetValue("ClearFields", OldRecords.Fields("ClearData").Value)
                    WriteReq.SetValue("AlertUser", OldRecords.Fields("AlertUser").Value)
                    ' The registered user's name becomes the company name that Load then inserts.
                    txtCoName.Text = OldRecords.Fields("RegisterUser").Value
                End If
                OldRecords.Close()
                OldRecords = Nothing

                TmpCnt = 0
                ImportUrNotes = ""
                OldRecords = New Recordset
                OldRecords.Open("SELECT * FROM BankCheque", OldChequeDB, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                ChequeDB.BeginTrans()
                ' Copies at most eleven rows in one transaction, counted by TmpCnt for the summary
                ' below. Twelve text values go through parameters (name, code, account, address,
                ' notes, printer and six fonts) while numeric positions are joined from the old
                ' row; Branch is left empty, ChequeRunNo starts at 100000 and ChequeImgPath gets
                ' ImportUrNotes, still empty here.
                While (Not OldRecords.EOF) And (TmpCnt < 11)
                    'Change or reset all the variables with real data.

                    'Change the orientation to correct values.
                    If OldRecords.Fields("Orientation").Value = "L" Then
                        ' An old orientation of "L" maps to 1 and anything else to 0.
                        PrintOrientation = 1
                    Else
                        PrintOrientation = 0
                    End If
                    'Change amount language from integer to string
                    If OldRecords.Fields("AmountLanguage").Value = 1 Then
                        ' An old language code of 1 maps to "English" and any other value to the
                        ' second language string.
                        AmountLanguage = "English"
                    Else
                        AmountLanguage = "B. Malaysia"
                    End If

                    'Comment: Parameter ChequeImgPath = filename only.
                    'Parameter "Notes" can be use to show warning to user. Will be shown to user when open the newer version.
                    'Insert new format Into BankDetails.
                    'For Ease of everyone. Width should get from parameter Recordset "ChequeW".
                    'Do Not Insert Message passing.
                    ExecuteSql("INSERT INTO BankDetails (BankName, BankCode, AccNo, Branch, BankAdd, ChequeRunNo, Notes, AmountLanguage, ChequeImgPath, PrinterName, Orientation, ChequeWidth, ChequeHeight, ChequeTop, ChequeLeft, DateType, DateLeft, DateTop, DateWidth, DateFont, DateFontSize, DateFontStyle, RecipientLeft, RecipientTop, RecipientWidth, RecipientFont, RecipientFontSize, RecipientFontStyle, AmountLeft, AmountTop, AmountWidth, AmountFont, AmountFontSize, AmountFontStyle, Word1Left, Word1Top, Word1Width, Word1Font, Word1FontSize, Word1FontStyle, Word2Left, Word2Top, Word2Width, Word2Font, Word2FontSize, Word2FontStyle, SDateD1Left, SDateD1Top, SDateD1Width, SDateD2Left, SDateD2Top, SDateD2Width, SDateM1Left, SDateM1Top, SDateM1Width, SDateM2Left, SDateM2Top, SDateM2Width, SDateY1Left, SDateY1Top, SDateY1Width, SDateY2Left, SDateY2Top, SDateY2Width, SDateY3Left, SDateY3Top, SDateY3Width, SDateY4Left, SDateY4Top, SDateY4Width, SDateFont, SDateFontSize, SDateFontStyle, PrintMemo, MemoLeft, MemoTop, MemoWidth, MemoFont, MemoFontSize, MemoFontStyle, SecureStyle, SecureChar) VALUES (?, ?, ?, " & Chr(34) & Chr(34) & ", ?, " & Chr(34) & "100000" & Chr(34) & ", ?, " & Chr(34) & AmountLanguage & Chr(34) & ", " & Chr(34) & ImportUrNotes & Chr(34) & ", ?, " & PrintOrientation & ", " & OldRecords.Fields("ChequeWidth").Value & ", " & OldRecords.Fields("ChequeHeight").Value & ", " & OldRecords.Fields("ChequeTop").Value & ", " & OldRecords.Fields("ChequeLeft").Value & ", " & OldRecords.Fields("DateType").Value & ", " & OldRecords.Fields("DateLeft").Value & ", " & OldRecords.Fields("DateTop").Value & ", " & OldRecords.Fields("DateWidth").Value & ", ?, " & OldRecords.Fields("DateFontSize").Value & ", " & OldRecords.Fields("DateFontStyle").Value & ", " & OldRecords.Fields("RecipientLeft").Value & ", " & OldRecords.Fields("RecipientTop").Value & ", " & OldRecords.Fields("RecipientWidth").Value & ", ?, " & OldRecords.Fields("RecipientFontSize").Value & ", " & OldRecords.Fields("RecipientFontStyle").Value & ", " & OldRecords.Fields("AmountLeft").Value & ", " & OldRecords.Fields("AmountTop").Value & ", " & OldRecords.Fields("AmountWidth").Value & ", ?, " & OldRecords.Fields("AmountFontSize").Value & ", " & OldRecords.Fields("AmountFontStyle").Value & ", " & OldRecords.Fields("Word1Left").Value & ", " & OldRecords.Fields("Word1Top").Value & ", " & OldRecords.Fields("Word1Width").Value & ", ?, " & OldRecords.Fields("Word1FontSize").Value & ", " & OldRecords.Fields("Word1FontStyle").Value & ", " & OldRecords.Fields("Word2Left").Value & ", " & OldRecords.Fields("Word2Top").Value & ", " & OldRecords.Fields("Word2Width").Value & ", ?, " & OldRecords.Fields("Word2FontSize").Value & ", " & OldRecords.Fields("Word2FontStyle").Value & ", " & OldRecords.Fields("SDateD1Left").Value & ", " & OldRecords.Fields("SDateD1Top").Value & ", " & OldRecords.Fields("SDateD1Width").Value & ", " & OldRecords.Fields("SDateD2Left").Value & ", " & OldRecords.Fields("SDateD2Top").Value & ", " & OldRecords.Fields("SDateD2Width").Value & ", " & OldRecords.Fields("SDateM1Left").Value & ", " & OldRecords.Fields("SDateM1Top").Value & ", " & OldRecords.Fields("SDateM1Width").Value & ", " & OldRecords.Fields("SDateM2Left").Value & ", " & OldRecords.Fields("SDateM2Top").Value & ", " & OldRecords.Fields("SDateM2Width").Value & ", " & OldRecords.Fields("SDateY1Left").Value & ", " & OldRecords.Fields("SDateY1Top").Value & ", " & OldRecords.Fields("SDateY1Width").Value & ", " & OldRecords.Fields("SDateY2Left").Value & ", " & OldRecords.Fields("SDateY2Top").Value & ", " & OldRecords.Fields("SDateY2Width").Value & ", " & OldRecords.Fields("SDateY3Left").Value & ", " & OldRecords.Fields("SDateY3Top").Value & ", " & OldRecords.Fields("SDateY3Width").Value & ", " & OldRecords.Fields("SDateY4Left").Value & ", " & OldRecords.Fields("SDateY4Top").Value & ", " & OldRecords.Fields("SDateY4Width").Value & ", ?, " & OldRecords.Fields("SDateFontSize").Value & ", " & OldRecords.Fields("SDateFontStyle").Value & ", " & "FALSE" & ", " & "240" & ", " & "3675" & ", " & "6045" & ", " & Chr(34) & "Arial" & Chr(34) & ", " & "10" & ", " & "0" & ", " & "0" & ", " & Chr(34) & "*" & Chr(34) & ")", OldRecords.Fields("BankName").Value, OldRecords.Fields("BankCode").Value, OldRecords.Fields("AccNo").Value, OldRecords.Fields("BankAdd").Value, OldRecords.Fields("Notes").Value, OldRecords.Fields("PrinterName").Value, OldRecords.Fields("DateFont").Value, OldRecords.Fields("RecipientFont").Value, OldRecords.Fields("AmountFont").Value, OldRecords.Fields("Word1Font").Value, OldRecords.Fields("Word2Font").Value, OldRecords.Fields("SDateFont").Value)
                    OldRecords.MoveNext()
                    TmpCnt += 1
                End While
                ChequeDB.CommitTrans()

                ImportUrNotes = ""

                'Check if the banks imported is more than 2
                If TmpCnt > 2 Then
                    ' More than two copied rows add a trial-version note, and rows left unread add
                    ' a second one. For example with 12 old banks, 11 are copied, the recordset is
                    ' not at EOF, and both notes appear.
                    ImportUrNotes = vbCrLf + "- Please note that Trial Version can only view 2 banks' record." + vbCrLf + "Please purchase the Full Version to enable all."
                    If Not OldRecords.EOF Then
                        ImportUrNotes += vbCrLf + "- Not all bank's record are imported due to new version limitation of 10 banks per license."
                    End If
                End If

                Call MsgBox("Total banks record(s) imported: " & TmpCnt & ImportUrNotes, MsgBoxStyle.Exclamation)

                'Close the other database
                OldRecords.Close()
                OldRecords = Nothing

                OldChequeDB.Close()
                OldChequeDB = Nothing
                Cursor.Current = Cursors.Default
            End If
        End If
        Exit Sub
Hell:
        ' The handler shows only a fixed message.
        Call MsgBox("Error")
        ' Undoes the failed part's transaction and closes the old database; what is not open is
        ' passed over.
        On Error GoTo -1
        On Error Resume Next
        ChequeDB.RollbackTrans()
        OldChequeDB.Close()
    End Sub
End Class
