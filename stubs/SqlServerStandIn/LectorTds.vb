' Part of the SQL Server stand-in: reads the little-endian fields of a TDS message.
Imports System.Text

Public Class LectorTds
    Private ReadOnly _datos As Byte()
    Public Posicion As Integer

    Public Sub New(datos As Byte(), Optional posicion As Integer = 0)
        _datos = datos
        Me.Posicion = posicion
    End Sub

    Public ReadOnly Property Quedan As Integer
        Get
            Return _datos.Length - Posicion
        End Get
    End Property

    Public Function Siguiente() As Byte
        Return _datos(Posicion)
    End Function

    Public Function Byte1() As Byte
        Posicion += 1
        Return _datos(Posicion - 1)
    End Function

    Public Function UInt16() As Integer
        Posicion += 2
        Return BitConverter.ToUInt16(_datos, Posicion - 2)
    End Function

    Public Function Int32() As Integer
        Posicion += 4
        Return BitConverter.ToInt32(_datos, Posicion - 4)
    End Function

    Public Function UInt32() As UInteger
        Posicion += 4
        Return BitConverter.ToUInt32(_datos, Posicion - 4)
    End Function

    Public Function UInt64() As ULong
        Posicion += 8
        Return BitConverter.ToUInt64(_datos, Posicion - 8)
    End Function

    Public Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(_datos, Posicion, b, 0, n)
        Posicion += n
        Return b
    End Function

    Public Function Ucs2(caracteres As Integer) As String
        Return Encoding.Unicode.GetString(Bytes(caracteres * 2))
    End Function

    Public Function BVarchar() As String
        Return Ucs2(Byte1())
    End Function

    ''' <summary>Skips the ALL_HEADERS block that starts SQL batch and RPC messages.</summary>
    Public Sub SaltaEncabezados()
        ' The headers, including the transaction descriptor, are skipped unread, so a request
        ' never runs inside the client's SQL Server transaction here.
        Dim largo = Int32()
        Posicion += largo - 4
    End Sub
End Class
