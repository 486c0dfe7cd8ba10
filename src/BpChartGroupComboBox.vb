''' <summary>
''' The chart-group choice (Day, Time, Week); its text titles the x axis of the Time and Week
''' charts.
''' </summary>
Public Class BpChartGroupComboBox
End Class
