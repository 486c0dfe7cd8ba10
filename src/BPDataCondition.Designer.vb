<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BPDataCondition
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CB_DataRange As System.Windows.Forms.ComboBox
    Friend WithEvents DTP_BGFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_BGTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CB_TimeRange As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BpChartGroupComboBox1 As BpChartGroupComboBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.CB_DataRange = New System.Windows.Forms.ComboBox
        Me.DTP_BGFrom = New System.Windows.Forms.DateTimePicker
        Me.DTP_BGTo = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.CB_TimeRange = New System.Windows.Forms.ComboBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.BpChartGroupComboBox1 = New Teldalor.BpChartGroupComboBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        '
        'CB_DataRange
        '
        Me.CB_DataRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_DataRange.Location = New System.Drawing.Point(105, 20)
        Me.CB_DataRange.Name = "CB_DataRange"
        Me.CB_DataRange.Size = New System.Drawing.Size(130, 25)
        Me.CB_DataRange.TabIndex = 0
        '
        'DTP_BGFrom
        '
        Me.DTP_BGFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_BGFrom.CustomFormat = "yyyy/MM/dd"
        Me.DTP_BGFrom.Location = New System.Drawing.Point(245, 20)
        Me.DTP_BGFrom.Name = "DTP_BGFrom"
        Me.DTP_BGFrom.Size = New System.Drawing.Size(150, 25)
        Me.DTP_BGFrom.TabIndex = 1
        '
        'DTP_BGTo
        '
        Me.DTP_BGTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_BGTo.CustomFormat = "yyyy/MM/dd"
        Me.DTP_BGTo.Location = New System.Drawing.Point(405, 20)
        Me.DTP_BGTo.Name = "DTP_BGTo"
        Me.DTP_BGTo.Size = New System.Drawing.Size(150, 25)
        Me.DTP_BGTo.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        '
        'CB_TimeRange
        '
        Me.CB_TimeRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_TimeRange.Location = New System.Drawing.Point(105, 60)
        Me.CB_TimeRange.Name = "CB_TimeRange"
        Me.CB_TimeRange.Size = New System.Drawing.Size(130, 25)
        Me.CB_TimeRange.TabIndex = 3
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.CustomFormat = "HH:mm"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Location = New System.Drawing.Point(245, 60)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(150, 25)
        Me.DateTimePicker1.TabIndex = 4
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.CustomFormat = "HH:mm"
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Location = New System.Drawing.Point(405, 60)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(150, 25)
        Me.DateTimePicker2.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        '
        'BpChartGroupComboBox1
        '
        Me.BpChartGroupComboBox1.Location = New System.Drawing.Point(105, 100)
        Me.BpChartGroupComboBox1.Name = "BpChartGroupComboBox1"
        Me.BpChartGroupComboBox1.Size = New System.Drawing.Size(130, 25)
        Me.BpChartGroupComboBox1.TabIndex = 6
        '
        'BPDataCondition
        '
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CB_DataRange)
        Me.Controls.Add(Me.DTP_BGFrom)
        Me.Controls.Add(Me.DTP_BGTo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CB_TimeRange)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BpChartGroupComboBox1)
        Me.Name = "BPDataCondition"
        Me.Size = New System.Drawing.Size(690, 150)
        Me.ResumeLayout(False)

    End Sub
End Class
