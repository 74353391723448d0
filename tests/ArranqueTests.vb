Public Class ArranqueTests
    <Fact>
    Public Sub ElFormularioPrincipalCargaComoLoHaceElArranque()
        Using formulario = FormularioPrincipal()
            formulario.Show()
            Assert.True(formulario.KeyPreview)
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
End Class
