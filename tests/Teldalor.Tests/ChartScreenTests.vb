Imports System.Reflection
Imports Mono.Data.Sqlite
Imports PCLinkMSChart
Imports Xunit

''' <summary>
''' The chart screen's jobs, run as Sub Main joins them: a fresh database made by the program's
''' own opening step, its first profile current, the main window shown.
''' </summary>
Public Class ChartScreenTests
    Implements IDisposable

    ' Profile 1's readings, two on 2026/12/01 and one on 2026/12/03, then rows that no chart
    ' shows: meter slot 3, another profile, another kind of reading.
    Const sReadings As String = "(1,'2026/12/03','08:05',1,1,125,82,72),(1,'2026/12/01','21:10',1,1,130,85,75)," &
        "(1,'2026/12/01','07:30',1,1,120,80,70),(1,'2026/12/02','09:00',1,3,150,95,90)," &
        "(2,'2026/12/02','09:00',1,1,150,95,90),(1,'2026/12/02','09:00',2,1,150,95,90)"
    ''' <summary>
    ''' Insertion puts 12/03 first, so matching this string also checks that the screen orders
    ''' readings by date and time; the 12/02 rows are the ones no chart shows.
    ''' </summary>
    Const sAll As String = "12/01 07:30 120/80/70,12/01 21:10 130/85/75,12/03 08:05 125/82/72"

    ''' <summary>
    ''' Kept so Dispose can close the window and the message test can tell the main window apart
    ''' from the message box.
    ''' </summary>
    Dim form As MainForm

    Private Function openScreen() As BPChartScatter
        ' sDBPath is module-wide state that openDatabase and newConnection both read, so each test
        ' sets a new missing file first; openDatabase then builds it from the script.
        sDBPath = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".db")
        ' This also makes the first UserProfile row current, so the script must create at least
        ' one profile.
        openDatabase()
        Using cn As SqliteConnection = newConnection()
            cn.Open()
            ' Readings go in before the window is built, because showing the screen draws the
            ' opening chart from them.
            Call New SqliteCommand("INSERT INTO MResult VALUES " & sReadings, cn).ExecuteNonQuery()
        End Using
        form = New MainForm
        form.Show()
        ' Lets the shown window handle its pending messages before any assertion reads the screen.
        Application.DoEvents()
        Return form.BpChartScatter1
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        IO.File.Delete(sDBPath)
    End Sub

    ''' <summary>
    ''' The one chart in the screen's panel.
    ''' </summary>
    Private Shared Function chartOf(ByVal screen As BPChartScatter) As Control
        Dim panel As Control = screen.Controls("panel1")
        ' Exactly one control proves a new chart replaces the old one instead of stacking beside
        ' it.
        Assert.Equal(1, panel.Controls.Count)
        Return panel.Controls(0)
    End Function

    Private Shared Sub clickOK(ByVal screen As BPChartScatter)
        ' OnClick is protected, so reflection calls it to raise Click as a real click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen.PB_OK, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function readings(ByVal list As List(Of BPData)) As String
        ' For example, a reading of 120/80/70 at 2026/12/01 07:30 becomes "12/01 07:30 120/80/70".
        Return String.Join(",", list.Select(Function(d) d.MDateTime.ToString("MM/dd HH:mm ", Globalization.CultureInfo.InvariantCulture) & d.Sys & "/" & d.Dia & "/" & d.Pulse))
    End Function

    <Fact>
    Public Sub OpeningShowsTheDayChartOfTheProfilesReadings()
        Dim chart As PressureLinearTrend = Assert.IsType(Of PressureLinearTrend)(chartOf(openScreen()))
        Assert.Equal(sAll, readings(chart.BPDataList))
        ' 12/01 holds two readings and 12/03 holds one, so the maximum is 2.
        Assert.Equal(2, chart.BPMaxRecordCountByDate)
    End Sub

    <Fact>
    Public Sub TimeAndWeekGroupsDrawTheirCharts()
        Dim screen As BPChartScatter = openScreen()
        ' The combo's items keep the enum's order, so the enum value serves as the index.
        screen.BpDataCondition1.BpChartGroupComboBox1.ComboBox1.SelectedIndex = BPChartScatter.ChartTypeEnum.Time
        clickOK(screen)
        Assert.Equal(sAll, readings(Assert.IsType(Of PressureLinearTrendByTime)(chartOf(screen)).Para1DataList))
        screen.BpDataCondition1.BpChartGroupComboBox1.ComboBox1.SelectedIndex = BPChartScatter.ChartTypeEnum.Week
        clickOK(screen)
        Assert.Equal(sAll, readings(Assert.IsType(Of PressureLinearTrendByWeek)(chartOf(screen)).Para1DataList))
    End Sub

    <Fact>
    Public Sub DateAndTimeFiltersKeepOnlyTheReadingsInside()
        Dim screen As BPChartScatter = openScreen()
        With screen.BpDataCondition1
            ' Index 1 is the item with value 0, the picked-dates choice.
            .CB_DataRange.SelectedIndex = 1
            .DTP_BGFrom.Value = New Date(2026, 12, 3)
            ' A To value of 23:00 on 12/03 still takes in the 08:05 reading of that day.
            .DTP_BGTo.Value = New Date(2026, 12, 3, 23, 0, 0)
            clickOK(screen)
            Assert.Equal("12/03 08:05 125/82/72", readings(Assert.IsType(Of PressureLinearTrend)(chartOf(screen)).BPDataList))
            .CB_DataRange.SelectedIndex = 0
            ' All dates again, with only 20:00 to 22:00; of the three times, only 21:10 falls
            ' inside.
            .CB_TimeRange.SelectedIndex = 1
            .DateTimePicker1.Value = New Date(2026, 12, 1, 20, 0, 0)
            .DateTimePicker2.Value = New Date(2026, 12, 1, 22, 0, 0)
            clickOK(screen)
            Assert.Equal("12/01 21:10 130/85/75", readings(Assert.IsType(Of PressureLinearTrend)(chartOf(screen)).BPDataList))
        End With
    End Sub

    <Fact>
    Public Sub WrongDateRangeShowsTheMessageAndKeepsTheChart()
        Dim screen As BPChartScatter = openScreen()
        Dim before As Control = chartOf(screen)
        screen.BpDataCondition1.CB_DataRange.SelectedIndex = 1
        screen.BpDataCondition1.DTP_BGFrom.Value = New Date(2026, 12, 3)
        ' From is later than To, so checkTimeRange returns False.
        screen.BpDataCondition1.DTP_BGTo.Value = New Date(2026, 12, 1)
        Dim sTitle As String = Nothing
        ' The message box blocks clickOK, but a Forms timer still ticks inside the box's modal
        ' loop; it polls every 200 ms for the box.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot form)
                                    If box IsNot Nothing Then
                                        ' Stopped before Close so that no later tick acts again.
                                        closer.Stop()
                                        sTitle = box.Text
                                        box.Close()
                                    End If
                                End Sub
        closer.Start()
        clickOK(screen)
        closer.Dispose()
        Assert.Equal(MainForm.APP_Title, sTitle)
        ' The same chart instance shows that the failed check drew nothing new.
        Assert.Same(before, chartOf(screen))
    End Sub
End Class
