' Stand-in for the maker's database library Utilidades, which can't be had: it hands each call on
' to MySqlConnector and runs the SQL it is given as it is given.
Imports MySqlConnector

Namespace Utilidades

    Public Class ConexionBD
        Private ReadOnly _conexion As MySqlConnection

        Public Sub New(ByVal cadenaConexion As String)
            _conexion = New MySqlConnection(cadenaConexion)
        End Sub

        Public Sub New(ByVal conexion As MySqlConnection)
            _conexion = conexion
        End Sub

        ''' <summary>
        ''' Fills a DataTable with the rows of sql; each value of parametros is bound to @p0, @p1...
        ''' </summary>
        Public Function ConsultaBD_DataTableReader(ByVal sql As String, ByVal ParamArray parametros() As Object) As DataTableReader
            Dim tabla As New DataTable()
            Using comando = NuevoComando(sql, parametros), lector = comando.ExecuteReader()
                tabla.Load(lector)
            End Using
            Return tabla.CreateDataReader()
        End Function

        Public Function GrabacionBD(ByVal sql As String) As Integer
            Using comando = NuevoComando(sql)
                Return comando.ExecuteNonQuery()
            End Using
        End Function

        Public Function Insert_BD_Local(ByVal tabla As String, ByVal campos As String, ByVal campoClave As String, ByVal enTransaccion As Boolean, ByVal condicion As String) As Integer
            Return GrabacionBD("INSERT INTO " & tabla & " SET " & campos)
        End Function

        Public Function Update_BD_Local(ByVal tabla As String, ByVal campos As String, ByVal campoClave As String, ByVal enTransaccion As Boolean, ByVal condicion As String,
                                        ByVal registrar As Boolean, ByVal campo1 As String, ByVal campo2 As String, ByVal campo3 As String, ByVal tipo As Integer) As Integer
            Return GrabacionBD("UPDATE " & tabla & " SET " & campos & " WHERE " & condicion)
        End Function

        Public Function Delete_BD_Local(ByVal tabla As String, ByVal campoClave As String, ByVal enTransaccion As Boolean, ByVal condicion As String) As Integer
            Return GrabacionBD("DELETE FROM " & tabla & " WHERE " & condicion)
        End Function

        Private Function NuevoComando(ByVal sql As String, ByVal ParamArray parametros() As Object) As MySqlCommand
            If _conexion.State <> ConnectionState.Open Then _conexion.Open()
            Dim resultado As New MySqlCommand(sql, _conexion)
            For i As Integer = 0 To parametros.Length - 1
                resultado.Parameters.AddWithValue("@p" & i, parametros(i))
            Next
            Return resultado
        End Function
    End Class

End Namespace
