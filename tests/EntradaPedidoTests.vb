Imports System.IO
Imports System.Text
Imports Pedidos

''' <summary>
''' Drives the order-entry form against the tests' database. It covers the export file and its error
''' messages, the save dialog, and how resizing, the resolution button, the colour button and the
''' hover hints change the form.
''' </summary>
Public Class EntradaPedidoTests
    ''' <summary>
    ''' One order number keys the order's Terceros, Clientes and Marcas rows and its route lines,
    ''' and it reappears in the proposed file name and in the DIS and DET lines of the export.
    ''' </summary>
    Private Const Pedido As Long = 7001

    ''' <summary>Opens the order entry as the main screen does, shown, for Pedido.</summary>
    Private Shared Function Entrada() As frmEntradaPedido
        Dim formulario As New frmEntradaPedido(New Utilidades.ConexionBD(AppCore.AppData.ConnectionString), Pedido)
        formulario.Show()
        Return formulario
    End Function

    ''' <summary>One sender and recipient with the given reference, and the order's route lines,
    ''' beside an earlier order of another sender and recipient.</summary>
    Private Shared Sub Preparar(ByVal referencia As String, ParamArray lineas()() As Object)
        ' Empties each table first, so only the rows written here are read, whatever an earlier
        ' test left.
        For Each tabla In {"Terceros", "Clientes", "Marcas", "Vig1", "RutasPedido"}
            Ejecutar("DELETE FROM " & tabla)
        Next
        ' The 7000 rows belong to another sender and recipient, so the asserts only hold if the
        ' export reads order 7001's rows and never the OTRO or REF-OTRO data.
        Ejecutar("INSERT INTO Terceros VALUES (7000, 1, NULL, 'OTRO'), (@p0, 1, @p1, 'REM01')", Pedido, New Date(2026, 12, 1))
        Ejecutar("INSERT INTO Clientes VALUES (7000, NULL), (@p0, @p1)", Pedido, New Date(2026, 12, 20))
        Ejecutar("INSERT INTO Marcas VALUES (7000, 7000, 4), (@p0, @p0, 5)", Pedido)
        ' The reference reaches order 7001 only through Marcas, whose row for it points at Vig1
        ' row 5 holding referencia, while row 7000 points at 4.
        Ejecutar("INSERT INTO Vig1 VALUES (4, 'REF-OTRO'), (5, @p0)", referencia)
        For Each l In lineas
            Ejecutar("INSERT INTO RutasPedido (pedido, Nombre, Apellidos, dircodigopostal, matrCódigo, Candaux, peso) " &
                     "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", Pedido, l(0), l(1), l(2), l(3), l(4), l(5))
        Next
    End Sub

    ''' <summary>Exports, answering the save dialog with ruta (or cancelling it when Nothing).</summary>
    Private Shared Function Exportar(ByVal ruta As String, ByRef nombrePropuesto As String) As List(Of String)
        Dim mensajes As New List(Of String)
        Dim propuesto As String = Nothing
        Using formulario = Entrada()
            ' The click runs under Responder, so each message box or dialog it opens modally is
            ' answered here and the click can return.
            Responder(Sub() formulario.ButtonConfirmOrder.PerformClick(),
                      Sub(ventana)
                          If ventana.GetType().Name = "MessageBoxForm" Then
                              mensajes.Add(Mensaje(ventana))
                              ventana.Close()
                              Return
                          End If
                          ' Any other modal window is taken to be the save dialog, found by its
                          ' single editable combo box, which holds the proposed file name; Single
                          ' throws if there is none or several.
                          Dim nombre = ventana.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                          propuesto = nombre.Text
                          ' Nothing cancels the dialog; a path is typed into the name box and
                          ' accepted with the dialog's default button.
                          If ruta Is Nothing Then
                              ventana.Close()
                          Else
                              nombre.Text = ruta
                              ventana.AcceptButton.PerformClick()
                          End If
                      End Sub)
        End Using
        nombrePropuesto = propuesto
        Return mensajes
    End Function

    ''' <summary>
    ''' Pads to a fixed field width, as the export lays out each field; for example, Relleno("A1",
    ''' 25) is "A1" followed by 23 spaces.
    ''' </summary>
    Private Shared Function Relleno(ByVal texto As String, ByVal ancho As Integer) As String
        Return texto.PadRight(ancho)
    End Function

    <Fact>
    Public Sub ExportaCabeceraDestinoDetallesYObservacionesEnCodigo850()
        Preparar("REF-1", {"Peña", "Gómez, Ruiz", "28001", "A1", 3, 1.2345D},
                 {"", " ", "", "B2", 12, 0.5D},
                 {"Ana", "Sol", "08002", "C3", 9999, 99.999D})
        Dim ruta = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Dim propuesto As String = Nothing
        Dim mensajes = Exportar(ruta, propuesto)

        Assert.Equal(Pedido & "_PEDIDO_.txt", propuesto)
        Assert.Equal({"Archivo de pedido exportado correctamente."}, mensajes)
        ' Traced from the data: quantity 3 is written as 0003; weight 1.2345 times 1000, 1234.5,
        ' is written as 01234.50; the comma in "Gómez, Ruiz" becomes a space; only the line with
        ' blank name, surnames and postcode is followed by an OBS line with its matrCódigo padded
        ' to 75.
        Dim esperado = {
            "CAB" & Relleno("REF-1", 25) & Relleno("REF-1", 25),
            """DIS""" & Relleno("REM01", 25) & Relleno("REM01", 25) & "2026-12-20" & Relleno("7001", 50) & """P""" & Relleno("2026-12-01", 25) & Relleno("", 25) & """1""" & Relleno("", 25),
            """DET""" & Relleno("Peña", 25) & Relleno("Gómez  Ruiz", 25) & Relleno("28001", 25) & Relleno("A1", 25) & "0003" & "01234.50" & "PAQUETE" & Relleno("7001", 50),
            """DET""" & Relleno("", 25) & Relleno("", 25) & Relleno("", 25) & Relleno("B2", 25) & "0012" & "00500.00" & "PAQUETE" & Relleno("7001", 50),
            """OBS""" & Relleno("B2", 75),
            """DET""" & Relleno("Ana", 25) & Relleno("Sol", 25) & Relleno("08002", 25) & Relleno("C3", 25) & "9999" & "99999.00" & "PAQUETE" & Relleno("7001", 50)}
        Dim bytes = File.ReadAllBytes(ruta)
        File.Delete(ruta)
        ' The whole file, decoded with code page 850, must equal these lines, each one ended by
        ' the platform's line break, the last included.
        Assert.Equal(String.Join(Environment.NewLine, esperado) & Environment.NewLine, Encoding.GetEncoding(850).GetString(bytes))
        ' The raw bytes are checked as well, so the test does not rest on decoded text alone.
        Assert.Contains(CByte(&HA4), bytes)
    End Sub

    ''' <summary>
    ''' Each case breaks one rule: a blank reference, a missing quantity, a weight of 150 that gives
    ''' 150000 and overflows the five-digit field, or no route lines at all.
    ''' </summary>
    <Theory>
    <InlineData(" ", 1, "1", "No puede realizarse la exportación sin referencia")>
    <InlineData("REF-1", Nothing, "1", "Formato no válido para la cantidad")>
    <InlineData("REF-1", 1, "150", "Formato no válido para el peso")>
    <InlineData("REF-1", 0, Nothing, "No hay detalle de pedido")>
    Public Sub CadaErrorMuestraSuMensajeYNoPideFichero(ByVal referencia As String, ByVal cantidad As Object, ByVal peso As String, ByVal mensaje As String)
        If peso Is Nothing Then
            Preparar(referencia)
        Else
            Preparar(referencia, {"Ana", "Sol", "08002", "C3", cantidad, Decimal.Parse(peso, Globalization.CultureInfo.InvariantCulture)})
        End If
        Dim propuesto As String = Nothing
        ' No path is given, so a save dialog, had one opened, would be cancelled; the Null
        ' proposed name shows that none opened.
        Dim mensajes = Exportar(Nothing, propuesto)
        Assert.Null(propuesto)
        Assert.StartsWith(mensaje, Assert.Single(mensajes))
    End Sub

    <Fact>
    Public Sub CancelarElDialogoNoEscribeNada()
        Preparar("REF-1", {"Ana", "Sol", "08002", "C3", 1, 1D})
        Dim propuesto As String = Nothing
        ' Cancelling must leave the files of the working directory as they were; only that folder
        ' is compared.
        Dim antes = Directory.GetFiles(Directory.GetCurrentDirectory())
        Assert.Empty(Exportar(Nothing, propuesto))
        Assert.NotNull(propuesto)
        Assert.Equal(antes, Directory.GetFiles(Directory.GetCurrentDirectory()))
    End Sub

    <Fact>
    Public Sub TerminarDeRedimensionarEscalaDesdeElTamañoRecordado()
        Using formulario = Entrada()
            Dim ancho = formulario.Width, alto = formulario.Height
            Dim boton = formulario.ButtonConfirmOrder.Bounds
            ' Width grows by half and height doubles, with integer division; for example, 800 by
            ' 600 becomes 1200 by 1200.
            formulario.Size = New Size(ancho * 3 \ 2, alto * 2)
            Invocar(formulario, GetType(Form), "OnResizeEnd", EventArgs.Empty)
            ' The button scales by the same factors from the size remembered before the change,
            ' again with integer division.
            Assert.Equal(New Rectangle(boton.Left * 3 \ 2, boton.Top * 2, boton.Width * 3 \ 2, boton.Height * 2), formulario.ButtonConfirmOrder.Bounds)
            Assert.Equal(New Size(ancho * 3 \ 2, alto * 2), formulario.Size)
        End Using
    End Sub

    <Fact>
    Public Sub MaximizarEscalaDesdeElTamañoRecordado()
        Using formulario = Entrada()
            Dim tamaño = formulario.Size, boton = formulario.ButtonConfirmOrder.Bounds
            ' Expected bounds use the real factors of the current size over the remembered one,
            ' rounded by CInt, which rounds halves to even.
            Dim escalado = Function()
                               Dim fx = formulario.Width / tamaño.Width, fy = formulario.Height / tamaño.Height
                               Return New Rectangle(CInt(boton.Left * fx), CInt(boton.Top * fy), CInt(boton.Width * fx), CInt(boton.Height * fy))
                           End Function
            ' Maximized through the window manager, as a user does it.
            formulario.Text = Guid.NewGuid().ToString()
            ' wmctrl -r finds the window by its title, which is why the title was first set to a
            ' fresh GUID; a zero exit code means the command reached the window.
            Dim wmctrl = Function(accion As String)
                             Using proceso = Process.Start("wmctrl", "-r " & formulario.Text & " -b " & accion & ",maximized_vert,maximized_horz")
                                 proceso.WaitForExit()
                                 Return proceso.ExitCode = 0
                             End Using
                         End Function
            ' Under openbox, Mono reads the maximized window's state as Normal at its Resize, so that
            ' HandleFormResize does not scale, and raises ResizeEnd, as for any size change that it did
            ' not make itself, only when the window's next X event arrives; ApplyFormScale scales
            ' then. Where none came, the window is restored and maximized again, a bounded number of
            ' times. The first remove also waits for openbox to know the window.
            For intento = 1 To 10
                Esperar(Function() wmctrl("remove"), 2000)
                wmctrl("add")
                ' Ends the retries as soon as the form is wider and the button sits at its scaled
                ' bounds.
                If Esperar(Function() formulario.Width > tamaño.Width AndAlso formulario.ButtonConfirmOrder.Bounds = escalado(), 1000) Then Exit For
            Next
            Assert.True(formulario.Width > tamaño.Width AndAlso formulario.Height > tamaño.Height)
            Assert.Equal(escalado(), formulario.ButtonConfirmOrder.Bounds)
        End Using
    End Sub

    ''' <summary>Pumps messages until hecho holds or ms milliseconds pass; tells whether it held.</summary>
    Private Shared Function Esperar(ByVal hecho As Func(Of Boolean), ByVal ms As Integer) As Boolean
        Dim limite = Date.Now.AddMilliseconds(ms)
        Do
            If hecho() Then Return True
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < limite
        ' A final check after the deadline, so a condition that turned true during the last sleep
        ' still counts.
        Return hecho()
    End Function

    <Fact>
    Public Sub ReducirResolucionEncogeElFormularioYSusControles()
        Using formulario = Entrada()
            Dim tamaño = formulario.Size, boton = formulario.ButtonConfirmOrder.Bounds
            Dim fuente = formulario.ButtonConfirmOrder.Font.Size
            formulario.ButtonReduceResolution.PerformClick()
            ' The button shrinks the form and each control to 80 percent, rounded by CInt; for
            ' example, 1000 wide gives 800.
            Assert.Equal(New Size(CInt(tamaño.Width * 0.8), CInt(tamaño.Height * 0.8)), formulario.Size)
            Assert.Equal(New Rectangle(CInt(boton.Left * 0.8), CInt(boton.Top * 0.8), CInt(boton.Width * 0.8), CInt(boton.Height * 0.8)), formulario.ButtonConfirmOrder.Bounds)
            Assert.Equal(fuente * 4 / 5, formulario.ButtonConfirmOrder.Font.Size, 2)
        End Using
    End Sub

    <Fact>
    Public Sub ElBotonDeColorPintaElSiguienteYVuelveAlPrimeroTrasElUltimo()
        Using formulario = Entrada()
            Dim vistos As New List(Of Color)
            For i = 0 To AppCore.Colores.Paleta.Length
                formulario.ButtonIncreaseColor.PerformClick()
                vistos.Add(formulario.BackColor)
            Next
            ' Clicking once more than the palette length, with a distinct count equal to that
            ' length and the first colour equal to the last, means the last click wrapped back;
            ' Subset keeps every colour inside the palette.
            Assert.Equal(AppCore.Colores.Paleta.Length, vistos.Distinct().Count())
            Assert.Equal(vistos.First(), vistos.Last())
            Assert.Subset(New HashSet(Of Color)(AppCore.Colores.Paleta), New HashSet(Of Color)(vistos))
        End Using
    End Sub

    <Fact>
    Public Sub CadaPistaSeMuestraAlPasarYSeOcultaAlSalir()
        Using formulario = Entrada()
            For Each par In {Tuple.Create(Of Control, Label)(formulario.ButtonReduceResolution, formulario.LabelHoverThree),
                             Tuple.Create(Of Control, Label)(formulario.ButtonIncreaseColor, formulario.LabelHoverOne),
                             Tuple.Create(Of Control, Label)(formulario.ButtonSecondaryHover, formulario.LabelHoverFive),
                             Tuple.Create(Of Control, Label)(formulario.ButtonHoverLabels, formulario.LabelHoverFour),
                             Tuple.Create(Of Control, Label)(formulario.PictureBoxHoverLogo, formulario.LabelHoverTwo)}
                ' Each hint must start hidden, even after the pairs before it, so leaving a
                ' control leaves no hint showing.
                Assert.False(par.Item2.Visible)
                Invocar(par.Item1, GetType(Control), "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                Assert.True(par.Item2.Visible)
                Invocar(par.Item1, GetType(Control), "OnMouseLeave", EventArgs.Empty)
                Assert.False(par.Item2.Visible)
            Next
        End Using
    End Sub
End Class
