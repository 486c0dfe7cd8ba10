Imports PCLinkMSChart
''' <summary>
''' The readings as the charts take them, and the most readings that share one date.
''' </summary>
Public Structure stBPchart
    Public retList As List(Of BPData)
    Public i1DayMaxCount As Integer
End Structure

Public Class Record2CarolChart
    ''' <summary>
    ''' One chart item per MResult row, in row order.
    ''' </summary>
    Public Function setSource2BP(ByVal dt As DataTable) As stBPchart
        Dim st As New stBPchart
        st.retList = New List(Of BPData)
        For Each dr As DataRow In dt.Rows
            st.retList.Add(New BPData With {
                .MDateTime = string2DateTime_Date(dr("MDate")).Add(TimeSpan.Parse(dr("MTime"), Globalization.CultureInfo.InvariantCulture)),
                .Sys = dr("PSys"), .Dia = dr("PDia"), .Pulse = dr("PPulse")})
        Next
        st.i1DayMaxCount = dt.Rows.Cast(Of DataRow).GroupBy(Function(dr) dr("MDate").ToString).Select(Function(g) g.Count).DefaultIfEmpty(0).Max
        Return st
    End Function
End Class
