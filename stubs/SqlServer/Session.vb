' One TDS connection of the SQL Server stand-in: pre-login, login, SQL batches and sp_executesql
' calls in; column metadata, rows, DONE tokens and errors out. Each connection has its own
' MariaDB connection.
Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text
Imports System.Text.RegularExpressions
Imports MySqlConnector

Friend Class Session
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private Db As MySqlConnection
    Private PacketSize As Integer = 4096
    Private Out As New MemoryStream
    Private W As New BinaryWriter(Out, Encoding.Unicode)
    ' SQL_Latin1_General_CP1_CI_AS: sent with every string column.
    Private Shared ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}
    Private Const IC As RegexOptions = RegexOptions.IgnoreCase

    ' How a result column goes out: TDS type, length, precision and scale; Max marks PLP values. A
    ' NOT NULL int, bit, float or datetime goes as its fixed-length type: its values carry no length.
    Private Class Col
        Public Type, Len, Prec, Scale As Integer
        Public Max, Nullable As Boolean
    End Class

    Friend Sub New(ByVal c As TcpClient)
        Client = c
        Client.NoDelay = True
        Net = c.GetStream()
    End Sub

    Friend Sub Run()
        Try
            Do
                Dim type As Integer
                Dim data() As Byte = ReadMessage(type)
                If data Is Nothing Then Exit Do
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : If Not Login(data) Then Send() : Exit Do
                    Case 1
                        Dim h As Integer = BitConverter.ToInt32(data, 0)
                        Batch(Encoding.Unicode.GetString(data, h, data.Length - h), Nothing, False)
                    Case 3 : Rpc(data)
                    Case 6 : Done(&HFD, &H20, 0, 0)
                    Case Else : Done(&HFD, 0, 0, 0)
                End Select
                Send()
            Loop
        Catch ex As Exception
            Console.WriteLine("connection ended: " & ex.Message)
        Finally
            Client.Close()
            If Db IsNot Nothing Then Db.Dispose()
        End Try
    End Sub

#Region "Packets"

    Private Function ReadMessage(ByRef type As Integer) As Byte()
        Dim msg As New MemoryStream
        Dim head(7) As Byte
        Do
            If Not ReadFull(head) Then Return Nothing
            type = head(0)
            Dim body((head(2) * 256 + head(3)) - 9) As Byte
            If Not ReadFull(body) Then Return Nothing
            msg.Write(body, 0, body.Length)
        Loop Until (head(1) And 1) = 1
        Return msg.ToArray()
    End Function

    Private Function ReadFull(ByVal buf() As Byte) As Boolean
        Dim got As Integer = 0
        While got < buf.Length
            Dim n As Integer = Net.Read(buf, got, buf.Length - got)
            If n = 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ' The tokens written so far go out as one reply, in packets no bigger than the client's.
    Private Sub Send()
        Dim data() As Byte = Out.ToArray()
        Dim pos As Integer = 0, id As Integer = 1
        Do
            Dim n As Integer = Math.Min(PacketSize - 8, data.Length - pos)
            Dim last As Boolean = pos + n = data.Length
            Dim packet() As Byte = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 0, CByte(id And 255), 0}
            ReDim Preserve packet(n + 7)
            Array.Copy(data, pos, packet, 8, n)
            Net.Write(packet, 0, packet.Length)
            pos += n : id += 1
        Loop Until pos = data.Length
        Out.SetLength(0)
    End Sub

#End Region

