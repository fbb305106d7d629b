''' <summary>
''' Builds a software ID from the serials of the first disk and the baseboard, checks entered serial
''' numbers against it, and gates trial use. ValidateSW compares two registry values with the first
''' line of a file in the Windows folder through AnjuanRang. On a match it sets CachedResource to
''' the days elapsed and CachedCode to a usage count; otherwise it sets values outside the accepted
''' ranges. CheckUsage only reads those two fields, so ValidateSW must run first. KuaBuayHiao
''' derives the serial that CheckSerialNumber expects for a company name on this machine.
''' </summary>
Module mString
    Public TrialVersion As Boolean
    ''' <summary>
    ''' Days since the stored date, set by ValidateSW, or 100 after a failed check.
    ''' </summary>
    Public CachedResource As Long
    ''' <summary>
    ''' Usage count decoded by ValidateSW, or -1 after a failed check.
    ''' </summary>
    Public CachedCode As Integer

    ''' <summary>
    ''' Padding side for CheckString: POST_LEFT prepends, and any other value appends.
    ''' </summary>
    Public Const POST_LEFT = 1
    Public Const POST_RIGHT = 2


    ''' <summary>
    ''' Pads with chrInsert until the text is intLen long, e.g. "7" with 3, "0" and POST_LEFT gives
    ''' "007"; text already that long or longer comes back unchanged.
    ''' </summary>
    Public Function CheckString(ByVal strCheck As String, ByVal intLen As Integer, ByVal chrInsert As Char, ByVal intPosition As Integer) As String
        Dim strTempcheck As String = strCheck

        If Len(strTempcheck) < intLen Then
            Do While Len(strTempcheck) < intLen
                If intPosition = POST_LEFT Then
                    strTempcheck = chrInsert & strTempcheck
                Else
                    strTempcheck = strTempcheck & chrInsert
                End If
            Loop
            CheckString = strTempcheck
        Else
            CheckString = strCheck
        End If
    End Function
    Public Function ReadLanguageTitle(ByVal LangPath As String) As String
        Dim TempFileNum As Integer
        Dim ContentArr() As String
        Dim ReturnString As String

        TempFileNum = FreeFile()
        FileOpen(TempFileNum, LangPath, OpenMode.Input)
        ' Reads the whole file and keeps only the text before the first CRLF.
        ContentArr = Split(InputString(TempFileNum, LOF(TempFileNum)), vbCrLf)
        ReturnString = ContentArr(0)
        FileClose(TempFileNum)
        TempFileNum = Nothing
        Return ReturnString
    End Function
    ''' <summary>
    ''' The filter built so far picks the joiner: empty text opens a group with " AND (", anything
    ''' else adds " OR ".
    ''' </summary>
    Public Function CheckSql(ByVal strString As String) As String

        If strString = "" Then
            CheckSql = " AND ("
        Else
            CheckSql = " OR "
        End If

    End Function
    Public Function GetHDSerial() As String
        On Error GoTo say
        Dim strSerial As String
        Dim colHD As System.Management.ManagementClass = New System.Management.ManagementClass("Win32_PhysicalMedia")
        Dim objHD As System.Management.ManagementObject

        strSerial = ""
        For Each objHD In colHD.GetInstances()
            ' Only the first instance WMI returns is used; the loop exits after it.
            strSerial = objHD.Item("SerialNumber")
            Exit For
        Next

        Return RemoveDelimiters(strSerial, ",.;:!?/\<>()^#&%+-* ")

' Any WMI error lands here and returns a fixed fallback string instead of a serial.
say:
        Return "calriLix"
    End Function
    Public Function GetMBSerial() As String
        On Error GoTo say
        Dim strSerial As String
        Dim colCpu As System.Management.ManagementClass = New System.Management.ManagementClass("Win32_BaseBoard")
        Dim objCpu As System.Management.ManagementObject

        strSerial = ""
        For Each objCpu In colCpu.GetInstances
            ' Only the first baseboard instance is used.
            strSerial = objCpu.Item("SerialNumber")
            Exit For
        Next

        Return RemoveDelimiters(strSerial, ",.;:!?/\<>()^#&%+-* ")

say:
        Return "calriLix"
    End Function
    Public Function GetSID() As String
        Dim strSID As String
        ' Each serial is encoded with its own key, and each encoding is as long as its serial.
        Dim strMBSer As String = AnjuanRang(GetMBSerial(), 6, True)
        Dim strHDSer As String = AnjuanRang(GetHDSerial(), 7, True)

        ' Interleaves the encodings: with 8 characters each (H and M) the ID is H1 M1 H2 M2 - H3
        ' H4 M3 M4 M5 H5 M8 H6 - H8, 15 characters; shorter serials give a shorter ID.
        strSID = Left(strHDSer, 1) & Left(strMBSer, 1) & Mid(strHDSer, 2, 1) & Mid(strMBSer, 2, 1) & "-" & Mid(strHDSer, 3, 2) & Mid(strMBSer, 3, 3) & Mid(strHDSer, 5, 1) & Right(strMBSer, 1) & Mid(strHDSer, 6, 1) & "-" & Right(strHDSer, 1)

        Return strSID

    End Function
    Public Function GetWinDir() As String
        Return System.Environment.GetEnvironmentVariable("WINDIR")
    End Function
    Public Function CheckUsage() As Boolean
        On Error GoTo starea

        ' Allows use only for a count of 0 to 49 and 0 to 15 days; the failure values -1 and 100
        ' from ValidateSW fall outside both ranges.
        If CachedCode < 0 Or CachedCode > 49 Or CachedResource < 0 Or CachedResource > 15 Then
            MsgBox("End of Trial version." & vbNewLine & _
                    "Either you reach the 15 trial days limit or 50 times of cheque printing limit." & vbNewLine & _
                    "Please navigate to ""Buy Now"" tab in ""Options"" to purchase. Thank you.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Return False
        End If

        Return True
starea:
        ' Any error shows its number and denies use.
        MsgBox("Error Number: " & Err.Number, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error Number: " & Err.Number)
        Return False
    End Function

    ''' <summary>
    ''' Reversible transform between 8 characters and eight space-separated codes: each pair is
    ''' swapped and shifted. E.g. "12345678" starts with 50+8 = 58 and 49-3 = 46, and decoding gives
    ''' 46+3 = 49 ("1") and 58-8 = 50 ("2").
    ''' </summary>
    Public Function ConvertDate(ByVal TempDate As String, ByVal EncryptDate As Boolean) As String
        Dim strTemp() As String
        If EncryptDate = True Then
            Dim intTemp1 As Integer = AscW(Mid(TempDate, 2, 1))
            Dim intTemp2 As Integer = AscW(Mid(TempDate, 1, 1))
            Dim intTemp3 As Integer = AscW(Mid(TempDate, 4, 1))
            Dim intTemp4 As Integer = AscW(Mid(TempDate, 3, 1))
            Dim intTemp5 As Integer = AscW(Mid(TempDate, 6, 1))
            Dim intTemp6 As Integer = AscW(Mid(TempDate, 5, 1))
            Dim intTemp7 As Integer = AscW(Mid(TempDate, 8, 1))
            Dim intTemp8 As Integer = AscW(Mid(TempDate, 7, 1))

            ' The two trailing fields " 44 68" are not read back by the decoding branch.
            ConvertDate = intTemp1 + 8 & " " & intTemp2 - 3 & " " & intTemp3 + 0 & " " & intTemp4 - 2 & " " & intTemp5 + 1 & " " & intTemp6 - 2 & " " & intTemp7 + 0 & " " & intTemp8 - 1 & " 44 68"
        Else
            strTemp = Split(TempDate, " ")
            Dim intTemp1 As Integer = Convert.ToInt32(strTemp(1)) + 3
            Dim intTemp2 As Integer = Convert.ToInt32(strTemp(0)) - 8
            Dim intTemp3 As Integer = Convert.ToInt32(strTemp(3)) + 2
            Dim intTemp4 As Integer = Convert.ToInt32(strTemp(2)) - 0
            Dim intTemp5 As Integer = Convert.ToInt32(strTemp(5)) + 2
            Dim intTemp6 As Integer = Convert.ToInt32(strTemp(4)) - 1
            Dim intTemp7 As Integer = Convert.ToInt32(strTemp(7)) + 1
            Dim intTemp8 As Integer = Convert.ToInt32(strTemp(6)) - 0

            ConvertDate = ChrW(intTemp1) & ChrW(intTemp2) & ChrW(intTemp3) & ChrW(intTemp4) & ChrW(intTemp5) & ChrW(intTemp6) & ChrW(intTemp7) & ChrW(intTemp8)
        End If
    End Function
    Public Function ConvertUsage(ByVal TempChar As String) As Integer
        ' A count is stored as one character offset by 70, so "F" is 0 and "K" is 5.
        ConvertUsage = AscW(TempChar) - 70
    End Function
    Public Function ConvertUsage(ByVal TempInt As Integer) As String
        ConvertUsage = ChrW(TempInt + 70)
    End Function
    Public Function ValidateSW() As Boolean
        On Error Resume Next
        Dim oFile As System.IO.StreamReader = System.IO.File.OpenText(GetWinDir() & "\ecconfig.dll")
        ' The first line holds two ";"-separated fields: the encoded date and then the encoded
        ' count.
        Dim strValue() As String = Split(oFile.ReadLine(), ";")
        Dim TempKey As Microsoft.Win32.RegistryKey
        Dim TempResource As String
        Dim TempCode As String
        Dim TempResult As Boolean
        oFile.Close()

        TempKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\\calriLix\\ezyCheque Lite Edition\\2")
        If TempKey Is Nothing Then
            GoTo starea
        Else
            TempResource = TempKey.GetValue("Cached Resource", "")
            TempCode = TempKey.GetValue("Cached Code", "")
            ' Only when both values are empty does it fail at once; one empty value still goes on
            ' to the comparisons.
            If TempResource = "" And TempCode = "" Then
                GoTo starea
            Else
                ' The decoded date is encoded with key 3 and must equal the first field exactly.
                If String.Compare(AnjuanRang(ConvertDate(TempResource, False), 3, True), strValue(0)) = 0 Then
                    ' The decoded count becomes its decimal text, is encoded with key 5, and must
                    ' equal the second field.
                    If String.Compare(AnjuanRang(ConvertUsage(TempCode), 5, True), strValue(1)) = 0 Then
                        ' An error above (no ecconfig.dll, a missing field) resumes into this block,
                        ' and is no match.
                        If Err.Number <> 0 Then GoTo starea
                        TempResult = True
                        ' The decoded date is read as day (characters 1-2), month (3-4) and year
                        ' (5-8), and its days up to today become CachedResource.
                        CachedResource = DateDiff(DateInterval.Day, DateSerial(Mid(ConvertDate(TempResource, False), 5, 4), Mid(ConvertDate(TempResource, False), 3, 2), Mid(ConvertDate(TempResource, False), 1, 2)), Today)
                        CachedCode = ConvertUsage(TempCode)
                        Return TempResult
                    End If
                End If
            End If
        End If
