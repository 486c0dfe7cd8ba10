Imports System.Globalization
Imports Mono.Data.Sqlite
''' <summary>
''' The start, the program's database and the helpers that the screens share.
''' </summary>
Public Module ModuleMain

    Public Enum emBPUnit
        mmHg
        kPa
    End Enum

    Public Enum emSLang
        EN
        jp_JP
        ko_KR
    End Enum

    ''' <summary>
    ''' The SQLite database; a new file is made from Teldalor.sql, which ships beside the program.
    ''' </summary>
    Public sDBPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Teldalor.db")
    ''' <summary>
    ''' The current profile (UserNo, UserName, Gender).
    ''' </summary>
    Public dr_Now_UserProfile As DataRow

    Public Sub Main()
        openDatabase()
        Application.EnableVisualStyles()
        Application.Run(New MainForm)
    End Sub

    ''' <summary>
    ''' Creates the database when it is missing and makes its first profile the current one.
    ''' </summary>
    Public Sub openDatabase()
        If Not IO.File.Exists(sDBPath) Then
            Using cn As SqliteConnection = newConnection()
                cn.Open()
                Using cmd As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Teldalor.sql")), cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End If
        dr_Now_UserProfile = getTable("SELECT * FROM UserProfile ORDER BY UserNo LIMIT 1").Rows(0)
    End Sub

    ''' <summary>
    ''' A connection to the database at sDBPath, not yet open.
    ''' </summary>
    Friend Function newConnection() As SqliteConnection
        Return New SqliteConnection("Data Source=" & sDBPath & ";Version=3")
    End Function

    ''' <summary>
    ''' Runs a query whose values @p0, @p1, ... are given in order.
    ''' </summary>
    Private Function getTable(ByVal sSQL As String, ByVal ParamArray aValue() As Object) As DataTable
        Dim dt As New DataTable
        Using cn As SqliteConnection = newConnection()
            Dim da As New SqliteDataAdapter(sSQL, cn)
            For i As Integer = 0 To aValue.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, aValue(i))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Function findData_MResult(ByVal sWhere As String) As DataTable
        Return getTable("SELECT * FROM MResult" & sWhere)
    End Function

    ''' <summary>
    ''' The current profile's target range of paraNo (9 systolic, 10 diastolic, 11 pulse); left
    ''' as it is when the profile has none.
    ''' </summary>
    Public Sub getTarget(ByRef fHigh As Single, ByRef fLow As Single, ByVal paraNo As Integer)
        Dim dt As DataTable = getTable("SELECT HighValue, LowValue FROM TargetRange WHERE UserNo = @p0 AND ParaNo = @p1",
                                       dr_Now_UserProfile("UserNo"), paraNo)
        If dt.Rows.Count > 0 Then
            fHigh = dt.Rows(0)("HighValue")
            fLow = dt.Rows(0)("LowValue")
        End If
    End Sub

    Public Function checkTimeRange(ByVal dFrom As DateTime, ByVal dTo As DateTime) As Boolean
        Return dFrom <= dTo
    End Function

    ''' <summary>
    ''' MDate and MTime are stored as 'yyyy/MM/dd' and 'HH:mm'.
    ''' </summary>
    Public Function DateTime2String_Date(ByVal d As DateTime) As String
        Return d.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
    End Function

    Public Function DateTime2String_Time(ByVal d As DateTime) As String
        Return d.ToString("HH:mm", CultureInfo.InvariantCulture)
    End Function

    Public Function string2DateTime_Date(ByVal s As String) As DateTime
        Return DateTime.ParseExact(s, "yyyy/MM/dd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The Time chart's legend place, in percent of the chart's width and height: low on the
    ''' blood-pressure axis, where readings seldom lie.
    ''' </summary>
    Public Sub Legend_Convert_BP(ByRef ax As Single, ByRef ay As Single)
        ax = 12
        ay = 55
    End Sub

    Public Function getUnitString(ByVal unit As emBPUnit) As String
        Return unit.ToString
    End Function
End Module
