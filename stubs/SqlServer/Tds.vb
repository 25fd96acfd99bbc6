' Stand-in for SQL Server: a TDS front end to PostgreSQL. This file holds the protocol side (MS-TDS 7.4):
' packets, PRELOGIN, LOGIN7, SQL batch, RPC and transaction manager requests, and the tokens of the answers.
Imports System.IO
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text

''' <summary>A TDS data type as it stands in TYPE_INFO, able to write and read its values.</summary>
Public Class TdsType
    Public Code As Byte
    Public MaxLen As Integer
    Public Prec As Byte
    Public Scale As Byte
    ''' <summary>
    ''' Every character type is written with this one fixed collation, while SQL Server sends each
    ''' column's or parameter's own collation.
    ''' </summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub New(code As Byte, Optional maxLen As Integer = 0, Optional prec As Byte = 0, Optional scale As Byte = 0)
        Me.Code = code : Me.MaxLen = maxLen : Me.Prec = prec : Me.Scale = scale
    End Sub

    Public ReadOnly Property IsPlp As Boolean
        Get
            Return (Code = &HE7 OrElse Code = &HA5 OrElse Code = &HA7) AndAlso MaxLen = &HFFFF OrElse Code = &HF1
        End Get
    End Property

    ''' <summary>The fixed-length type that SQL Server sends for a NOT NULL column of this type (the client reads no length byte then).</summary>
    Public Function NotNullType() As TdsType
        Select Case Code
            Case &H26 : Return New TdsType(CByte(If(MaxLen = 1, &H30, If(MaxLen = 2, &H34, If(MaxLen = 4, &H38, &H7F)))), MaxLen)
            Case &H68 : Return New TdsType(&H32, 1)
            Case &H6D : Return New TdsType(CByte(If(MaxLen = 4, &H3B, &H3E)), MaxLen)
        End Select
        Return Me
    End Function

    Public Shared Function Read(r As BinaryReader) As TdsType
        Dim t As New TdsType(r.ReadByte())
        Select Case t.Code
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : t.MaxLen = r.ReadByte()
            Case &H6A, &H6C : t.MaxLen = r.ReadByte() : t.Prec = r.ReadByte() : t.Scale = r.ReadByte()
            Case &H29, &H2A, &H2B : t.Scale = r.ReadByte()
            Case &HE7, &HEF, &HA7, &HAF : t.MaxLen = r.ReadUInt16() : r.ReadBytes(5)
            Case &HA5, &HAD : t.MaxLen = r.ReadUInt16()
            ' A typed xml parameter (schema flag set) throws NotSupportedException in this stub;
            ' SQL Server accepts xml bound to a schema collection.
            Case &HF1 : If r.ReadByte() <> 0 Then Throw New NotSupportedException("xml schema")
            Case &H63, &H23 : t.MaxLen = r.ReadInt32() : r.ReadBytes(5)
            Case &H22 : t.MaxLen = r.ReadInt32()
            Case &H30 : t.MaxLen = 1
            Case &H32 : t.MaxLen = 1
            Case &H34 : t.MaxLen = 2
            Case &H38 : t.MaxLen = 4
            Case &H7F : t.MaxLen = 8
            Case &H3B : t.MaxLen = 4
            Case &H3E : t.MaxLen = 8
            Case &H3D : t.MaxLen = 8
            Case &H1F, &H28
            ' Any type not listed here, such as sql_variant, CLR UDT or table-valued parameters,
            ' throws NotSupportedException, where SQL Server accepts them.
            Case Else : Throw New NotSupportedException("TDS type 0x" & Hex(t.Code))
        End Select
        Return t
    End Function

    Public Sub WriteInfo(w As BinaryWriter)
        w.Write(Code)
        Select Case Code
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : w.Write(CByte(MaxLen))
            Case &H6A, &H6C : w.Write(CByte(MaxLen)) : w.Write(Prec) : w.Write(Scale)
            Case &H29, &H2A, &H2B : w.Write(Scale)
            Case &HE7, &HEF, &HA7, &HAF : w.Write(CUShort(MaxLen)) : w.Write(Collation)
            Case &HA5, &HAD : w.Write(CUShort(MaxLen))
            Case &HF1 : w.Write(CByte(0))
        End Select
    End Sub

    Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

    ''' <summary>Reads a value of this type (as sent in an RPC parameter); DBNull for NULL.</summary>
    Public Function ReadValue(r As BinaryReader) As Object
        Dim len As Integer
        Select Case Code
            Case &H30 : Return CShort(r.ReadByte())
            Case &H32 : Return r.ReadByte() <> 0
            Case &H34 : Return r.ReadInt16()
            Case &H38 : Return r.ReadInt32()
            Case &H7F : Return r.ReadInt64()
            Case &H3B : Return r.ReadSingle()
            Case &H3E : Return r.ReadDouble()
            Case &H3D : len = 8
            Case &H1F : Return DBNull.Value
            Case &H63, &H23, &H22
                ' ntext, text, image: LONGLEN and the bytes
                Dim l = r.ReadInt32()
                If l = -1 Then Return DBNull.Value
                Dim b = r.ReadBytes(l)
                Return If(Code = &H22, CObj(b), If(Code = &H63, Encoding.Unicode, Ansi).GetString(b))
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD, &HF1
                Dim b As Byte()
                If IsPlp Then
                    Dim total = r.ReadUInt64()
                    If total = UInt64.MaxValue Then Return DBNull.Value
                    Dim ms As New MemoryStream()
                    Do
                        Dim chunk = r.ReadInt32()
                        If chunk = 0 Then Exit Do
                        ms.Write(r.ReadBytes(chunk), 0, chunk)
                    Loop
                    b = ms.ToArray()
                Else
                    Dim l = r.ReadUInt16()
                    If l = &HFFFF Then Return DBNull.Value
                    b = r.ReadBytes(l)
                End If
                If Code = &HA5 OrElse Code = &HAD Then Return b
                If Code = &HA7 OrElse Code = &HAF Then Return Ansi.GetString(b)
                Return Encoding.Unicode.GetString(b)
            Case Else : len = r.ReadByte()
        End Select
        If len = 0 Then Return DBNull.Value
        Select Case Code
            Case &H26
                Select Case len
                    Case 1 : Return CShort(r.ReadByte())
                    Case 2 : Return r.ReadInt16()
                    Case 4 : Return r.ReadInt32()
                    Case Else : Return r.ReadInt64()
                End Select
            Case &H68 : Return r.ReadByte() <> 0
            Case &H6D : If len = 4 Then Return r.ReadSingle() Else Return r.ReadDouble()
            Case &H6E
                If len = 4 Then Return r.ReadInt32() / 10000D
                Dim hi = r.ReadInt32(), lo = r.ReadUInt32()
                Return ((CLng(hi) << 32) Or lo) / 10000D
            Case &H6A, &H6C
                Dim positive = r.ReadByte() = 1
                Dim m As New BigInteger(r.ReadBytes(len - 1).Concat({CByte(0)}).ToArray())
                Dim d = CDec(m) / CDec(BigInteger.Pow(10, Scale))
                Return If(positive, d, -d)
            Case &H3D, &H6F
                If len = 4 Then Return New DateTime(1900, 1, 1).AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
                Dim days = r.ReadInt32(), ticks = r.ReadUInt32()
                Return New DateTime(1900, 1, 1).AddDays(days).AddTicks(CLng(Math.Round(ticks * 10000000.0R / 300)))
            Case &H28 : Return DateTime.MinValue.AddDays(ReadUInt(r, 3))
            Case &H29 : Return New TimeSpan(ReadTime(r, len))
            Case &H2A
                Dim t = ReadTime(r, len - 3)
                Return DateTime.MinValue.AddDays(ReadUInt(r, 3)).AddTicks(t)
            Case &H2B
                Dim t = ReadTime(r, len - 5)
                Dim d = DateTime.MinValue.AddDays(ReadUInt(r, 3)).AddTicks(t)
                Dim offset = r.ReadInt16()
                Return New DateTimeOffset(d.AddMinutes(offset), TimeSpan.FromMinutes(offset))
            Case &H24 : Return New Guid(r.ReadBytes(16))
        End Select
        Throw New NotSupportedException("TDS type 0x" & Hex(Code))
    End Function

    Private Shared Function ReadUInt(r As BinaryReader, n As Integer) As Long
        Dim v As Long = 0
        For i = 0 To n - 1
            v = v Or (CLng(r.ReadByte()) << (8 * i))
        Next
        Return v
    End Function

    Private Function ReadTime(r As BinaryReader, n As Integer) As Long
        Return ReadUInt(r, n) * CLng(Math.Pow(10, 7 - Scale))
    End Function

    Private Shared Sub WriteUInt(w As BinaryWriter, v As Long, n As Integer)
        For i = 0 To n - 1
            w.Write(CByte((v >> (8 * i)) And &HFF))
        Next
    End Sub

    ''' <summary>Writes a value of this type (ROW token, RETURNVALUE token).</summary>
    Public Sub WriteValue(w As BinaryWriter, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case Code
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD
                Dim b As Byte() = Nothing
                If Not isNull Then
                    If Code = &HA5 OrElse Code = &HAD Then
                        b = DirectCast(v, Byte())
                    Else
                        b = If(Code = &HA7 OrElse Code = &HAF, Ansi, Encoding.Unicode).GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                    End If
                End If
                If IsPlp Then
                    If isNull Then w.Write(UInt64.MaxValue) : Return
                    w.Write(CULng(b.Length))
                    If b.Length > 0 Then w.Write(b.Length) : w.Write(b)
                    w.Write(0)
                Else
                    If isNull Then w.Write(UShort.MaxValue) : Return
                    w.Write(CUShort(b.Length)) : w.Write(b)
                End If
                Return
        End Select
        Select Case Code
            Case &H30 : w.Write(Convert.ToByte(v)) : Return
            Case &H34 : w.Write(Convert.ToInt16(v)) : Return
            Case &H38 : w.Write(Convert.ToInt32(v)) : Return
            Case &H7F : w.Write(Convert.ToInt64(v)) : Return
            Case &H32 : w.Write(CByte(If(Convert.ToBoolean(v), 1, 0))) : Return
            Case &H3B : w.Write(Convert.ToSingle(v)) : Return
            Case &H3E : w.Write(Convert.ToDouble(v)) : Return
        End Select
        If isNull Then w.Write(CByte(0)) : Return
        Select Case Code
            Case &H26
                w.Write(CByte(MaxLen))
                Select Case MaxLen
                    Case 1 : w.Write(Convert.ToByte(v))
                    Case 2 : w.Write(Convert.ToInt16(v))
                    Case 4 : w.Write(Convert.ToInt32(v))
                    Case Else : w.Write(Convert.ToInt64(v))
                End Select
            Case &H68 : w.Write(CByte(1)) : w.Write(CByte(If(Convert.ToBoolean(v), 1, 0)))
            Case &H6D
                w.Write(CByte(MaxLen))
                If MaxLen = 4 Then w.Write(Convert.ToSingle(v)) Else w.Write(Convert.ToDouble(v))
            Case &H6A, &H6C
                Dim d = Decimal.Round(Convert.ToDecimal(v), Scale)
                Dim bits = Decimal.GetBits(d)
                Dim m = (New BigInteger(CUInt(bits(2) And &HFFFFFFFFL)) << 64) Or (New BigInteger(CUInt(bits(1) And &HFFFFFFFFL)) << 32) Or New BigInteger(CUInt(bits(0) And &HFFFFFFFFL))
                m *= BigInteger.Pow(10, Scale - ((bits(3) >> 16) And &HFF))
                Dim mb = m.ToByteArray()
                w.Write(CByte(MaxLen)) : w.Write(CByte(If(d < 0, 0, 1)))
                For i = 0 To MaxLen - 2
                    w.Write(If(i < mb.Length, mb(i), CByte(0)))
                Next
            Case &H6F
                Dim d = Convert.ToDateTime(v)
                w.Write(CByte(8)) : w.Write(CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays))
                w.Write(CUInt(Math.Round(d.TimeOfDay.Ticks * 300.0R / 10000000)))
            Case &H28
                w.Write(CByte(3)) : WriteUInt(w, (Convert.ToDateTime(v).Date - DateTime.MinValue).Days, 3)
            Case &H29, &H2A
                Dim d As DateTime, t As TimeSpan
                If TypeOf v Is TimeSpan Then t = DirectCast(v, TimeSpan) Else d = Convert.ToDateTime(v) : t = d.TimeOfDay
                Dim n = If(Scale <= 2, 3, If(Scale <= 4, 4, 5))
                w.Write(CByte(If(Code = &H29, n, n + 3)))
                WriteUInt(w, t.Ticks \ CLng(Math.Pow(10, 7 - Scale)), n)
                If Code = &H2A Then WriteUInt(w, (d.Date - DateTime.MinValue).Days, 3)
            Case &H24
                w.Write(CByte(16)) : w.Write(If(TypeOf v Is Guid, DirectCast(v, Guid), New Guid(v.ToString())).ToByteArray())
            ' datetimeoffset (0x2B) can be read by ReadValue but not written, so returning one
            ' throws here; SQL Server sends datetimeoffset values in rows and return values.
            Case Else : Throw New NotSupportedException("TDS type 0x" & Hex(Code))
        End Select
    End Sub

