<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEspera
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents LabelMensaje As Label
    Friend WithEvents PictureBoxAnimacion As PictureBox
    Friend WithEvents TimerCierre As Timer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabelMensaje = New Label()
        Me.PictureBoxAnimacion = New PictureBox()
        Me.TimerCierre = New Timer(Me.components)
        CType(Me.PictureBoxAnimacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.LabelMensaje.Name = "LabelMensaje"
        Me.LabelMensaje.Location = New Point(20, 20)
        Me.LabelMensaje.Size = New Size(360, 30)
        Me.LabelMensaje.Font = New Font("Microsoft Sans Serif", 14.0!)
        Me.LabelMensaje.TextAlign = ContentAlignment.MiddleCenter
        Me.PictureBoxAnimacion.Name = "PictureBoxAnimacion"
        Me.PictureBoxAnimacion.Location = New Point(136, 70)
        Me.PictureBoxAnimacion.Size = New Size(128, 128)
        Me.PictureBoxAnimacion.SizeMode = PictureBoxSizeMode.Zoom
        Me.TimerCierre.Interval = 1500
        Me.ClientSize = New Size(400, 220)
        Me.Controls.AddRange(New Control() {Me.LabelMensaje, Me.PictureBoxAnimacion})
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.Manual
        Me.ShowInTaskbar = False
        Me.Name = "frmEspera"
        CType(Me.PictureBoxAnimacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
