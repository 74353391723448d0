Namespace My

    Partial Friend Class MyApplication
        ''' <summary>The start: the main order screen is the program's main form.</summary>
        Protected Overrides Sub OnCreateMainForm()
            AppCore.MainFormStore.MainForm = Global.Pedidos.frmPrincipal
            Me.MainForm = AppCore.MainFormStore.MainForm
        End Sub
    End Class

End Namespace
