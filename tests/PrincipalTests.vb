Imports Pedidos

''' <summary>
''' Starts the main form as the program's start does, then checks its initial state, closing, the
''' hint, Enter, the save button and F5.
''' </summary>
Public Class PrincipalTests
    <Fact>
    Public Sub ElFormularioPrincipalCargaComoLoHaceElArranque()
        Using formulario = FormularioPrincipal()
            formulario.Show()
            Assert.True(formulario.KeyPreview)
            ' _database is the form's ConexionBD; DATABASE() shows that it is open on
            ' pedidos_test.
            Dim db = CType(Campo(formulario, "_database"), Utilidades.ConexionBD)
            Using lector = db.ConsultaBD_DataTableReader("SELECT DATABASE()")
                Assert.True(lector.Read())
                Assert.Equal("pedidos_test", lector(0))
            End Using
            Assert.Equal(0, formulario.OrdersGrid.Rows.Count)
            Assert.Equal(Date.Today, formulario.OrderCalendar.SelectionStart)
            Assert.Equal("", formulario.InputTextBox.Text)
            Assert.Same(formulario.InputTextBox, formulario.ActiveControl)
        End Using
    End Sub

    <Fact>
    Public Sub SalirCierraLaVentanaPrincipal()
        Dim formulario = FormularioPrincipal()
        formulario.Show()
        ' The form was shown modeless, so closing it also disposes it, which IsDisposed checks.
        formulario.CancelButton.PerformClick()
        Assert.True(formulario.IsDisposed)
    End Sub

    <Fact>
    Public Sub AlMostrarseLaPistaDaElNombreDelPrograma()
        Using formulario = FormularioPrincipal()
            formulario.Show()
            ' Lets the messages queued after showing run before the hint is read.
            Application.DoEvents()
            Assert.Equal("Pedidos", formulario.HintLabel.Text)
            Assert.True(formulario.HintLabel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EnterAbreLaEntradaDelPedidoTecleadoYSinNumeroNinguna()
        Using formulario = FormularioPrincipal()
            formulario.Show()
            Dim numero As Object = Nothing, conexion As Object = Nothing
            ' Reads the order number and connection fields of each entry form, then closes it at
            ' once.
            Dim cerrar = Sub(ventana As Form)
                             numero = Campo(ventana, "_orderNumber")
                             conexion = Campo(ventana, "_dbConnection")
                             ventana.Close()
                         End Sub
            formulario.InputTextBox.Text = "42"
            Dim abiertas = Responder(Sub() Tecla(formulario, Keys.Enter), cerrar)
            Assert.IsType(Of frmEntradaPedido)(Assert.Single(abiertas))
            ' The typed text is parsed into a Long, 42L.
            Assert.Equal(42L, numero)
            ' The entry form receives the main form's connection object itself, not a new one.
            Assert.Same(Campo(formulario, "_database"), conexion)

            ' Empty or non-numeric text opens no modal window.
            For Each texto In {"", "4x"}
                formulario.InputTextBox.Text = texto
                Assert.Empty(Responder(Sub() Tecla(formulario, Keys.Enter), cerrar))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GuardarYF5LleganAlaTablaDeTextosOcultos()
        Using formulario = FormularioPrincipal()
            formulario.Show()
            ' The save button and F5 both end in NotSupportedException, and each message carries
            ' its own number, which tells the two apart.
            Dim guardar = Assert.Throws(Of NotSupportedException)(Sub() formulario.SaveButton.PerformClick())
            Assert.Contains("1320", guardar.Message)
            Dim informe = Assert.Throws(Of NotSupportedException)(Sub() Tecla(formulario, Keys.F5))
            Assert.Contains("11539", informe.Message)
        End Using
    End Sub
End Class
