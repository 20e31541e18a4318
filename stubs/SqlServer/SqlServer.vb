' Stand-in for SQL Server: speaks enough of its wire protocol (TDS 7.4) on 127.0.0.1:1433 for
' System.Data.SqlClient, and runs each statement on an in-memory SQLite Northwind (northwind.sql).
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>
''' Listens on the loopback port and answers each TDS message by its type. Prelogin and login get
''' fixed replies. Batches and RPC calls become SQL text and parameters, which run under a lock on
''' one shared SQLite connection. Their results are encoded as metadata, rows and a DONE token, then
''' split into packets by Send.
''' </summary>
Public Module SqlServer

    ' SQL_Latin1_General_CP1_CI_AS
    Private ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}
    Private db As SqliteConnection

    Sub Main()
        Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:1433")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Loads the seed, then serves each connection on a thread of its own.</summary>
    Public Sub Start()
        db = New SqliteConnection("Data Source=:memory:")
        db.Open()
        Using cmd As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "northwind.sql")), db)
            cmd.ExecuteNonQuery()
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, 1433)
        listener.Start()
        Dim accept As New Thread(Sub()
                                     Do
                                         Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
                                         t.Start(listener.AcceptTcpClient())
                                     Loop
                                 End Sub) With {.IsBackground = True}
        accept.Start()
    End Sub

    Private Sub Serve(ByVal client As Object)
        Using stream As NetworkStream = CType(client, TcpClient).GetStream()
            Do
                Dim type As Integer
                Dim msg() As Byte = Receive(stream, type)
                If msg Is Nothing Then Exit Do
                ' Message types other than prelogin, login, batch and RPC, such as attention or
                ' transaction requests, get no reply here, whereas SQL Server answers them.
                Select Case type
                    Case &H12 ' PRELOGIN: VERSION 15.0, ENCRYPTION not supported
                        Send(stream, New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 0, 0, 0, 0, 2})
                    Case &H10 ' LOGIN7: any login is accepted
                        Send(stream, Login())
                    Case &H1 ' SQL batch: ALL_HEADERS, then the text
                        Dim headers As Integer = BitConverter.ToInt32(msg, 0)
                        Send(stream, Run(Encoding.Unicode.GetString(msg, headers, msg.Length - headers), New Dictionary(Of String, String)))
                    Case &H3 ' RPC
                        Send(stream, Rpc(msg))
                End Select
            Loop
        End Using
    End Sub

    ''' <summary>Reads the packets of one message; Nothing once the client has gone.</summary>
    Private Function Receive(ByVal stream As Stream, ByRef type As Integer) As Byte()
        Dim msg As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadAll(stream, header) Then Return Nothing
            type = header(0)
            Dim body(header(2) * 256 + header(3) - 9) As Byte
            If Not ReadAll(stream, body) Then Return Nothing
            msg.Write(body, 0, body.Length)
        Loop Until (header(1) And 1) = 1
        Return msg.ToArray()
    End Function

    Private Function ReadAll(ByVal stream As Stream, ByVal buffer() As Byte) As Boolean
        Dim done As Integer = 0
        While done < buffer.Length
            Dim n As Integer = stream.Read(buffer, done, buffer.Length - done)
            If n = 0 Then Return False
            done += n
        End While
        Return True
    End Function

    ''' <summary>Sends a tabular result in packets of at most 4096 bytes.</summary>
    Private Sub Send(ByVal stream As Stream, ByVal msg() As Byte)
        Dim offset As Integer = 0
        Do
            Dim size As Integer = Math.Min(4088, msg.Length - offset)
            Dim last As Integer = If(offset + size = msg.Length, 1, 0)
            stream.Write(New Byte() {4, last, (size + 8) >> 8, (size + 8) And 255, 0, 0, 1, 0}, 0, 8)
            stream.Write(msg, offset, size)
            offset += size
        Loop Until offset = msg.Length
    End Sub

    Private Function Login() As Byte()
        Dim w As New BinaryWriter(New MemoryStream())
        EnvChange(w, 1, "Northwind", "master")
        w.Write(New Byte() {&HE3, 8, 0, 7, 5}) ' ENVCHANGE: collation
        w.Write(Collation)
        w.Write(CByte(0))
        EnvChange(w, 4, "4096", "4096")
        Dim name As String = "SqlServer"
        w.Write(CByte(&HAD)) ' LOGINACK: TDS 7.4
        w.Write(CShort(10 + 2 * name.Length))
        w.Write(New Byte() {1, &H74, 0, 0, 4})
        BVarchar(w, name)
        w.Write(New Byte() {15, 0, 0, 0})
        Done(w, 0, 0)
        Return CType(w.BaseStream, MemoryStream).ToArray()
    End Function

    ''' <summary>sp_executesql: the first unnamed parameter is the statement, the second its
    ''' declarations, the named ones the values; all NVARCHAR.</summary>
    Private Function Rpc(ByVal msg() As Byte) As Byte()
        ' Every RPC is read as sp_executesql without checking the procedure id, and each parameter
        ' as NVARCHAR text, unlike SQL Server, which runs the named procedure and decodes each
        ' declared type.
        Dim r As New BinaryReader(New MemoryStream(msg))
        r.ReadBytes(r.ReadInt32() - 4) ' ALL_HEADERS
        r.ReadBytes(6) ' &HFFFF, ProcID 10, option flags
        Dim sql As String = Nothing
        Dim values As New Dictionary(Of String, String)
        While r.BaseStream.Position < msg.Length
            Dim name As String = Encoding.Unicode.GetString(r.ReadBytes(2 * r.ReadByte()))
            r.ReadBytes(9) ' status flags, type, maximum length, collation
            Dim size As Integer = r.ReadUInt16()
            Dim value As String = If(size = &HFFFF, Nothing, Encoding.Unicode.GetString(r.ReadBytes(size)))
            If sql Is Nothing Then
                sql = value
            ElseIf name <> "" Then
                values.Add(name, value)
            End If
        End While
        Return Run(sql, values)
    End Function

    ''' <summary>Runs one statement on SQLite and answers its rows as NVARCHAR text, or SQLite's
    ''' message as an error.</summary>
    Private Function Run(ByVal sql As String, ByVal values As Dictionary(Of String, String)) As Byte()
        Dim w As New BinaryWriter(New MemoryStream())
        SyncLock db
            Try
                Using cmd As New SqliteCommand(sql, db)
                    For Each value As KeyValuePair(Of String, String) In values
                        cmd.Parameters.AddWithValue(value.Key, value.Value)
                    Next
                    Using rdr As SqliteDataReader = cmd.ExecuteReader()
                        w.Write(CByte(&H81)) ' COLMETADATA
                        w.Write(CShort(rdr.FieldCount))
                        For i As Integer = 0 To rdr.FieldCount - 1
                            w.Write(0) ' user type
                            w.Write(CShort(1)) ' nullable
                            w.Write(CByte(&HE7))
                            w.Write(CShort(8000))
                            w.Write(Collation)
                            BVarchar(w, rdr.GetName(i))
                        Next
                        Dim count As Long = 0
                        While rdr.Read()
                            w.Write(CByte(&HD1)) ' ROW
                            For i As Integer = 0 To rdr.FieldCount - 1
                                If rdr.IsDBNull(i) Then
                                    w.Write(CShort(-1))
                                Else
                                    Dim text() As Byte = Encoding.Unicode.GetBytes(Convert.ToString(rdr.GetValue(i), CultureInfo.InvariantCulture))
                                    w.Write(CShort(text.Length))
                                    w.Write(text)
                                End If
                            Next
                            count += 1
                        End While
                        Done(w, &H10, count)
                    End Using
                End Using
            Catch ex As Exception
                ' Every failure is sent as error 50000, state 1, class 16, with SQLite's message,
                ' whereas SQL Server sends the real error number and severity.
                w.Write(CByte(&HAA)) ' ERROR: number, state, class, message, server, procedure, line
                w.Write(CShort(14 + 2 * ex.Message.Length))
                w.Write(50000)
                w.Write(New Byte() {1, 16})
                w.Write(CShort(ex.Message.Length))
                w.Write(Encoding.Unicode.GetBytes(ex.Message))
                w.Write(New Byte() {0, 0})
                w.Write(1)
                Done(w, 2, 0)
            End Try
        End SyncLock
        Return CType(w.BaseStream, MemoryStream).ToArray()
    End Function

    Private Sub EnvChange(ByVal w As BinaryWriter, ByVal type As Byte, ByVal newValue As String, ByVal oldValue As String)
        w.Write(CByte(&HE3))
        w.Write(CShort(3 + 2 * (newValue.Length + oldValue.Length)))
        w.Write(type)
        BVarchar(w, newValue)
        BVarchar(w, oldValue)
    End Sub

    Private Sub BVarchar(ByVal w As BinaryWriter, ByVal text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    Private Sub Done(ByVal w As BinaryWriter, ByVal status As Short, ByVal count As Long)
        w.Write(CByte(&HFD))
        w.Write(status)
        w.Write(CShort(&HC1))
        w.Write(count)
    End Sub

End Module
