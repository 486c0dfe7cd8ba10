' Stand-in for the PCLinkMSChart chart library (outside code that can't be had here): the Time
' chart, the readings grouped by hour of the day.

Public Class PressureLinearTrendByTime
    Inherits PressureGroupTrend

    Public TimeStyle As MPTimeTrendEnum

    Public Sub New(ByVal dateFormat As String, ByVal timeFormat As String, ByVal colors() As Color)
        MyBase.New(dateFormat, timeFormat, colors)
    End Sub

    ''' <summary>
    ''' Puts the legend at (x, y), in percent of the chart's width and height from its top left.
    ''' </summary>
    Public Sub setLegend(ByVal x As Single, ByVal y As Single)
        GraphPane.Legend.Position = LegendPos.Float
        GraphPane.Legend.Location = New Location(x / 100, y / 100, CoordType.PaneFraction)
    End Sub

    Protected Overrides Function groupOf(ByVal d As BPData) As Integer
        Return d.MDateTime.Hour
    End Function

    Protected Overrides Function groupLabels() As String()
        Return Enumerable.Range(0, 24).Select(Function(h) Date.Today.AddHours(h).ToString(sTimeFormat)).ToArray
    End Function
End Class
