' Part of the SQL Server stand-in: one client connection. It answers PRELOGIN and LOGIN7, and runs
' each SQL batch and RPC (stored procedure by name, sp_executesql) on its own MariaDB connection.
Imports System.Data
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.Json
Imports MySqlConnector

Public Class SesionTds
    Private ReadOnly _cliente As TcpClient
    Private ReadOnly _red As NetworkStream
    Private ReadOnly _cadenaMariaDb As String
    Private _mariaDb As MySqlConnection
    Private _baseDatos As String = ""
    Private _tamanoPaquete As Integer = 4096
    Private _idPaquete As Byte = 1

    Private Const PRELOGIN As Byte = 18, LOGIN7 As Byte = 16, LOTE_SQL As Byte = 1, RPC As Byte = 3
    Private Const ATENCION As Byte = 6, TRANSACCION As Byte = 14
    Private Const DONE As Byte = &HFD, DONEPROC As Byte = &HFE, DONEINPROC As Byte = &HFF

    Private Class Parametro
        Public Nombre As String
        Public EsSalida As Boolean
        Public Tipo As TipoTds
        Public Valor As Object
    End Class

    Public Sub New(cliente As TcpClient, cadenaMariaDb As String)
        _cliente = cliente
        _red = cliente.GetStream()
        _cadenaMariaDb = cadenaMariaDb
    End Sub

    Public Sub Atiende()
        Try
            Do
                Dim tipo As Byte
                Dim mensaje = LeeMensaje(tipo)
                If mensaje Is Nothing Then Exit Do
                Select Case tipo
                    Case PRELOGIN : Envia(RespuestaPrelogin())
                    Case LOGIN7 : RespondeLogin(mensaje)
                    Case LOTE_SQL : Envia(EjecutaLote(mensaje))
                    Case RPC : Envia(EjecutaRpcs(mensaje))
                    ' Transaction manager requests only get a bare DONE: nothing is begun,
                    ' committed or rolled back on MariaDB, and no ENVCHANGE with a transaction
                    ' descriptor is sent, as SQL Server would send.
                    Case ATENCION, TRANSACCION
                        Dim w As New EscritorTds()
                        w.Done(DONE, If(tipo = ATENCION, EscritorTds.DONE_ATTN, 0), 0)
                        Envia(w.ToArray())
                    Case Else : Exit Do
                End Select
            Loop
        Catch ex As IOException
        Catch ex As Exception
            ' Failures that are not MariaDB errors, such as an unsupported type or RPC id, close
            ' the connection instead of reaching the client as an error token.
            Console.Error.WriteLine(ex)
        Finally
            If _mariaDb IsNot Nothing Then _mariaDb.Dispose()
            _cliente.Close()
        End Try
    End Sub

    ' ---------------------------------------------------------------- packets

    Private Sub LeeExacto(b As Byte(), n As Integer)
        Dim leidos = 0
        Do While leidos < n
            Dim r = _red.Read(b, leidos, n - leidos)
            If r = 0 Then Throw New EndOfStreamException()
            leidos += r
        Loop
    End Sub

    ''' <summary>Reads the packets of one message up to the one marked end of message.</summary>
    Private Function LeeMensaje(ByRef tipo As Byte) As Byte()
        Dim mensaje As New MemoryStream()
        Dim encabezado(7) As Byte
        Do
            Try
                LeeExacto(encabezado, 8)
            Catch ex As EndOfStreamException
                Return Nothing
            End Try
            tipo = encabezado(0)
            Dim largo = (CInt(encabezado(2)) << 8) Or encabezado(3)
            Dim cuerpo(largo - 9) As Byte
            LeeExacto(cuerpo, largo - 8)
            mensaje.Write(cuerpo, 0, cuerpo.Length)
            If (encabezado(1) And 1) = 1 Then Return mensaje.ToArray()
        Loop
    End Function

    ''' <summary>Sends an answer (packet type 4) cut into packets of the negotiated size.</summary>
    Private Sub Envia(datos As Byte())
        Dim maximo = _tamanoPaquete - 8
        Dim desde = 0
        Do
            Dim n = Math.Min(maximo, datos.Length - desde)
            Dim ultimo = desde + n >= datos.Length
            Dim paquete(n + 7) As Byte
            paquete(0) = 4
            paquete(1) = If(ultimo, CByte(1), CByte(0))
            paquete(2) = CByte((n + 8) >> 8)
            paquete(3) = CByte((n + 8) And &HFF)
            ' Header bytes 4 and 5, which carry the SPID on SQL Server, stay 0.
            paquete(6) = _idPaquete
            _idPaquete = CByte((_idPaquete + 1) Mod 256)
            Array.Copy(datos, desde, paquete, 8, n)
            _red.Write(paquete, 0, paquete.Length)
            desde += n
            If ultimo Then Exit Do
        Loop
    End Sub

    ' ---------------------------------------------------------------- login

    Private Function RespuestaPrelogin() As Byte()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS (off), terminator.
        Dim opciones = New(Byte, Byte())() {(0, New Byte() {13, 0, 7, &HD0, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (3, New Byte() {}), (4, New Byte() {0})}
        Dim w As New EscritorTds()
        Dim desplazamiento = opciones.Length * 5 + 1
        For Each o In opciones
            w.Byte1(o.Item1)
            w.Byte1(CByte(desplazamiento >> 8)) : w.Byte1(CByte(desplazamiento And &HFF))
            w.Byte1(0) : w.Byte1(CByte(o.Item2.Length))
            desplazamiento += o.Item2.Length
        Next
        w.Byte1(&HFF)
        For Each o In opciones
            w.Bytes(o.Item2)
        Next
        Return w.ToArray()
    End Function

    Private Sub RespondeLogin(mensaje As Byte())
        ' Only the packet size and database name are read; user name and password are never
        ' checked, where SQL Server rejects bad credentials.
        Dim r As New LectorTds(mensaje, 8)
        Dim tamanoPedido = CInt(r.UInt32())
        r.Posicion = 68
        Dim inicio = r.UInt16()
        Dim largo = r.UInt16()
        _baseDatos = New LectorTds(mensaje, inicio).Ucs2(largo)

        Dim w As New EscritorTds()
        Try
            Dim cadena As New MySqlConnectionStringBuilder(_cadenaMariaDb)
            cadena.Database = _baseDatos
            _mariaDb = New MySqlConnection(cadena.ConnectionString)
            _mariaDb.Open()
        Catch ex As Exception
            w.ErrorTds(4060, "Cannot open database """ & _baseDatos & """: " & ex.Message, "")
            w.Done(DONE, EscritorTds.DONE_ERROR, 0)
            Envia(w.ToArray())
            Return
        End Try
        w.TokenConLongitud(&HE3, Sub(x)
                                     x.Byte1(1) : x.BVarchar(_baseDatos) : x.BVarchar("master")
                                 End Sub)
        w.TokenConLongitud(&HE3, Sub(x)
                                     x.Byte1(7) : x.Byte1(5) : x.Bytes(TipoTds.IntercalacionPredeterminada) : x.Byte1(0)
                                 End Sub)
        w.TokenConLongitud(&HAD, Sub(x)
                                     x.Byte1(1) : x.Bytes({&H74, 0, 0, 4}) : x.BVarchar("SQL Server stand-in") : x.Bytes({13, 0, 7, &HD0})
                                 End Sub)
        w.TokenConLongitud(&HE3, Sub(x)
                                     x.Byte1(4) : x.BVarchar(tamanoPedido.ToString()) : x.BVarchar(_tamanoPaquete.ToString())
                                 End Sub)
        w.Done(DONE, 0, 0)
        Envia(w.ToArray())
        _tamanoPaquete = tamanoPedido
    End Sub

    ' ---------------------------------------------------------------- SQL batch

    Private Function EjecutaLote(mensaje As Byte()) As Byte()
        Dim r As New LectorTds(mensaje)
        r.SaltaEncabezados()
        Dim w As New EscritorTds()
        EjecutaTexto(w, r.Ucs2(r.Quedan \ 2), New List(Of Parametro), DONE)
        Return w.ToArray()
    End Function

    ''' <summary>
    ''' Runs a text command one statement at a time (T-SQL runs statements that follow each other
    ''' without ";" in turn), each ending in its own DONE token.
    ''' </summary>
    Private Sub EjecutaTexto(w As EscritorTds, texto As String, parametros As List(Of Parametro), tokenDone As Byte)
        Dim sentencias = DivideSentencias(texto)
        If sentencias.Count = 0 Then w.Done(tokenDone, 0, 0) : Return
        For i = 0 To sentencias.Count - 1
            Dim mas = If(i < sentencias.Count - 1, EscritorTds.DONE_MORE, 0)
            Try
                Using cmd As New MySqlCommand(sentencias(i), _mariaDb)
                    For Each p In parametros
                        cmd.Parameters.AddWithValue(p.Nombre, ValorMariaDb(p.Valor))
                    Next
                    Using lector = cmd.ExecuteReader()
                        Dim filas = EscribeResultados(w, lector)
                        w.Done(tokenDone, EscritorTds.DONE_COUNT Or mas, If(filas >= 0, filas, lector.RecordsAffected))
                    End Using
                End Using
            Catch ex As MySqlException
                ' The batch stops at the first MariaDB error, reported with number 50000 and
                ' MariaDB's text rather than a SQL Server error number.
                w.ErrorTds(50000, ex.Message, "")
                w.Done(tokenDone, EscritorTds.DONE_ERROR, 0)
                Return
            End Try
        Next
    End Sub

    Private Shared ReadOnly InicioSentencia As String() = {"SELECT", "INSERT", "UPDATE", "DELETE"}

    Private Shared Function DivideSentencias(texto As String) As List(Of String)
        Dim sentencias As New List(Of String)
        Dim actual As New StringBuilder()
        Dim profundidad = 0
        Dim i = 0
        Dim cierra = Sub()
                         If actual.ToString().Trim() <> "" Then sentencias.Add(actual.ToString().Trim())
                         actual.Clear()
                     End Sub
        Do While i < texto.Length
            Dim c = texto(i)
            If c = "'"c Then
                Dim fin = i + 1
                Do While fin < texto.Length
                    If texto(fin) = "'"c Then
                        If fin + 1 < texto.Length AndAlso texto(fin + 1) = "'"c Then fin += 2 : Continue Do
                        Exit Do
                    End If
                    fin += 1
                Loop
                actual.Append(texto, i, Math.Min(fin + 1, texto.Length) - i)
                i = fin + 1
                Continue Do
            End If
            If c = "("c Then profundidad += 1
            If c = ")"c Then profundidad -= 1
            If c = ";"c AndAlso profundidad = 0 Then cierra() : i += 1 : Continue Do
            ' Outside string literals, turning [ and ] into backticks is the only change to the
            ' text; other T-SQL-only syntax reaches MariaDB as written.
            If c = "["c Then c = "`"c
            If c = "]"c Then c = "`"c
            If Char.IsLetter(c) AndAlso (i = 0 OrElse Not (Char.IsLetterOrDigit(texto(i - 1)) OrElse texto(i - 1) = "_"c OrElse texto(i - 1) = "@"c OrElse texto(i - 1) = "."c)) Then
                Dim fin = i
                Do While fin < texto.Length AndAlso (Char.IsLetterOrDigit(texto(fin)) OrElse texto(fin) = "_"c)
                    fin += 1
                Loop
                Dim palabra = texto.Substring(i, fin - i).ToUpperInvariant()
                Dim previa = actual.ToString().Trim().ToUpperInvariant()
                ' Splits fall only before SELECT, INSERT, UPDATE or DELETE at depth 0: 'SELECT 1
                ' SELECT 2' gives two statements, while 'INSERT INTO t SELECT 1' stays one.
                If profundidad = 0 AndAlso InicioSentencia.Contains(palabra) AndAlso previa <> "" AndAlso
                   Not (palabra = "SELECT" AndAlso (previa.StartsWith("INSERT") OrElse previa.EndsWith("UNION") OrElse previa.EndsWith("ALL"))) Then
                    cierra()
                End If
                actual.Append(texto, i, fin - i)
                i = fin
                Continue Do
            End If
            actual.Append(c)
            i += 1
        Loop
        cierra()
        Return sentencias
    End Function

    ' ---------------------------------------------------------------- RPC

    Private Function EjecutaRpcs(mensaje As Byte()) As Byte()
        Dim r As New LectorTds(mensaje)
        r.SaltaEncabezados()
        Dim w As New EscritorTds()
        Do
            Dim nombre As String
            Dim largo = r.UInt16()
            If largo = &HFFFF Then
                Dim id = r.UInt16()
                ' Only procedure id 10 is accepted; SQL Server also takes sp_prepare, sp_execute
                ' and the other ids.
                If id <> 10 Then Throw New NotSupportedException("RPC procedure id " & id)
                nombre = "sp_executesql"
            Else
                nombre = r.Ucs2(largo)
            End If
            r.UInt16()
            Dim parametros As New List(Of Parametro)
            Do While r.Quedan > 0 AndAlso r.Siguiente() <> &HFF
                Dim p As New Parametro()
                p.Nombre = r.BVarchar()
                p.EsSalida = (r.Byte1() And 1) = 1
                p.Tipo = TipoTds.Lee(r)
                p.Valor = p.Tipo.LeeValor(r)
                parametros.Add(p)
            Loop
            Dim hayOtro = r.Quedan > 0
            If hayOtro Then r.Byte1()
            EjecutaRpc(w, nombre, parametros, If(hayOtro, EscritorTds.DONE_MORE, 0))
            If Not hayOtro Then Exit Do
        Loop
        Return w.ToArray()
    End Function

    Private Sub EjecutaRpc(w As EscritorTds, nombre As String, parametros As List(Of Parametro), mas As Integer)
        If nombre.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse nombre.EndsWith(".sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            ' The parameter declarations, the second parameter, are skipped unread, and no output
            ' parameter values come back from sp_executesql here, unlike SQL Server.
            EjecutaTexto(w, CStr(parametros(0).Valor), parametros.Skip(2).ToList(), DONEINPROC)
            w.Byte1(&H79) : w.Int32(0)
            w.Done(DONEPROC, mas, 0)
            Return
        End If

        nombre = nombre.Replace("[", "").Replace("]", "")
        If nombre.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then nombre = nombre.Substring(4)
        Dim salidas As New List(Of (Parametro, MySqlParameter))
        Try
            Using cmd As New MySqlCommand(nombre, _mariaDb)
                cmd.CommandType = CommandType.StoredProcedure
                For Each p In parametros
                    Dim mp As New MySqlParameter(p.Nombre.TrimStart("@"c), ValorMariaDb(p.Valor))
                    If p.EsSalida Then
                        mp.Direction = ParameterDirection.InputOutput
                        salidas.Add((p, mp))
                    End If
                    cmd.Parameters.Add(mp)
                Next
                ' A parameter the call leaves out goes as NULL, as SQL Server sends the default of a
                ' procedure's parameter.
                Using plantilla As New MySqlCommand(nombre, _mariaDb) With {.CommandType = CommandType.StoredProcedure}
                    MySqlCommandBuilder.DeriveParameters(plantilla)
                    For Each d As MySqlParameter In plantilla.Parameters
                        If d.Direction = ParameterDirection.Input AndAlso Not cmd.Parameters.Contains(d.ParameterName) Then cmd.Parameters.AddWithValue(d.ParameterName, DBNull.Value)
                    Next
                End Using
                Using lector = cmd.ExecuteReader()
                    Do
                        Dim filas = EscribeResultados(w, lector)
                        ' Row counts of INSERT, UPDATE or DELETE inside the procedure never reach
                        ' the client; only result sets get a DONEINPROC.
                        If filas >= 0 Then w.Done(DONEINPROC, EscritorTds.DONE_COUNT Or EscritorTds.DONE_MORE, filas)
                    Loop While lector.NextResult()
                End Using
            End Using
        Catch ex As MySqlException
            w.ErrorTds(50000, ex.Message, nombre)
            w.Done(DONEPROC, EscritorTds.DONE_ERROR Or mas, 0)
            Return
        End Try
        ' The procedure's RETURN value is not read: the return status is always 0 here.
        w.Byte1(&H79) : w.Int32(0)
        For Each s In salidas
            Dim p = s.Item1
            w.Byte1(&HAC)
            w.UInt16(parametros.IndexOf(p))
            w.BVarchar(p.Nombre)
            w.Byte1(1)
            w.UInt32(0)
            w.UInt16(0)
            p.Tipo.Escribe(w)
            p.Tipo.EscribeValor(w, s.Item2.Value)
        Next
        w.Done(DONEPROC, mas, 0)
    End Sub

    ''' <summary>A table-valued parameter reaches MariaDB as JSON text: an array of rows, each an array of values.</summary>
    Private Shared Function ValorMariaDb(valor As Object) As Object
        Dim tabla = TryCast(valor, List(Of Object()))
        If tabla Is Nothing Then Return valor
        Return JsonSerializer.Serialize(tabla.Select(Function(f) f.Select(Function(v) If(TypeOf v Is DBNull, Nothing, v)).ToArray()))
    End Function

    ' ---------------------------------------------------------------- results

    ''' <summary>Writes the current result set (COLMETADATA and ROWs); -1 when the statement has none.</summary>
    Private Function EscribeResultados(w As EscritorTds, lector As MySqlDataReader) As Long
        If lector.FieldCount = 0 Then Return -1
        Dim esquema = lector.GetColumnSchema()
        Dim tipos As New List(Of TipoTds)
        w.Byte1(&H81)
        w.UInt16(lector.FieldCount)
        For i = 0 To lector.FieldCount - 1
            Dim t = TipoTds.ParaColumna(lector.GetFieldType(i), If(esquema(i).NumericScale, 0), If(esquema(i).ColumnSize, 0))
            tipos.Add(t)
            w.UInt32(0)
            ' Every column is flagged nullable, whatever MariaDB reports.
            w.UInt16(1)
            t.Escribe(w)
            Dim nombre = lector.GetName(i)
            w.BVarchar(If(nombre.Length > 128, nombre.Substring(0, 128), nombre))
        Next
        Dim filas As Long = 0
        Do While lector.Read()
            w.Byte1(&HD1)
            For i = 0 To lector.FieldCount - 1
                tipos(i).EscribeValor(w, lector.GetValue(i))
            Next
            filas += 1
        Loop
        Return filas
    End Function

End Class
