' Backs an order-entry window that is opened on one order number with a database connection. When
' the window is resized, it rescales its layout through a screen helper, using a stored width and
' height as the previous size. Load first sets that stored size, and each scaling pass overwrites
' it afterwards. Mouse handlers show and hide hover labels for several buttons and a picture,
' using values looked up from ColumnOffsets. Two buttons call the screen helper to reduce
' resolution and the colour helper to recolour the form.
Imports AppCore

Partial Public Class frmEntradaPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses below can attach the handlers to these
    ''' controls.
    ''' </summary>
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents PanelSecondary As System.Windows.Forms.Panel
    Friend WithEvents ListBoxItems As System.Windows.Forms.ListBox
    Friend WithEvents ButtonHoverLabels As System.Windows.Forms.Button
    Friend WithEvents ButtonSecondaryHover As System.Windows.Forms.Button
    Friend WithEvents ButtonIncreaseColor As System.Windows.Forms.Button
    Friend WithEvents ButtonReduceResolution As System.Windows.Forms.Button
    Friend WithEvents ButtonBack As System.Windows.Forms.Button
    Friend WithEvents PanelFooter As System.Windows.Forms.Panel
    Friend WithEvents ButtonClearOrder As System.Windows.Forms.Button
    Friend WithEvents ButtonCloseForm As System.Windows.Forms.Button
    Friend WithEvents PictureBoxHoverLogo As System.Windows.Forms.PictureBox
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
    Friend WithEvents PanelSide As System.Windows.Forms.Panel
    Friend WithEvents GridOrderLines As System.Windows.Forms.DataGridView
    Friend WithEvents LabelTotal As System.Windows.Forms.Label
    Friend WithEvents PanelDetails As System.Windows.Forms.Panel
    Friend WithEvents LabelHint As System.Windows.Forms.Label
    Friend WithEvents TouchPanel As PanelTactil.PanelTactil
    Friend WithEvents LabelHoverOne As System.Windows.Forms.Label
    Friend WithEvents LabelHoverTwo As System.Windows.Forms.Label
    Friend WithEvents LabelHoverThree As System.Windows.Forms.Label
    Friend WithEvents LabelHoverFour As System.Windows.Forms.Label
    Friend WithEvents LabelHoverFive As System.Windows.Forms.Label
    Friend WithEvents LabelHoverSix As System.Windows.Forms.Label
    Friend WithEvents PanelNumpad As System.Windows.Forms.Panel
    Friend WithEvents ButtonAddLine As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveLine As System.Windows.Forms.Button
    Friend WithEvents ButtonConfirmOrder As System.Windows.Forms.Button

