''' <summary>
''' Drives the main cheque-writing window. On load it reads company details, up to two banks and the
''' recipient list from the ChequeDB connection, and restores settings from the current user's
''' registry key; on close it writes those settings back. Choosing a bank loads its cheque run
''' number and memo setting, and Write Cheque validates the fields and opens the print preview,
''' after which FinalizeCheque stores a new recipient, advances the bank's run number and updates
''' the usage counters. LoadEverything gates the bank combo's change handler while its items are
''' rebuilt, and ChequeType tells FinalizeCheque which kind of run has finished.
''' </summary>
Public Class frmMain
    'PUBLIC VARIABLES
    Public LoadEverything As Boolean
    ''' <summary>
    ''' Option flags restored by SetComboBoxIndex and saved in frmMain_FormClosing; PrintDate and
    ''' EnableChequeNo are pushed to the controls by SetEnable.
    ''' </summary>
    Public PrintDate, EnableChequeNo, ClearFields, AlertUser, ShowChequeImage, ShowGridLine As Boolean
    ''' <summary>
    ''' ChequeRunNo holds the last used cheque number for the selected bank as text, and the next
    ''' number shown is this value plus one.
    ''' </summary>
    Public BankCode, ChequeRunNo, DateFormat, WordCase As String
    Public BankID As Long
    ''' <summary>
    ''' Compared only against M_CM in frmMain_Load; any other value selects the inch scale.
    ''' </summary>
    Public chequeMeasurement As Integer
    Public ChequeType As Integer

    Public Const M_CM As Integer = 1
    Public Const M_INCHES As Integer = 2

    ''' <summary>
    ''' Values for ChequeType; FinalizeCheque runs its full save path only for WRITE_NEW_CHEQUE and
    ''' otherwise just resets ChequeType to it.
    ''' </summary>
    Public Const WRITE_NEW_CHEQUE = 1
    Public Const PRINT_DATE = 2

    ''' <summary>
    ''' Writes every setting under the same key that SetComboBoxIndex reads, so a saved value and
    ''' its default there must stay in step; on error it only shows a message and the form still
    ''' closes.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Save settings
        On Error GoTo ERROR_EXIT

        Dim rk As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)
        'Check Setting Key
        If rk Is Nothing Then
            ' CreateSubKey's result is not kept, so the key is reopened with write access before
            ' any value is set.
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings")
            rk = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings", True)
        End If

        ' Boolean settings are stored as their text form and are turned back into Booleans by the
        ' implicit conversion when they are read at load.
        rk.SetValue("CurrBank", Me.cboBanks.SelectedIndex)
        rk.SetValue("DateFormat", DateFormat)
        rk.SetValue("FirstDayOfWeek", General.FirstDayOfWeek)
        rk.SetValue("WordCase", WordCase)
        rk.SetValue("chequeMeasurement", chequeMeasurement)
        rk.SetValue("ShowChequeImage", ShowChequeImage)
        rk.SetValue("ShowGridLine", ShowGridLine)
        rk.SetValue("EnableChequeNo", EnableChequeNo)
        rk.SetValue("ClearFields", ClearFields)
        rk.SetValue("AlertUser", AlertUser)
        Exit Sub

