<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TopPanel = New Panel()
        Me.HeaderLabel = New Label()
        Me.HintLabel = New Label()
        Me.InputTextBox = New TextBox()
        Me.SidePanel = New Panel()
        Me.OrdersGrid = New DataGridView()
        Me.ColumnCode = New DataGridViewTextBoxColumn()
        Me.ColumnDescription = New DataGridViewTextBoxColumn()
        Me.ColumnQuantity = New DataGridViewTextBoxColumn()
        Me.ColumnUnitPrice = New DataGridViewTextBoxColumn()
        Me.ColumnSubtotal = New DataGridViewTextBoxColumn()
        Me.ColumnDiscount = New DataGridViewTextBoxColumn()
        Me.ColumnTax = New DataGridViewTextBoxColumn()
        Me.ColumnTotal = New DataGridViewTextBoxColumn()
        Me.ColumnNotes = New DataGridViewTextBoxColumn()
        Me.ColumnUnit = New DataGridViewTextBoxColumn()
        Me.ColumnStatus = New DataGridViewTextBoxColumn()
        Me.ColumnDate = New DataGridViewTextBoxColumn()
        Me.OrderCalendar = New MonthCalendar()
        Me.SaveButton = New Button()
        Me.CancelButton = New Button()
        Me.TopPanel.SuspendLayout()
        Me.SidePanel.SuspendLayout()
        Me.SuspendLayout()
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Location = New Point(0, 0)
        Me.TopPanel.Size = New Size(800, 80)
        Me.TopPanel.Controls.AddRange(New Control() {Me.HeaderLabel, Me.HintLabel, Me.InputTextBox})
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Location = New Point(12, 10)
        Me.HeaderLabel.Size = New Size(400, 30)
        Me.HeaderLabel.Font = New Font("Microsoft Sans Serif", 16.0!, FontStyle.Bold)
        Me.HeaderLabel.Text = "Pedido"
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Location = New Point(12, 48)
        Me.HintLabel.Size = New Size(400, 20)
        Me.HintLabel.Visible = False
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.Location = New Point(560, 28)
        Me.InputTextBox.Size = New Size(228, 26)
        Me.InputTextBox.Font = New Font("Microsoft Sans Serif", 12.0!)
        Me.SidePanel.Name = "SidePanel"
        Me.SidePanel.Location = New Point(0, 80)
        Me.SidePanel.Size = New Size(560, 520)
        Me.SidePanel.Controls.Add(Me.OrdersGrid)
        Me.OrdersGrid.Name = "OrdersGrid"
        Me.OrdersGrid.Location = New Point(0, 0)
        Me.OrdersGrid.Size = New Size(560, 520)
        Me.OrdersGrid.Dock = DockStyle.Fill
        Me.OrdersGrid.AllowUserToAddRows = False
        Me.OrdersGrid.Columns.AddRange(New DataGridViewColumn() {Me.ColumnCode, Me.ColumnDescription, Me.ColumnQuantity, Me.ColumnUnitPrice, Me.ColumnSubtotal, Me.ColumnDiscount, Me.ColumnTax, Me.ColumnTotal, Me.ColumnNotes, Me.ColumnUnit, Me.ColumnStatus, Me.ColumnDate})
        Me.ColumnCode.Name = "ColumnCode"
        Me.ColumnCode.HeaderText = "Código"
        Me.ColumnDescription.Name = "ColumnDescription"
        Me.ColumnDescription.HeaderText = "Descripción"
        Me.ColumnQuantity.Name = "ColumnQuantity"
        Me.ColumnQuantity.HeaderText = "Cantidad"
        Me.ColumnUnitPrice.Name = "ColumnUnitPrice"
        Me.ColumnUnitPrice.HeaderText = "Precio"
        Me.ColumnSubtotal.Name = "ColumnSubtotal"
        Me.ColumnSubtotal.HeaderText = "Subtotal"
        Me.ColumnDiscount.Name = "ColumnDiscount"
        Me.ColumnDiscount.HeaderText = "Descuento"
        Me.ColumnTax.Name = "ColumnTax"
        Me.ColumnTax.HeaderText = "Impuesto"
        Me.ColumnTotal.Name = "ColumnTotal"
        Me.ColumnTotal.HeaderText = "Total"
        Me.ColumnNotes.Name = "ColumnNotes"
        Me.ColumnNotes.HeaderText = "Notas"
        Me.ColumnUnit.Name = "ColumnUnit"
        Me.ColumnUnit.HeaderText = "Unidad"
        Me.ColumnStatus.Name = "ColumnStatus"
        Me.ColumnStatus.HeaderText = "Estado"
        Me.ColumnDate.Name = "ColumnDate"
        Me.ColumnDate.HeaderText = "Fecha"
        Me.OrderCalendar.Name = "OrderCalendar"
        Me.OrderCalendar.Location = New Point(572, 92)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Location = New Point(572, 540)
        Me.SaveButton.Size = New Size(104, 40)
        Me.SaveButton.Text = "Guardar"
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Location = New Point(684, 540)
        Me.CancelButton.Size = New Size(104, 40)
        Me.CancelButton.Text = "Salir"
        Me.ClientSize = New Size(800, 600)
        Me.Controls.AddRange(New Control() {Me.TopPanel, Me.SidePanel, Me.OrderCalendar, Me.SaveButton, Me.CancelButton})
        Me.Name = "frmPrincipal"
        Me.Text = "Pedidos"
        Me.TopPanel.ResumeLayout(False)
        Me.SidePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
