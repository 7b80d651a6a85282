' Stand-in for SQL Server, which can't be had here. A small TDS 7.4 server on a loopback port that
' hands the T-SQL which the program sends to SQLite (Mono.Data.Sqlite), one database file per
' Initial Catalog, and runs the schema script on each new database.
'   mono SqlServerStub.exe PORT DATA_FOLDER SCHEMA.sql
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Module ServidorTds
    Private strCarpeta As String
    Private arrEsquema As String()
    Private ReadOnly dicProcedimientos As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly objCandado As New Object
    Private ReadOnly bytCollation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly datBase As New Date(1900, 1, 1)
    Private ReadOnly strFormatosFecha As String() = {"yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"}

    Private Const TIPO_INT As Byte = &H26, TIPO_DEC As Byte = &H6A, TIPO_FLT As Byte = &H6D
    Private Const TIPO_FECHA As Byte = &H6F, TIPO_NVARCHAR As Byte = &HE7

    Sub Main(ByVal args() As String)
        strCarpeta = args(1)
        Directory.CreateDirectory(strCarpeta)
        arrEsquema = Regex.Split(File.ReadAllText(args(2)), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        For Each strLote In arrEsquema
            Dim m = Regex.Match(strLote, "^\s*CREATE\s+PROCEDURE\s+(?:dbo\.)?(\w+)\s+AS\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.Multiline)
            If m.Success Then dicProcedimientos(m.Groups(1).Value) = m.Groups(2).Value
        Next
        Dim lsn As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        lsn.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & args(0))
        Do
            Dim cli As TcpClient = lsn.AcceptTcpClient()
            Dim hilo As New Threading.Thread(Sub() Atender(cli))
            hilo.IsBackground = True
            hilo.Start()
        Loop
    End Sub

    Private Sub Atender(ByVal cli As TcpClient)
        Dim stm As NetworkStream = cli.GetStream()
        Dim cnn As SqliteConnection = Nothing
        Try
            Do
                Dim bytTipo As Byte
                Dim msg As Byte() = LeerMensaje(stm, bytTipo)
                If msg Is Nothing Then Exit Do
                Dim sal As New MemoryStream
                Select Case bytTipo
                    Case &H12
                        EscribirPrelogin(sal)
                    Case &H10
                        ' Only the database name is read from the LOGIN7 packet, through the
                        ' offset and character count at bytes 68 and 70. User name and password
                        ' are never checked, whereas SQL Server refuses a wrong login.
                        Dim strBase As String = LeerLogin(msg)
                        cnn = Abrir(strBase)
                        EscribirLogin(sal, strBase)
                    Case &H1
                        Dim intIni As Integer = BitConverter.ToInt32(msg, 0)
                        Ejecutar(cnn, Encoding.Unicode.GetString(msg, intIni, msg.Length - intIni), New List(Of SqliteParameter), sal)
                    Case &H3
                        EjecutarRpc(cnn, msg, sal)
                    Case &H6
                        EscribirDone(sal, &H20, 0)
                    Case Else
                        ' Any other request, including the transaction-manager request that
                        ' SqlClient sends for BeginTransaction, gets only an empty DONE and starts
                        ' no SQLite transaction, whereas SQL Server begins a transaction.
                        EscribirDone(sal, 0, 0)
                End Select
                Enviar(stm, sal.ToArray())
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Finally
            If cnn IsNot Nothing Then cnn.Close()
            cli.Close()
        End Try
    End Sub

    ' ---------------------------------------------------------------- packets
    Private Function LeerExacto(ByVal stm As Stream, ByVal intLen As Integer) As Byte()
        Dim buf(intLen - 1) As Byte, intPos As Integer = 0
        While intPos < intLen
            Dim n As Integer = stm.Read(buf, intPos, intLen - intPos)
            If n = 0 Then Return Nothing
            intPos += n
        End While
        Return buf
    End Function

    Private Function LeerMensaje(ByVal stm As Stream, ByRef bytTipo As Byte) As Byte()
        Dim msg As New MemoryStream
        Do
            Dim hdr As Byte() = LeerExacto(stm, 8)
            If hdr Is Nothing Then Return Nothing
            bytTipo = hdr(0)
            Dim cuerpo As Byte() = LeerExacto(stm, (hdr(2) * 256 + hdr(3)) - 8)
            If cuerpo Is Nothing Then Return Nothing
            msg.Write(cuerpo, 0, cuerpo.Length)
            If (hdr(1) And 1) = 1 Then Return msg.ToArray()
        Loop
    End Function

    Private Sub Enviar(ByVal stm As Stream, ByVal datos As Byte())
        Dim intPos As Integer = 0, bytId As Byte = 1
        Do
            ' Outgoing packets are at most 4096 bytes with the header, the size the login reports,
            ' whatever size the client asked for; SQL Server uses the size the client requests.
            Dim n As Integer = Math.Min(4088, datos.Length - intPos)
            Dim ultimo As Boolean = intPos + n >= datos.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = 4
            pkt(1) = If(ultimo, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8)
            pkt(3) = CByte((n + 8) And &HFF)
            pkt(6) = bytId
            Array.Copy(datos, intPos, pkt, 8, n)
            stm.Write(pkt, 0, pkt.Length)
            intPos += n
            bytId = CByte((bytId + 1) And &HFF)
            If ultimo Then Exit Do
        Loop
    End Sub

    ' ---------------------------------------------------------------- login
    Private Sub EscribirPrelogin(ByVal sal As MemoryStream)
        ' VERSION (6 bytes), ENCRYPTION = ENCRYPT_NOT_SUP, INSTOPT, THREADID (empty), MARS off
        Dim opciones As Byte()() = {New Byte() {&H0, 16, 0, 0, 0, 0, 0}, New Byte() {&H1, 2}, New Byte() {&H2, 0}, New Byte() {&H3}, New Byte() {&H4, 0}}
        Dim intDatos As Integer = opciones.Length * 5 + 1
        For Each op In opciones
            Dim intLen As Integer = op.Length - 1
            sal.Write(New Byte() {op(0), CByte(intDatos >> 8), CByte(intDatos And &HFF), CByte(intLen >> 8), CByte(intLen And &HFF)}, 0, 5)
            intDatos += intLen
        Next
        sal.WriteByte(&HFF)
        For Each op In opciones
            sal.Write(op, 1, op.Length - 1)
        Next
    End Sub

    Private Function LeerLogin(ByVal msg As Byte()) As String
        Dim intIb As Integer = BitConverter.ToUInt16(msg, 68), intCch As Integer = BitConverter.ToUInt16(msg, 70)
        Return Encoding.Unicode.GetString(msg, intIb, intCch * 2)
    End Function

    Private Sub EscribirLogin(ByVal sal As MemoryStream, ByVal strBase As String)
        EscribirEnvChange(sal, 1, BVarChar(strBase), BVarChar("master"))
        EscribirEnvChange(sal, 7, New Byte() {5}.Concat(bytCollation).ToArray(), New Byte() {0})
        Dim ack As New MemoryStream
        ack.WriteByte(1)
        ack.Write(New Byte() {&H74, 0, 0, 4}, 0, 4)
        Dim nombre As Byte() = BVarChar("Microsoft SQL Server")
        ack.Write(nombre, 0, nombre.Length)
        ack.Write(New Byte() {11, 0, 0, 0}, 0, 4)
        sal.WriteByte(&HAD)
        EscribirU16(sal, CInt(ack.Length))
        ack.WriteTo(sal)
        EscribirEnvChange(sal, 4, BVarChar("4096"), BVarChar("4096"))
        EscribirDone(sal, 0, 0)
    End Sub

    Private Sub EscribirEnvChange(ByVal sal As MemoryStream, ByVal bytTipo As Byte, ByVal nuevo As Byte(), ByVal viejo As Byte())
        sal.WriteByte(&HE3)
        EscribirU16(sal, 1 + nuevo.Length + viejo.Length)
        sal.WriteByte(bytTipo)
        sal.Write(nuevo, 0, nuevo.Length)
        sal.Write(viejo, 0, viejo.Length)
    End Sub

    Private Function BVarChar(ByVal str As String) As Byte()
        Return New Byte() {CByte(str.Length)}.Concat(Encoding.Unicode.GetBytes(str)).ToArray()
    End Function

    Private Sub EscribirU16(ByVal sal As Stream, ByVal intValor As Integer)
        sal.Write(BitConverter.GetBytes(CUShort(intValor)), 0, 2)
    End Sub

    Private Sub EscribirDone(ByVal sal As MemoryStream, ByVal intEstado As Integer, ByVal lngFilas As Long)
        sal.WriteByte(&HFD)
        EscribirU16(sal, intEstado)
        EscribirU16(sal, 0)
        sal.Write(BitConverter.GetBytes(lngFilas), 0, 8)
    End Sub

    Private Sub EscribirError(ByVal sal As MemoryStream, ByVal strMensaje As String)
        Dim tok As New MemoryStream
        tok.Write(BitConverter.GetBytes(50000), 0, 4)
        tok.WriteByte(1)
        tok.WriteByte(16)
        EscribirU16(tok, strMensaje.Length)
        tok.Write(Encoding.Unicode.GetBytes(strMensaje), 0, strMensaje.Length * 2)
        tok.WriteByte(0)
        tok.WriteByte(0)
        tok.Write(BitConverter.GetBytes(1), 0, 4)
        sal.WriteByte(&HAA)
        EscribirU16(sal, CInt(tok.Length))
        tok.WriteTo(sal)
        EscribirDone(sal, 2, 0)
    End Sub

    ' ---------------------------------------------------------------- SQLite
    Private Function Abrir(ByVal strBase As String) As SqliteConnection
        ' A database name with no file yet gets a new file built from the schema script, whereas
        ' SQL Server refuses a login to a database that does not exist.
        SyncLock objCandado
            Dim strArchivo As String = Path.Combine(strCarpeta, strBase & ".db")
            Dim bolNueva As Boolean = Not File.Exists(strArchivo)
            Dim cnn As New SqliteConnection("Data Source=" & strArchivo & ";Default Timeout=30")
            cnn.Open()
            If bolNueva Then
                For Each strLote In arrEsquema
                    If strLote.Trim <> "" AndAlso Not Regex.IsMatch(strLote, "^\s*CREATE\s+PROCEDURE", RegexOptions.IgnoreCase Or RegexOptions.Multiline) Then
                        Using cmd As New SqliteCommand(Traducir(cnn, strLote), cnn)
                            cmd.ExecuteNonQuery()
                        End Using
                    End If
                Next
            End If
            Return cnn
        End SyncLock
    End Function

    ''' <summary>
    ''' T-SQL to SQLite: no dbo., an identity column becomes an autoincrement key, datetime keeps its
    ''' text as written, DELETE takes FROM, and a positional INSERT leaves out the identity column.
    ''' </summary>
    Private Function Traducir(ByVal cnn As SqliteConnection, ByVal strSql As String) As String
        ' Only these rewrites are made. Other T-SQL, such as TOP or GETDATE(), goes to SQLite as
        ' written and fails there, whereas SQL Server runs it.
        strSql = Regex.Replace(strSql, "\bdbo\.", "", RegexOptions.IgnoreCase)
        strSql = Regex.Replace(strSql, "\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s+PRIMARY\s+KEY", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
        strSql = Regex.Replace(strSql, "\bdatetime\b", "DATETIME_TEXT", RegexOptions.IgnoreCase)
        strSql = Regex.Replace(strSql, "^\s*DELETE\s+(?!FROM\b)", "DELETE FROM ", RegexOptions.IgnoreCase)
        Dim m = Regex.Match(strSql, "^\s*INSERT\s+INTO\s+(\w+)\s+VALUES", RegexOptions.IgnoreCase)
        If m.Success Then
            Dim lstCol As New List(Of String), bolIdentidad As Boolean = False
            Using cmd As New SqliteCommand("PRAGMA table_info(" & m.Groups(1).Value & ")", cnn), rdr = cmd.ExecuteReader()
                While rdr.Read()
                    If CInt(rdr("pk")) = 1 AndAlso rdr("type").ToString.ToUpper = "INTEGER" Then
                        bolIdentidad = True
                    Else
                        lstCol.Add(rdr("name").ToString)
                    End If
                End While
            End Using
            If bolIdentidad Then strSql = "INSERT INTO " & m.Groups(1).Value & " (" & String.Join(",", lstCol) & ") VALUES" & strSql.Substring(m.Length)
        End If
        Return strSql
    End Function

    Private Sub EjecutarRpc(ByVal cnn As SqliteConnection, ByVal msg As Byte(), ByVal sal As MemoryStream)
        Dim intPos As Integer = BitConverter.ToInt32(msg, 0)
        Dim intNombre As Integer = BitConverter.ToUInt16(msg, intPos)
        intPos += 2
        If intNombre = &HFFFF Then intPos += 2 Else intPos += intNombre * 2
        intPos += 2
        Dim lstValores As New List(Of KeyValuePair(Of String, Object))
        While intPos < msg.Length
            Dim intLen As Integer = msg(intPos)
            Dim strNombre As String = Encoding.Unicode.GetString(msg, intPos + 1, intLen * 2)
            intPos += 1 + intLen * 2 + 1
            lstValores.Add(New KeyValuePair(Of String, Object)(strNombre, LeerValor(msg, intPos)))
        End While
        Dim lstParam As New List(Of SqliteParameter)
        For i As Integer = 2 To lstValores.Count - 1
            lstParam.Add(New SqliteParameter(lstValores(i).Key, lstValores(i).Value))
        Next
        Ejecutar(cnn, lstValores(0).Value, lstParam, sal)
    End Sub

    Private Function LeerValor(ByVal msg As Byte(), ByRef intPos As Integer) As Object
        Dim bytTipo As Byte = msg(intPos)
        intPos += 1
        Select Case bytTipo
            Case TIPO_NVARCHAR, &HEF
                Dim intMax As Integer = BitConverter.ToUInt16(msg, intPos)
                intPos += 2 + 5
                If intMax = &HFFFF Then
                    Dim lngTotal As ULong = BitConverter.ToUInt64(msg, intPos)
                    intPos += 8
                    If lngTotal = ULong.MaxValue Then Return DBNull.Value
                    Dim sb As New StringBuilder
                    Do
                        Dim intTrozo As Integer = BitConverter.ToInt32(msg, intPos)
                        intPos += 4
                        If intTrozo = 0 Then Exit Do
                        sb.Append(Encoding.Unicode.GetString(msg, intPos, intTrozo))
                        intPos += intTrozo
                    Loop
                    Return sb.ToString
                End If
                Dim intLen As Integer = BitConverter.ToUInt16(msg, intPos)
                intPos += 2
                If intLen = &HFFFF Then Return DBNull.Value
                intPos += intLen
                Return Encoding.Unicode.GetString(msg, intPos - intLen, intLen)
            Case TIPO_INT
                intPos += 1
                Dim intLen As Integer = msg(intPos)
                intPos += 1 + intLen
                Select Case intLen
                    Case 0 : Return DBNull.Value
                    Case 1 : Return CLng(msg(intPos - 1))
                    Case 2 : Return CLng(BitConverter.ToInt16(msg, intPos - 2))
                    Case 4 : Return CLng(BitConverter.ToInt32(msg, intPos - 4))
                    Case Else : Return BitConverter.ToInt64(msg, intPos - 8)
                End Select
            Case Else
                ' Only nvarchar, nchar and int parameters are decoded, and any other type throws
                ' NotSupportedException, whereas SQL Server accepts parameters of every SQL type.
                Throw New NotSupportedException("Tipo de parámetro no soportado: " & bytTipo)
        End Select
    End Function

    Private Sub Ejecutar(ByVal cnn As SqliteConnection, ByVal strSql As String, ByVal lstParam As List(Of SqliteParameter), ByVal sal As MemoryStream)
        Try
            Dim m = Regex.Match(strSql, "^\s*EXEC(?:UTE)?\s+(?:dbo\.)?(\w+)\s*$", RegexOptions.IgnoreCase)
            If m.Success Then
                ' Only a bare EXEC of a name counts as a procedure call, and its body runs as
                ' separate statements split at each semicolon. An EXEC with arguments goes to
                ' SQLite unchanged, unlike SQL Server.
                If Not dicProcedimientos.ContainsKey(m.Groups(1).Value) Then Throw New Exception("Could not find stored procedure '" & m.Groups(1).Value & "'.")
                For Each strSentencia In dicProcedimientos(m.Groups(1).Value).Split(";"c)
                    If strSentencia.Trim <> "" Then EjecutarSentencia(cnn, strSentencia, lstParam, sal, True)
                Next
                EscribirDone(sal, 0, 0)
            Else
                EjecutarSentencia(cnn, strSql, lstParam, sal, False)
            End If
        Catch ex As Exception
            EscribirError(sal, ex.Message)
        End Try
    End Sub

    Private Sub EjecutarSentencia(ByVal cnn As SqliteConnection, ByVal strSql As String, ByVal lstParam As List(Of SqliteParameter), ByVal sal As MemoryStream, ByVal bolEnProc As Boolean)
        Dim resultado As New MemoryStream
        Using cmd As New SqliteCommand(Traducir(cnn, strSql), cnn)
            For Each p In lstParam
                cmd.Parameters.Add(New SqliteParameter(p.ParameterName, p.Value))
            Next
            Using rdr As SqliteDataReader = cmd.ExecuteReader()
                If rdr.FieldCount = 0 Then
                    If Not bolEnProc Then EscribirDone(resultado, &H10, Math.Max(rdr.RecordsAffected, 0))
                Else
                    Dim lstFilas As New List(Of Object()), strTipos(rdr.FieldCount - 1) As String
                    For i As Integer = 0 To rdr.FieldCount - 1
                        Try
                            strTipos(i) = rdr.GetDataTypeName(i)
                        Catch ex As IndexOutOfRangeException
                            strTipos(i) = ""
                        End Try
                    Next
                    While rdr.Read()
                        Dim fila(rdr.FieldCount - 1) As Object
                        For i As Integer = 0 To rdr.FieldCount - 1
                            fila(i) = rdr.GetValue(i)
                        Next
                        lstFilas.Add(fila)
                    End While
                    EscribirResultado(cnn, rdr, strTipos, lstFilas, resultado)
                    EscribirDone(resultado, If(bolEnProc, &H11, &H10), lstFilas.Count)
                End If
            End Using
        End Using
        resultado.WriteTo(sal)
    End Sub

    ' ---------------------------------------------------------------- results
    Private Structure Columna
        Dim Tipo As Byte, Escala As Integer, Largo As Integer
    End Structure

    Private Function TipoDeclarado(ByVal strTipo As String, ByRef col As Columna) As Boolean
        strTipo = strTipo.ToUpper
        If strTipo.Contains("DATETIME") Then
            col.Tipo = TIPO_FECHA
        ElseIf strTipo.Contains("DECIMAL") OrElse strTipo.Contains("NUMERIC") Then
            col.Tipo = TIPO_DEC
            Dim m = Regex.Match(strTipo, ",\s*(\d+)")
            col.Escala = If(m.Success, CInt(m.Groups(1).Value), 0)
        ElseIf strTipo.Contains("INT") Then
            col.Tipo = TIPO_INT
            col.Largo = If(strTipo.Contains("BIGINT"), 8, 4)
        ElseIf strTipo.Contains("CHAR") OrElse strTipo.Contains("TEXT") Then
            col.Tipo = TIPO_NVARCHAR
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A column's type: its declared type; for MIN, MAX or SUM of a column, that column's type;
    ''' COUNT is int; else what its values are.
    ''' </summary>
    Private Function TipoColumna(ByVal cnn As SqliteConnection, ByVal strTipo As String, ByVal strNombre As String, ByVal i As Integer, ByVal lstFilas As List(Of Object())) As Columna
        Dim col As Columna
        ' Where no declared type applies, the type is guessed from the rows. A column with no rows
        ' or only NULLs is sent as a 4-byte int, whereas SQL Server reports the column's real
        ' type.
        If TipoDeclarado(strTipo, col) Then Return col
        Dim m = Regex.Match(strNombre, "^\s*(MIN|MAX|SUM|COUNT)\s*\(\s*(\w+)\s*\)\s*$", RegexOptions.IgnoreCase)
        If m.Success AndAlso m.Groups(1).Value.ToUpper <> "COUNT" Then
            Using cmd As New SqliteCommand("SELECT c.type FROM sqlite_master t, pragma_table_info(t.name) c WHERE t.type = 'table' AND c.name = @Col", cnn)
                cmd.Parameters.Add(New SqliteParameter("@Col", m.Groups(2).Value))
                If TipoDeclarado(Convert.ToString(cmd.ExecuteScalar()), col) Then Return col
            End Using
        End If
        col.Tipo = TIPO_INT
        col.Largo = 4
        For Each fila In lstFilas
            If TypeOf fila(i) Is String Then
                col.Tipo = TIPO_NVARCHAR
            ElseIf TypeOf fila(i) Is Double AndAlso col.Tipo <> TIPO_NVARCHAR Then
                col.Tipo = TIPO_FLT
            ElseIf TypeOf fila(i) Is Long AndAlso Math.Abs(CLng(fila(i))) > Integer.MaxValue Then
                col.Largo = 8
            End If
        Next
        Return col
    End Function

    Private Sub EscribirResultado(ByVal cnn As SqliteConnection, ByVal rdr As SqliteDataReader, ByVal strTipos As String(), ByVal lstFilas As List(Of Object()), ByVal sal As MemoryStream)
        Dim cols(rdr.FieldCount - 1) As Columna
        sal.WriteByte(&H81)
        EscribirU16(sal, cols.Length)
        For i As Integer = 0 To cols.Length - 1
            cols(i) = TipoColumna(cnn, strTipos(i), rdr.GetName(i), i, lstFilas)
            sal.Write(New Byte() {0, 0, 0, 0, 1, 0, cols(i).Tipo}, 0, 7)
            Select Case cols(i).Tipo
                Case TIPO_NVARCHAR
                    EscribirU16(sal, 8000)
                    sal.Write(bytCollation, 0, 5)
                Case TIPO_DEC
                    sal.Write(New Byte() {17, 38, CByte(cols(i).Escala)}, 0, 3)
                Case TIPO_INT
                    sal.WriteByte(CByte(cols(i).Largo))
                Case Else
                    sal.WriteByte(8)
            End Select
            Dim nombre As Byte() = BVarChar(rdr.GetName(i))
            sal.Write(nombre, 0, nombre.Length)
        Next
        For Each fila In lstFilas
            sal.WriteByte(&HD1)
            For i As Integer = 0 To cols.Length - 1
                EscribirValor(sal, cols(i), fila(i))
            Next
        Next
    End Sub

    Private Sub EscribirValor(ByVal sal As MemoryStream, ByVal col As Columna, ByVal obj As Object)
        If col.Tipo = TIPO_FECHA AndAlso Not IsDBNull(obj) AndAlso Not TypeOf obj Is Date Then
            Dim datFecha As Date
            ' A datetime column holds text here, and a value that matches none of strFormatosFecha
            ' is sent as NULL, whereas SQL Server rejects such a value when it is stored.
            obj = If(Date.TryParseExact(Convert.ToString(obj), strFormatosFecha, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, datFecha), CObj(datFecha), DBNull.Value)
        End If
        If IsDBNull(obj) OrElse obj Is Nothing Then
            If col.Tipo = TIPO_NVARCHAR Then EscribirU16(sal, &HFFFF) Else sal.WriteByte(0)
            Return
        End If
        Select Case col.Tipo
            Case TIPO_NVARCHAR
                Dim bytTexto As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(obj, Globalization.CultureInfo.InvariantCulture))
                EscribirU16(sal, bytTexto.Length)
                sal.Write(bytTexto, 0, bytTexto.Length)
            Case TIPO_INT
                sal.WriteByte(CByte(col.Largo))
                If col.Largo = 8 Then sal.Write(BitConverter.GetBytes(Convert.ToInt64(obj)), 0, 8) Else sal.Write(BitConverter.GetBytes(Convert.ToInt32(obj)), 0, 4)
            Case TIPO_FLT
                sal.WriteByte(8)
                sal.Write(BitConverter.GetBytes(Convert.ToDouble(obj)), 0, 8)
            Case TIPO_DEC
                Dim decValor As Decimal = Convert.ToDecimal(obj, Globalization.CultureInfo.InvariantCulture)
                Dim bytNum As Byte() = New BigInteger(Decimal.Round(Math.Abs(decValor) * CDec(10 ^ col.Escala))).ToByteArray()
                Dim bytMagnitud(15) As Byte
                Array.Copy(bytNum, bytMagnitud, Math.Min(bytNum.Length, 16))
                sal.WriteByte(17)
                sal.WriteByte(If(decValor < 0, CByte(0), CByte(1)))
                sal.Write(bytMagnitud, 0, 16)
            Case TIPO_FECHA
                Dim datFecha As Date = obj
                sal.WriteByte(8)
                sal.Write(BitConverter.GetBytes((datFecha.Date - datBase).Days), 0, 4)
                sal.Write(BitConverter.GetBytes(CUInt(Math.Round(datFecha.TimeOfDay.TotalMilliseconds * 0.3))), 0, 4)
        End Select
    End Sub
End Module
