' Stand-in for the PCLinkMSChart chart library (outside code that can't be had here): the Week
' chart, the readings grouped by weekday, Monday first.

Public Class PressureLinearTrendByWeek
    Inherits PressureGroupTrend

    Dim aWeek() As String

    Public Sub New(ByVal dateFormat As String, ByVal timeFormat As String, ByVal colors() As Color)
        MyBase.New(dateFormat, timeFormat, colors)
    End Sub

    ''' <summary>
    ''' The weekday labels, Monday first.
    ''' </summary>
    Public WriteOnly Property setWeekList As List(Of String)
        Set(ByVal value As List(Of String))
            aWeek = value.ToArray
        End Set
    End Property

    Protected Overrides Function groupOf(ByVal d As BPData) As Integer
        Return (d.MDateTime.DayOfWeek + 6) Mod 7
    End Function

    Protected Overrides Function groupLabels() As String()
        Return aWeek
    End Function
End Class
