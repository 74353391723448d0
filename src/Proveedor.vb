''' <summary>
''' Stores five strings passed to the constructor and exposes each through a read-only property, so
''' an instance keeps the same values for its whole life.
''' </summary>
Public Class Proveedor
    Private mCod As String
    Private mNom As String
    Private mImagen As String
    Private mColor As String
    Private mCodigoCliente As String

    ''' <summary>
    ''' Arguments are stored as given with no checks, so Nothing or empty strings pass straight
    ''' through to the matching properties.
    ''' </summary>
    Public Sub New(cod As String, nombre As String, imagen As String, color As String, codigocliente As String)
        mCod = cod
        mNom = nombre
        mImagen = imagen
        mColor = color
        mCodigoCliente = codigocliente
    End Sub

    Public ReadOnly Property codigo() As String
        Get
            Return mCod
        End Get
    End Property
    Public ReadOnly Property nombre() As String
        Get
            Return mNom
        End Get
    End Property
    Public ReadOnly Property imagen() As String
        Get
            Return mImagen
        End Get
    End Property
    Public ReadOnly Property color() As String
        Get
            Return mColor
        End Get
    End Property
    Public ReadOnly Property codigoCliente() As String
        Get
            Return mCodigoCliente
        End Get
    End Property
End Class
