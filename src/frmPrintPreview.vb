Imports ADODB
Imports System.IO
Imports System.Drawing.Printing

''' <summary>
''' Shows the cheque being written on the chosen bank's layout, prints it and then finalizes it on
''' the main form. All layout figures are twips (1440 an inch) from the cheque's top-left corner.
''' </summary>
Public Class frmPrintPreview
    Dim Bank As New Recordset
    Dim imgCheque As Image

    Private Sub frmPrintPreview_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Bank.Close()
        Me.Dispose()
    End Sub

    Private Sub frmPrintPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New Command
        cmd.ActiveConnection = ChequeDB
        cmd.CommandText = "SELECT * FROM BankDetails WHERE ID = ?"
        cmd.Parameters.Append(cmd.CreateParameter(, DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , CInt(frmMain.BankID)))
        Bank.Open(cmd, , CursorTypeEnum.adOpenStatic)

        ' The cheque image is for the screen only; a path that doesn't load leaves it out.
        Try
            imgCheque = Image.FromStream(New MemoryStream(File.ReadAllBytes(BankField("ChequeImgPath"))))
        Catch
            imgCheque = Nothing
        End Try
        chkShowImage.Checked = frmMain.ShowChequeImage
        chkShowGrid.Checked = frmMain.ShowGridLine
    End Sub

    Private Function BankField(ByVal strName As String) As Object
        Return Bank.Fields(strName).Value
    End Function

    Private Sub chkShowImage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowImage.CheckedChanged
        frmMain.ShowChequeImage = chkShowImage.Checked
        panCheque.Invalidate()
    End Sub

    Private Sub chkShowGrid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowGrid.CheckedChanged
        frmMain.ShowGridLine = chkShowGrid.Checked
        panCheque.Invalidate()
    End Sub

    ''' <summary>
    ''' The cheque scaled to fit the panel, with the cheque image behind the fields and grid lines
    ''' every unit (MScale twips) over them when those are switched on.
    ''' </summary>
    Private Sub panCheque_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panCheque.Paint
        Dim sngWidth As Single = BankField("ChequeWidth")
        Dim sngHeight As Single = BankField("ChequeHeight")
        Dim k As Single = Math.Min(panCheque.Width / sngWidth, panCheque.Height / sngHeight)

        e.Graphics.FillRectangle(Brushes.White, 0, 0, sngWidth * k, sngHeight * k)
        If frmMain.ShowChequeImage And imgCheque IsNot Nothing Then e.Graphics.DrawImage(imgCheque, 0, 0, sngWidth * k, sngHeight * k)
        DrawCheque(e.Graphics, k, 0, 0)
        If frmMain.ShowGridLine Then
            For x As Single = MScale To sngWidth Step MScale
                e.Graphics.DrawLine(Pens.LightGray, x * k, 0, x * k, sngHeight * k)
            Next
            For y As Single = MScale To sngHeight Step MScale
                e.Graphics.DrawLine(Pens.LightGray, 0, y * k, sngWidth * k, y * k)
            Next
        End If
        e.Graphics.DrawRectangle(Pens.Black, 0, 0, sngWidth * k - 1, sngHeight * k - 1)
    End Sub

    ''' <summary>
    ''' Draws the fields with k page units to the twip, the cheque's corner at (x0, y0).
    ''' </summary>
    Private Sub DrawCheque(ByVal g As Graphics, ByVal k As Single, ByVal x0 As Single, ByVal y0 As Single)
        Dim strAmount As String = frmMain.txtAmount.Text
        Dim strWords() As String = Split(AmountInWords(frmMain.txtAmount.Text, BankField("AmountLanguage"), frmMain.WordCase))
        Dim strLine1 As String = ""
        Dim intWord As Integer = 0

        If frmMain.chkPrintDate.Checked Then
            If BankField("DateType") = 1 Then
                ' One digit of ddMMyyyy in each box.
                Dim strDigits As String = Format(frmMain.dpDate.Value, "ddMMyyyy")
                Dim strBoxes() As String = {"SDateD1", "SDateD2", "SDateM1", "SDateM2", "SDateY1", "SDateY2", "SDateY3", "SDateY4"}
                For TmpCnt As Integer = 0 To 7
                    DrawField(g, k, x0, y0, strBoxes(TmpCnt), "SDate", strDigits.Chars(TmpCnt))
                Next
            Else
                DrawField(g, k, x0, y0, "Date", "Date", Format(frmMain.dpDate.Value, frmMain.DateFormat))
            End If
        End If
        DrawField(g, k, x0, y0, "Recipient", "Recipient", frmMain.cboRecipient.Text)

        ' SecureStyle 1 pads on the left and 2 on the right, the values of POST_LEFT and POST_RIGHT.
        If BankField("SecureStyle") = POST_LEFT Or BankField("SecureStyle") = POST_RIGHT Then
            strAmount = CheckString(strAmount, 18, BankField("SecureChar"), BankField("SecureStyle"))
        End If
        DrawField(g, k, x0, y0, "Amount", "Amount", strAmount)

        ' As many words as fit Word1Width go on the first line, the rest on the second.
        Dim fntWord1 As Font = FieldFont("Word1", k)
        Do While intWord <= UBound(strWords)
            If g.MeasureString(Trim(strLine1 & " " & strWords(intWord)), fntWord1).Width > BankField("Word1Width") * k Then Exit Do
            strLine1 = Trim(strLine1 & " " & strWords(intWord))
            intWord += 1
        Loop
        DrawField(g, k, x0, y0, "Word1", "Word1", strLine1)
        DrawField(g, k, x0, y0, "Word2", "Word2", String.Join(" ", strWords, intWord, strWords.Length - intWord))

        If BankField("PrintMemo") Then DrawField(g, k, x0, y0, "Memo", "Memo", frmMain.txtMemo.Text)
    End Sub

    Private Function FieldFont(ByVal strFont As String, ByVal k As Single) As Font
        ' A point is 20 twips.
        Return New Font(CStr(BankField(strFont & "Font")), CSng(BankField(strFont & "FontSize") * 20 * k), CType(BankField(strFont & "FontStyle"), FontStyle), GraphicsUnit.World)
    End Function

    ''' <summary>
    ''' Draws text at the Left/Top of strPlace in the font of strFont, cut to the place's Width.
    ''' The text is cut here because Mono's printing ignores layout rectangles and clipping.
    ''' </summary>
    Private Sub DrawField(ByVal g As Graphics, ByVal k As Single, ByVal x0 As Single, ByVal y0 As Single, ByVal strPlace As String, ByVal strFont As String, ByVal strText As String)
        Dim fntField As Font = FieldFont(strFont, k)
        Do While strText <> "" AndAlso g.MeasureString(strText, fntField).Width > BankField(strPlace & "Width") * k
            strText = strText.Substring(0, strText.Length - 1)
        Loop
        g.DrawString(strText, fntField, Brushes.Black, x0 + BankField(strPlace & "Left") * k, y0 + BankField(strPlace & "Top") * k)
    End Sub

    ''' <summary>
    ''' The amount in words in English or, for "B. Malaysia", in Malay, e.g. "1,250.50" gives "ONE
    ''' THOUSAND TWO HUNDRED FIFTY AND CENTS FIFTY ONLY". "UPPER CASE" gives upper case, any other
    ''' word case capitalises each word.
    ''' </summary>
    Public Function AmountInWords(ByVal strAmount As String, ByVal strLanguage As String, ByVal strWordCase As String) As String
        Dim blnMalay As Boolean = (strLanguage = "B. Malaysia")
        Dim decAmount As Decimal = CDec(Replace(strAmount, ",", ""))
        Dim intCents As Integer = (decAmount - Fix(decAmount)) * 100
        Dim strWords As String = NumberInWords(Fix(decAmount), blnMalay)

        If intCents > 0 Then
            If blnMalay Then strWords = strWords & " dan sen " Else strWords = strWords & " and cents "
            strWords = strWords & NumberInWords(intCents, blnMalay)
        End If
        If blnMalay Then strWords = strWords & " sahaja" Else strWords = strWords & " only"
        strWords = System.Text.RegularExpressions.Regex.Replace(Trim(strWords), " +", " ")

        If strWordCase = "UPPER CASE" Then Return UCase(strWords)
        Return StrConv(strWords, VbStrConv.ProperCase)
    End Function

    ''' <summary>
    ''' A whole number below a trillion, in groups of three digits: billion, million, thousand.
    ''' </summary>
    Private Function NumberInWords(ByVal lngNumber As Long, ByVal blnMalay As Boolean) As String
        Dim strScales() As String = {"billion", "million", "thousand", ""}
        Dim strResult As String = ""
        Dim lngUnit As Long = 1000000000
        Dim intGroup As Integer

        If blnMalay Then strScales = {"bilion", "juta", "ribu", ""}
        If lngNumber = 0 Then
            If blnMalay Then Return "kosong" Else Return "zero"
        End If
        For TmpCnt As Integer = 0 To 3
            intGroup = lngNumber \ lngUnit
            lngNumber = lngNumber Mod lngUnit
            ' A lone thousand is "seribu"; otherwise "satu ribu".
            If blnMalay And intGroup = 1 And TmpCnt = 2 And lngNumber = 0 Then
                strResult = strResult & " seribu"
            ElseIf intGroup > 0 Then
                strResult = strResult & " " & HundredsInWords(intGroup, blnMalay) & " " & strScales(TmpCnt)
            End If
            lngUnit = lngUnit \ 1000
        Next
        Return strResult
    End Function

    Private Function HundredsInWords(ByVal intNumber As Integer, ByVal blnMalay As Boolean) As String
        Dim strOnes() As String = Split(",one,two,three,four,five,six,seven,eight,nine,ten,eleven,twelve,thirteen,fourteen,fifteen,sixteen,seventeen,eighteen,nineteen", ",")
        Dim strTens() As String = Split(",,twenty,thirty,forty,fifty,sixty,seventy,eighty,ninety", ",")
        Dim strResult As String = ""

        If blnMalay Then
            strOnes = Split(",satu,dua,tiga,empat,lima,enam,tujuh,lapan,sembilan,sepuluh,sebelas,dua belas,tiga belas,empat belas,lima belas,enam belas,tujuh belas,lapan belas,sembilan belas", ",")
            strTens = Split(",,dua puluh,tiga puluh,empat puluh,lima puluh,enam puluh,tujuh puluh,lapan puluh,sembilan puluh", ",")
        End If
        If intNumber >= 100 Then
            If blnMalay And intNumber \ 100 = 1 Then
                strResult = "seratus"
            ElseIf blnMalay Then
                strResult = strOnes(intNumber \ 100) & " ratus"
            Else
                strResult = strOnes(intNumber \ 100) & " hundred"
            End If
        End If
        intNumber = intNumber Mod 100
        If intNumber >= 20 Then
            Return strResult & " " & strTens(intNumber \ 10) & " " & strOnes(intNumber Mod 10)
        End If
        Return strResult & " " & strOnes(intNumber)
    End Function

    ''' <summary>
    ''' One page to the bank's printer ("[Default]" is the default one), drawn as the preview less
    ''' image and grid. Once it has gone, the cheque is finalized on the main form.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo ERROR_EXIT

        If BankField("PrinterName") <> "[Default]" Then PrintCheque.PrinterSettings.PrinterName = BankField("PrinterName")
        PrintCheque.DefaultPageSettings.Landscape = (BankField("Orientation") = 1)
        PrintCheque.Print()

        frmMain.FinalizeCheque()
        Me.Close()
        Exit Sub

ERROR_EXIT:
        MsgBox("Printing failed." & vbCrLf & "Error Desc: " & Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub PrintCheque_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintCheque.PrintPage
        ' The page is drawn in points, 20 twips to a point.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim k As Single = 1 / 20
        DrawCheque(e.Graphics, k, BankField("ChequeLeft") * k, BankField("ChequeTop") * k)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
