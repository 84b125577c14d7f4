' Part of the SQL Server stand-in: writes the tokens of a TDS answer (little-endian fields).
Imports System.IO
Imports System.Text

Public Class EscritorTds
    Private ReadOnly _datos As New MemoryStream()

    Public Function ToArray() As Byte()
        Return _datos.ToArray()
    End Function

    Public Sub Byte1(b As Byte)
        _datos.WriteByte(b)
    End Sub

    Public Sub Bytes(b As Byte())
        _datos.Write(b, 0, b.Length)
    End Sub

    Public Sub UInt16(v As Integer)
        Bytes(BitConverter.GetBytes(CUShort(v)))
    End Sub

    Public Sub Int32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub UInt32(v As UInteger)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub UInt64(v As ULong)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub BVarchar(s As String)
        Byte1(CByte(s.Length))
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub UsVarchar(s As String)
        UInt16(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Writes a token whose USHORT length comes right after its type byte.</summary>
    Public Sub TokenConLongitud(token As Byte, cuerpo As Action(Of EscritorTds))
        Dim interno As New EscritorTds()
        cuerpo(interno)
        Dim b = interno.ToArray()
        Byte1(token)
        UInt16(b.Length)
        Bytes(b)
    End Sub

    Public Const DONE_FINAL As Integer = 0, DONE_MORE As Integer = 1, DONE_ERROR As Integer = 2
    Public Const DONE_COUNT As Integer = &H10, DONE_ATTN As Integer = &H20

    Public Sub Done(token As Byte, estado As Integer, filas As Long)
        Byte1(token)
        UInt16(estado)
        ' CurCmd is always 0 here, unlike SQL Server.
        UInt16(0)
        UInt64(CULng(Math.Max(0, filas)))
    End Sub

    Public Sub ErrorTds(numero As Integer, mensaje As String, procedimiento As String)
        TokenConLongitud(&HAA, Sub(w)
                                   w.Int32(numero)
                                   ' Severity, state and line are fixed at 16, 1 and 1, with a
                                   ' constant server name, where SQL Server sends each error's
                                   ' own.
                                   w.Byte1(1)
                                   w.Byte1(16)
                                   w.UsVarchar(mensaje)
                                   w.BVarchar("standin")
                                   w.BVarchar(procedimiento)
                                   w.Int32(1)
                               End Sub)
    End Sub
End Class
