Imports AppCore

''' <summary>
''' The wait screen shown while the report is prepared: borderless, at the given place and size,
''' in the screens' colour and with a wait message in the given language.
''' </summary>
Public Class frmEspera

    Friend Sub New(ByVal idioma As String, ByVal ubicacion As Point, ByVal tamaño As Size, ByVal colores As Colores,
                   ByVal pantalla As Pantalla, ByVal imagen As Image, ByVal cerrarSolo As Boolean)
        InitializeComponent()
        Me.Location = ubicacion
        Me.LabelMensaje.Text = If(idioma = "en", "Please wait...", "Espere, por favor...")
        Me.PictureBoxAnimacion.Image = imagen
        colores.ColorearFormulario(Me)
        pantalla.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height, True)
        Me.TimerCierre.Enabled = cerrarSolo
    End Sub

    Private Sub CerrarAlTerminar(ByVal sender As Object, ByVal e As EventArgs) Handles TimerCierre.Tick
        Me.TimerCierre.Stop()
        Me.Close()
    End Sub

End Class
