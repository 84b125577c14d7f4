' Part of the SQL Server stand-in: the TDS data types it reads from the client and writes back
' (TYPE_INFO and TYPE_VARBYTE), as SqlClient sends and expects them.
Imports System.IO
Imports System.Text
Imports System.Data.SqlTypes

Public Class TipoTds
    Public Codigo As Byte
    Public Longitud As Integer
    Public Precision As Byte
    Public Escala As Byte
    ''' <summary>
    ''' Unless read from the client, every string type carries this one collation, whatever
    ''' collation the MariaDB column has.
    ''' </summary>
    Public Intercalacion As Byte() = IntercalacionPredeterminada
    Public Columnas As List(Of TipoTds)

    ' LCID 0x0409 (Latin1_General, code page 1252), case and accent insensitive.
    Public Shared ReadOnly IntercalacionPredeterminada As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Const NULO As Byte = &H1F, INT1 As Byte = &H30, BIT As Byte = &H32, INT2 As Byte = &H34, INT4 As Byte = &H38
    Public Const DATETIM4 As Byte = &H3A, FLT4 As Byte = &H3B, MONEY As Byte = &H3C, DATETIME As Byte = &H3D
    Public Const FLT8 As Byte = &H3E, MONEY4 As Byte = &H7A, INT8 As Byte = &H7F
    Public Const GUIDN As Byte = &H24, INTN As Byte = &H26, BITN As Byte = &H68, DECIMALN As Byte = &H6A
    Public Const NUMERICN As Byte = &H6C, FLTN As Byte = &H6D, MONEYN As Byte = &H6E, DATETIMN As Byte = &H6F
    Public Const DATEN As Byte = &H28, TIMEN As Byte = &H29, DATETIME2N As Byte = &H2A, DATETIMEOFFSETN As Byte = &H2B
    Public Const BIGVARBIN As Byte = &HA5, BIGVARCHR As Byte = &HA7, BIGBINARY As Byte = &HAD, BIGCHAR As Byte = &HAF
    Public Const NVARCHAR As Byte = &HE7, NCHAR As Byte = &HEF, TVP As Byte = &HF3

    Public Sub New(codigo As Byte, Optional longitud As Integer = 0, Optional precision As Byte = 0, Optional escala As Byte = 0)
        Me.Codigo = codigo
        Me.Longitud = longitud
        Me.Precision = precision
        Me.Escala = escala
    End Sub

    Public ReadOnly Property EsCadena As Boolean
        Get
            Return Codigo = BIGVARCHR OrElse Codigo = BIGCHAR OrElse Codigo = NVARCHAR OrElse Codigo = NCHAR
        End Get
    End Property

    Public ReadOnly Property EsLongitudCorta As Boolean
        Get
            Return EsCadena OrElse Codigo = BIGVARBIN OrElse Codigo = BIGBINARY
        End Get
    End Property

    Public ReadOnly Property EsPlp As Boolean
        Get
            Return EsLongitudCorta AndAlso Longitud = &HFFFF
        End Get
    End Property

    Public ReadOnly Property Codificacion As Encoding
        Get
            If Codigo = NVARCHAR OrElse Codigo = NCHAR Then Return Encoding.Unicode
            Return Encoding.GetEncoding(1252)
        End Get
    End Property

    Private Shared Function LongitudFija(codigo As Byte) As Integer
        Select Case codigo
            Case NULO : Return 0
            Case INT1, BIT : Return 1
            Case INT2 : Return 2
            Case INT4, DATETIM4, FLT4, MONEY4 : Return 4
            Case MONEY, DATETIME, FLT8, INT8 : Return 8
        End Select
        Return -1
    End Function

    ''' <summary>Type of a result column for the .NET type that MariaDB's reader gives.</summary>
    Public Shared Function ParaColumna(tipo As Type, escala As Integer, tamano As Integer) As TipoTds
        ' The SQL Server type is chosen from the .NET type alone: decimals always get precision
        ' 38, every DateTime becomes an 8-byte datetime, and a Guid or any other unlisted type
        ' becomes nvarchar.
        Select Case Type.GetTypeCode(tipo)
            Case TypeCode.Boolean : Return New TipoTds(BITN, 1)
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16 : Return New TipoTds(INTN, 2)
            Case TypeCode.UInt16, TypeCode.Int32 : Return New TipoTds(INTN, 4)
            Case TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64 : Return New TipoTds(INTN, 8)
            Case TypeCode.Decimal : Return New TipoTds(DECIMALN, 17, 38, CByte(Math.Max(0, Math.Min(escala, 28))))
            Case TypeCode.Single : Return New TipoTds(FLTN, 4)
            Case TypeCode.Double : Return New TipoTds(FLTN, 8)
            Case TypeCode.DateTime : Return New TipoTds(DATETIMN, 8)
        End Select
        If tipo Is GetType(Byte()) Then Return New TipoTds(BIGVARBIN, &HFFFF)
        If tipo Is GetType(TimeSpan) Then Return New TipoTds(TIMEN, 0, 0, 7)
        If tamano > 0 AndAlso tamano <= 4000 Then Return New TipoTds(NVARCHAR, 8000)
        Return New TipoTds(NVARCHAR, &HFFFF)
    End Function

    ' ---------------------------------------------------------------- reading

    Public Shared Function Lee(r As LectorTds) As TipoTds
        Dim t As New TipoTds(r.Byte1())
        If LongitudFija(t.Codigo) >= 0 Then Return t
        Select Case t.Codigo
            Case GUIDN, INTN, BITN, FLTN, MONEYN, DATETIMN
                t.Longitud = r.Byte1()
            Case DECIMALN, NUMERICN
                t.Longitud = r.Byte1()
                t.Precision = r.Byte1()
                t.Escala = r.Byte1()
            Case DATEN
            Case TIMEN, DATETIME2N, DATETIMEOFFSETN
                t.Escala = r.Byte1()
            Case BIGVARBIN, BIGBINARY
                t.Longitud = r.UInt16()
            Case BIGVARCHR, BIGCHAR, NVARCHAR, NCHAR
                t.Longitud = r.UInt16()
                t.Intercalacion = r.Bytes(5)
            Case TVP
                ' The table type's database, schema and name are skipped unread, so rows are not
                ' checked against any table type as SQL Server checks them.
                r.BVarchar() : r.BVarchar() : r.BVarchar()
            Case Else
                ' Types not listed, such as xml, text, ntext, image or sql_variant, are refused
                ' here, though SQL Server accepts them.
                Throw New NotSupportedException("TDS type 0x" & t.Codigo.ToString("X2") & " is not supported by the stand-in")
        End Select
        Return t
    End Function

    Public Function LeeValor(r As LectorTds) As Object
        Dim fija = LongitudFija(Codigo)
        If fija >= 0 Then Return LeeDato(r, fija)
        If Codigo = TVP Then Return LeeTabla(r)
        If EsPlp Then
            Dim total = r.UInt64()
            If total = UInt64.MaxValue Then Return DBNull.Value
            Dim datos As New MemoryStream()
            Do
                Dim trozo = r.UInt32()
                If trozo = 0 Then Exit Do
                datos.Write(r.Bytes(CInt(trozo)), 0, CInt(trozo))
            Loop
            Return ComoObjeto(datos.ToArray())
        End If
        If EsLongitudCorta Then
            Dim largo = r.UInt16()
            If largo = &HFFFF Then Return DBNull.Value
            Return ComoObjeto(r.Bytes(largo))
        End If
        Dim n = r.Byte1()
        If n = 0 Then Return DBNull.Value
        Return LeeDato(r, n)
    End Function

    Private Function ComoObjeto(bytes As Byte()) As Object
        If EsCadena Then Return Codificacion.GetString(bytes)
        Return bytes
    End Function

    Private Function LeeDato(r As LectorTds, n As Integer) As Object
        Select Case Codigo
            Case NULO : Return DBNull.Value
            Case INT1, INT2, INT4, INT8, INTN
                Select Case n
                    Case 1 : Return CInt(r.Byte1())
                    Case 2 : Return CInt(BitConverter.ToInt16(r.Bytes(2), 0))
                    Case 4 : Return r.Int32()
                    Case Else : Return BitConverter.ToInt64(r.Bytes(8), 0)
                End Select
            Case BIT, BITN : Return r.Byte1() <> 0
            Case FLT4, FLT8, FLTN
                If n = 4 Then Return CDbl(BitConverter.ToSingle(r.Bytes(4), 0))
                Return BitConverter.ToDouble(r.Bytes(8), 0)
            Case MONEY, MONEY4, MONEYN
                If n = 4 Then Return r.Int32() / 10000D
                Dim alto As Long = r.Int32()
                Dim bajo As Long = r.UInt32()
                Return ((alto << 32) Or bajo) / 10000D
            Case DATETIME, DATETIM4, DATETIMN
                If n = 4 Then
                    Dim dias = r.UInt16()
                    Return New DateTime(1900, 1, 1).AddDays(dias).AddMinutes(r.UInt16())
                End If
                Dim d = r.Int32()
                Dim tics = r.UInt32()
                Return New DateTime(1900, 1, 1).AddDays(d).AddTicks(CLng(Math.Round(tics * 10000000.0 / 300.0)))
            Case DECIMALN, NUMERICN
                Dim positivo = r.Byte1() = 1
                Dim b = r.Bytes(n - 1)
                Dim partes(3) As Integer
                For i = 0 To Math.Min(3, (b.Length \ 4) - 1)
                    partes(i) = BitConverter.ToInt32(b, i * 4)
                Next
                Return New SqlDecimal(Precision, Escala, positivo, partes).Value
            Case GUIDN : Return New Guid(r.Bytes(16))
            Case DATEN : Return FechaDeDias(r.Bytes(3), 0)
            Case TIMEN : Return TimeSpan.FromTicks(TicsDeHora(r.Bytes(n)))
            Case DATETIME2N, DATETIMEOFFSETN
                Dim largoHora = LongitudHora()
                Dim b = r.Bytes(n)
                Dim fecha = FechaDeDias(b, largoHora).AddTicks(TicsDeHora(b.Take(largoHora).ToArray()))
                ' The offset is added to the stored UTC time and then dropped, giving a plain
                ' DateTime in that offset's local time rather than a DateTimeOffset.
                If Codigo = DATETIMEOFFSETN Then fecha = fecha.AddMinutes(BitConverter.ToInt16(b, largoHora + 3))
                Return fecha
        End Select
        Throw New NotSupportedException("TDS type 0x" & Codigo.ToString("X2"))
    End Function

    Private Function LongitudHora() As Integer
        If Escala <= 2 Then Return 3
        If Escala <= 4 Then Return 4
        Return 5
    End Function

    Private Function TicsDeHora(b As Byte()) As Long
        Dim valor As Long = 0
        For i = b.Length - 1 To 0 Step -1
            valor = (valor << 8) Or b(i)
        Next
        Return valor * CLng(Math.Pow(10, 7 - Escala))
    End Function

    Private Shared Function FechaDeDias(b As Byte(), desde As Integer) As DateTime
        Dim dias = b(desde) Or (CInt(b(desde + 1)) << 8) Or (CInt(b(desde + 2)) << 16)
        Return New DateTime(1, 1, 1).AddDays(dias)
    End Function

    ''' <summary>Table-valued parameter: column descriptions, then the rows.</summary>
    Private Function LeeTabla(r As LectorTds) As List(Of Object())
        Columnas = New List(Of TipoTds)
        Dim cuantas = r.UInt16()
        If cuantas <> &HFFFF Then
            For i = 1 To cuantas
                r.UInt32()
                r.UInt16()
                Columnas.Add(Lee(r))
                r.BVarchar()
            Next
        End If
        Do
            Dim marca = r.Byte1()
            If marca = 0 Then Exit Do
            Dim n = r.UInt16()
            r.Bytes(If(marca = &H10, n * 3, n * 2))
        Loop
        Dim filas As New List(Of Object())
        Do While r.Byte1() = 1
            filas.Add(Columnas.Select(Function(c) c.LeeValor(r)).ToArray())
        Loop
        Return filas
    End Function

    ' ---------------------------------------------------------------- writing

    Public Sub Escribe(w As EscritorTds)
        w.Byte1(Codigo)
        Select Case Codigo
            Case GUIDN, INTN, BITN, FLTN, MONEYN, DATETIMN
                w.Byte1(CByte(Longitud))
            Case DECIMALN, NUMERICN
                ' Length 17 and precision 38 are written whatever the parameter declared, so a
                ' decimal output parameter comes back as decimal(38, scale).
                w.Byte1(17) : w.Byte1(38) : w.Byte1(Escala)
            Case TIMEN, DATETIME2N, DATETIMEOFFSETN
                w.Byte1(Escala)
            Case BIGVARBIN, BIGBINARY
                w.UInt16(Longitud)
            Case BIGVARCHR, BIGCHAR, NVARCHAR, NCHAR
                w.UInt16(Longitud)
                w.Bytes(Intercalacion)
        End Select
    End Sub

    Public Sub EscribeValor(w As EscritorTds, valor As Object)
        Dim nulo = valor Is Nothing OrElse TypeOf valor Is DBNull
        If EsLongitudCorta Then
            Dim bytes As Byte() = Nothing
            If Not nulo Then bytes = If(TypeOf valor Is Byte(), DirectCast(valor, Byte()), Codificacion.GetBytes(Texto(valor)))
            If EsPlp Then
                If nulo Then w.UInt64(UInt64.MaxValue) : Return
                w.UInt64(CULng(bytes.Length))
                If bytes.Length > 0 Then w.UInt32(CUInt(bytes.Length)) : w.Bytes(bytes)
                w.UInt32(0)
            ElseIf nulo Then
                w.UInt16(&HFFFF)
            Else
                If Longitud > 0 AndAlso bytes.Length > Longitud Then bytes = bytes.Take(Longitud).ToArray()
                w.UInt16(bytes.Length)
                w.Bytes(bytes)
            End If
            Return
        End If
        If nulo Then w.Byte1(0) : Return
        Select Case Codigo
            Case INTN
                w.Byte1(CByte(Longitud))
                Select Case Longitud
                    Case 1 : w.Byte1(Convert.ToByte(valor))
                    Case 2 : w.Bytes(BitConverter.GetBytes(Convert.ToInt16(valor)))
                    Case 4 : w.Bytes(BitConverter.GetBytes(Convert.ToInt32(valor)))
                    Case Else : w.Bytes(BitConverter.GetBytes(Convert.ToInt64(valor)))
                End Select
            Case BITN
                w.Byte1(1) : w.Byte1(If(Convert.ToBoolean(If(TypeOf valor Is String, CStr(valor) <> "0", valor)), CByte(1), CByte(0)))
            Case FLTN
                w.Byte1(CByte(Longitud))
                If Longitud = 4 Then w.Bytes(BitConverter.GetBytes(Convert.ToSingle(valor))) Else w.Bytes(BitConverter.GetBytes(Convert.ToDouble(valor)))
            Case MONEYN
                Dim v = CLng(Convert.ToDecimal(valor) * 10000D)
                w.Byte1(8) : w.Int32(CInt(v >> 32)) : w.UInt32(CUInt(v And &HFFFFFFFFL))
            Case DECIMALN, NUMERICN
                Dim d = SqlDecimal.ConvertToPrecScale(New SqlDecimal(Math.Round(Convert.ToDecimal(valor), Escala)), 38, Escala)
                w.Byte1(17) : w.Byte1(If(d.IsPositive, CByte(1), CByte(0)))
                For Each parte In d.Data
                    w.Int32(parte)
                Next
            Case DATETIMN
                Dim f = Convert.ToDateTime(valor)
                w.Byte1(8)
                w.Int32(CInt((f.Date - New DateTime(1900, 1, 1)).TotalDays))
                w.UInt32(CUInt(Math.Round(f.TimeOfDay.Ticks * 300.0 / 10000000.0)))
            Case GUIDN
                w.Byte1(16) : w.Bytes(If(TypeOf valor Is Guid, DirectCast(valor, Guid), Guid.Parse(Texto(valor))).ToByteArray())
            Case DATEN
                w.Byte1(3) : EscribeDias(w, Convert.ToDateTime(valor))
            Case TIMEN
                Dim h = If(TypeOf valor Is TimeSpan, DirectCast(valor, TimeSpan), Convert.ToDateTime(valor).TimeOfDay)
                w.Byte1(CByte(LongitudHora())) : EscribeHora(w, h.Ticks)
            Case DATETIME2N
                Dim f = Convert.ToDateTime(valor)
                w.Byte1(CByte(LongitudHora() + 3)) : EscribeHora(w, f.TimeOfDay.Ticks) : EscribeDias(w, f)
            ' A DATETIMEOFFSETN value cannot be written back; the exception is not a
            ' MySqlException, so an output parameter of that type ends the session.
            Case Else
                Throw New NotSupportedException("TDS type 0x" & Codigo.ToString("X2"))
        End Select
    End Sub

    Private Sub EscribeHora(w As EscritorTds, tics As Long)
        Dim v = tics \ CLng(Math.Pow(10, 7 - Escala))
        For i = 1 To LongitudHora()
            w.Byte1(CByte(v And &HFF)) : v >>= 8
        Next
    End Sub

    Private Shared Sub EscribeDias(w As EscritorTds, f As DateTime)
        Dim dias = CInt((f.Date - New DateTime(1, 1, 1)).TotalDays)
        w.Byte1(CByte(dias And &HFF)) : w.Byte1(CByte((dias >> 8) And &HFF)) : w.Byte1(CByte((dias >> 16) And &HFF))
    End Sub

    Private Shared Function Texto(valor As Object) As String
        If TypeOf valor Is DateTime Then Return DirectCast(valor, DateTime).ToString("yyyy-MM-dd HH:mm:ss")
        If TypeOf valor Is IFormattable Then Return DirectCast(valor, IFormattable).ToString(Nothing, Globalization.CultureInfo.InvariantCulture)
        Return valor.ToString()
    End Function

End Class
