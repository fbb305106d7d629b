' Stand-in for the ADODB COM library and the Jet engine, which this machine cannot have: only the
' members the program calls, handing the work to SQLite through Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Public Enum CursorTypeEnum
    adOpenUnspecified = -1
    adOpenDynamic = 2
    adOpenStatic = 3
End Enum

Public Enum LockTypeEnum
    adLockUnspecified = -1
    adLockOptimistic = 3
End Enum

Public Enum DataTypeEnum
    adEmpty = 0
    adInteger = 3
    adVarWChar = 202
    adLongVarWChar = 203
End Enum

Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum

Public Enum CommandTypeEnum
    adCmdText = 1
End Enum

Public Enum ConnectOptionEnum
    adConnectUnspecified = -1
End Enum

Public Class Connection
    Public Provider As String = ""
    Public ConnectionString As String = ""
    Friend Db As SqliteConnection

    ''' <summary>
    ''' Opens the file named by "data source=", with "\" read as "/". Like Jet, and unlike SQLite,
    ''' a missing file is an error rather than a new database.
    ''' </summary>
    Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As ConnectOptionEnum = ConnectOptionEnum.adConnectUnspecified)
        If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
        Dim strPath As String = ""
        For Each strPart As String In Me.ConnectionString.Split(";"c)
            If strPart.Trim().StartsWith("data source=", StringComparison.OrdinalIgnoreCase) Then
                strPath = strPart.Substring(strPart.IndexOf("="c) + 1).Trim().Replace("\", "/")
            End If
        Next
        If Not IO.File.Exists(strPath) Then Throw New IO.FileNotFoundException("Could not find file '" & strPath & "'.")
        Db = New SqliteConnection("Data Source=" & strPath)
        Db.Open()
    End Sub

    Public Sub BeginTrans()
        Run("BEGIN")
    End Sub

    Public Sub CommitTrans()
        Run("COMMIT")
    End Sub

    Public Sub RollbackTrans()
        Run("ROLLBACK")
    End Sub

    Public Sub Close()
        Db.Close()
    End Sub

    Private Sub Run(ByVal Sql As String)
        Using cmd As SqliteCommand = Db.CreateCommand()
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

Public Class Parameter
    Friend Value As Object
End Class

Public Class Parameters
    Friend ReadOnly Items As New List(Of Parameter)

    Public Sub Append(ByVal Parameter As Parameter)
        Items.Add(Parameter)
    End Sub
End Class

Public Class Command
    Public ActiveConnection As Connection
    Public CommandText As String = ""
    Public CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
    Public ReadOnly Parameters As New Parameters

    Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adEmpty, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
        Return New Parameter With {.Value = Value}
    End Function

    Public Sub Execute()
        Using cmd As SqliteCommand = ToSqlite()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Each appended value binds, in order, to the next ? of the text.
    ''' </summary>
    Friend Function ToSqlite() As SqliteCommand
        Dim cmd As SqliteCommand = ActiveConnection.Db.CreateCommand()
        cmd.CommandText = CommandText
        For Each p As Parameter In Parameters.Items
            cmd.Parameters.Add(New SqliteParameter With {.Value = If(p.Value, DBNull.Value)})
        Next
        Return cmd
    End Function
End Class

Public Class Field
    Private ReadOnly rs As Recordset
    Private ReadOnly Index As Integer

    Friend Sub New(ByVal rs As Recordset, ByVal Index As Integer)
        Me.rs = rs
        Me.Index = Index
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return rs.Names(Index)
        End Get
    End Property

    ''' <summary>
    ''' NULL reads as DBNull. There is no current row at EOF, so reading then is an error.
    ''' </summary>
    Public ReadOnly Property Value As Object
        Get
            If rs.EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return rs.Rows(rs.Position)(Index)
        End Get
    End Property
End Class

Public Class Fields
    Private ReadOnly rs As Recordset

    Friend Sub New(ByVal rs As Recordset)
        Me.rs = rs
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return rs.Names.Count
        End Get
    End Property

    ''' <summary>
    ''' A column by its position or by its name, the name in any case.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            If TypeOf Index Is String Then
                Dim intAt As Integer = rs.Names.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If intAt < 0 Then Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & CStr(Index))
                Return New Field(rs, intAt)
            End If
            Return New Field(rs, CInt(Index))
        End Get
    End Property
End Class

Public Class Recordset
    Friend Names As New List(Of String)
    Friend Rows As New List(Of Object())
    Friend Position As Integer
    Public State As Integer

    ''' <summary>
    ''' Source is SQL text run on ActiveConnection, or a Command with its own connection. All rows
    ''' are read at once, so no reader stays open on the database.
    ''' </summary>
    Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified)
        Dim cmd As Command = TryCast(Source, Command)
        If cmd Is Nothing Then cmd = New Command With {.ActiveConnection = ActiveConnection, .CommandText = CStr(Source)}
        Names.Clear()
        Rows.Clear()
        Using sql As SqliteCommand = cmd.ToSqlite()
            Using reader As SqliteDataReader = sql.ExecuteReader()
                For i As Integer = 0 To reader.FieldCount - 1
                    Names.Add(reader.GetName(i))
                Next
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    Rows.Add(row)
                End While
            End Using
        End Using
        Position = 0
        State = 1
    End Sub

    Public ReadOnly Property EOF As Boolean
        Get
            Return Position >= Rows.Count
        End Get
    End Property

    Public ReadOnly Property Fields As Fields
        Get
            Return New Fields(Me)
        End Get
    End Property

    Public Sub MoveNext()
        Position += 1
    End Sub

    Public Sub Close()
        Rows.Clear()
        State = 0
    End Sub
End Class