#Region "Login"

    ' Version 11.0.3000, no encryption, no instance, no MARS.
    Private Sub PreLogin()
        Dim opts()() As Byte = {New Byte() {11, 0, &HB, &HB8, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim offset As Integer = opts.Length * 5 + 1
        For i As Integer = 0 To opts.Length - 1
            W.Write(CByte(i)) : WriteBE(offset) : WriteBE(opts(i).Length)
            offset += opts(i).Length
        Next
        W.Write(CByte(&HFF))
        For Each o As Byte() In opts : W.Write(o) : Next
    End Sub

    Private Function Login(ByVal data() As Byte) As Boolean
        PacketSize = BitConverter.ToInt32(data, 8)
        Dim dbName As String = Encoding.Unicode.GetString(data, BitConverter.ToUInt16(data, 68), BitConverter.ToUInt16(data, 70) * 2)
        Try
            Db = OpenDatabase(dbName)
        Catch ex As Exception
            [Error](18456, 14, "Login failed: " & ex.Message)
            Done(&HFD, 2, 0, 0)
            Return False
        End Try
        ' ENVCHANGE: the database, then the collation (new value, then an empty old one)
        Token(&HE3, Sub(t)
                        t.Write(CByte(1)) : BVarChar(t, dbName) : BVarChar(t, "master")
                    End Sub)
        Token(&HE3, Sub(t)
                        t.Write(CByte(7)) : t.Write(CByte(5)) : t.Write(Collation) : t.Write(CByte(0))
                    End Sub)
        Token(&HAD, Sub(t)
                        t.Write(CByte(1)) : t.Write(New Byte() {&H74, 0, 0, 4})
                        BVarChar(t, "Microsoft SQL Server") : t.Write(New Byte() {11, 0, &HB, &HB8})
                    End Sub)
        Token(&HE3, Sub(t)
                        t.Write(CByte(4)) : BVarChar(t, PacketSize.ToString) : BVarChar(t, "4096")
                    End Sub)
        Done(&HFD, 0, 0, 0)
        Return True
    End Function

#End Region

#Region "Requests"

    ''' <summary>
    ''' Runs one batch on MariaDB. SqlClient asks for a result's key columns by wrapping the query
    ''' in SET FMTONLY (metadata only) and SET NO_BROWSETABLE (browse mode: table and key column
    ''' information after the column metadata).
    ''' </summary>
    Private Sub Batch(ByVal sql As String, ByVal params As List(Of MySqlParameter), ByVal inProc As Boolean)
        Dim doneToken As Integer = If(inProc, &HFF, &HFD)
        Dim fmtOnly As Boolean = Regex.IsMatch(sql, "SET\s+FMTONLY\s+ON", IC)
        Dim browse As Boolean = Regex.IsMatch(sql, "SET\s+NO_BROWSETABLE\s+ON", IC)
        sql = Regex.Replace(sql, "SET\s+(FMTONLY|NO_BROWSETABLE)\s+(ON|OFF)\s*;?", "", IC).Trim
        Try
            Dim backupTo As Match = Regex.Match(sql, "^BACKUP\s+DATABASE\b.*?\bTO\s+DISK\s*=\s*N?'((?:[^']|'')*)'", IC Or RegexOptions.Singleline)
            If backupTo.Success Then
                Backup(Db, backupTo.Groups(1).Value.Replace("''", "'"))
            ElseIf Regex.IsMatch(sql, "^DBCC\s+SHRINKDATABASE\b", IC) Then
                ' Nothing to shrink: InnoDB reuses the space of deleted rows.
            ElseIf sql.Length > 0 Then
                Dim affected As Integer
                Using cmd As New MySqlCommand(Rewrite(sql), Db)
                    If params IsNot Nothing Then cmd.Parameters.AddRange(params.ToArray())
                    Using r As MySqlDataReader = cmd.ExecuteReader()
                        Do
                            If r.FieldCount > 0 Then Result(r, browse, fmtOnly, doneToken)
                        Loop While r.NextResult()
                        affected = r.RecordsAffected
                    End Using
                End Using
                If affected >= 0 Then Done(doneToken, &H10, &HC3, affected) : Exit Sub
            End If
            Done(doneToken, 0, 0, 0)
        Catch ex As Exception
            [Error](If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 50000), 16, ex.Message)
            Done(doneToken, 2, 0, 0)
        End Try
    End Sub

    ''' <summary>sp_executesql: the statement, its parameter declarations, then the parameters.</summary>
    Private Sub Rpc(ByVal data() As Byte)
        Dim p As Integer = BitConverter.ToInt32(data, 0)
        Dim nameLen As Integer = BitConverter.ToUInt16(data, p) : p += 2
        Dim proc As String = If(nameLen = &HFFFF, "#" & BitConverter.ToUInt16(data, p), Encoding.Unicode.GetString(data, p, nameLen * 2))
        p += If(nameLen = &HFFFF, 2, nameLen * 2) + 2
        Dim values As New List(Of MySqlParameter)
        While p < data.Length AndAlso data(p) < &H80
            Dim name As String = Encoding.Unicode.GetString(data, p + 1, data(p) * 2)
            p += 1 + data(p) * 2 + 1
            values.Add(New MySqlParameter(name, ReadValue(data, p)))
        End While
        If (proc = "#10" OrElse proc.ToLower.EndsWith("sp_executesql")) AndAlso values.Count > 0 Then
            Batch(values(0).Value.ToString, values.Skip(2).ToList, True)
        Else
            [Error](2812, 16, "Could not find stored procedure '" & proc & "'.")
        End If
        W.Write(CByte(&H79)) : W.Write(0)
        Done(&HFE, 0, 0, 0)
    End Sub

    ' One parameter value in its TYPE_INFO, as MariaDB takes it: decimals as exact text, datetimes
    ' to the whole second, as a datetime column keeps them.
    Private Function ReadValue(ByVal d() As Byte, ByRef p As Integer) As Object
        Dim type As Integer = d(p) : p += 1
        Select Case type
            Case &H26, &H68, &H6D, &H6F ' INTN BITN FLTN DATETIMN
                Dim n As Integer = d(p + 1) : p += 2 + n
                If n = 0 Then Return DBNull.Value
                Dim s As Integer = p - n
                Select Case type
                    Case &H68 : Return d(s) <> 0
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(d, s)), BitConverter.ToDouble(d, s))
                    Case &H6F
                        Dim t As Date = If(n = 8, New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(d, s)).AddSeconds(BitConverter.ToUInt32(d, s + 4) \ 300), _
                                                  New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, s)).AddMinutes(BitConverter.ToUInt16(d, s + 2)))
                        Return t
                    Case Else : Return If(n = 1, CLng(d(s)), If(n = 2, BitConverter.ToInt16(d, s), If(n = 4, BitConverter.ToInt32(d, s), BitConverter.ToInt64(d, s))))
                End Select
            Case &H6A, &H6C ' DECIMALN NUMERICN
                Dim scale As Integer = d(p + 2), n As Integer = d(p + 3) : p += 4 + n
                If n = 0 Then Return DBNull.Value
                Dim m(n - 1) As Byte : Array.Copy(d, p - n + 1, m, 0, n - 1)
                Dim digits As String = New BigInteger(m).ToString.PadLeft(scale + 1, "0"c)
                Return If(d(p - n) = 0, "-", "") & digits.Insert(digits.Length - scale, ".")
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' (N)VARCHAR (N)CHAR VARBINARY BINARY
                Dim maxLen As Integer = BitConverter.ToUInt16(d, p) : p += 2
                If type <> &HA5 AndAlso type <> &HAD Then p += 5
                Dim bytes() As Byte
                If maxLen = &HFFFF Then
                    bytes = ReadPlp(d, p)
                Else
                    Dim n As Integer = BitConverter.ToUInt16(d, p) : p += 2
                    If n = &HFFFF Then Return DBNull.Value
                    bytes = New Byte(n - 1) {} : Array.Copy(d, p, bytes, 0, n) : p += n
                End If
                If bytes Is Nothing Then Return DBNull.Value
                Return Decode(type, bytes)
            Case &H63, &H23 ' NTEXT TEXT
                p += 9
                Dim n As Integer = BitConverter.ToInt32(d, p) : p += 4
                If n < 0 Then Return DBNull.Value
                p += n
                Return Decode(type, d.Skip(p - n).Take(n).ToArray())
        End Select
        Throw New NotSupportedException("parameter type 0x" & type.ToString("X2"))
    End Function

    Private Function ReadPlp(ByVal d() As Byte, ByRef p As Integer) As Byte()
        Dim total As ULong = BitConverter.ToUInt64(d, p) : p += 8
        If total = ULong.MaxValue Then Return Nothing
        Dim buf As New MemoryStream
        Do
            Dim n As Integer = BitConverter.ToInt32(d, p) : p += 4
            If n = 0 Then Exit Do
            buf.Write(d, p, n) : p += n
        Loop
        Return buf.ToArray()
    End Function

    Private Function Decode(ByVal type As Integer, ByVal bytes() As Byte) As Object
        If type = &HA5 OrElse type = &HAD Then Return bytes
        If type = &HE7 OrElse type = &HEF OrElse type = &H63 Then Return Encoding.Unicode.GetString(bytes)
        Return Encoding.GetEncoding(1252).GetString(bytes)
    End Function

