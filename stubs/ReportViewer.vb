' Stand-in for the report viewer Microsoft.Reporting.WinForms, which no registry serves: a plain
' control that shows the rows of its first data source in a grid and draws no report.
Imports System.Collections.ObjectModel

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly _rejilla As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

        Public Sub New()
            Controls.Add(_rejilla)
        End Sub

        Public ReadOnly Property LocalReport As New LocalReport()

        Public Sub RefreshReport()
            _rejilla.DataSource = If(LocalReport.DataSources.Count = 0, Nothing, LocalReport.DataSources(0).Value)
        End Sub
    End Class

    Public Class LocalReport
        Public Property ReportEmbeddedResource As String
        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)
    End Class

    Public Class ReportDataSource
        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub

        Public Property Name As String
        Public Property Value As Object
    End Class

End Namespace
