Partial Class frmPedir
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContentPanel As Panel
    Friend WithEvents InputTextBox As TextBox
    Friend WithEvents TitleLabel As Label
    Friend WithEvents ConfirmButton As Button
    Friend Shadows WithEvents CancelButton As Button
    Friend WithEvents KeypadButton1 As Button
    Friend WithEvents KeypadButton2 As Button
    Friend WithEvents KeypadButton3 As Button
    Friend WithEvents KeypadButton4 As Button
    Friend WithEvents KeypadButton5 As Button
    Friend WithEvents KeypadButton6 As Button
    Friend WithEvents KeypadButton7 As Button
    Friend WithEvents KeypadButton8 As Button
    Friend WithEvents KeypadButton9 As Button
    Friend WithEvents KeypadButton10 As Button
    Friend WithEvents KeypadButton11 As Button
    Friend WithEvents SummaryLabel As Label
    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents PriceLabel As Label
    Friend WithEvents QuantityTextBox As TextBox
    Friend WithEvents QuantityLabel As Label
    Friend WithEvents TotalTextBox As TextBox
    Friend WithEvents TotalLabel As Label
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents OrderGrid As DataGridView
    Friend WithEvents ClientLabel As Label
    Friend WithEvents DateLabel As Label
    Friend WithEvents NoteLabel As Label
    Friend WithEvents GridColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents GridColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents GridColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents GridColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents GridColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents GridColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents GridColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents GridColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents GridColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents SaveButton As Button
    Friend WithEvents ToolPanel As Panel
    Friend WithEvents SelectionGrid As DataGridView
    Friend WithEvents PrintButton As Button
    Friend WithEvents ExitButton As Button
    Friend WithEvents NameLabel As Label
    Friend WithEvents CodeLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents NewOrderButton As Button
End Class
