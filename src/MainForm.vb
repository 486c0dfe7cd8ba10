''' <summary>
''' The main window; it hosts the chart screen and hands the charts their formats and colours.
''' </summary>
Public Class MainForm

    Public Const APP_Title As String = "Teldalor"
    Public Const sDateFormat As String = "yyyy/MM/dd"
    Public Const sTimeFormat As String = "HH:mm"
    ''' <summary>
    ''' Colours of systolic, diastolic and pulse.
    ''' </summary>
    Public Shared MSChart_color() As Color = {Color.Firebrick, Color.RoyalBlue, Color.SeaGreen}
    ''' <summary>
    ''' The running main window.
    ''' </summary>
    Public Shared [Default] As MainForm
    ''' <summary>
    ''' The program's strings.
    ''' </summary>
    Public rm As Resources.ResourceManager = My.Resources.ResourceManager

    Public Sub New()
        [Default] = Me
        InitializeComponent()
        Me.Text = APP_Title
    End Sub
End Class
