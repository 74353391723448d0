' Main order screen. On load it turns key preview on or off from a flag value, hooks its own
' KeyDown handler, opens a database connection from the shared connection string and resets the
' screen. Typing a number and pressing Enter opens a modal order-entry dialog for that order
' number, passing it this form's connection. F5 builds the report. The cancel button records an
' exit status and closes the form.
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents HeaderLabel As Label
    Friend WithEvents InputTextBox As TextBox
    Friend WithEvents CaptionLabel As Label
    Friend WithEvents MainPanel As Panel
    Friend WithEvents StatusLabel As Label
    Friend WithEvents TotalLabel As Label
    Friend WithEvents ProductsPanel As Panel
    Friend WithEvents ProductLabel As Label
    Friend WithEvents QuantityTextBox As TextBox
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents ClientLabel As Label
    Friend WithEvents DateLabel As Label
    Friend WithEvents OrderLabel As Label
    Friend WithEvents PriceLabel As Label
    Friend WithEvents ErrorLabel As Label
    Friend WithEvents AddButton As Button
    Friend WithEvents OrderPanel As Panel
    Friend WithEvents OrderCalendar As MonthCalendar
    Friend WithEvents SubtotalLabel As Label
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents SummaryPanel As Panel
    Friend WithEvents ConfirmCheckBox As CheckBox
    ''' <summary>
    ''' Shadows is needed because the field hides the inherited Form.CancelButton property of the
    ''' same name.
    ''' </summary>
    Friend Shadows WithEvents CancelButton As Button
    Friend WithEvents SaveButton As Button
    Friend WithEvents ButtonsPanel As Panel
    Friend WithEvents LoadProgressBar As ProgressBar
    Friend WithEvents DataWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents NoteLabel As Label
    Friend WithEvents CustomerLabel As Label
    Friend WithEvents InfoLabel As Label
    Friend WithEvents ClearButton As Button
    Friend WithEvents ListPanel As Panel
    Friend WithEvents GridPanel As Panel
    Friend WithEvents ColumnCode As DataGridViewTextBoxColumn
    Friend WithEvents ColumnDescription As DataGridViewTextBoxColumn
    Friend WithEvents ColumnQuantity As DataGridViewTextBoxColumn
    Friend WithEvents ColumnUnitPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColumnSubtotal As DataGridViewTextBoxColumn
    Friend WithEvents ColumnDiscount As DataGridViewTextBoxColumn
    Friend WithEvents ColumnTax As DataGridViewTextBoxColumn
    Friend WithEvents ColumnTotal As DataGridViewTextBoxColumn
    Friend WithEvents ColumnNotes As DataGridViewTextBoxColumn
    Friend WithEvents ColumnUnit As DataGridViewTextBoxColumn
    Friend WithEvents ColumnStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColumnDate As DataGridViewTextBoxColumn
    Friend WithEvents VoiceService As LocucionVoz.LocucionVoz
    Friend WithEvents HintLabel As Label
    Friend WithEvents TimeLabel As Label
    Friend WithEvents ContentPanel As Panel
    Friend WithEvents FilterPanel As Panel
    Friend WithEvents SearchButton As Button
    Friend WithEvents TouchPanel As PanelTactil.ObjetoPanel

    Private Sub ExitButtonClick(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' Assigned before Close() so the status is already set when the form starts closing.
        _exitStatus = AppCore.MainFormStore.MainForm
        Close()
    End Sub

    Private Sub InitializeScreen(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without KeyPreview, the form's KeyDown does not fire while a child control such as
        ' InputTextBox has focus. Enter and F5 handling therefore depends on this flag being
        ' nonzero.
        KeyPreview = AppCore.ColumnOffsets.GetFlagValue(8384) <> 0
        ' Attached in code rather than with Handles, so it is wired once per Load.
        AddHandler Me.KeyDown, AddressOf FormKeyDown
        ' This one connection is kept for the form's lifetime and handed to each order-entry
        ' dialog.
        _database = New Utilidades.ConexionBD(AppCore.AppData.ConnectionString)
        PantallaInicial()
    End Sub

    ''' <summary>
    ''' Puts the screen in its starting state: no order lines, the calendar on today and the input
    ''' box empty and active.
    ''' </summary>
    Private Sub PantallaInicial()
        OrdersGrid.Rows.Clear()
        OrderCalendar.SetDate(Date.Today)
        InputTextBox.Clear()
        ' Focus goes to the input box so a number can be typed right away.
        ActiveControl = InputTextBox
    End Sub

    ''' <summary>
    ''' Enter opens the order entry for the number typed in the input box; F5 builds the report.
    ''' </summary>
    Private Sub FormKeyDown(sender As Object, e As KeyEventArgs)
        Dim numeroPedido As Long
        ' Empty, non-numeric or out-of-range text makes TryParse fail, so Enter does nothing. For
        ' example, "123" opens order 123, while "12a" is ignored.
        If e.KeyCode = Keys.Enter AndAlso Long.TryParse(InputTextBox.Text, numeroPedido) Then
            ' Using disposes the dialog after ShowDialog returns, because a form shown modally is
            ' not disposed when it closes.
            Using entrada As New frmEntradaPedido(_database, numeroPedido)
                entrada.ShowDialog(Me)
            End Using
        ElseIf e.KeyCode = Keys.F5 Then
            ' Runs whatever the input box holds.
            GenerateReport()
        End If
    End Sub
End Class
