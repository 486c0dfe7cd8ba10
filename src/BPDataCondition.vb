''' <summary>
''' The filter panel above a chart: date range, time of day and chart group.
''' </summary>
Public Class BPDataCondition

    Public Enum DataConditionType
        Chart
    End Enum

    ''' <summary>
    ''' The kind of screen that the panel filters.
    ''' </summary>
    Public Property ConditionType As DataConditionType

    Public Sub New()
        InitializeComponent()
        DTP_BGFrom.Value = Date.Today.AddMonths(-1)
        DTP_BGTo.Value = Date.Today
        DateTimePicker1.Value = Date.Today
        DateTimePicker2.Value = Date.Today.AddMinutes(23 * 60 + 59)
    End Sub

    ''' <summary>
    ''' Fills the captions and the three combos from the program's strings and selects each
    ''' combo's first item. In CB_DataRange the value 99 means all dates; the chart-group items
    ''' keep the order of BPChartScatter.ChartTypeEnum.
    ''' </summary>
    Public Sub addComboBoxData()
        Dim rm As Resources.ResourceManager = MainForm.Default.rm
        Label1.Text = rm.GetString("DataRange")
        Label2.Text = rm.GetString("TimeRange")
        Label4.Text = rm.GetString("ChartGroup")
        CB_DataRange.DisplayMember = "Key"
        CB_DataRange.ValueMember = "Value"
        CB_DataRange.DataSource = New List(Of KeyValuePair(Of String, Integer)) From {
            New KeyValuePair(Of String, Integer)(rm.GetString("Range_All"), 99),
            New KeyValuePair(Of String, Integer)(rm.GetString("Range_Pick"), 0)}
        CB_TimeRange.Items.AddRange(New Object() {rm.GetString("TimeRange_All"), rm.GetString("Range_Pick")})
        BpChartGroupComboBox1.ComboBox1.Items.AddRange(New Object() {rm.GetString("Chart_Day"), rm.GetString("Chart_Time"), rm.GetString("Chart_Week")})
        CB_DataRange.SelectedIndex = 0
        CB_TimeRange.SelectedIndex = 0
        BpChartGroupComboBox1.ComboBox1.SelectedIndex = 0
    End Sub
End Class