#End Region

#Region "Results"

    Private Sub Result(ByVal r As MySqlDataReader, ByVal browse As Boolean, ByVal fmtOnly As Boolean, ByVal doneToken As Integer)
        Dim schema = r.GetColumnSchema()
        Dim cols As New List(Of Col)
        W.Write(CByte(&H81)) : W.Write(CUShort(schema.Count))
        For Each s In schema
            Dim c As New Col, t As Type = s.DataType, rowVersion As Boolean = False, ident As Boolean = s.IsAutoIncrement.GetValueOrDefault
            If t Is GetType(Boolean) OrElse (t Is GetType(ULong) AndAlso s.DataTypeName = "BIT") Then
                c.Type = &H68 : c.Len = 1
            ElseIf t Is GetType(SByte) OrElse t Is GetType(Byte) OrElse t Is GetType(Short) Then
                c.Type = &H26 : c.Len = 2
            ElseIf t Is GetType(UShort) OrElse t Is GetType(Integer) Then
                c.Type = &H26 : c.Len = 4
            ElseIf t Is GetType(UInteger) OrElse t Is GetType(Long) OrElse t Is GetType(ULong) Then
                c.Type = &H26 : c.Len = 8
            ElseIf t Is GetType(Decimal) Then
                c.Type = &H6A : c.Len = 17 : c.Prec = Math.Min(If(s.NumericPrecision, 38), 38) : c.Scale = Math.Min(If(s.NumericScale, 0), c.Prec)
            ElseIf t Is GetType(Single) OrElse t Is GetType(Double) Then
                c.Type = &H6D : c.Len = 8
            ElseIf t Is GetType(Date) AndAlso s.DataTypeName = "TIMESTAMP" Then
                c.Type = &HAD : c.Len = 8 : rowVersion = True
            ElseIf t Is GetType(Date) Then
                c.Type = &H6F : c.Len = 8
            ElseIf t Is GetType(Byte()) Then
                c.Type = &HA5 : c.Max = s.ColumnSize > 8000 : c.Len = If(c.Max, &HFFFF, 8000)
            Else
                c.Type = &HE7 : c.Max = If(s.ColumnSize, 0) > 4000 : c.Len = If(c.Max, &HFFFF, Math.Max(2, 2 * If(s.ColumnSize, 0)))
            End If
            c.Nullable = s.AllowDBNull.GetValueOrDefault(True)
            cols.Add(c)
            ' user type, then flags: nullable, updatable (read-only for identity and rowversion), identity
            W.Write(If(rowVersion, 80, 0))
            W.Write(CUShort(If(c.Nullable, 1, 0) Or If(ident OrElse rowVersion, 0, 8) Or If(ident, &H10, 0)))
            W.Write(CByte(c.Type))
            Select Case c.Type
                Case &H26, &H68, &H6D, &H6F : W.Write(CByte(c.Len))
                Case &H6A : W.Write(CByte(c.Len)) : W.Write(CByte(c.Prec)) : W.Write(CByte(c.Scale))
                Case &HE7 : W.Write(CUShort(c.Len)) : W.Write(Collation)
                Case Else : W.Write(CUShort(c.Len))
            End Select
            BVarChar(W, s.ColumnName)
        Next
        If browse Then BrowseInfo(schema)
        Dim count As Integer = 0
        While Not fmtOnly AndAlso r.Read()
            W.Write(CByte(&HD1))
            For i As Integer = 0 To cols.Count - 1
                WriteValue(cols(i), r.GetValue(i))
            Next
            count += 1
        End While
        Done(doneToken, &H11, &HC1, count)
    End Sub

    ' TABNAME names each base table (one-part names); COLINFO gives each column its table, and
    ' marks key columns and expressions, with the base column's name where it differs.
    Private Sub BrowseInfo(ByVal schema As System.Collections.ObjectModel.ReadOnlyCollection(Of Common.DbColumn))
        Dim tables As List(Of String) = schema.Select(Function(s) s.BaseTableName).Where(Function(n) Not String.IsNullOrEmpty(n)).Distinct.ToList
        Token(&HA4, Sub(t)
                        For Each n As String In tables
                            t.Write(CByte(1)) : t.Write(CUShort(n.Length)) : t.Write(n.ToCharArray)
                        Next
                    End Sub)
        Token(&HA5, Sub(t)
                        For i As Integer = 0 To schema.Count - 1
                            Dim s = schema(i)
                            Dim tableNo As Integer = tables.IndexOf(s.BaseTableName) + 1
                            Dim renamed As Boolean = tableNo > 0 AndAlso s.BaseColumnName <> s.ColumnName
                            t.Write(CByte((i + 1) And 255)) : t.Write(CByte(tableNo))
                            t.Write(CByte(If(tableNo = 0, 4, 0) Or If(s.IsKey.GetValueOrDefault, 8, 0) Or If(renamed, &H20, 0)))
                            If renamed Then BVarChar(t, s.BaseColumnName)
                        Next
                    End Sub)
    End Sub

    Private Sub WriteValue(ByVal c As Col, ByVal v As Object)
        If TypeOf v Is Date AndAlso c.Type = &H6F AndAlso CDate(v).Year < 1753 Then v = DBNull.Value
        If IsDBNull(v) Then
            If c.Max Then
                W.Write(ULong.MaxValue)
            ElseIf c.Type = &HE7 OrElse c.Type = &HA5 OrElse c.Type = &HAD Then
                W.Write(UShort.MaxValue)
            Else
                W.Write(CByte(0))
            End If
            Exit Sub
        End If
        Select Case c.Type
            Case &H68 : LenByte(c, 1) : W.Write(CByte(If(Convert.ToBoolean(v), 1, 0)))
            Case &H26
                LenByte(c, c.Len)
                Dim n As Long = Convert.ToInt64(v)
                If c.Len = 2 Then W.Write(CShort(n)) Else If c.Len = 4 Then W.Write(CInt(n)) Else W.Write(n)
            Case &H6D : LenByte(c, 8) : W.Write(Convert.ToDouble(v))
            Case &H6F
                Dim t As Date = CDate(v)
                Dim ticks As Long = CLng(Math.Round(t.TimeOfDay.Ticks * 3 / 100000.0))
                Dim days As Integer = (t.Date - New Date(1900, 1, 1)).Days
                If ticks >= 25920000 Then days += 1 : ticks = 0
                LenByte(c, 8) : W.Write(days) : W.Write(CUInt(ticks))
            Case &H6A
                Dim x As Decimal = CDec(v)
                Dim digits As String = Math.Abs(x).ToString("F" & c.Scale, CultureInfo.InvariantCulture).Replace(".", "")
                Dim m(15) As Byte
                Dim b() As Byte = BigInteger.Parse(digits).ToByteArray()
                Array.Copy(b, m, Math.Min(b.Length, 16))
                W.Write(CByte(17)) : W.Write(CByte(If(x < 0, 0, 1))) : W.Write(m)
            Case &HAD
                W.Write(CUShort(8))
                Dim b() As Byte = BitConverter.GetBytes(CDate(v).Ticks) : Array.Reverse(b)
                W.Write(b)
            Case Else
                Dim b() As Byte = If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture)))
                If c.Max Then
                    W.Write(CULng(b.Length))
                    If b.Length > 0 Then W.Write(b.Length) : W.Write(b)
                    W.Write(0)
                Else
                    W.Write(CUShort(b.Length)) : W.Write(b)
                End If
        End Select
    End Sub