ERROR_EXIT:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Closing Application", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' The order matters: LoadBanksComboBox must fill the combo before SetComboBoxIndex selects the
    ''' saved bank, and SetEnable must run after the settings are loaded because it applies
    ''' DateFormat and EnableChequeNo.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ValidateSW()
        ' Gives the first ValidateSW repeat a random delay of up to 100000 milliseconds;
        ' Timer1_Tick picks each later interval.
        Timer1.Interval = Int(Rnd() * 100000)
        Timer1.Start()
        Me.PrintDate = True
        ' Only a starting value; SetComboBoxIndex replaces it with the saved setting.
        Me.EnableChequeNo = False
        Me.Retrieve_Co_Details()
        Me.LoadBanksComboBox()
        Call SetComboBoxIndex()

        If Me.chequeMeasurement = M_CM Then
            ' Twips per unit: about 567 twips make a centimetre and 1440 make an inch.
            MScale = 567
        Else
            MScale = 1440
        End If

        Me.LoadRecipient()
        Me.ChequeType = WRITE_NEW_CHEQUE
        Me.SetEnable()

        ' Timer2 delays the first-run prompt until its first tick, so it appears after the form
        ' has loaded rather than during Load.
        If FirstTime = True Then Timer2.Start() Else Timer2.Stop()
    End Sub

    Private Sub btnBanksSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBanksSetup.Click
        Call frmBankSetup.ShowDialog()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        frmOptions.ShowDialog()
    End Sub

    Private Sub btnRecipients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecipients.Click
        MsgBox("Not available for trial version." & vbCrLf & "This section allow you to add, edit and delete payee name.", MsgBoxStyle.Information)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub btnWriteCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteCheque.Click
        ' CheckUsage decides whether a cheque may be written at all; when it does not return True,
        ' nothing further happens.
        If Not CheckUsage() = True Then
            Exit Sub
        End If

        ' "[No data]" is the placeholder that LoadBanksComboBox adds when the bank table is empty.
        If Not (cboBanks.Text = "[No data]" Or cboBanks.Text = "") Then
            ' Writing is allowed only while the recipient list holds at most 20 names.
            If cboRecipient.Items.Count < 21 Then
                'Proceed
                CheckFields(WRITE_NEW_CHEQUE)
            Else
                MsgBox("Maximum number of recipients reached. Unable to proceed.", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("Unable to perform operation. No bank data found.", MsgBoxStyle.Exclamation)
        End If
    End Sub


    Private Sub btnPrintDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDate.Click
        If Not (cboBanks.Text = "[No data]" Or cboBanks.Text = "") Then
            MsgBox("Not available for trial version." & vbCrLf & "This section allow you to print date only.", MsgBoxStyle.Information)
        Else
            MsgBox("Unable to perform operation. No bank data found.", MsgBoxStyle.Exclamation)
        End If
    End Sub


    Private Sub cboBanks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBanks.SelectedIndexChanged
        ' Runs only after LoadBanksComboBox has finished, so the selection it sets at the end, or
        ' the one SetComboBoxIndex restores, loads that bank's cheque details.
        If Me.LoadEverything Then
            Call LoadAllCheques()
        End If
    End Sub

    Private Sub chkPrintDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintDate.CheckedChanged
        If chkPrintDate.Checked = True Then
            dpDate.Enabled = True
        Else
            dpDate.Enabled = False
            ' Unticking also resets the picker to today, so a later tick starts from the current
            ' date.
            dpDate.Value = Today
        End If
    End Sub

    ''' <summary>
    ''' Normalises whatever was typed, e.g. "$1234.5" becomes "1234.5" and then "1,234.50".
    ''' </summary>
    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        txtAmount.Text = GetNumberOnly(Me.txtAmount.Text)
        Me.txtAmount.Text = ConvertToCurrency(Me.txtAmount.Text)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Interval = Rnd(999999) * 200000
        Timer1.Stop()
        Call ValidateSW()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Returns False when the table is empty, or when an error sends control to ERROR_EXIT, because
    ''' the function then ends without setting a value.
    ''' </summary>
    Public Function Retrieve_Co_Details() As Boolean
        On Error GoTo ERROR_EXIT

        'PURPOSE:   Retrieves company name and logo from database
        Dim rs As New ADODB.Recordset
        Dim LogoDir As String

        With rs
            .Open("SELECT * FROM CoDetails", ChequeDB, ADODB.CursorTypeEnum.adOpenStatic)
            If .EOF Then
                MsgBox("Error - no data in Company Details database")
                .Close()
                Return False
            End If

            Me.lblCoName.Text = .Fields("CoName").Value
            LogoDir = .Fields("LogoDir").Value

            ' When the logo loads, the name label is placed 8 pixels right of it; otherwise the
            ' label takes the logo's position, and the bank combo and setup button are lined up
            ' with the label in both cases.
            If InsertLogo(LogoDir, picLogo) = True Then
                picLogo.Visible = True
                lblCoName.Left = picLogo.Left + picLogo.Width + 8
            Else
                lblCoName.Left = picLogo.Left
                picLogo.Visible = False
            End If


            cboBanks.Left = lblCoName.Left
            btnBanksSetup.Left = cboBanks.Left + cboBanks.Width + 6
            .Close()
        End With
        Return True

ERROR_EXIT:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Opening Company Details", MsgBoxStyle.Exclamation)
    End Function

    ''' <summary>
    ''' Loads all settings from the registry, or uses fixed defaults when the key is missing.
    ''' Setting cboBanks.SelectedIndex fires the change handler, which loads that bank's cheque
    ''' details.
    ''' </summary>
    Private Sub SetComboBoxIndex()
        On Error GoTo ERROR_EXIT


        'Get Settings
        Dim rk As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\Settings")

        If rk Is Nothing Then
            Me.cboBanks.SelectedIndex = 0
            DateFormat = "dd MMM yyyy"
            General.FirstDayOfWeek = 0
            WordCase = "UPPER CASE"
            chequeMeasurement = M_CM
            ShowChequeImage = True
            ShowGridLine = False
            EnableChequeNo = False
            ClearFields = True
            AlertUser = True
        Else
            ' Each GetValue default matches the value used above when the whole key is missing.
            DateFormat = rk.GetValue("DateFormat", "dd MMM yyyy")
            General.FirstDayOfWeek = rk.GetValue("FirstDayOfWeek", 0)
            WordCase = rk.GetValue("WordCase", "UPPER CASE")
            chequeMeasurement = rk.GetValue("chequeMeasurement", M_CM)
            ShowChequeImage = rk.GetValue("ShowChequeImage", True)
            ShowGridLine = rk.GetValue("ShowGridLine", False)
            EnableChequeNo = rk.GetValue("EnableChequeNo", False)
            ClearFields = rk.GetValue("ClearFields", True)
            AlertUser = rk.GetValue("AlertUser", True)
            'Bank Index
            Me.cboBanks.SelectedIndex = rk.GetValue("CurrBank", 0)
        End If
        Exit Sub

ERROR_EXIT:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Setting Index", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Looks up the selected bank's row by code through a parameterised query. If no row matches,
    ''' reading the fields fails and the handler closes the recordset and shows the error.
    ''' </summary>
    Private Sub LoadAllCheques()
        On Error GoTo ERROR_EXIT


        'PURPOSE:  Loads the cheque run no, bank ID and memo setting of the selected bank.
        Dim rs As New ADODB.Recordset

        BankCode = General.GetBankCode(Me.cboBanks.Text)  'Get bank code

        With rs
            'Get chequerun no and BankID
            If .State = 1 Then .Close()
            .Open(NewCommand("SELECT ChequeRunNo, ID, PrintMemo FROM BankDetails WHERE BankCode = ?", Me.BankCode), , ADODB.CursorTypeEnum.adOpenStatic)
            Me.ChequeRunNo = .Fields("ChequeRunNo").Value
            Me.BankID = .Fields("ID").Value
            ' The bank's PrintMemo column decides whether the memo box can be edited.
            Me.txtMemo.Enabled = .Fields("PrintMemo").Value
            .Close()
        End With
        rs = Nothing

        If Not Me.ChequeRunNo = "" Then
            ' Shows the next cheque number, e.g. a stored run number "1005" shows 1006.
            Me.txtChequeNo.Text = CDbl(Me.ChequeRunNo) + 1
        End If
        Exit Sub

ERROR_EXIT:
        If Not rs Is Nothing AndAlso rs.State = 1 Then rs.Close()
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Loading Bank", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Keeps only the digits 0 to 9 and full stops, so "$1,234.5a" becomes "1234.5". Every full
    ''' stop is kept, and ConvertToCurrency then uses only the text before the second one.
    ''' </summary>
    Private Function GetNumberOnly(ByVal strText As String) As String
        On Error GoTo ERROR_EXIT


        Dim varChrCode As Integer
        Dim varChar As String
        Dim i As Integer

        Dim intLenCurr As Integer
        Dim varFinal As String = ""

        intLenCurr = Len(strText)

        For i = 1 To intLenCurr
            varChar = Mid(strText, i, 1)
            varChrCode = Asc(varChar)
            If (varChrCode > 47 And varChrCode < 58) Or (varChrCode = 46) Then
                varFinal = varFinal & varChar
            End If
        Next

        Return varFinal

ERROR_EXIT:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Application.ProductName & "Error (" & Err.Number & ")")
    End Function

    ''' <summary>
    ''' Groups whole units in threes and pads or cuts the cents to two digits. Example "1234567.5":
    ''' the last three digits "567" go first, "1234" leaves "234,567", the remaining "1" gives
    ''' "1,234,567", and one cent digit becomes "50", giving "1,234,567.50".
    ''' </summary>
    Private Function ConvertToCurrency(ByVal strText As String) As String
        Dim strCurr() As String
        Dim result As String
        Dim intLenCurr As Integer
        If strText = "" Then
            ConvertToCurrency = ""
            Exit Function
        End If

        'Check if got cents
        strCurr = Split(strText, ".")
        intLenCurr = Len(strCurr(0))

        ' Up to three whole digits need no separator.
        If intLenCurr < 4 Then
            result = strCurr(0)
        Else
            result = Mid(strCurr(0), intLenCurr - 2)
            strCurr(0) = Mid(strCurr(0), 1, intLenCurr - 3)

            intLenCurr = Len(strCurr(0))

            Do While strCurr(0) <> ""
                If intLenCurr > 3 Then
                    result = Mid(strCurr(0), intLenCurr - 2) & "," & result
                    strCurr(0) = Mid(strCurr(0), 1, intLenCurr - 3)
                    intLenCurr = Len(strCurr(0))
                Else
                    result = strCurr(0) & "," & result
                    strCurr(0) = ""
                End If
            Loop

        End If

        ' A single cent digit gets a zero appended, longer cent parts are cut to two digits, and
        ' no decimal part at all gives ".00".
        If strCurr.Length > 1 Then
            intLenCurr = Len(strCurr(1))
            If intLenCurr = 1 Then
                result = result & "." & strCurr(1) & "0"
            Else
                result = result & "." & Mid(strCurr(1), 1, 2)
            End If
        Else
            result = result & ".00"
        End If


        ConvertToCurrency = result
    End Function

    ''' <summary>
    ''' Stops at the first failed check and moves focus to the field at fault; only when every check
    ''' passes does it open the print preview.
    ''' </summary>
    Private Sub CheckFields(ByVal intCheckType As Integer)
        Dim fOK As Integer
        'PURPOSE: Checks if the data entered in the fields has any errors. If no errors,
        'process continues. Otherwise, program will exit the function.

        fOK = 1     'Error Status -> 0 = error found, 1 = no error
        ' Moving focus away from the amount box fires its LostFocus handler, so the amount is
        ' reformatted before it is checked below.
        btnWriteCheque.Focus()

        'Check whether date is later than today's date if it is set to print
        If chkPrintDate.Checked = True Then
            ' A negative day difference means the chosen date is before today, and the user must
            ' confirm it with Yes.
            If DateDiff(DateInterval.Day, Today, DateValue(Me.dpDate.Value)) < 0 Then
                If MsgBox("Cheque date is set earlier than today. Continue anyway?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    fOK = 0
                    Me.dpDate.Focus()
                End If
            End If
        End If

        If fOK = 1 Then
            ' An empty payee is rejected only when the AlertUser option is on.
            If AlertUser And cboRecipient.Text = "" Then
                MsgBox("No emtpy Pay To field is allowed.", MsgBoxStyle.Exclamation, "Error")
                cboRecipient.Focus()
                Exit Sub
            End If
            If dpDate.Value.ToString = "" Then
                Exit Sub
            End If
            If txtAmount.Text = "" Then
                MsgBox("No empty Amount field is allowed.", MsgBoxStyle.Exclamation, "Error")
                txtAmount.Focus()
                Exit Sub
            End If
            ' The limit counts the formatted text, commas and decimal part included, so
            ' "999,999,999,999.00" (18 characters) is the largest amount accepted.
            If txtAmount.Text.Length > 18 Then
                MsgBox("Amount can't exceed trillion dollar.", MsgBoxStyle.Exclamation)
                txtAmount.Focus()
                Exit Sub
            End If

            ' FinalizeCheque branches on ChequeType, so it is set before the preview is shown.
            Me.ChequeType = WRITE_NEW_CHEQUE
            Call frmPrintPreview.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Adds at most two banks, each as "code - name"; an empty table gets the "[No data]"
    ''' placeholder, which the button handlers check for.
    ''' </summary>
    Public Sub LoadBanksComboBox()
        On Error GoTo ERROR_EXIT


        'PURPOSE: Loads all banks into the bank combobox.
        Dim rs As New ADODB.Recordset
        Dim x As Integer

        Me.LoadEverything = False   'LoadEverything prevents the form from invoking lots of function calls when form is loaded

        x = 0   'Initialize counter
        Me.cboBanks.Items.Clear()
        With rs
            .Open("SELECT BankName, BankCode FROM BankDetails", ChequeDB, ADODB.CursorTypeEnum.adOpenStatic)

            If .EOF Then
                Me.cboBanks.Items.Add("[No data]")
            Else
                Do While Not .EOF And x < 2
                    Me.cboBanks.Items.Add(.Fields("BankCode").Value & " - " & .Fields("BankName").Value)
                    x = x + 1
                    .MoveNext()
                Loop
            End If
            .Close()
        End With
        rs = Nothing
        Me.LoadEverything = True
        ' Selecting index 0 after LoadEverything is True fires the change handler, so the first
        ' bank's cheque details are loaded immediately.
        Me.cboBanks.SelectedIndex = 0
        Exit Sub

ERROR_EXIT:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Loading Bank Items", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Clears the list first, so calling this again after a recipient is added does not duplicate
    ''' names; names are sorted by the query.
    ''' </summary>
    Public Sub LoadRecipient()
        On Error GoTo ERROR_EXIT

        'PURPOSE:   Loads recipients into combobox.
        Dim rs As New ADODB.Recordset

        Me.cboRecipient.Items.Clear()
        With rs
            .Open("SELECT * FROM Recipients ORDER BY Name", ChequeDB, ADODB.CursorTypeEnum.adOpenStatic)
            Do While Not .EOF
                Me.cboRecipient.Items().Add(.Fields("Name").Value)
                .MoveNext()
            Loop
            .Close()
        End With
        rs = Nothing
        Exit Sub

ERROR_EXIT:
        MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Loading Recipients", MsgBoxStyle.Exclamation)
    End Sub


    ''' <summary>
    ''' DateFormat is applied as the picker's custom format, so it has to be loaded before this
    ''' runs.
    ''' </summary>
    Public Sub SetEnable()
        Me.dpDate.CustomFormat = DateFormat
        Me.dpDate.Format = DateTimePickerFormat.Custom

        Me.chkPrintDate.Checked = Me.PrintDate
        Me.txtChequeNo.Enabled = Me.EnableChequeNo
    End Sub

    ''' <summary>
    ''' For a new cheque, saves the payee, advances the bank's run number and updates the usage
    ''' counters; for any other ChequeType it only resets the type. Field clearing at the end
    ''' depends on the ClearFields option in both cases.
    ''' </summary>
    Public Sub FinalizeCheque()
        Dim rs As New ADODB.Recordset
        Dim lngRecipientID As Long
        Dim reg As Microsoft.Win32.RegistryKey

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If Me.ChequeType = WRITE_NEW_CHEQUE Then
            'PURPOSE:   Saves recipient and cheque run no in database.

            'Check if name exists in database. If not, create a new record.
            If Not Me.cboRecipient.Text = "" Then   'BUGFIX: System creates a blank Recipient field in database. This solves this problem.
                With rs
                    If .State = 1 Then .Close()
                    ' The name lookup and insert are parameterised, so the recipient text goes to
                    ' the database as a value, not as part of the SQL.
                    .Open(NewCommand("SELECT * FROM Recipients WHERE Name = ?", Me.cboRecipient.Text), , ADODB.CursorTypeEnum.adOpenStatic)
                    If .EOF Then
                        ChequeDB.BeginTrans()
                        Try
                            ' Only the name is supplied; each other column gets a pair of
                            ' double-quote characters written into the SQL text.
                            NewCommand("INSERT INTO Recipients (Name, StreetAddress, City, State, ZipCode, Country, TelNo, FaxNo, Email) VALUES (?, " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ", " & Chr(34) & Chr(34) & ")", Me.cboRecipient.Text).Execute()
                            ChequeDB.CommitTrans()
                        Catch
                            ' The failed insert is rolled back and the exception passed on to the
                            ' caller.
                            ChequeDB.RollbackTrans()
                            Throw
                        End Try
                    End If
                    .Close()

                    'Get Recipient ID
                    .Open(NewCommand("SELECT * FROM Recipients WHERE Name = ?", Me.cboRecipient.Text), , ADODB.CursorTypeEnum.adOpenStatic)
                    lngRecipientID = .Fields("ID").Value
                    .Close()
                End With
                rs = Nothing
            End If

            ' Reloads the combo so that a newly saved name appears in it.
            Call LoadRecipient()

            If Not Me.ChequeRunNo = "" Then

                'PURPOSE: Updates the Cheque Run No of the Bank in BankDetails table. This ensures that Cheque Run no is consecutive and maintained.
                'The line below is a "hack" to ensure that chequerun no is not updated incorrectly.

                If IsNumeric(Me.txtChequeNo.Text) AndAlso CDbl(Me.ChequeRunNo) + 1 = CDbl(Me.txtChequeNo.Text) Then
                    ChequeDB.BeginTrans()
                    Try
                        ' BankID is joined into the SQL text, while the new run number is passed
                        ' as a text parameter.
                        NewCommand("UPDATE BankDetails SET ChequeRunNo = ? WHERE ID = " & Me.BankID & "", Me.txtChequeNo.Text).Execute()
                        ChequeDB.CommitTrans()
                    Catch
                        ' A failed update is undone; the print preview reports the error.
                        ChequeDB.RollbackTrans()
                        Throw
                    End Try
                    Me.ChequeRunNo = Me.txtChequeNo.Text
                    Me.txtChequeNo.Text = CDbl(Me.ChequeRunNo) + 1
                Else
                    'User has manually changed the Chequerun, to accomodate.
                    Me.txtChequeNo.Text = CDbl(Me.ChequeRunNo) + 1
                End If
            End If


            'Code for tracking software usage - Cached Update
            reg = My.Computer.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2", True)
            ' Usage is counted only when the machine-wide key already exists and can be opened for
            ' writing; otherwise neither counter is touched.
            If Not reg Is Nothing Then
                CachedCode = CachedCode + 1
                reg.SetValue("Cached Code", ConvertUsage(CachedCode))

                ' The file's first line is split at ";", its first field is kept as it is, and the
                ' second is rewritten from the new CachedCode.
                If System.IO.File.Exists(GetWinDir() & "\ecconfig.dll") Then
                    Dim strTextLine As String()
                    Dim Reader As System.IO.StreamReader = System.IO.File.OpenText(GetWinDir() & "\ecconfig.dll")  'Open Database
                    strTextLine = Split(Reader.ReadLine, ";")

                    Reader.Close()

                    Dim sw As System.IO.StreamWriter = System.IO.File.CreateText(GetWinDir() & "\ecconfig.dll")
                    sw.WriteLine(strTextLine(0) & ";" & AnjuanRang(CachedCode.ToString, 5, True))
                    sw.Close()
                End If
            End If

            'Call validate sw
            Call ValidateSW()
        Else
            ' Any other cheque type is reset, so the next run starts as a new cheque.
            Me.ChequeType = WRITE_NEW_CHEQUE

        End If

        If Me.ClearFields Then
            Me.cboRecipient.Text = ""
            Me.txtAmount.Text = ""
            Me.dpDate.Value = Today
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Appends one input parameter per value, in order, to fill the "?" placeholders from left to
    ''' right. Every value is sent as text, and an empty value still gets a size of 1.
    ''' </summary>
    Private Function NewCommand(ByVal strSQL As String, ByVal ParamArray strValues() As String) As ADODB.Command
        'PURPOSE: Builds a command whose values are passed as parameters.
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = ChequeDB
        cmd.CommandText = strSQL
        For Each strValue As String In strValues
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(strValue), 1), strValue))
        Next
        Return cmd
    End Function


    ''' <summary>
    ''' Runs at most once: FirstTime is cleared and the timer stopped before the prompt, so the Bank
    ''' Setup offer is not shown again.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If FirstTime = True Then    'If it is first time user uses software
            FirstTime = False

            Timer2.Stop()
            If MsgBox("This is your first time using ezyCheque. You must configure the cheque alignment in order to use it. Click OK to configure your cheque alignment in Bank Setup screen.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                frmBankSetup.ShowDialog()
            End If
        End If
    End Sub

    Private Sub imgBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgBuyNow.Click
        ' Hands the buy action to the options form's BuyNowFromExternal.
        frmOptions.BuyNowFromExternal()
    End Sub
End Class
