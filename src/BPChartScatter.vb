' Shows a user's blood pressure and pulse readings as one of three chart kinds inside panel1, and
' rebuilds the chart each time the query runs. ApplyChart reads the filter selections of
' BpDataCondition1 and builds a where clause. It loads the rows through findData_MResult and turns
' them into a chart source with R2CC. It then creates a Day, Time or Week chart control from
' PCLinkMSChart, fills its labels, target ranges and units from the resource manager and settings,
' and adds it to the panel. It runs once on Load and again on each click of PB_OK, and the
' bIsShowMessageBox flag tells the MouseUp handler whether the range check showed a message.
Imports PCLinkMSChart
''' <summary>
''' UserControl that hosts the condition control, the query button and panel1; after each ApplyChart
''' run, panel1 holds at most one chart.
''' </summary>
Public Class BPChartScatter
    Inherits System.Windows.Forms.UserControl


#Region "Data"
    ''' <summary>
    ''' Converter that turns the raw result table into the structure the chart controls read; one
    ''' instance is reused for every query.
    ''' </summary>
    Dim R2CC As New Record2CarolChart
    Dim UserName As String = ""
    ''' <summary>
    ''' Values follow declaration order, Day = 0, Time = 1, Week = 2, and are compared directly with
    ''' the SelectedIndex of the chart group combo box, so the combo box items must stay in this
    ''' order.
    ''' </summary>
    Public Enum ChartTypeEnum As Byte
        Day
        Time
        Week
    End Enum
    ''' <summary>
    ''' Reads the current user name from the shared profile row once, at construction, so later
    ''' profile changes do not reach this field.
    ''' </summary>
    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        UserName = dr_Now_UserProfile("UserName").ToString
    End Sub

#End Region

#Region "function"
    ''' <summary>
    ''' addComboBoxData runs before ApplyChart because ApplyChart reads the selected value and index
    ''' of the condition control's combo boxes; the first chart is drawn as soon as the control
    ''' loads.
    ''' </summary>
    Private Sub BPChartScatter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BpDataCondition1.addComboBoxData()
        Me.ApplyChart()
        Me.setToolTip()
    End Sub

    ''' <summary>
    ''' Set to True by ApplyChart only when the date range check fails and a message is shown;
    ''' PB_OK_MouseUp reads it and clears it.
    ''' </summary>
    Dim bIsShowMessageBox As Boolean
    ''' <summary>
    ''' Rebuilds the chart from the current filter selections. The steps run in a fixed order:
    ''' validate the date range, build the where clause, load rows, settle the displayed range, read
    ''' target limits, convert the rows, then replace the panel contents with a new chart of the
    ''' selected kind.
    ''' </summary>
    Private Sub ApplyChart()
        ' Cleared on every run so that a failure in an earlier query does not affect the button
        ' image after a later successful one.
        bIsShowMessageBox = False

        ' A data range value of 99 means all data, so in that case the picker dates are neither
        ' checked nor used as a filter.
        If Convert.ToInt16(Me.BpDataCondition1.CB_DataRange.SelectedValue) <> 99 Then
            If checkTimeRange(Me.BpDataCondition1.DTP_BGFrom.Value.Date, Me.BpDataCondition1.DTP_BGTo.Value.Date) = False Then
                MessageBox.Show(MainForm.Default.rm.GetString("DateRangeWrong"), MainForm.APP_Title)
                bIsShowMessageBox = True
                ' The method leaves before the cursor changes and before panel1 is cleared, so the
                ' chart drawn by the previous query stays visible after an invalid range.
                Exit Sub
            End If
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The date pickers are cut to their date part. The two time pickers keep their full value
        ' because only their time part is formatted into the MTime filter below.
        Dim vBGFrom As DateTime = Me.BpDataCondition1.DTP_BGFrom.Value.Date
        Dim vBGTo As DateTime = Me.BpDataCondition1.DTP_BGTo.Value.Date
        Dim BGFTime As DateTime = Me.BpDataCondition1.DateTimePicker1.Value
        Dim BGTTime As DateTime = Me.BpDataCondition1.DateTimePicker2.Value

        ' The clause is built as text and passed whole to findData_MResult, so the sort order has
        ' to be appended last, after every filter.
        Dim sWhere As String = " where UserNo = " & dr_Now_UserProfile("UserNo").ToString & " and PParasType = " & 1
        If Convert.ToInt16(Me.BpDataCondition1.CB_DataRange.SelectedValue) <> 99 Then
            sWhere &= " and MDate >= '" & DateTime2String_Date(vBGFrom) & "' and MDate <= '" & DateTime2String_Date(vBGTo) & "'"
        End If
        ' Index 0 of the time range combo box applies no time filter. Any other index limits MTime
        ' to the span between the two time pickers, inclusive at both ends.
        If Me.BpDataCondition1.CB_TimeRange.SelectedIndex <> 0 Then
            sWhere &= " and MTime >= '" & DateTime2String_Time(BGFTime) & "' and MTime <= '" & DateTime2String_Time(BGTTime) & "'"
        End If
        sWhere &= " and PMeterSlotType != " & 3

        ' The ascending sort by date and then time is relied on below: in all-data mode, the first
        ' and last rows give the earliest and latest dates.
        sWhere &= " Order by MDate Asc,MTime Asc"
        '  暫存所有資料
        Dim dt_tmp As DataTable = findData_MResult(sWhere)

        ' In all-data mode the displayed range comes from the data itself. Example: with three
        ' rows returned, row 0's MDate becomes the start and row 2's MDate the end. With no rows,
        ' the range falls back to the last month up to now; these fallback values keep the time of
        ' day, unlike the picker values.
        If Convert.ToInt16(Me.BpDataCondition1.CB_DataRange.SelectedValue) = 99 Then
            '  99->all
            If dt_tmp.Rows.Count > 0 Then

                vBGFrom = string2DateTime_Date(dt_tmp.Rows(0)("Mdate").ToString)
                vBGTo = string2DateTime_Date(dt_tmp.Rows(dt_tmp.Rows.Count - 1)("Mdate").ToString)
            Else
                vBGFrom = Date.Now.AddMonths(-1)
                vBGTo = Date.Now
            End If
        End If


        ' High and low limits for systolic, diastolic and pulse start at zero. getTarget receives
        ' each pair with its own code number before the limits are handed to the chart.
        Dim fSys_H As Single = 0
        Dim fSys_L As Single = 0
        Dim fDia_H As Single = 0
        Dim fDia_L As Single = 0
        Dim fPR_H As Single = 0
        Dim fPR_L As Single = 0

        Call getTarget(fSys_H, fSys_L, 9)
        Call getTarget(fDia_H, fDia_L, 10)
        Call getTarget(fPR_H, fPR_L, 11)

        ' setSource2BP is called on the filtered, sorted table. Every chart kind reads retList,
        ' but only the Day chart uses i1DayMaxCount.
        Dim struct_tmp As stBPchart
        struct_tmp = Me.R2CC.setSource2BP(dt_tmp)

        ' Only the Time chart below uses the legend position values from Legend_Convert_BP.
        Dim fLegend_ax As Single = 0
        Dim fLegend_ay As Single = 0
        Call Legend_Convert_BP(fLegend_ax, fLegend_ay)

        ' Removes and releases the previous chart, so each query shows exactly one chart in the panel.
        Dim oldCharts_tmp As Control() = Me.panel1.Controls.Cast(Of Control).ToArray()
        Me.panel1.Controls.Clear()
        Array.ForEach(oldCharts_tmp, Sub(c) c.Dispose())
        ' Each case builds a fresh chart, configures it, runs ExeQuery and showChart, and only
        ' then adds it to panel1. A selected index outside 0 to 2 leaves the panel empty.
        Select Case Me.BpDataCondition1.BpChartGroupComboBox1.ComboBox1.SelectedIndex
            ' The Day chart is the only kind that receives the date range, so the range derived in
            ' all-data mode affects this chart alone.
            Case ChartTypeEnum.Day   ' 日
                Dim Para1LinearTrendScatter_tmp As New PCLinkMSChart.PressureLinearTrend(MainForm.sDateFormat,
                                                                                         MainForm.sTimeFormat,
                                                                                         MainForm.MSChart_color)
                Para1LinearTrendScatter_tmp.Location = New System.Drawing.Point(3, 3)

                Para1LinearTrendScatter_tmp.BPDataList = struct_tmp.retList
                Para1LinearTrendScatter_tmp.BPMaxRecordCountByDate = struct_tmp.i1DayMaxCount

                ' In English the label keys depend on Gender: "0" selects the _man keys and any
                ' other value selects the _woman keys. Other languages use the neutral keys
                ' whatever the gender.
                If My.Settings.Default.SLang = emSLang.EN Then
                    If dr_Now_UserProfile("Gender").ToString = "0" Then
                        Para1LinearTrendScatter_tmp.setLegends(MainForm.Default.rm.GetString("DataGridView_Sys_man"),
                                                               MainForm.Default.rm.GetString("DataGridView_Dia_man"),
                                                               MainForm.Default.rm.GetString("Pulse"))
                    Else
                        Para1LinearTrendScatter_tmp.setLegends(MainForm.Default.rm.GetString("DataGridView_Sys_woman"),
                                                               MainForm.Default.rm.GetString("DataGridView_Dia_woman"),
                                                               MainForm.Default.rm.GetString("Pulse"))
                    End If
                Else
                    Para1LinearTrendScatter_tmp.setLegends(MainForm.Default.rm.GetString("DataGridView_Sys"),
                                                           MainForm.Default.rm.GetString("DataGridView_Dia"),
                                                           MainForm.Default.rm.GetString("Pulse"))
                End If

                ' The x axis title here is the Date resource, whereas the Time and Week charts use
                ' the text shown in the chart group combo box. The zero groups after each title
                ' are passed unchanged for all three axes.
                Para1LinearTrendScatter_tmp.setAxisTitle(MainForm.Default.rm.GetString("Date"), 0, 0, 0, 0,
                                                         MainForm.Default.rm.GetString("BP") & " (" & getUnitString(My.Settings.Default.SBPUnit) & ")", 0, 0, 0, 0,
                                                         MainForm.Default.rm.GetString("UserProfile_Heartrate") & " (" & MainForm.Default.rm.GetString("BPM") & ")", 0, 0, 0, 0)
                If My.Settings.Default.SLang = emSLang.EN Then
                    If dr_Now_UserProfile("Gender").ToString = "0" Then
                        ' setTargetRange takes each pair low first, then high, which is the
                        ' reverse of the setPara1TargetRange_ calls in the other two cases.
                        Para1LinearTrendScatter_tmp.setTargetRange(fSys_L, fSys_H, fDia_L, fDia_H, fPR_L, fPR_H,
                                                                   MainForm.Default.rm.GetString("DataGridView_Sys_man") & " " & MainForm.Default.rm.GetString("TargetRange"),
                                                                   MainForm.Default.rm.GetString("DataGridView_Dia_man") & " " & MainForm.Default.rm.GetString("TargetRange"),
                                                                   MainForm.Default.rm.GetString("Pulse") & " " & MainForm.Default.rm.GetString("TargetRange"))
                    Else
                        Para1LinearTrendScatter_tmp.setTargetRange(fSys_L, fSys_H, fDia_L, fDia_H, fPR_L, fPR_H,
                                                                   MainForm.Default.rm.GetString("DataGridView_Sys_woman") & " " & MainForm.Default.rm.GetString("TargetRange"),
                                                                   MainForm.Default.rm.GetString("DataGridView_Dia_woman") & " " & MainForm.Default.rm.GetString("TargetRange"),
                                                                   MainForm.Default.rm.GetString("Pulse") & " " & MainForm.Default.rm.GetString("TargetRange"))
                    End If
                Else
                    Para1LinearTrendScatter_tmp.setTargetRange(fSys_L, fSys_H, fDia_L, fDia_H, fPR_L, fPR_H,
                                                               MainForm.Default.rm.GetString("DataGridView_Sys") & " " & MainForm.Default.rm.GetString("TargetRange"),
                                                               MainForm.Default.rm.GetString("DataGridView_Dia") & " " & MainForm.Default.rm.GetString("TargetRange"),
                                                               MainForm.Default.rm.GetString("Pulse") & " " & MainForm.Default.rm.GetString("TargetRange"))
                End If

                ' The unit enum and the unit text both come from the same SBPUnit setting; any
                ' unit other than mmHg is drawn as kPa.
                If My.Settings.Default.SBPUnit = emBPUnit.mmHg Then
                    Para1LinearTrendScatter_tmp.ExeQuery(vBGFrom, vBGTo,
                                             PCLinkMSChart.MPUnitEnum.mmHg, getUnitString(My.Settings.Default.SBPUnit),
                                             MainForm.Default.rm.GetString("BPM"),
                                             True)
                Else
                    Para1LinearTrendScatter_tmp.ExeQuery(vBGFrom, vBGTo,
                                               PCLinkMSChart.MPUnitEnum.kPa, getUnitString(My.Settings.Default.SBPUnit),
                                               MainForm.Default.rm.GetString("BPM"),
                                               True)
                End If
                Para1LinearTrendScatter_tmp.showChart()

                Me.panel1.Controls.Add(Para1LinearTrendScatter_tmp)
            ' The Time chart receives the rows but no date range; it is the only kind whose
            ' TimeStyle is set, here to All.
            Case ChartTypeEnum.Time  ' 時

                Dim Para1LinearTrendScatter_tmp As New PCLinkMSChart.PressureLinearTrendByTime(MainForm.sDateFormat,
                                                                                               MainForm.sTimeFormat, MainForm.MSChart_color)
                Para1LinearTrendScatter_tmp.Location = New System.Drawing.Point(3, 3)

                Para1LinearTrendScatter_tmp.Para1DataList = struct_tmp.retList
                If My.Settings.Default.SLang = emSLang.EN Then
                    If dr_Now_UserProfile("Gender").ToString = "0" Then
                        Para1LinearTrendScatter_tmp.setSlotName(New String() {MainForm.Default.rm.GetString("DataGridView_Sys_man"),
                                                            MainForm.Default.rm.GetString("DataGridView_Dia_man"),
                                                            MainForm.Default.rm.GetString("Pulse")})
                    Else
                        Para1LinearTrendScatter_tmp.setSlotName(New String() {MainForm.Default.rm.GetString("DataGridView_Sys_woman"),
                                                            MainForm.Default.rm.GetString("DataGridView_Dia_woman"),
                                                            MainForm.Default.rm.GetString("Pulse")})
                    End If
                Else
                    Para1LinearTrendScatter_tmp.setSlotName(New String() {MainForm.Default.rm.GetString("DataGridView_Sys"),
                                                            MainForm.Default.rm.GetString("DataGridView_Dia"),
                                                            MainForm.Default.rm.GetString("Pulse")})
                End If
                ' In the array passed to setHiLoName, the low name comes first and the high name
                ' second.
                Para1LinearTrendScatter_tmp.setHiLoName(New String() {MainForm.Default.rm.GetString("Meter_display_low"),
                                                            MainForm.Default.rm.GetString("Meter_display_Hi")})

                Para1LinearTrendScatter_tmp.setAxisTitle(Me.BpDataCondition1.BpChartGroupComboBox1.ComboBox1.Text, 0, 0, 0, 0,
                                                         MainForm.Default.rm.GetString("BP") & " (" & getUnitString(My.Settings.Default.SBPUnit) & ")", 0, 0, 0, 0,
                                                         MainForm.Default.rm.GetString("UserProfile_Heartrate") & " (" & MainForm.Default.rm.GetString("BPM") & ")", 0, 0, 0, 0)
                Para1LinearTrendScatter_tmp.TimeStyle = PCLinkMSChart.MPTimeTrendEnum.All
                Para1LinearTrendScatter_tmp.setShowAverage = MainForm.Default.rm.GetString("RAVG")

                If My.Settings.Default.SLang = emSLang.EN Then
                    If dr_Now_UserProfile("Gender").ToString = "0" Then
                        ' These setters take high first, then low, so each pair is passed in the
                        ' opposite order from the Day chart's setTargetRange.
                        Para1LinearTrendScatter_tmp.setPara1TargetRange_Sys(fSys_H, fSys_L, MainForm.Default.rm.GetString("DataGridView_Sys_man") & " " & MainForm.Default.rm.GetString("TargetRange"))
                        Para1LinearTrendScatter_tmp.setPara1TargetRange_Dia(fDia_H, fDia_L, MainForm.Default.rm.GetString("DataGridView_Dia_man") & " " & MainForm.Default.rm.GetString("TargetRange"))
                    Else
                        Para1LinearTrendScatter_tmp.setPara1TargetRange_Sys(fSys_H, fSys_L, MainForm.Default.rm.GetString("DataGridView_Sys_woman") & " " & MainForm.Default.rm.GetString("TargetRange"))
                        Para1LinearTrendScatter_tmp.setPara1TargetRange_Dia(fDia_H, fDia_L, MainForm.Default.rm.GetString("DataGridView_Dia_woman") & " " & MainForm.Default.rm.GetString("TargetRange"))
                    End If
                Else
                    Para1LinearTrendScatter_tmp.setPara1TargetRange_Sys(fSys_H, fSys_L, MainForm.Default.rm.GetString("DataGridView_Sys") & " " & MainForm.Default.rm.GetString("TargetRange"))
                    Para1LinearTrendScatter_tmp.setPara1TargetRange_Dia(fDia_H, fDia_L, MainForm.Default.rm.GetString("DataGridView_Dia") & " " & MainForm.Default.rm.GetString("TargetRange"))
                End If
                Para1LinearTrendScatter_tmp.setPara1TargetRange_HR(fPR_H, fPR_L, MainForm.Default.rm.GetString("Pulse") & " " & MainForm.Default.rm.GetString("TargetRange"))

                '  Japan special setting
                If My.Settings.Default.SLang = emSLang.jp_JP OrElse My.Settings.Default.SLang = emSLang.ko_KR Then
                    ' For Japanese and Korean, x is reduced by 5 and y increased by 10 from the
                    ' computed legend position; every other language uses the position unchanged.
                    Para1LinearTrendScatter_tmp.setLegend(fLegend_ax - 5, fLegend_ay + 10)
                Else
                    Para1LinearTrendScatter_tmp.setLegend(fLegend_ax, fLegend_ay)
                End If

                If My.Settings.Default.SBPUnit = emBPUnit.mmHg Then
                    Para1LinearTrendScatter_tmp.ExeQuery(PCLinkMSChart.MPUnitEnum.mmHg, getUnitString(My.Settings.Default.SBPUnit), True, True, MainForm.Default.rm.GetString("BPM"), True, True)
                Else
                    Para1LinearTrendScatter_tmp.ExeQuery(PCLinkMSChart.MPUnitEnum.kPa, getUnitString(My.Settings.Default.SBPUnit), True, True, MainForm.Default.rm.GetString("BPM"), True, True)
                End If
                Para1LinearTrendScatter_tmp.showChart()

                Me.panel1.Controls.Add(Para1LinearTrendScatter_tmp)
            ' The Week chart receives its weekday names from resources before the data list is
            ' set.
            Case ChartTypeEnum.Week
                ' Keys are added 2 through 7 and then 1, so the key numbered 1 is the last entry
                ' in the list handed to setWeekList.
                Dim list_tmp As New List(Of String)
                list_tmp.Add(MainForm.Default.rm.GetString("WeekDay_2"))
                list_tmp.Add(MainForm.Default.rm.GetString("WeekDay_3"))
                list_tmp.Add(MainForm.Default.rm.GetString("WeekDay_4"))
                list_tmp.Add(MainForm.Default.rm.GetString("WeekDay_5"))
                list_tmp.Add(MainForm.Default.rm.GetString("WeekDay_6"))
                list_tmp.Add(MainForm.Default.rm.GetString("WeekDay_7"))
                list_tmp.Add(MainForm.Default.rm.GetString("WeekDay_1"))

                Dim Para1LinearTrendScatter_tmp As New PCLinkMSChart.PressureLinearTrendByWeek(MainForm.sDateFormat,
                                                                                               MainForm.sTimeFormat, MainForm.MSChart_color)
                Para1LinearTrendScatter_tmp.setWeekList = list_tmp
                Para1LinearTrendScatter_tmp.Location = New System.Drawing.Point(3, 3)

                Para1LinearTrendScatter_tmp.Para1DataList = struct_tmp.retList
                If My.Settings.Default.SLang = emSLang.EN Then
                    If dr_Now_UserProfile("Gender").ToString = "0" Then
                        Para1LinearTrendScatter_tmp.setSlotName(New String() {MainForm.Default.rm.GetString("DataGridView_Sys_man"),
                                                            MainForm.Default.rm.GetString("DataGridView_Dia_man"),
                                                            MainForm.Default.rm.GetString("Pulse")})
                    Else
                        Para1LinearTrendScatter_tmp.setSlotName(New String() {MainForm.Default.rm.GetString("DataGridView_Sys_woman"),
                                                            MainForm.Default.rm.GetString("DataGridView_Dia_woman"),
                                                            MainForm.Default.rm.GetString("Pulse")})
                    End If
                Else
                    Para1LinearTrendScatter_tmp.setSlotName(New String() {MainForm.Default.rm.GetString("DataGridView_Sys"),
                                                            MainForm.Default.rm.GetString("DataGridView_Dia"),
                                                            MainForm.Default.rm.GetString("Pulse")})
                End If
                Para1LinearTrendScatter_tmp.setHiLoName(New String() {MainForm.Default.rm.GetString("Meter_display_low"),
                                                            MainForm.Default.rm.GetString("Meter_display_Hi")})

                Para1LinearTrendScatter_tmp.setAxisTitle(Me.BpDataCondition1.BpChartGroupComboBox1.ComboBox1.Text, 0, 0, 0, 0,
                                                         MainForm.Default.rm.GetString("BP") & " (" & getUnitString(My.Settings.Default.SBPUnit) & ")", 0, 0, 0, 0,
                                                         MainForm.Default.rm.GetString("UserProfile_Heartrate") & " (" & MainForm.Default.rm.GetString("BPM") & ")", 0, 0, 0, 0)
                ' Unlike the Time chart, this chart gets no TimeStyle and no legend position.
                Para1LinearTrendScatter_tmp.setShowAverage = MainForm.Default.rm.GetString("RAVG")

                If My.Settings.Default.SLang = emSLang.EN Then
                    If dr_Now_UserProfile("Gender").ToString = "0" Then
                        Para1LinearTrendScatter_tmp.setPara1TargetRange_Sys(fSys_H, fSys_L, MainForm.Default.rm.GetString("DataGridView_Sys_man") & " " & MainForm.Default.rm.GetString("TargetRange"))
                        Para1LinearTrendScatter_tmp.setPara1TargetRange_Dia(fDia_H, fDia_L, MainForm.Default.rm.GetString("DataGridView_Dia_man") & " " & MainForm.Default.rm.GetString("TargetRange"))
                    Else
                        Para1LinearTrendScatter_tmp.setPara1TargetRange_Sys(fSys_H, fSys_L, MainForm.Default.rm.GetString("DataGridView_Sys_woman") & " " & MainForm.Default.rm.GetString("TargetRange"))
                        Para1LinearTrendScatter_tmp.setPara1TargetRange_Dia(fDia_H, fDia_L, MainForm.Default.rm.GetString("DataGridView_Dia_woman") & " " & MainForm.Default.rm.GetString("TargetRange"))
                    End If
                Else
                    Para1LinearTrendScatter_tmp.setPara1TargetRange_Sys(fSys_H, fSys_L, MainForm.Default.rm.GetString("DataGridView_Sys") & " " & MainForm.Default.rm.GetString("TargetRange"))
                    Para1LinearTrendScatter_tmp.setPara1TargetRange_Dia(fDia_H, fDia_L, MainForm.Default.rm.GetString("DataGridView_Dia") & " " & MainForm.Default.rm.GetString("TargetRange"))
                End If
                Para1LinearTrendScatter_tmp.setPara1TargetRange_HR(fPR_H, fPR_L, MainForm.Default.rm.GetString("Pulse") & " " & MainForm.Default.rm.GetString("TargetRange"))

                If My.Settings.Default.SBPUnit = emBPUnit.mmHg Then
                    ' The argument list matches the Time chart's except that Week passes False in
                    ' the fourth and last positions, where Time passes True.
                    Para1LinearTrendScatter_tmp.ExeQuery(PCLinkMSChart.MPUnitEnum.mmHg, getUnitString(My.Settings.Default.SBPUnit), True, False, MainForm.Default.rm.GetString("BPM"), True, False)
                Else
                    Para1LinearTrendScatter_tmp.ExeQuery(PCLinkMSChart.MPUnitEnum.kPa, getUnitString(My.Settings.Default.SBPUnit), True, False, MainForm.Default.rm.GetString("BPM"), True, False)
                End If
                Para1LinearTrendScatter_tmp.showChart()

                Me.panel1.Controls.Add(Para1LinearTrendScatter_tmp)
        End Select
        ' The cursor is restored only on the normal path; the early exit above never set the wait
        ' cursor.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Attaches the localized query text as the hover tip of PB_OK; this is called once, on Load.
    ''' </summary>
    Private Sub setToolTip()
        TT_BPChartScatter.SetToolTip(PB_OK, MainForm.Default.rm.GetString("Button_Query"))
    End Sub
#End Region
    ''' <summary>
    ''' Focus first moves to Label4 so that whichever input control was being edited loses focus
    ''' before ApplyChart reads the selections. Focus then returns to the button afterwards.
    ''' </summary>
    Private Sub PB_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        Me.BpDataCondition1.Label4.Focus()
        ApplyChart()
        Me.PB_OK.Focus()
    End Sub

    ''' <summary>
    ''' The four mouse handlers switch the button image among its normal, hover and pressed states.
    ''' </summary>
    Private Sub PB_OK_MouseEnter(sender As Object, e As System.EventArgs) Handles PB_OK.MouseEnter
        Me.PB_OK.Image = My.Resources.Button_OK_Select
    End Sub

    Private Sub PB_OK_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseDown
        Me.PB_OK.Image = My.Resources.Button_OK_Enter
    End Sub

    ''' <summary>
    ''' In WinForms, Click is raised before MouseUp, so by this point ApplyChart has run and set the
    ''' flag. After a range message the normal image is shown instead of the hover image, and the
    ''' flag is cleared for the next click.
    ''' </summary>
    Private Sub PB_OK_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseUp
        If bIsShowMessageBox = True Then
            bIsShowMessageBox = False
            Me.PB_OK.Image = My.Resources.Button_OK
        Else
            Me.PB_OK.Image = My.Resources.Button_OK_Select
        End If
    End Sub

    ''' <summary>
    ''' Leaving the button always restores the normal image, whatever state it was in.
    ''' </summary>
    Private Sub PB_OK_MouseLeave(sender As Object, e As System.EventArgs) Handles PB_OK.MouseLeave
        Me.PB_OK.Image = My.Resources.Button_OK
    End Sub

End Class
