Imports System.Configuration
Imports MySqlConnector

Namespace Global.AppCore

    ''' <summary>
    ''' What the screens share: the connections and settings from App.config, the look-ups of the
    ''' order lines, the current language, the colour and screen helpers and the wait picture.
    ''' </summary>
    Friend Module AppData
        Friend ReadOnly ConnectionString As String = ConfigurationManager.ConnectionStrings("Pedidos").ConnectionString
        Friend ReadOnly cConexion As New MySqlConnection(Global.Pedidos.My.Settings.InformesConnectionString)
        Friend ReadOnly Complementos_Series_Prioridad As String = ConfigurationManager.AppSettings("Complementos_Series_Prioridad")
        Friend idiomaActual As String = Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName
        Friend ReadOnly ColorHelper As New Colores()
        Friend ReadOnly ScreenHelper As New Pantalla()
        ''' <summary>No art ships with this source: the wait screen shows a blank picture.</summary>
        Friend ReadOnly AnimPicadoNubes_Beta As Image = New Bitmap(64, 64)

        ''' <summary>A component of an order line.</summary>
        Friend Class OrderItem
            Friend sCodigo As String
            Friend sTarifa As String
            Friend dImporte As Double
            Friend sFraccion As String
            Friend sSerie As String
        End Class

        ''' <summary>Code of the fraction that an article takes at a tariff; empty when none.</summary>
        Friend Function ObtenerCodigoFraccion(ByVal db As Utilidades.ConexionBD, ByVal codigo As Long, ByVal tarifa As String) As String
            Return PrimerValor(db.ConsultaBD_DataTableReader("SELECT codigoFraccion FROM CodigosFraccion WHERE codigo = @p0 AND tarifa = @p1", codigo, tarifa))
        End Function

        ''' <summary>Description of a fraction in a series; empty when none.</summary>
        Friend Function ObtenerFraccion(ByVal db As Utilidades.ConexionBD, ByVal fraccion As String, ByVal serie As String) As String
            Return PrimerValor(db.ConsultaBD_DataTableReader("SELECT descripcion FROM Fracciones WHERE fraccion = @p0 AND serie = @p1", fraccion, serie))
        End Function

        Private Function PrimerValor(ByVal lector As DataTableReader) As String
            Using lector
                Return If(lector.Read() AndAlso Not IsDBNull(lector(0)), lector(0).ToString(), "")
            End Using
        End Function
    End Module

    ''' <summary>A small palette that the screens are painted with, one colour at a time.</summary>
    Friend Class Colores
        Friend Shared ReadOnly Paleta() As Color = {Color.LightSteelBlue, Color.PaleGreen, Color.Khaki, Color.LightSalmon}
        Private _indicecol As Integer

        ''' <summary>Moves to the next colour, back to the first after the last.</summary>
        Friend Sub AumentarIndicecol()
            _indicecol = (_indicecol + 1) Mod Paleta.Length
        End Sub

        ''' <summary>Paints the form and each of its panels with the current colour.</summary>
        Friend Sub ColorearFormulario(ByVal formulario As Form)
            formulario.BackColor = Paleta(_indicecol)
            ColorearPaneles(formulario.Controls)
        End Sub

        Private Sub ColorearPaneles(ByVal controles As Control.ControlCollection)
            For Each control As Control In controles
                If TypeOf control Is Panel Then control.BackColor = Paleta(_indicecol)
                ColorearPaneles(control.Controls)
            Next
        End Sub
    End Class

    ''' <summary>Scales a form's layout to a new size.</summary>
    Friend Class Pantalla
        ''' <summary>
        ''' Scales the bounds of every control, and their fonts when fuentes is true, by the ratio
        ''' of the new size to the old one, then gives the form the new size.
        ''' </summary>
        Friend Sub CambiarTamaño(ByVal formulario As Form, ByVal anchoAnterior As Double, ByVal altoAnterior As Double,
                                 ByVal anchoNuevo As Double, ByVal altoNuevo As Double, ByVal fuentes As Boolean)
            Escalar(formulario.Controls, anchoNuevo / anchoAnterior, altoNuevo / altoAnterior, fuentes)
            formulario.Size = New Size(CInt(anchoNuevo), CInt(altoNuevo))
        End Sub

        ''' <summary>Shrinks the form and its controls to four fifths of their size.</summary>
        Friend Sub ReducirResolucion(ByVal formulario As Form)
            CambiarTamaño(formulario, formulario.Width, formulario.Height, formulario.Width * 4 / 5, formulario.Height * 4 / 5, True)
        End Sub

        Private Sub Escalar(ByVal controles As Control.ControlCollection, ByVal fx As Double, ByVal fy As Double, ByVal fuentes As Boolean)
            For Each control As Control In controles
                ' Children first: each reads its font from its parent before the parent's changes.
                Escalar(control.Controls, fx, fy, fuentes)
                control.SetBounds(CInt(control.Left * fx), CInt(control.Top * fy), CInt(control.Width * fx), CInt(control.Height * fy))
                If fuentes Then control.Font = New Font(control.Font.FontFamily, CSng(control.Font.Size * Math.Min(fx, fy)), control.Font.Style)
            Next
        End Sub
    End Class

End Namespace
