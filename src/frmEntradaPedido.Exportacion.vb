' Builds a fixed-width text export of one order when the confirm button is clicked. It reads
' sender and recipient data from the database and detail rows from a stored procedure, then writes
' the lines to a file the user picks. ExportOrderToFile collects every line in a list before any
' file is opened, so a failed check leaves nothing on disk. FormatTextField and FormatAmountField
' give each value a fixed column width, so every field sits at a known offset. The fields
' _dbConnection and _orderNumber supply database access and the order key to all three queries.
Imports System.Globalization
Imports System.IO
Imports System.Text

Partial Public Class frmEntradaPedido
    Inherits System.Windows.Forms.Form

    Private _dbConnection As Utilidades.ConexionBD
    ''' <summary>
    ''' Used as the filter in all three queries, as the reference written in the DIS and DET lines,
    ''' and as the start of the suggested file name.
    ''' </summary>
    Private _orderNumber As Long

    ''' <summary>
    ''' The method stops with an error message if a reference is blank, if a detail row has an
    ''' out-of-range quantity or weight, or if there are no detail rows. It also stops, without a
    ''' message, if the user cancels the save dialog.
    ''' </summary>
    Private Sub ExportOrderToFile() Handles ButtonConfirmOrder.Click
        Dim RemitenteCodigo As String = ""
        Dim RemitenteReferencia As String = ""
        Dim DestinatarioCodigo As String = ""
        Dim DestinatarioReferencia As String = ""
        Dim EnvioFecha As Date = Date.Today
        Dim PedidoReferencia As String = ""
        Dim DR As DataTableReader
        Dim Sql As String

        ' Obtener los datos del remitente
        Sql = "select t.terID, t.citID, t.provID, t.matrCódigo, c.refClienteFórmula, v.vig1Referencia " &
            "from Terceros t, Clientes c, Marcas M, Vig1 v " &
            "where t.terID = m.tercero and " &
                  "t.terID = c.cliente and " &
                  "M.marca = t.terID and " &
                  "v.vig1Codigo = M.vig1Codigo and " &
                  "m.tercero = " & _orderNumber
        DR = _dbConnection.ConsultaBD_DataTableReader(Sql)
        ' Only the first matching row is read. If there is no row, the references stay empty and
        ' the check after both queries stops the export.
        If DR.Read = True Then
            RemitenteCodigo = If(IsDBNull(DR.Item("matrCódigo")), "", DR.Item("matrCódigo").ToString())
            RemitenteReferencia = If(IsDBNull(DR.Item("vig1Referencia")), "", DR.Item("vig1Referencia").ToString())
            ' When refClienteFórmula is null, the shipping date stays as today's date.
            If Not IsDBNull(DR.Item("refClienteFórmula")) Then EnvioFecha = Convert.ToDateTime(DR.Item("refClienteFórmula"))
            If Not IsDBNull(DR.Item("provID")) Then
                Dim fecha As Date = Convert.ToDateTime(DR.Item("provID"))
                ' The provID column is read as a date and written as yyyy-MM-dd, so it always
                ' takes 10 characters.
                PedidoReferencia = fecha.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
            End If
        End If
        DR.Close()

        ' Obtener los datos del destinatario
        DR = _dbConnection.ConsultaBD_DataTableReader("select t.terID, t.citID, t.provID, t.matrCódigo, c.refClienteFórmula, v.vig1Referencia " &
            "from Terceros t, Clientes c, Marcas M, Vig1 v " &
            "where t.terID = c.cliente and " &
                  "M.marca = t.terID and " &
                  "v.vig1Codigo = M.vig1Codigo and " &
                  "m.tercero = @p0", _orderNumber)
        ' Only the first row of this order's recipients is used.
        If DR.Read = True Then
            DestinatarioCodigo = If(IsDBNull(DR.Item("matrCódigo")), "", DR.Item("matrCódigo").ToString())
            DestinatarioReferencia = If(IsDBNull(DR.Item("vig1Referencia")), "", DR.Item("vig1Referencia").ToString())
        End If
        DR.Close()

        ' Both references are needed because they fill the two 25-character columns of the CAB
        ' line.
        If DestinatarioReferencia.Trim.Length = 0 OrElse RemitenteReferencia.Trim.Length = 0 Then
            MessageBox.Show("No puede realizarse la exportación sin referencia para el remitente ni para el destinatario", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim salida As New List(Of String)

        ' Cabecera
        salida.Add("CAB" & FormatTextField(DestinatarioReferencia, 25) & FormatTextField(RemitenteReferencia, 25))
        ' The DIS line is 3+25+25+10+50+1+25+25+1+25 characters long, without its quoted markers,
        ' because every text column is padded to its full width.
        salida.Add("""DIS""" &
             FormatTextField(DestinatarioCodigo, 25) &
             FormatTextField(RemitenteCodigo, 25) &
             EnvioFecha.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) &
             FormatTextField(_orderNumber.ToString(CultureInfo.InvariantCulture), 50) &
             """P""" &
             FormatTextField(PedidoReferencia, 25) &
             FormatTextField("", 25) &
             """1""" &
             FormatTextField("", 25))

        ' Detalle
        Dim nombre As String
        Dim apellidos As String
        Dim DirCodigoPostal As String
        Dim Codigo As String
        Dim Cantidad As Integer
        Dim Peso As Decimal

        ' Each row returned by this procedure becomes one DET line, and sometimes an OBS line as
        ' well.
        Sql = "call sp_ParametrizacionDeRutas(" & _orderNumber & ")"
        DR = _dbConnection.ConsultaBD_DataTableReader(Sql)

        While DR.Read = True
            nombre = If(IsDBNull(DR.Item("Nombre")), "", DR.Item("Nombre").ToString())
            apellidos = If(IsDBNull(DR.Item("Apellidos")), "", DR.Item("Apellidos").ToString())
            DirCodigoPostal = If(IsDBNull(DR.Item("dircodigopostal")), "", DR.Item("dircodigopostal").ToString())
            Codigo = If(IsDBNull(DR.Item("matrCódigo")), "", DR.Item("matrCódigo").ToString())
            Cantidad = If(IsDBNull(DR.Item("Candaux")), 0, Convert.ToInt32(DR.Item("Candaux")))
            Peso = If(IsDBNull(DR.Item("peso")), 0D, Convert.ToDecimal(DR.Item("peso")))

            ' The quantity is written with the format "0000", so 1 to 9999 is the range that fits
            ' in four digits.
            If Cantidad < 1 OrElse Cantidad > 9999 Then
                ' The reader is closed by hand before each early exit, because it is not in a
                ' Using block.
                DR.Close()
                MessageBox.Show("Formato no válido para la cantidad en un registro del archivo. No puede realizarse la exportación.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf Peso < 0 OrElse Peso > 99.99999D Then
                DR.Close()
                MessageBox.Show("Formato no válido para el peso en un registro del archivo. No puede realizarse la exportación.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            salida.Add("""DET""" &
                 FormatTextField(nombre, 25) &
                 FormatTextField(apellidos, 25) &
                 FormatTextField(DirCodigoPostal, 25) &
                 FormatTextField(Codigo, 25) &
                 Cantidad.ToString("0000", CultureInfo.InvariantCulture) &
                 FormatAmountField(Peso, 8) &
                 "PAQUETE" &
                 FormatTextField(_orderNumber.ToString(CultureInfo.InvariantCulture), 50))
            ' When name, surnames and postcode are all blank, an OBS line with the code in 75
            ' columns follows the DET line.
            If nombre.Trim.Length = 0 AndAlso apellidos.Trim.Length = 0 AndAlso DirCodigoPostal.Trim.Length = 0 Then
                salida.Add("""OBS""" & FormatTextField(Codigo, 75))
            End If
        End While
        DR.Close()

        ' Escritura en fichero
        If salida.Count <= 2 Then
            MessageBox.Show("No hay detalle de pedido. No puede realizarse la exportación.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Using dlg As New SaveFileDialog With {
            .Title = "Exportar archivo de pedido TXT",
            .Filter = "Ficheros de texto (*.txt)|*.txt|Todos los archivos (*.*)|*.*",
            .FileName = _orderNumber.ToString(CultureInfo.InvariantCulture) & "_PEDIDO_.txt"
        }
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The lines are joined with the platform newline, and one more newline is added after
            ' the last line.
            File.WriteAllText(dlg.FileName, String.Join(Environment.NewLine, salida.ToArray()) & Environment.NewLine,
                Encoding.GetEncoding(850))
        End Using

        MessageBox.Show("Archivo de pedido exportado correctamente.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Example: ("a,b", 5) becomes "a b" after the comma is replaced and the text is trimmed, then
    ''' it is padded to "a b  ". A Nothing input gives n spaces.
    ''' </summary>
    Private Function FormatTextField(s As String, n As Integer) As String
        ' 1) Sustituye comas y saltos de línea por espacios
        ' 2) Trunca a n caracteres
        ' 3) Rellena por la derecha hasta n caracteres
        Dim t = If(s, "").Replace(",", " ").Replace(vbLf, " ").Trim
        If t.Length > n Then t = t.Substring(0, n)
        Return t.PadRight(n)
    End Function

    ''' <summary>
    ''' Example: 1.2345 × 1000 = 1234.5, which is rounded to 1234.50 and formatted as "01234.50".
    ''' That result is already 8 characters, so PadLeft with a width of 8 adds nothing.
    ''' </summary>
    Private Function FormatAmountField(valor As Decimal, ancho As Integer) As String
        'Redondeamos a 2 decimales de forma "midpoint"
        Dim num2 As Decimal = Math.Round(valor * 1000, 2, MidpointRounding.AwayFromZero)
        'Garantizamos que quepa en 5 dígitos enteros
        If num2 < 0 OrElse num2 > 99999.99D Then
            Throw New ArgumentOutOfRangeException(NameOf(valor), "Peso fuera de rango")
        End If
        'Devolvemos siempre "00000.00"
        Return num2.ToString("00000.00", CultureInfo.InvariantCulture).PadLeft(ancho, "0"c)
    End Function

End Class
