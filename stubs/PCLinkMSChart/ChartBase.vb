' Stand-in for the PCLinkMSChart chart library (outside code that can't be had here): what the
' three charts share. Each chart is a ZedGraphControl that draws the readings it is given.

''' <summary>
''' Unit of the blood-pressure axis. Readings come in mmHg and are converted for kPa.
''' </summary>
Public Enum MPUnitEnum
    mmHg
    kPa
End Enum

''' <summary>
''' Which times of day the Time chart covers.
''' </summary>
Public Enum MPTimeTrendEnum
    All
End Enum

''' <summary>
''' One reading: when it was taken, systolic and diastolic in mmHg, pulse in beats per minute.
''' </summary>
Public Class BPData
    Public MDateTime As DateTime
    Public Sys As Single
    Public Dia As Single
    Public Pulse As Single
End Class

Public MustInherit Class ChartBase
    Inherits ZedGraphControl

    Protected sDateFormat As String
    Protected sTimeFormat As String
    ''' <summary>
    ''' Colours of systolic, diastolic and pulse, in that order.
    ''' </summary>
    Protected aColor() As Color
    ''' <summary>
    ''' Target ranges as low, high of systolic, diastolic and pulse, and their names.
    ''' </summary>
    Protected aTarget(5) As Single
    Protected aTargetName(2) As String

    Public Sub New(ByVal dateFormat As String, ByVal timeFormat As String, ByVal colors() As Color)
        sDateFormat = dateFormat
        sTimeFormat = timeFormat
        aColor = colors
        ' Fills the panel that the program lays it in, whatever the screen's scaling made of it.
        Me.Dock = Windows.Forms.DockStyle.Fill
        Me.IsShowPointValues = True
        GraphPane.Title.IsVisible = False
        GraphPane.Y2Axis.IsVisible = True
    End Sub

    ''' <summary>
    ''' Titles of the x, blood-pressure and pulse axes. The four numbers after each title are its
    ''' scale's minimum, maximum, major and minor step; 0 leaves them automatic, and 0 is all that
    ''' the program passes.
    ''' </summary>
    Public Sub setAxisTitle(ByVal sX As String, ByVal xMin As Single, ByVal xMax As Single, ByVal xStep As Single, ByVal xMinorStep As Single,
                            ByVal sY As String, ByVal yMin As Single, ByVal yMax As Single, ByVal yStep As Single, ByVal yMinorStep As Single,
                            ByVal sY2 As String, ByVal y2Min As Single, ByVal y2Max As Single, ByVal y2Step As Single, ByVal y2MinorStep As Single)
        GraphPane.XAxis.Title.Text = sX
        GraphPane.YAxis.Title.Text = sY
        GraphPane.Y2Axis.Title.Text = sY2
    End Sub

    Public Sub showChart()
        AxisChange()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Adds the points of value i (0 systolic, 1 diastolic, 2 pulse on the second axis) and that
    ''' value's target band. fUnit turns mmHg into the BP axis' unit; sUnit is shown beside each value.
    ''' </summary>
    Protected Function addCurve(ByVal i As Integer, ByVal sName As String, ByVal points As PointPairList, ByVal fUnit As Double, ByVal sUnit As String) As LineItem
        For Each p As PointPair In points
            p.Tag = String.Format("{0:0.#} {1}", p.Y, sUnit)
        Next
        Dim curve As LineItem = GraphPane.AddCurve(sName, points, aColor(i), SymbolType.Circle)
        curve.Symbol.Fill = New Fill(aColor(i))
        curve.Line.IsVisible = False
        curve.IsY2Axis = (i = 2)
        If aTarget(2 * i + 1) > aTarget(2 * i) Then
            Dim frame As CoordType = If(i = 2, CoordType.XChartFractionY2Scale, CoordType.XChartFractionYScale)
            Dim band As New BoxObj(0, aTarget(2 * i + 1) * fUnit, 1, (aTarget(2 * i + 1) - aTarget(2 * i)) * fUnit, Color.Empty, Color.FromArgb(40, aColor(i)))
            band.Location.CoordinateFrame = frame
            band.ZOrder = ZOrder.E_BehindCurves
            Dim label As New TextObj(aTargetName(i), 0.01, aTarget(2 * i + 1) * fUnit, frame, AlignH.Left, AlignV.Top)
            label.FontSpec.Size = 8
            label.FontSpec.FontColor = aColor(i)
            label.FontSpec.Border.IsVisible = False
            label.FontSpec.Fill.IsVisible = False
            GraphPane.GraphObjList.Add(band)
            GraphPane.GraphObjList.Add(label)
        End If
        Return curve
    End Function

    ''' <summary>
    ''' What turns mmHg into the axis unit of value i: blood pressure in kPa is converted, pulse
    ''' never.
    ''' </summary>
    Protected Shared Function unitFactor(ByVal unit As MPUnitEnum, ByVal i As Integer) As Double
        Return If(i < 2 AndAlso unit = MPUnitEnum.kPa, 0.133322, 1)
    End Function

    ''' <summary>
    ''' Value i of a reading: 0 systolic, 1 diastolic, 2 pulse.
    ''' </summary>
    Protected Shared Function valueOf(ByVal d As BPData, ByVal i As Integer) As Double
        Return Choose(i + 1, d.Sys, d.Dia, d.Pulse)
    End Function
End Class
