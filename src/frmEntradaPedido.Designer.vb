<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntradaPedido
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonReduceResolution = New System.Windows.Forms.Button()
        Me.ButtonIncreaseColor = New System.Windows.Forms.Button()
        Me.ButtonSecondaryHover = New System.Windows.Forms.Button()
        Me.ButtonHoverLabels = New System.Windows.Forms.Button()
        Me.PictureBoxHoverLogo = New System.Windows.Forms.PictureBox()
        Me.LabelHoverOne = New System.Windows.Forms.Label()
        Me.LabelHoverTwo = New System.Windows.Forms.Label()
        Me.LabelHoverThree = New System.Windows.Forms.Label()
        Me.LabelHoverFour = New System.Windows.Forms.Label()
        Me.LabelHoverFive = New System.Windows.Forms.Label()
        Me.ButtonConfirmOrder = New System.Windows.Forms.Button()
        CType(Me.PictureBoxHoverLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.ButtonReduceResolution.Name = "ButtonReduceResolution"
        Me.ButtonReduceResolution.Location = New System.Drawing.Point(12, 12)
        Me.ButtonReduceResolution.Size = New System.Drawing.Size(150, 40)
        Me.ButtonReduceResolution.Text = "Reducir resolución"
        Me.ButtonIncreaseColor.Name = "ButtonIncreaseColor"
        Me.ButtonIncreaseColor.Location = New System.Drawing.Point(170, 12)
        Me.ButtonIncreaseColor.Size = New System.Drawing.Size(150, 40)
        Me.ButtonIncreaseColor.Text = "Color"
        Me.ButtonSecondaryHover.Name = "ButtonSecondaryHover"
        Me.ButtonSecondaryHover.Location = New System.Drawing.Point(328, 12)
        Me.ButtonSecondaryHover.Size = New System.Drawing.Size(150, 40)
        Me.ButtonSecondaryHover.Text = "Opciones"
        Me.ButtonHoverLabels.Name = "ButtonHoverLabels"
        Me.ButtonHoverLabels.Location = New System.Drawing.Point(486, 12)
        Me.ButtonHoverLabels.Size = New System.Drawing.Size(150, 40)
        Me.ButtonHoverLabels.Text = "Ayuda"
        Me.PictureBoxHoverLogo.Name = "PictureBoxHoverLogo"
        Me.PictureBoxHoverLogo.Location = New System.Drawing.Point(708, 12)
        Me.PictureBoxHoverLogo.Size = New System.Drawing.Size(80, 80)
        Me.PictureBoxHoverLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelHoverThree.Name = "LabelHoverThree"
        Me.LabelHoverThree.Location = New System.Drawing.Point(12, 60)
        Me.LabelHoverThree.Size = New System.Drawing.Size(150, 40)
        Me.LabelHoverThree.Text = "Reduce el tamaño de la pantalla"
        Me.LabelHoverThree.Visible = False
        Me.LabelHoverOne.Name = "LabelHoverOne"
        Me.LabelHoverOne.Location = New System.Drawing.Point(170, 60)
        Me.LabelHoverOne.Size = New System.Drawing.Size(150, 40)
        Me.LabelHoverOne.Text = "Cambia el color de la pantalla"
        Me.LabelHoverOne.Visible = False
        Me.LabelHoverFive.Name = "LabelHoverFive"
        Me.LabelHoverFive.Location = New System.Drawing.Point(328, 60)
        Me.LabelHoverFive.Size = New System.Drawing.Size(150, 40)
        Me.LabelHoverFive.Text = "Opciones de la pantalla"
        Me.LabelHoverFive.Visible = False
        Me.LabelHoverFour.Name = "LabelHoverFour"
        Me.LabelHoverFour.Location = New System.Drawing.Point(486, 60)
        Me.LabelHoverFour.Size = New System.Drawing.Size(150, 40)
        Me.LabelHoverFour.Text = "Ayuda de la pantalla"
        Me.LabelHoverFour.Visible = False
        Me.LabelHoverTwo.Name = "LabelHoverTwo"
        Me.LabelHoverTwo.Location = New System.Drawing.Point(540, 100)
        Me.LabelHoverTwo.Size = New System.Drawing.Size(248, 20)
        Me.LabelHoverTwo.Text = "Pedidos"
        Me.LabelHoverTwo.Visible = False
        Me.ButtonConfirmOrder.Name = "ButtonConfirmOrder"
        Me.ButtonConfirmOrder.Location = New System.Drawing.Point(628, 540)
        Me.ButtonConfirmOrder.Size = New System.Drawing.Size(160, 40)
        Me.ButtonConfirmOrder.Text = "Exportar pedido"
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ButtonReduceResolution, Me.ButtonIncreaseColor, Me.ButtonSecondaryHover, Me.ButtonHoverLabels, Me.PictureBoxHoverLogo, Me.LabelHoverOne, Me.LabelHoverTwo, Me.LabelHoverThree, Me.LabelHoverFour, Me.LabelHoverFive, Me.ButtonConfirmOrder})
        Me.Name = "frmEntradaPedido"
        Me.Text = "Pedido"
        CType(Me.PictureBoxHoverLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
