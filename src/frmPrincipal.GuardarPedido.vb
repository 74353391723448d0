Imports AppCore

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region " Declaraciones Globales "
    ''' <summary>
    ''' Written into the header insert of each new order.
    ''' </summary>
    Dim _userId As Long
    'Conexión con BD
    Dim _database As Utilidades.ConexionBD
    ''' <summary>
    ''' Passed, with _useTransaction, to every insert, update and delete in GuardarPedido.
    ''' </summary>
    Dim _keyField As String
    Dim _useTransaction As Boolean
    ''' <summary>
    ''' Any value above 0 makes GuardarPedido rewrite that order instead of inserting a new one.
    ''' </summary>
    Dim _existingOrderId As Long
#End Region

    ''' <summary>
    ''' GuardarPedido and GenerateReport read each row's cells by name and use the cell Tags to tell
    ''' plain lines from lines made of components.
    ''' </summary>
    Friend WithEvents OrdersGrid As DataGridView

    ''' <summary>
    ''' Writes the order header and then one line per filled grid row, or one per priced component
    ''' of a tagged row. The estado value defaults to empty, which leaves the status part out of a
    ''' new order.
    ''' </summary>
    Sub GuardarPedido(Optional ByVal estado As String = "")
        Dim query As String = ""
        Dim idLinea As Long
        ' Offsets 9608 and 9612 both give 1, so each id stays at 1 when its query below yields no
        ' usable value.
        Dim idPedido As Long = ColumnOffsets.GetFlagValue(9608)
        idLinea = ColumnOffsets.GetFlagValue(9612)

        ' Offset 9616 gives 0, so any positive stored id takes the update path.
        If _existingOrderId > ColumnOffsets.GetFlagValue(9616) Then
            idPedido = _existingOrderId
            'actualizamos la fecha
            _database.Delete_BD_Local(StringTable.GetString(27402), _keyField, _useTransaction, StringTable.GetString(14461) & idPedido)
            ' Offsets 9620 and 9624 give 0, so the flag passes as False and the last argument as
            ' 0. The date comes from the end of the calendar selection, in the current culture's
            ' short format.
            _database.Update_BD_Local(StringTable.GetString(6566), StringTable.GetString(27423) & OrderCalendar.SelectionEnd.ToShortDateString & StringTable.GetString(14175), _keyField, _useTransaction, StringTable.GetString(14178) & idPedido, CBool(ColumnOffsets.GetFlagValue(9620)), "", "", "", ColumnOffsets.GetFlagValue(9624))
        Else
            Dim dtrPedido As DataTableReader = _database.ConsultaBD_DataTableReader(StringTable.GetString(27440))
            If dtrPedido.Read Then
                If Not IsDBNull(dtrPedido.Item(StringTable.GetString(15617))) Then
                    ' The value read plus 1 (offset 9628) becomes the new id; a read of 41 gives
                    ' order 42. A missing row or null value leaves the id at 1.
                    idPedido = dtrPedido.Item(StringTable.GetString(15617)) + ColumnOffsets.GetFlagValue(9628)
                End If
            End If
            dtrPedido.Close()
            ' The insert text is built by concatenation with the values written inline, and dates
            ' use the current culture's short format.
            query = StringTable.GetString(14178) & idPedido & StringTable.GetString(14175)
            query = query & StringTable.GetString(27517) & _userId & StringTable.GetString(14175)
            query = query & StringTable.GetString(14411) & Date.Now.ToShortDateString & StringTable.GetString(14175)
            query = query & StringTable.GetString(27423) & OrderCalendar.SelectionEnd.ToShortDateString & StringTable.GetString(14175)
            ' Offset 9632 gives 0, so the status piece is added only when estado is not empty.
            If estado.Length > ColumnOffsets.GetFlagValue(9632) Then
                query = query & StringTable.GetString(14160) & estado & StringTable.GetString(14175)
            End If
            _database.Insert_BD_Local(StringTable.GetString(6566), query, _keyField, _useTransaction, "")
        End If
        Dim dtrLinea As DataTableReader = _database.ConsultaBD_DataTableReader(StringTable.GetString(27538))
        If dtrLinea.Read Then
            If Not IsDBNull(dtrLinea.Item(StringTable.GetString(15617))) Then
                ' Line ids continue from the value read plus 1, on both the new and existing order
                ' paths, and fall back to 1.
                idLinea = dtrLinea.Item(StringTable.GetString(15617)) + ColumnOffsets.GetFlagValue(9636)
            End If
        End If
        dtrLinea.Close()
        For Each r As DataGridViewRow In OrdersGrid.Rows
            ' Rows whose cell text is empty are skipped. The cell's Value must not be Nothing,
            ' because ToString is called on it.
            If r.Cells.Item(StringTable.GetString(22655)).Value.ToString.Length > ColumnOffsets.GetFlagValue(9640) Then
                ' A Tag of Nothing on this cell marks a plain line, written once from the row's
                ' own cells. Any other Tag means the components held in the first cell's Tag are
                ' written instead.
                If r.Cells.Item(StringTable.GetString(22644)).Tag Is Nothing Then
                    query = StringTable.GetString(27621) & idPedido & StringTable.GetString(14175)
                    query = query & StringTable.GetString(27636) & r.Cells.Item(StringTable.GetString(24833)).Value & StringTable.GetString(14175)
                    query = query & StringTable.GetString(14371) & r.Cells.Item(StringTable.GetString(3371)).Value & StringTable.GetString(14175)
                    query = query & StringTable.GetString(27655) & idLinea & StringTable.GetString(14175)
                    query = query & StringTable.GetString(27664) & r.Cells.Item(StringTable.GetString(22644)).Value & StringTable.GetString(14175)
                    _database.Insert_BD_Local(StringTable.GetString(27683), query, _keyField, _useTransaction, "")
                    ' Each insert uses one id, so ids run on consecutively: starting at 7, three
                    ' plain rows get 7, 8 and 9.
                    idLinea += ColumnOffsets.GetFlagValue(9644)
                Else
                    ' A tagged row writes nothing unless the setting contains one of these four
                    ' strings. The setting must exist in App.config, because Contains is called on
                    ' it, and Or evaluates all four tests.
                    If AppData.Complementos_Series_Prioridad.Contains(StringTable.GetString(7806)) Or AppData.Complementos_Series_Prioridad.Contains(StringTable.GetString(7827)) Or AppData.Complementos_Series_Prioridad.Contains(StringTable.GetString(7846)) Or AppData.Complementos_Series_Prioridad.Contains(StringTable.GetString(5096)) Then
                        ' The Tag must hold a List(Of Object) whose items are all OrderItem, or
                        ' the cast in the loop fails.
                        Dim MenuEnglobador As List(Of Object) = r.Cells.Item(StringTable.GetString(22655)).Tag
                        For Each m As AppData.OrderItem In MenuEnglobador
                            ' Only components priced above 0 get a line. A skipped component uses
                            ' no id.
                            If m.dImporte > ColumnOffsets.GetNumber(9648) Then
                                query = StringTable.GetString(27621) & idPedido & StringTable.GetString(14175)
                                query = query & StringTable.GetString(27636) & r.Cells.Item(StringTable.GetString(24833)).Value & StringTable.GetString(14175)
                                ' sCodigo must parse as a Long. The fraction code comes from the
                                ' database and is empty when none is found.
                                query = query & StringTable.GetString(14371) & AppData.ObtenerCodigoFraccion(_database, CLng(m.sCodigo), m.sTarifa) & StringTable.GetString(14175)
                                query = query & StringTable.GetString(27655) & idLinea & StringTable.GetString(14175)
                                Dim queryMenu As String = StringTable.GetString(27664) & m.dImporte & StringTable.GetString(14175)
                                queryMenu = queryMenu & StringTable.GetString(27704) & m.sTarifa & StringTable.GetString(14175)

                                ' A component line carries the same fields as a plain line, with
                                ' the component's price and tariff in place of the row's value.
                                _database.Insert_BD_Local(StringTable.GetString(27683), query & queryMenu, _keyField, _useTransaction, "")
                                idLinea += ColumnOffsets.GetFlagValue(9656)
                            End If
                        Next
                    End If
                End If
            End If
        Next
    End Sub
End Class