#Region "Constructores"
    ''' <summary>Opens the screen on an order, with the connection it is read through.</summary>
    Public Sub New(ByVal conexion As Utilidades.ConexionBD, ByVal numeroPedido As Long)
        InitializeComponent()
        ' The constructor only stores the connection and the order number; no data is read here.
        _dbConnection = conexion
        _orderNumber = numeroPedido
    End Sub
#End Region

#Region "Destructores"
#End Region

#Region "Procedimientos"
#End Region

#Region "Funciones"
#End Region

#Region "Propiedades Públicas de Lectura"
#End Region

#Region "Propiedades Públicas de Escritura"
#End Region


#Region "Variables privadas"


    ''' <summary>
    ''' These hold the form size that the next scaling pass treats as the old size; both stay 0
    ''' until Load runs.
    ''' </summary>
    Private _lastWidth As Double
    Private _lastHeight As Double

    ''' <summary>
    ''' Load records the designed size, so the first ResizeEnd or matching Resize has a baseline to
    ''' scale from.
    ''' </summary>
    Private Sub RememberFormSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _lastWidth = Me.Width
        _lastHeight = Me.Height
    End Sub

#End Region


    ''' <summary>
    ''' Runs once when the user finishes dragging the border, not on every intermediate size.
    ''' </summary>
    Private Sub ApplyFormScale(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        Dim iAltura, iLongitud As Double

        ' The size the user dragged to is read before the form is put back, because CambiarTamaño
        ' needs both old and new dimensions.
        iLongitud = Me.Width
        iAltura = Me.Height

        ' Put back to the stored size before the helper runs. For example, dragging from 800x600
        ' to 1000x750 resets the form to 800x600 and then passes 800, 600, 1000, 750; the last
        ' argument is True only when the looked-up value is nonzero.
        Me.Width = _lastWidth
        Me.Height = _lastHeight
        AppData.ScreenHelper.CambiarTamaño(Me, _lastWidth, _lastHeight, iLongitud, iAltura, ColumnOffsets.GetFlagValue(3808) <> 0)


        ' The size is read back after the helper returns, so the next pass starts from the size
        ' the helper actually left, not from the dragged size.
        _lastWidth = Me.Width
        _lastHeight = Me.Height
    End Sub

    ''' <summary>
    ''' Resize also fires on window-state changes such as maximizing, which raise no ResizeEnd, so
    ''' scaling is repeated here under a state check.
    ''' </summary>
    Private Sub HandleFormResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim iAltura, iLongitud As Double

        ' Scales only when the window state, as an integer, matches this flag value. In any other
        ' state, _lastWidth and _lastHeight are left unchanged.
        If Me.WindowState = ColumnOffsets.GetFlagValue(3812) Then
            ' The steps and their order are the same as in ApplyFormScale: read the new size,
            ' restore the old one, scale, then store the result.
            iLongitud = Me.Width
            iAltura = Me.Height

            Me.Width = _lastWidth
            Me.Height = _lastHeight
            AppData.ScreenHelper.CambiarTamaño(Me, _lastWidth, _lastHeight, iLongitud, iAltura, ColumnOffsets.GetFlagValue(3816) <> 0)


            _lastWidth = Me.Width
            _lastHeight = Me.Height
        End If

    End Sub

    ''' <summary>
    ''' All of the work is done by the screen helper, which is given this form.
    ''' </summary>
    Private Sub OnReduceResolution(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReduceResolution.Click
        AppData.ScreenHelper.ReducirResolucion(Me)
    End Sub

    ''' <summary>
    ''' Each hover label's visibility is set from a looked-up value, where nonzero means visible;
    ''' the move and leave handlers of a pair show and hide it only as their two values decide.
    ''' </summary>
    Private Sub ShowLabelThreeOnMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonReduceResolution.MouseMove
        LabelHoverThree.Visible = ColumnOffsets.GetFlagValue(3820) <> 0
    End Sub

    Private Sub HideLabelThreeOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonReduceResolution.MouseLeave
        LabelHoverThree.Visible = ColumnOffsets.GetFlagValue(3824) <> 0
    End Sub

    ''' <summary>
    ''' MouseMove fires repeatedly while the pointer is over the button, so the label is set again
    ''' on each move.
    ''' </summary>
    Private Sub ShowLabelOneOnMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonIncreaseColor.MouseMove
        LabelHoverOne.Visible = ColumnOffsets.GetFlagValue(3828) <> 0
    End Sub

    Private Sub HideLabelOneOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonIncreaseColor.MouseLeave
        LabelHoverOne.Visible = ColumnOffsets.GetFlagValue(3832) <> 0
    End Sub

    Private Sub ShowLabelFiveOnMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonSecondaryHover.MouseMove
        LabelHoverFive.Visible = ColumnOffsets.GetFlagValue(3836) <> 0
    End Sub

    Private Sub HideLabelFiveOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSecondaryHover.MouseLeave
        LabelHoverFive.Visible = ColumnOffsets.GetFlagValue(3840) <> 0
    End Sub

    Private Sub ShowLabelFourOnMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonHoverLabels.MouseMove
        LabelHoverFour.Visible = ColumnOffsets.GetFlagValue(3844) <> 0
    End Sub

    Private Sub HideLabelFourOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHoverLabels.MouseLeave
        LabelHoverFour.Visible = ColumnOffsets.GetFlagValue(3848) <> 0
    End Sub

    Private Sub IgnoreHoverButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHoverLabels.Click
    End Sub

    ''' <summary>
    ''' Here the picture box, not a button, drives the second hover label.
    ''' </summary>
    Private Sub ShowLabelTwoOnPictureMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxHoverLogo.MouseMove
        LabelHoverTwo.Visible = ColumnOffsets.GetFlagValue(3852) <> 0
    End Sub

    Private Sub HideLabelTwoOnPictureLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxHoverLogo.MouseLeave
        LabelHoverTwo.Visible = ColumnOffsets.GetFlagValue(3856) <> 0
    End Sub

    ''' <summary>
    ''' The colour index is advanced before the form is coloured, so the colouring uses the new
    ''' index; the other order would apply the previous index.
    ''' </summary>
    Private Sub IncreaseColorAndColorize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIncreaseColor.Click
        AppData.ColorHelper.AumentarIndicecol()
        AppData.ColorHelper.ColorearFormulario(Me)
    End Sub

    Private Sub IgnoreSecondaryHoverClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSecondaryHover.Click
    End Sub

End Class
