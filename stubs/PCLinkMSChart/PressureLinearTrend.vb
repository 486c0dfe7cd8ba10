' Stand-in for the PCLinkMSChart chart library (outside code that can't be had here): the Day
' chart, every reading at its date.

Public Class PressureLinearTrend
    Inherits ChartBase

    ''' <summary>
    ''' The readings in date and time order.
    ''' </summary>
    Public BPDataList As List(Of BPData)
    ''' <summary>
    ''' The most readings that share one date: a day's width is split into this many places.
    ''' </summary>
    Public BPMaxRecordCountByDate As Integer
    Dim aLegend() As String

    Public Sub New(ByVal dateFormat As String, ByVal timeFormat As String, ByVal colors() As Color)
        MyBase.New(dateFormat, timeFormat, colors)
    End Sub

    Public Sub setLegends(ByVal sSys As String, ByVal sDia As String, ByVal sPulse As String)
        aLegend = New String() {sSys, sDia, sPulse}
    End Sub

    Public Sub setTargetRange(ByVal fSysLow As Single, ByVal fSysHigh As Single, ByVal fDiaLow As Single, ByVal fDiaHigh As Single,
                              ByVal fPulseLow As Single, ByVal fPulseHigh As Single,
                              ByVal sSysName As String, ByVal sDiaName As String, ByVal sPulseName As String)
        aTarget = New Single() {fSysLow, fSysHigh, fDiaLow, fDiaHigh, fPulseLow, fPulseHigh}
        aTargetName = New String() {sSysName, sDiaName, sPulseName}
    End Sub

    ''' <summary>
    ''' Charts dFrom..dTo: each reading on its date, the readings of one date side by side in
    ''' list order, blood pressure on the first axis and, when showPulse, pulse on the second.
    ''' </summary>
    Public Sub ExeQuery(ByVal dFrom As DateTime, ByVal dTo As DateTime, ByVal unit As MPUnitEnum, ByVal sUnit As String,
                        ByVal sBPM As String, ByVal showPulse As Boolean)
        Dim iSlots As Integer = Math.Max(BPMaxRecordCountByDate, 1)
        For i As Integer = 0 To If(showPulse, 2, 1)
            Dim f As Double = unitFactor(unit, i)
            Dim points As New PointPairList
            Dim dLast As Date = Date.MinValue
            Dim n As Integer = 0
            For Each d As BPData In BPDataList
                n = If(d.MDateTime.Date = dLast, n + 1, 0)
                dLast = d.MDateTime.Date
                points.Add(XDate.DateTimeToXLDate(dLast) + (n + 0.5) / iSlots, valueOf(d, i) * f)
            Next
            addCurve(i, aLegend(i), points, f, If(i = 2, sBPM, sUnit))
        Next
        With GraphPane.XAxis
            .Type = AxisType.Date
            .Scale.Format = sDateFormat
            .Scale.Min = XDate.DateTimeToXLDate(dFrom.Date)
            .Scale.Max = XDate.DateTimeToXLDate(dTo.Date.AddDays(1))
        End With
    End Sub
End Class
