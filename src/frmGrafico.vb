Imports AppCore
Imports Microsoft.Reporting.WinForms

''' <summary>
''' The report screen: shows the rows of the Informes table through the report viewer.
''' </summary>
Public Class frmGrafico

    Private Sub CargarInforme(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim datos As New InformesDataSet()
        datos.Informes.Load(New Utilidades.ConexionBD(AppData.cConexion).ConsultaBD_DataTableReader("SELECT * FROM Informes"))
        Me.crvwGrafico.LocalReport.DataSources.Add(New ReportDataSource("Informes", datos.Informes))
        Me.crvwGrafico.RefreshReport()
    End Sub

End Class
