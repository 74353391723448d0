Imports Pedidos

''' <summary>
''' Checks the wait screen, the report viewer fed from the Informes table, and the typed tables of
''' InformesDataSet.
''' </summary>
Public Class InformeTests
    <Fact>
    Public Sub LaPantallaDeEsperaTomaSusLimitesYSeCierraSola()
        Dim limites As Rectangle, cerradaPorElTest = False
        Using espera As New frmEspera("es", New Point(30, 40), New Size(500, 300), AppCore.AppData.ColorHelper,
                                      AppCore.AppData.ScreenHelper, AppCore.AppData.AnimPicadoNubes_Beta, True),
              seguridad As New Timer With {.Interval = 5000}
            ' The bounds are read at Shown, once the window has been placed.
            AddHandler espera.Shown, Sub() limites = espera.Bounds
            ' A five-second safety timer closes a screen that never closes by itself, so the test
            ' cannot hang; if it fires, the first assert fails.
            AddHandler seguridad.Tick, Sub()
                                           cerradaPorElTest = True
                                           espera.Close()
                                       End Sub
            seguridad.Start()
            ' ShowDialog returns only once the screen is closed, by itself or by the timer.
            espera.ShowDialog()
        End Using
        Assert.False(cerradaPorElTest)
        Assert.Equal(New Rectangle(30, 40, 500, 300), limites)
    End Sub

    <Fact>
    Public Sub ElVisorMuestraLasFilasGuardadasEnInformes()
        Ejecutar("DELETE FROM Informes")
        ' Both rows reuse @p2 for their date; the expected texts are the cell values concatenated,
        ' so 4.0 reads 4.
        Ejecutar("INSERT INTO Informes (Texto1, Numerico1, Fecha1) VALUES (@p0, @p1, @p2), (@p3, @p4, @p2)",
                 "Mesa 1", 2.5, New Date(2026, 12, 16), "Mesa 2", 4.0)
        ' Mono reads My.Settings from the entry program's config only, and under the test host there
        ' is none: the reports' connection takes the tests' string that .NET would read for it.
        AppCore.AppData.cConexion.ConnectionString = Configuration.ConfigurationManager.ConnectionStrings("Pedidos.My.MySettings.InformesConnectionString").ConnectionString
        Using grafico As New frmGrafico()
            grafico.Show()
            ' The viewer is the stub, which holds a single grid filled by RefreshReport from its
            ' first data source.
            Dim rejilla = grafico.crvwGrafico.Controls.OfType(Of DataGridView)().Single()
            ' Sorted, so the assert does not depend on row order.
            Dim filas = rejilla.Rows.Cast(Of DataGridViewRow)().Select(Function(f) f.Cells("Texto1").Value & "|" & f.Cells("Numerico1").Value).OrderBy(Function(t) t)
            Assert.Equal({"Mesa 1|2.5", "Mesa 2|4"}, filas)
        End Using
    End Sub

    <Fact>
    Public Sub AddSubInformesRowPoneCadaValorEnSuColumnaYAvisaDeSusCambios()
        Dim datos As New InformesDataSet()
        Dim avisos As New List(Of String)
        AddHandler datos.SubInformes.SubInformesRowChanging, Sub(s, e) avisos.Add("Changing " & e.Action.ToString())
        AddHandler datos.SubInformes.SubInformesRowChanged, Sub(s, e) avisos.Add("Changed " & e.Action.ToString())
        AddHandler datos.SubInformes.SubInformesRowDeleting, Sub(s, e) avisos.Add("Deleting " & e.Action.ToString())
        AddHandler datos.SubInformes.SubInformesRowDeleted, Sub(s, e) avisos.Add("Deleted " & e.Action.ToString())

        ' Picked by its 72 parameters; the asserts below require one parameter per column, in
        ' column order.
        Dim metodo = GetType(InformesDataSet.SubInformesDataTable).GetMethods().Single(Function(m) m.Name = "AddSubInformesRow" AndAlso m.GetParameters().Length = 72)
        Dim parametros = metodo.GetParameters()
        ' Each value encodes its position: a string gives "v" and the index, a date gives 1
        ' January 2000 plus index days, and any other type gives the index plus 0.5. For example,
        ' a string at index 3 gives "v3".
        Dim valores = parametros.Select(Function(p, i) If(p.ParameterType Is GetType(String), CObj("v" & i),
                                                          If(p.ParameterType Is GetType(Date), CObj(New Date(2000, 1, 1).AddDays(i)), CObj(i + 0.5)))).ToArray()
        Dim fila = CType(metodo.Invoke(datos.SubInformes, valores), DataRow)

        Assert.Equal(parametros.Select(Function(p) p.Name), datos.SubInformes.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
        ' SubInformes must have the same column names and types, in the same order, as Informes.
        Assert.Equal(datos.Informes.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName & c.DataType.Name),
                     datos.SubInformes.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName & c.DataType.Name))
        ' The Double values must come back unchanged, so each column that is neither String nor
        ' Date must hold Double.
        Assert.Equal(valores, fila.ItemArray)
        fila.Delete()
        ' Deleting a row that was only added still raises Deleting and Deleted, each with the
        ' action Delete.
        Assert.Equal({"Changing Add", "Changed Add", "Deleting Delete", "Deleted Delete"}, avisos)
    End Sub

    <Fact>
    Public Sub LaCopiaDeCadaTablaConservaSusColumnas()
        Dim datos As New InformesDataSet()
        For Each tabla As DataTable In {datos.Informes, datos.SubInformes}
            Dim copia = tabla.Clone()
            Assert.IsType(tabla.GetType(), copia)
            Assert.Equal(tabla.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName & c.DataType.Name & c.MaxLength),
                         copia.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName & c.DataType.Name & c.MaxLength))
        Next
        Dim copiaSub = CType(datos.SubInformes.Clone(), InformesDataSet.SubInformesDataTable)
        ' The clone's typed column property must point at the clone's own column, not at the
        ' source table's.
        Assert.Same(copiaSub.Columns("Doble2"), copiaSub.Doble2Column)
    End Sub
End Class