starea:
        ' These values make CheckUsage refuse use.
        CachedResource = 100
        CachedCode = -1
        TempResult = False
        Return TempResult

    End Function
    Public Function PopulateSerial(ByVal TempSerial As String) As String
        Dim TempResult As String = ""
        For intA = 0 To 19
            ' Chars throws when the input has fewer than 20 characters.
            TempResult = TempResult & TempSerial.Chars(intA)
            ' A dash after each fifth character gives four blocks, e.g. "ABCDEFGHIJKLMNOPQRST"
            ' becomes "ABCDE-FGHIJ-KLMNO-PQRST".
            If intA = 4 Or intA = 9 Or intA = 14 Then TempResult = TempResult & "-"
        Next
        PopulateSerial = TempResult
    End Function
    Public Function CheckSerialNumber(ByVal strSerialNo As String, ByVal strCoName As String) As Boolean
        ' Dashes at positions 6, 12 and 18 match the PopulateSerial layout.
        If Mid(strSerialNo, 6, 1) = "-" And Mid(strSerialNo, 12, 1) = "-" And Mid(strSerialNo, 18, 1) = "-" Then
            ' Both sides pass through AnjuanRang with key 1. The entered serial loses its dashes
            ' first, so its 20 characters must equal what KuaBuayHiao derives from the name and
            ' this machine's ID.
            If String.Compare(AnjuanRang(KuaBuayHiao(strCoName, GetSID()), 1, True), AnjuanRang(RemoveDelimiters(strSerialNo, ",.;:!?/\<>()^#&%+-* "), 1, True)) = 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Drops every character of strDelimiters from strText, e.g. "AB-12 3" with "- " gives "AB123".
    ''' </summary>
    Public Function RemoveDelimiters(ByVal strText As String, ByVal strDelimiters As String) As String
        ' Concatenating "" turns a Nothing argument into an empty string.
        Dim strResult As String = strText & ""
        For Each chrDelimiter As Char In strDelimiters
            strResult = strResult.Replace(chrDelimiter, "")
        Next
        Return strResult
    End Function
    ''' <summary>
    ''' Keyed one-way encoding that trial data and software IDs are compared by: each character
    ''' mixes the key, its position and every character before it, and comes out as a letter or
    ''' digit, so the result is as long as the text and never holds ";" or a line break.
    ''' </summary>
    Public Function AnjuanRang(ByVal strText As String, ByVal intKey As Integer, ByVal blnEncode As Boolean) As String
        Const ENCODE_CHARS As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        ' The seed depends on the key, e.g. key 1 gives 1*7919+104729 = 112648.
        Dim lngHash As Long = intKey * 7919 + 104729
        Dim strResult As String = ""
        For intA = 1 To Len(strText)
            ' The hash stays below 1000003, so multiplying by 131 fits a Long. E.g. "A" with key
            ' 1: (112648*131 + 65*17 + 1) Mod 1000003 = 757952, and 757952 Mod 62 = 2, giving "2".
            lngHash = (lngHash * 131 + AscW(Mid(strText, intA, 1)) * 17 + intA) Mod 1000003
            strResult = strResult & ENCODE_CHARS.Chars(lngHash Mod 62)
        Next
        Return strResult
    End Function
    ''' <summary>
    ''' The 20-character serial of a company name on the machine with this software ID. The text is
    ''' encoded twice, the second time backwards, so that each character of the serial depends
    ''' on the whole name and ID.
    ''' </summary>
    Public Function KuaBuayHiao(ByVal strCoName As String, ByVal strSID As String) As String
        ' Zero-padding on the right makes the source at least 20 characters long, so the final
        ' Left always has 20 to take.
        Dim strSource As String = CheckString(strCoName & strSID, 20, "0"c, POST_RIGHT)
        Return Left(AnjuanRang(StrReverse(AnjuanRang(strSource, 2, True)), 4, True), 20)
    End Function
End Module
