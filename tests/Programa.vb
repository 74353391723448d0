Imports System.Reflection

''' <summary>What the tests share: the program's start, private members and the tests' database.</summary>
Friend Module Programa
    ''' <summary>Makes the main form as the program's start does.</summary>
    Friend Function FormularioPrincipal() As Global.Pedidos.frmPrincipal
        Dim aplicacion As New Global.Pedidos.My.MyApplication()
        GetType(Global.Pedidos.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(aplicacion, Nothing)
        Return AppCore.MainFormStore.MainForm
    End Function

    Friend Function Campo(ByVal objeto As Object, ByVal nombre As String) As Object
        Return objeto.GetType().GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objeto)
    End Function
End Module
