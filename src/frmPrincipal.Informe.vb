Imports AppCore

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so it outlives this form. Both closing paths set it to the main window just before
    ''' Close.
    ''' </summary>
    Private Shared _exitStatus As frmPrincipal
    Friend WithEvents SidePanel As Panel
    Friend WithEvents TopPanel As Panel

    ''' <summary>
    ''' Writes one report row per order line through the report connection, shows the wait screen
    ''' and then the report, and closes this form.
    ''' </summary>
    Private Sub GenerateReport()
        'Guardando y luego abriendo el grafico
        Dim sMesaDesc = ""
        Dim sMesaCliente = ""
        Dim sMesaCategoria = ""

        ' Only the first row of this query supplies the three descriptions. A null field or a
        ' missing row leaves the matching description empty.
        Dim dtm As DataTableReader = Me._database.ConsultaBD_DataTableReader(StringTable.GetString(11539))
        If dtm.Read Then
            ' IIf evaluates both branches, so the column is read even when it is null. The Object
            ' result is converted to String on assignment.
            sMesaDesc = IIf(IsDBNull(dtm(StringTable.GetString(3284))), "", dtm(StringTable.GetString(3284)))
            sMesaCliente = IIf(IsDBNull(dtm(StringTable.GetString(11634))), "", dtm(StringTable.GetString(11634)))
            sMesaCategoria = IIf(IsDBNull(dtm(StringTable.GetString(11653))), "", dtm(StringTable.GetString(11653)))
        End If
        dtm.Close()

        ' Opens the shared report connection from AppData; the first statement and every report
        ' row below go through it.
        AppData.cConexion.Open()
        Dim oConex As New Utilidades.ConexionBD(AppData.cConexion)

        oConex.GrabacionBD(StringTable.GetString(11672))

        For Each fila As DataGridViewRow In Me.OrdersGrid.Rows
            ' Offset 9660 gives 0, so this skips rows with empty text. A non-empty row follows the
            ' same plain-or-components split as GuardarPedido.
            If fila.Cells(StringTable.GetString(22655)).Value.ToString.Length > ColumnOffsets.GetFlagValue(9660) Then
                If fila.Cells(StringTable.GetString(22644)).Tag Is Nothing Then
                    ' The statement inlines the table descriptions, the header label text, today's
                    ' date in the current culture and the row's cell values by concatenation.
                    Dim sSql As String = StringTable.GetString(13213) & sMesaDesc & StringTable.GetString(13449) & StringTable.GetString(13456) &
                                         sMesaCategoria & StringTable.GetString(13449) & StringTable.GetString(13456) &
                                         sMesaCliente & StringTable.GetString(13449) & StringTable.GetString(13456) &
                                         Me.HeaderLabel.Text & StringTable.GetString(13459) & DateTime.Now.ToShortDateString & StringTable.GetString(13459) &
                                         fila.Cells(StringTable.GetString(24833)).Value & StringTable.GetString(13459) &
                                         fila.Cells(StringTable.GetString(3284)).Value & StringTable.GetString(13459) &
                                         fila.Cells(StringTable.GetString(3371)).Value & StringTable.GetString(13449) &
                                         fila.Cells(StringTable.GetString(22644)).Value & StringTable.GetString(13475) &
                                         fila.Cells(StringTable.GetString(5460)).Value & StringTable.GetString(13482)
                    oConex.GrabacionBD(sSql)
                Else
                    If AppData.Complementos_Series_Prioridad.Contains(StringTable.GetString(7806)) Or
                        AppData.Complementos_Series_Prioridad.Contains(StringTable.GetString(7827)) Or
                        AppData.Complementos_Series_Prioridad.Contains(StringTable.GetString(7846)) Or
                        AppData.Complementos_Series_Prioridad.Contains(StringTable.GetString(5096)) Then

                        Dim lstComplementos As List(Of Object) = fila.Cells(StringTable.GetString(22655)).Tag
                        For Each linea As AppData.OrderItem In lstComplementos
                            ' GetDoubleValue gives 0.0 here, so only components with a positive
                            ' amount produce report rows.
                            If linea.dImporte > ColumnOffsets.GetDoubleValue(9664) Then
                                ' Compared with a plain row, the fraction description is added
                                ' after the second cell value, and the fraction code and the
                                ' component's amount take the places of the third and fourth cell
                                ' values. Both look-ups query the order database once per
                                ' component.
                                Dim sSql As String = StringTable.GetString(13213) & sMesaDesc & StringTable.GetString(13449) & StringTable.GetString(13456) &
                                                     sMesaCategoria & StringTable.GetString(13449) & StringTable.GetString(13456) &
                                                     sMesaCliente & StringTable.GetString(13449) & StringTable.GetString(13456) &
                                                     Me.HeaderLabel.Text & StringTable.GetString(13459) & DateTime.Now.ToShortDateString & StringTable.GetString(13459) &
                                                     fila.Cells(StringTable.GetString(24833)).Value & StringTable.GetString(13459) &
                                                     fila.Cells(StringTable.GetString(3284)).Value & StringTable.GetString(13468) &
                                                     AppData.ObtenerFraccion(Me._database, linea.sFraccion, linea.sSerie) & StringTable.GetString(13459) &
                                                     AppData.ObtenerCodigoFraccion(Me._database, CLng(linea.sCodigo), linea.sTarifa) & StringTable.GetString(13449) &
                                                     linea.dImporte & StringTable.GetString(13475) &
                                                     fila.Cells(StringTable.GetString(5460)).Value & StringTable.GetString(13482)
                                oConex.GrabacionBD(sSql)
                            End If
                        Next
                    End If
                End If
            End If
        Next

        ' Objeto animacion y visualizacion para grafico 
        Dim gLOCALIZACION_grafico As New Point(Me.Left + Me.SidePanel.Left + ColumnOffsets.GetFlagValue(9688), Me.Top + Me.TopPanel.Top + Me.SidePanel.Top + ColumnOffsets.GetFlagValue(9692))
        ' Offsets 9688 and 9692 give 0, so the wait screen sits at the side panel's corner, worked
        ' out from the form, top panel and side panel positions, and takes the panel's size.
        Dim gTAM_grafico = Me.SidePanel.Size

        ' Offset 9696 gives 1, so cerrarSolo is True and the wait screen's timer closes it.
        ' ShowDialog blocks until that happens.
        Dim frmEsperar As New frmEspera(AppData.idiomaActual, gLOCALIZACION_grafico, gTAM_grafico, AppData.ColorHelper, AppData.ScreenHelper,
                                       AppData.AnimPicadoNubes_Beta, ColumnOffsets.GetFlagValue(9696) <> 0)
        frmEsperar.ShowDialog()
        ' Disposed explicitly, because a form shown with ShowDialog is not disposed when it
        ' closes.
        frmEsperar.Dispose()

        Dim grafico As New frmGrafico
        ' Set before ShowDialog, because frmGrafico adds its data and refreshes the viewer in its
        ' Load handler.
        grafico.crvwGrafico.LocalReport.ReportEmbeddedResource = StringTable.GetString(13487)
        grafico.ShowDialog()
        grafico.Dispose()
        ' Records the main window as the exit status before this form closes.
        _exitStatus = MainFormStore.MainForm
        Me.Close()

    End Sub

    Private Sub ShowVersion(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Shows the assembly's name. Offset 9700 gives 1, so the label is visible.
        Me.HintLabel.Text = Reflection.Assembly.GetExecutingAssembly.GetName.Name
        Me.HintLabel.Visible = ColumnOffsets.GetFlagValue(9700) <> 0
    End Sub

    Private Sub SaveOrderAndClose(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Passes a status string, so the status part is included when that string is not empty.
        ' The form then closes the same way GenerateReport ends.
        Me.GuardarPedido(StringTable.GetString(1320))
        _exitStatus = MainFormStore.MainForm
        Me.Close()
    End Sub

End Class