#End Region

#Region "Tokens"

    Private Sub LenByte(ByVal c As Col, ByVal n As Integer)
        If c.Nullable Then W.Write(CByte(n))
    End Sub

    Private Sub Done(ByVal token As Integer, ByVal status As Integer, ByVal curCmd As Integer, ByVal count As Long)
        W.Write(CByte(token)) : W.Write(CUShort(status)) : W.Write(CUShort(curCmd)) : W.Write(count)
    End Sub

    Private Sub [Error](ByVal number As Integer, ByVal severity As Integer, ByVal message As String)
        Console.WriteLine("error " & number & ": " & message)
        Token(&HAA, Sub(t)
                        t.Write(number) : t.Write(CByte(1)) : t.Write(CByte(severity))
                        t.Write(CUShort(message.Length)) : t.Write(message.ToCharArray)
                        BVarChar(t, "SqlServerStandIn") : BVarChar(t, "") : t.Write(1)
                    End Sub)
    End Sub

    ' A token whose body starts with its length.
    Private Sub Token(ByVal token As Integer, ByVal body As Action(Of BinaryWriter))
        Dim buf As New MemoryStream
        body(New BinaryWriter(buf, Encoding.Unicode))
        W.Write(CByte(token)) : W.Write(CUShort(buf.Length)) : W.Write(buf.ToArray())
    End Sub

    Private Shared Sub BVarChar(ByVal t As BinaryWriter, ByVal s As String)
        t.Write(CByte(s.Length)) : t.Write(s.ToCharArray)
    End Sub

    Private Sub WriteBE(ByVal n As Integer)
        W.Write(CByte(n >> 8)) : W.Write(CByte(n And 255))
    End Sub

#End Region

End Class
