<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents BpChartScatter1 As BPChartScatter

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BpChartScatter1 = New Teldalor.BPChartScatter
        Me.SuspendLayout()
        '
        'BpChartScatter1
        '
        Me.BpChartScatter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BpChartScatter1.Name = "BpChartScatter1"
        Me.BpChartScatter1.TabIndex = 0
        '
        'MainForm
        '
        Me.ClientSize = New System.Drawing.Size(718, 554)
        Me.Controls.Add(Me.BpChartScatter1)
        Me.Name = "MainForm"
        Me.ResumeLayout(False)

    End Sub
End Class
