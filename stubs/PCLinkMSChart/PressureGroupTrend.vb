' Stand-in for the PCLinkMSChart chart library (outside code that can't be had here): what the
' Time and Week charts share, each group of readings drawn as its high, low and average.

Public MustInherit Class PressureGroupTrend
    Inherits ChartBase

    Public Para1DataList As List(Of BPData)
    Dim aSlotName() As String
    ''' <summary>
    ''' The names of low and high, in that order.
    ''' </summary>
    Dim aHiLoName() As String
    Dim sAverage As String

    Public Sub New(ByVal dateFormat As String, ByVal timeFormat As String, ByVal colors() As Color)
        MyBase.New(dateFormat, timeFormat, colors)
    End Sub

    Public Sub setSlotName(ByVal names() As String)
        aSlotName = names
    End Sub

    Public Sub setHiLoName(ByVal names() As String)
        aHiLoName = names
    End Sub

    Public WriteOnly Property setShowAverage As String
        Set(ByVal value As String)
            sAverage = value
        End Set
    End Property

    Public Sub setPara1TargetRange_Sys(ByVal fHigh As Single, ByVal fLow As Single, ByVal sName As String)
        setTarget(0, fHigh, fLow, sName)
    End Sub

    Public Sub setPara1TargetRange_Dia(ByVal fHigh As Single, ByVal fLow As Single, ByVal sName As String)
        setTarget(1, fHigh, fLow, sName)
    End Sub

    Public Sub setPara1TargetRange_HR(ByVal fHigh As Single, ByVal fLow As Single, ByVal sName As String)
        setTarget(2, fHigh, fLow, sName)
    End Sub

    Private Sub setTarget(ByVal i As Integer, ByVal fHigh As Single, ByVal fLow As Single, ByVal sName As String)
        aTarget(2 * i) = fLow
        aTarget(2 * i + 1) = fHigh
        aTargetName(i) = sName
    End Sub

    ''' <summary>
    ''' The group (from 0) that a reading falls in, and the label of each group.
    ''' </summary>
    Protected MustOverride Function groupOf(ByVal d As BPData) As Integer
    Protected MustOverride Function groupLabels() As String()

    ''' <summary>
    ''' Charts each group's average of systolic, diastolic and pulse; the HiLo flags add the
    ''' group's high-low bar, the Trend flags join the averages with a line.
    ''' </summary>
    Public Sub ExeQuery(ByVal unit As MPUnitEnum, ByVal sUnit As String, ByVal showBPHiLo As Boolean, ByVal showBPTrend As Boolean,
                        ByVal sBPM As String, ByVal showPulseHiLo As Boolean, ByVal showPulseTrend As Boolean)
        Dim labels() As String = groupLabels()
        GraphPane.XAxis.Type = AxisType.Text
        GraphPane.XAxis.Scale.TextLabels = labels
        GraphPane.XAxis.Scale.FontSpec.Size = 10
        For i As Integer = 0 To 2
            Dim f As Double = unitFactor(unit, i)
            Dim hiLo As New PointPairList
            Dim average As New PointPairList
            For g As Integer = 0 To labels.Length - 1
                ' The text axis places points by their index, so an empty group keeps its place as missing.
                Dim group As Integer = g, item As Integer = i
                Dim values As List(Of Double) = (From d In Para1DataList Where groupOf(d) = group Select valueOf(d, item) * f).DefaultIfEmpty(PointPair.Missing).ToList
                hiLo.Add(g + 1, values.Max, values.Min)
                average.Add(g + 1, values.Average)
            Next
            If If(i = 2, showPulseHiLo, showBPHiLo) Then
                GraphPane.AddErrorBar(aSlotName(i) & " " & aHiLoName(0) & "-" & aHiLoName(1), hiLo, aColor(i)).IsY2Axis = (i = 2)
            End If
            addCurve(i, aSlotName(i) & " " & sAverage, average, f, If(i = 2, sBPM, sUnit)).Line.IsVisible = If(i = 2, showPulseTrend, showBPTrend)
        Next
    End Sub
End Class
