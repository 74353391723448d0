Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports MySqlConnector

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's start, the modal windows answered from a WinForms timer,
''' the form events that only a user raises, and the tests' database.
''' </summary>
Friend Module Programa
    ''' <summary>Makes the main form as the program's start does.</summary>
    Friend Function FormularioPrincipal() As Global.Pedidos.frmPrincipal
        Dim aplicacion As New Global.Pedidos.My.MyApplication()
        Invocar(aplicacion, GetType(Global.Pedidos.My.MyApplication), "OnCreateMainForm")
        Return AppCore.MainFormStore.MainForm
    End Function

    Friend Function Campo(ByVal objeto As Object, ByVal nombre As String) As Object
        Return objeto.GetType().GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objeto)
    End Function

    ''' <summary>Calls a protected member, such as OnKeyDown, and throws what it throws.</summary>
    Friend Sub Invocar(ByVal objeto As Object, ByVal tipo As Type, ByVal metodo As String, ParamArray argumentos() As Object)
        Try
            tipo.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objeto, argumentos)
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    Friend Sub Tecla(ByVal formulario As Form, ByVal tecla As Keys)
        Invocar(formulario, GetType(Control), "OnKeyDown", New KeyEventArgs(tecla))
    End Sub

    ''' <summary>
    ''' Runs accion while each modal window that opens is handed to respuesta, which must close it;
    ''' returns the windows handed over.
    ''' </summary>
    Friend Function Responder(ByVal accion As Action, ByVal respuesta As Action(Of Form)) As List(Of Form)
        Dim atendidas As New List(Of Form)
        Using temporizador As New Timer With {.Interval = 100}
            AddHandler temporizador.Tick,
                Sub()
                    For Each ventana In Application.OpenForms.Cast(Of Form)().ToList()
                        If ventana.Modal AndAlso Not atendidas.Contains(ventana) Then
                            atendidas.Add(ventana)
                            respuesta(ventana)
                        End If
                    Next
                End Sub
            temporizador.Start()
            accion()
        End Using
        Return atendidas
    End Function

    ''' <summary>The text of a message box that the runtime shows.</summary>
    Friend Function Mensaje(ByVal ventana As Form) As String
        Return CStr(Campo(ventana, "msgbox_text"))
    End Function

    Friend Sub Ejecutar(ByVal sql As String, ParamArray valores() As Object)
        Using conexion As New MySqlConnection(AppCore.AppData.ConnectionString), comando As New MySqlCommand(sql, conexion)
            conexion.Open()
            For i As Integer = 0 To valores.Length - 1
                comando.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            comando.ExecuteNonQuery()
        End Using
    End Sub
End Module
