Imports ADODB

''' <summary>
''' Bank Setup: edits one bank's details and cheque alignment as (setting, value) rows. Alignment
''' settings, the columns whose names end in Left, Top, Width or Height, are stored in twips and
''' shown in the unit chosen in Options, MScale twips to the unit.
''' </summary>
Public Class frmBankSetup
    'IDs of the listed banks, in list order
    Dim BankIDs As New List(Of Long)
    'Settings whose stored value is a number
    Dim NumericSettings As New List(Of String)

    Private Sub frmBankSetup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmBankSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As New Recordset

        If MScale = 567 Then lblUnit.Text = "Alignment in cm" Else lblUnit.Text = "Alignment in inches"

        ' The banks the main form lists: the first two, as "CODE - Name".
        rs.Open("SELECT ID, BankName, BankCode FROM BankDetails", ChequeDB, CursorTypeEnum.adOpenStatic)
        Do While Not rs.EOF And BankIDs.Count < 2
            BankIDs.Add(rs.Fields("ID").Value)
            cboBanks.Items.Add(rs.Fields("BankCode").Value & " - " & rs.Fields("BankName").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        If cboBanks.Items.Count > 0 Then cboBanks.SelectedIndex = 0
    End Sub

    Private Function IsAlignment(ByVal strSetting As String) As Boolean
        Return strSetting.EndsWith("Left") Or strSetting.EndsWith("Top") Or strSetting.EndsWith("Width") Or strSetting.EndsWith("Height")
    End Function

    ' The text a setting shows: alignment in the unit, two decimals, e.g. 6360 twips show as 11.22
    ' in cm.
    Private Function ShownValue(ByVal strSetting As String, ByVal Value As Object) As String
        If IsAlignment(strSetting) Then Return Format(Value / MScale, "0.00")
        Return Value & ""
    End Function

    ''' <summary>
    ''' A command on ChequeDB whose values bind to its ? marks in order.
    ''' </summary>
    Private Function NewCommand(ByVal strSQL As String, ByVal ParamArray Values() As Object) As Command
        Dim cmd As New Command
        cmd.ActiveConnection = ChequeDB
        cmd.CommandText = strSQL
        For Each Value As Object In Values
            cmd.Parameters.Append(cmd.CreateParameter(, , ParameterDirectionEnum.adParamInput, , Value))
        Next
        Return cmd
    End Function

    Private Sub cboBanks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBanks.SelectedIndexChanged
        Dim rs As New Recordset
        Dim Value As Object

        dgvSettings.Rows.Clear()
        NumericSettings.Clear()
        rs.Open(NewCommand("SELECT * FROM BankDetails WHERE ID = ?", BankIDs(cboBanks.SelectedIndex)), , CursorTypeEnum.adOpenStatic)
        For TmpCnt As Integer = 0 To rs.Fields.Count - 1
            Value = rs.Fields(TmpCnt).Value
            If rs.Fields(TmpCnt).Name <> "ID" Then
                If Not (TypeOf Value Is String Or IsDBNull(Value)) Then NumericSettings.Add(rs.Fields(TmpCnt).Name)
                ' The row keeps the stored value, so that a setting left as shown is saved as it was.
                dgvSettings.Rows(dgvSettings.Rows.Add(rs.Fields(TmpCnt).Name, ShownValue(rs.Fields(TmpCnt).Name, Value))).Tag = Value
            End If
        Next
        rs.Close()
    End Sub

    ''' <summary>
    ''' Checks every value, then saves them all in one UPDATE. A refused value names its setting and
    ''' saves nothing.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim rs As New Recordset
        Dim strSet As String = ""
        Dim Values As New List(Of Object)
        Dim strSetting, strValue As String

        If cboBanks.SelectedIndex < 0 Then
            Me.Close()
            Exit Sub
        End If
        dgvSettings.EndEdit()

        For Each Row As DataGridViewRow In dgvSettings.Rows
            strSetting = Row.Cells(0).Value
            strValue = Row.Cells(1).Value & ""
            If (strSetting = "BankName" Or strSetting = "BankCode") And strValue = "" Then
                MsgBox(strSetting & " cannot be empty.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If strSetting = "BankCode" Then
                rs.Open(NewCommand("SELECT ID FROM BankDetails WHERE BankCode = ? AND ID <> ?", strValue, BankIDs(cboBanks.SelectedIndex)), , CursorTypeEnum.adOpenStatic)
                If Not rs.EOF Then
                    MsgBox("Bank Code already exist. Please re-type again.", MsgBoxStyle.Exclamation, "Duplication of Bank Code Error")
                    Exit Sub
                End If
                rs.Close()
            End If
            If strValue = ShownValue(strSetting, Row.Tag) Then
                Values.Add(Row.Tag)
            ElseIf NumericSettings.Contains(strSetting) Then
                If Not IsNumeric(strValue) Then
                    MsgBox(strSetting & " must be a number.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' Stored back as whole twips, e.g. 11.22 cm gives 6362.
                If IsAlignment(strSetting) Then Values.Add(CLng(CDbl(strValue) * MScale)) Else Values.Add(CDbl(strValue))
            Else
                Values.Add(strValue)
            End If
            If strSet <> "" Then strSet = strSet & ", "
            strSet = strSet & strSetting & " = ?"
        Next
        Values.Add(BankIDs(cboBanks.SelectedIndex))

        ChequeDB.BeginTrans()
        Try
            NewCommand("UPDATE BankDetails SET " & strSet & " WHERE ID = ?", Values.ToArray()).Execute()
            ChequeDB.CommitTrans()
        Catch
            ' A failed save, e.g. on a locked database, is undone and Bank Setup stays open.
            ChequeDB.RollbackTrans()
            MsgBox("Error #: " & Err.Number.ToString & vbCrLf & "Error Desc: " & Err.Description & vbCrLf & "Saving Bank Setup", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        frmMain.LoadBanksComboBox()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