End Class

''' <summary>A parameter of an RPC request (or of sp_executesql).</summary>
Public Class TdsParam
    Public Name As String
    Public Type As TdsType
    Public Value As Object
    Public IsOutput As Boolean
    Public Ordinal As Integer
End Class

''' <summary>A column of a result set as it goes into COLMETADATA (and, in browse mode, COLINFO).</summary>
Public Class TdsColumn
    Public Name As String
    Public Type As TdsType
    Public Flags As UShort = &H9
    Public TableNumber As Byte
    Public BaseName As String
    Public IsKey As Boolean
End Class

''' <summary>One client connection: reads its requests and writes the answers.</summary>
Partial Public Class TdsSession

    Private ReadOnly m_client As TcpClient
    Private ReadOnly m_stream As NetworkStream
    Private m_buffer As New MemoryStream()
    Private m_w As New BinaryWriter(m_buffer, Encoding.Unicode)
    Private m_packetSize As Integer = 4096
    Private m_packetId As Byte

    Public Sub New(client As TcpClient)
        m_client = client
        m_stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte, status As Byte
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                If (status And &H8) <> 0 Then ResetSession()
                Dim r As New BinaryReader(New MemoryStream(msg), Encoding.Unicode)
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : Login(r)
                    Case &H1
                        SkipAllHeaders(r)
                        ExecuteBatch(Encoding.Unicode.GetString(msg, CInt(r.BaseStream.Position), msg.Length - CInt(r.BaseStream.Position)))
                    Case &H3 : Rpc(r)
                    Case &HE : TransactionManager(r)
                    Case &H6 : WriteDone(&HFD, &H20, 0, 0)
                    Case Else : Throw New NotSupportedException("TDS packet type " & type)
                End Select
                Flush()
            Loop
        Catch ex As Exception
            Console.Error.WriteLine("session ended: " & ex.ToString())
        Finally
            CloseDatabase()
            m_client.Close()
        End Try
    End Sub

    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadFully(header, 8) Then Return Nothing
            type = header(0) : status = header(1)
            Dim body(((CInt(header(2)) << 8) Or header(3)) - 9) As Byte
            If Not ReadFully(body, body.Length) Then Return Nothing
            ms.Write(body, 0, body.Length)
        Loop Until (status And 1) <> 0
        Return ms.ToArray()
    End Function

    Private Function ReadFully(b As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim k = m_stream.Read(b, got, n - got)
            If k <= 0 Then Return False
            got += k
        End While
        Return True
    End Function

    ''' <summary>Sends the tokens written so far as a tabular result message (packet type 4).</summary>
    Private Sub Flush()
        Dim data = m_buffer.ToArray()
        Dim pos = 0
        Do
            Dim n = Math.Min(m_packetSize - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            ' The SPID bytes and window byte of the header are the same constants for every
            ' session, whereas SQL Server puts each connection's own SPID there.
            Dim header As Byte() = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 51, m_packetId, 0}
            m_packetId = CByte((m_packetId + 1) And &HFF)
            m_stream.Write(header, 0, 8)
            m_stream.Write(data, pos, n)
            pos += n
        Loop Until pos >= data.Length
        m_buffer.SetLength(0)
    End Sub

    Private Shared Sub SkipAllHeaders(r As BinaryReader)
        Dim total = r.ReadInt32()
        r.BaseStream.Position += total - 4
    End Sub

    Private Sub PreLogin()
        ' VERSION 15.0.2000, ENCRYPTION = ENCRYPT_NOT_SUP, INSTOPT, MARS off
        Dim opts = {New Byte() {0, &HF, 0, &H7, &HD0, 0, 0}, New Byte() {1, 2}, New Byte() {2, 0}, New Byte() {4, 0}}
        Dim offset = opts.Length * 5 + 1
        For Each o In opts
            m_w.Write(o(0)) : m_w.Write(CByte(offset >> 8)) : m_w.Write(CByte(offset And &HFF))
            m_w.Write(CByte(0)) : m_w.Write(CByte(o.Length - 1))
            offset += o.Length - 1
        Next
        m_w.Write(CByte(&HFF))
        For Each o In opts
            m_w.Write(o, 1, o.Length - 1)
        Next
    End Sub

    Private Sub Login(r As BinaryReader)
        Dim msg = DirectCast(r.BaseStream, MemoryStream).ToArray()
        Dim field = Function(at As Integer) Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, at), BitConverter.ToUInt16(msg, at + 2) * 2)
        m_packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(msg, 8)))
        Dim database = field(68)
        m_login = field(40)
        Try
            OpenDatabase(database)
        Catch ex As Exception
            WriteError(4060, "Cannot open database """ & database & """ requested by the login. The login failed. " & ex.Message, 11)
            WriteDone(&HFD, 2, 0, 0)
            Return
        End Try
        WriteEnvChange(1, DatabaseName, "master")
        m_w.Write(CByte(&HE3)) : m_w.Write(CUShort(1 + 1 + 5 + 1)) : m_w.Write(CByte(7)) : m_w.Write(CByte(5)) : m_w.Write(TdsType.Collation) : m_w.Write(CByte(0))
        WriteEnvChange(2, "us_english", "")
        ' LOGINACK: interface SQL_TSQL, TDS 7.4, program name and version 15.0.2000
        Dim prog = "Microsoft SQL Server"
        m_w.Write(CByte(&HAD)) : m_w.Write(CUShort(1 + 4 + 1 + prog.Length * 2 + 4))
        m_w.Write(CByte(1)) : m_w.Write(New Byte() {&H74, 0, 0, 4})
        WriteBVarchar(prog) : m_w.Write(New Byte() {15, 0, &H7, &HD0})
        ' The old value of the packet size change is always "4096", whatever size was in effect
        ' before.
        WriteEnvChange(4, m_packetSize.ToString(), "4096")
        WriteDone(&HFD, 0, 0, 0)
    End Sub

    Private Sub Rpc(r As BinaryReader)
        SkipAllHeaders(r)
        Dim len = r.BaseStream.Length
        While r.BaseStream.Position < len
            Dim nameLen = r.ReadUInt16()
            Dim proc As String
            If nameLen = &HFFFF Then
                Dim id = r.ReadUInt16()
                proc = If(id = 10, "sp_executesql", "#" & id)
            Else
                proc = New String(r.ReadChars(nameLen))
            End If
            ' The RPC option flags are read and ignored, so requests such as no-metadata or
            ' recompile behave like a plain call, unlike SQL Server, which honours them.
            r.ReadUInt16()
            Dim pars As New List(Of TdsParam)
            While r.BaseStream.Position < len
                Dim b = r.ReadByte()
                If b = &H80 OrElse b = &HFF OrElse b = &HFE Then Exit While
                Dim p As New TdsParam With {.Name = New String(r.ReadChars(b)), .Ordinal = pars.Count}
                p.IsOutput = (r.ReadByte() And 1) <> 0
                p.Type = TdsType.Read(r)
                p.Value = p.Type.ReadValue(r)
                pars.Add(p)
            End While
            Dim ok = ExecuteRpc(proc, pars)
            ' RETURNSTATUS is always 0 here and is left out on failure. SQL Server sends the
            ' procedure's actual return value.
            If ok Then m_w.Write(CByte(&H79)) : m_w.Write(0)
            For Each p In pars.Where(Function(x) x.IsOutput)
                m_w.Write(CByte(&HAC)) : m_w.Write(CUShort(p.Ordinal)) : WriteBVarchar(p.Name) : m_w.Write(CByte(1))
                m_w.Write(0) : m_w.Write(CUShort(&H9)) : p.Type.WriteInfo(m_w) : p.Type.WriteValue(m_w, p.Value)
            Next
            WriteDone(&HFE, CUShort(If(ok, 0, 2) Or If(r.BaseStream.Position < len, 1, 0)), 0, 0)
        End While
    End Sub

    ''' <summary>Transaction manager request: begin (isolation level, name), commit, rollback (to a savepoint when named), save.</summary>
    Private Sub TransactionManager(r As BinaryReader)
        SkipAllHeaders(r)
        Dim status As UShort = 0
        Try
            Select Case r.ReadUInt16()
                ' Only the isolation level of a begin request is read. The transaction name that
                ' follows it is ignored.
                Case 5 : BeginTransaction(r.ReadByte())
                ' A commit ignores its transaction name and its flag asking to begin a new
                ' transaction. SQL Server starts that new transaction when the flag is set.
                Case 7 : EndTransaction(True)
                Case 8
                    Dim name = New String(r.ReadChars(r.ReadByte()))
                    If name <> "" Then RollbackTo(name) Else EndTransaction(False)
                Case 9 : SaveTransaction(New String(r.ReadChars(r.ReadByte())))
            End Select
        Catch ex As Exception
            WriteError(If(TypeOf ex Is TdsException, DirectCast(ex, TdsException).Number, 50000), ex.Message)
            status = 2
        End Try
        WriteDone(&HFD, status, 0, 0)
    End Sub

    ' ---- tokens ----

    Private Sub WriteBVarchar(s As String)
        m_w.Write(CByte(s.Length)) : m_w.Write(s.ToCharArray())
    End Sub

    Private Sub WriteUsVarchar(s As String)
        m_w.Write(CUShort(s.Length)) : m_w.Write(s.ToCharArray())
    End Sub

    Private Sub WriteEnvChange(type As Byte, newValue As String, oldValue As String)
        m_w.Write(CByte(&HE3)) : m_w.Write(CUShort(3 + 2 * (newValue.Length + oldValue.Length)))
        m_w.Write(type) : WriteBVarchar(newValue) : WriteBVarchar(oldValue)
    End Sub

    ''' <summary>ENVCHANGE of a transaction: 8 begin (new id), 9 commit, 10 rollback (old id).</summary>
    Private Sub WriteTransactionChange(type As Byte, id As Long)
        m_w.Write(CByte(&HE3)) : m_w.Write(CUShort(11)) : m_w.Write(type)
        If type = 8 Then m_w.Write(CByte(8)) : m_w.Write(id) : m_w.Write(CByte(0)) Else m_w.Write(CByte(0)) : m_w.Write(CByte(8)) : m_w.Write(id)
    End Sub

    ''' <summary>DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF); status 1 more, 2 error, 0x10 count, 0x20 attention.</summary>
    Private Sub WriteDone(token As Byte, status As UShort, curCmd As UShort, count As Long)
        m_w.Write(token) : m_w.Write(status) : m_w.Write(curCmd) : m_w.Write(count)
    End Sub

    ''' <summary>ERROR token (0xAA), or INFO token (0xAB) with severity 0.</summary>
    Private Sub WriteError(number As Integer, message As String, Optional severity As Byte = 16, Optional token As Byte = &HAA)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        Dim server = "SQLSTANDIN"
        m_w.Write(token) : m_w.Write(CUShort(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4))
        m_w.Write(number) : m_w.Write(CByte(1)) : m_w.Write(severity)
        ' State is always 1, the procedure name is empty and the line number is always 1, where
        ' SQL Server reports the real state, procedure and line of the error.
        WriteUsVarchar(message) : WriteBVarchar(server) : m_w.Write(CByte(0)) : m_w.Write(1)
    End Sub

    ''' <summary>COLMETADATA, in browse mode TABNAME and COLINFO, the ROW tokens and the DONE token of a result set.</summary>
    Private Sub WriteResult(cols As List(Of TdsColumn), rows As List(Of Object()), tables As List(Of String()), doneToken As Byte)
        m_w.Write(CByte(&H81)) : m_w.Write(CUShort(cols.Count))
        For Each c In cols
            m_w.Write(0) : m_w.Write(c.Flags) : c.Type.WriteInfo(m_w) : WriteBVarchar(c.Name)
        Next
        If tables IsNot Nothing Then
            Dim ms As New MemoryStream(), tw As New BinaryWriter(ms, Encoding.Unicode)
            For Each t In tables
                tw.Write(CByte(t.Length))
                For Each part In t
                    tw.Write(CUShort(part.Length)) : tw.Write(part.ToCharArray())
                Next
            Next
            m_w.Write(CByte(&HA4)) : m_w.Write(CUShort(ms.Length)) : m_w.Write(ms.ToArray())
            ms.SetLength(0)
            For i = 0 To cols.Count - 1
                Dim c = cols(i)
                Dim status = If(c.TableNumber = 0, 4, If(c.IsKey, 8, 0) Or If(c.BaseName <> c.Name, &H20, 0))
                tw.Write(CByte(i + 1)) : tw.Write(c.TableNumber) : tw.Write(CByte(status))
                If (status And &H20) <> 0 Then tw.Write(CByte(c.BaseName.Length)) : tw.Write(c.BaseName.ToCharArray())
            Next
            m_w.Write(CByte(&HA5)) : m_w.Write(CUShort(ms.Length)) : m_w.Write(ms.ToArray())
        End If
        For Each row In rows
            m_w.Write(CByte(&HD1))
            For i = 0 To cols.Count - 1
                cols(i).Type.WriteValue(m_w, row(i))
            Next
        Next
        WriteDone(doneToken, &H11, &HC1, rows.Count)
    End Sub

End Class
