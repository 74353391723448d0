<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrafico
    Inherits System.Windows.Forms.Form

    Friend WithEvents crvwGrafico As Microsoft.Reporting.WinForms.ReportViewer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.crvwGrafico = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.SuspendLayout()
        Me.crvwGrafico.Name = "crvwGrafico"
        Me.crvwGrafico.Dock = DockStyle.Fill
        Me.ClientSize = New Size(900, 600)
        Me.Controls.Add(Me.crvwGrafico)
        Me.Name = "frmGrafico"
        Me.Text = "Informe"
        Me.ResumeLayout(False)
    End Sub
End Class
