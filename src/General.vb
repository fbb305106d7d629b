''' <summary>
''' The program's shared state: the open database, first-use flag, measurement scale and settings
''' that several forms read.
''' </summary>
Module General
    Public ChequeDB As ADODB.Connection
    Public ChequeDBDir As String
    Public FirstTime As Boolean
    ''' <summary>
    ''' Twips per unit of measurement: 567 for centimetres, 1440 for inches.
    ''' </summary>
    Public MScale As Integer
    Public pID As String
    Public FirstDayOfWeek As Integer

    ''' <summary>
    ''' Opens ChequeDB on the database file the way the old database is opened in frmStart. Returns
    ''' 1 when open, 0 on any failure.
    ''' </summary>
    Public Function OpenChequeDB(ByVal strPath As String) As Integer
        On Error GoTo ERROR_EXIT

        ChequeDB = New ADODB.Connection
        With ChequeDB
            .Provider = "microsoft.jet.oledb.4.0"
            .ConnectionString = "data source=" & strPath
            .Open("", "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
        End With
        Return 1

ERROR_EXIT:
        Return 0
    End Function

    ''' <summary>
    ''' The code part of a bank list entry "CODE - Name", e.g. "MBB - Maybank" gives "MBB".
    ''' </summary>
    Public Function GetBankCode(ByVal strText As String) As String
        Return Split(strText, " - ")(0)
    End Function
End Module
