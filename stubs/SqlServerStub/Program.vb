' A stand-in for SQL Server, which can't be had here: it serves only the login that frmLogin makes.
' It listens on the loopback address and answers the TDS handshake of SqlClient: PRELOGIN with its
' version and "encryption not supported", then LOGIN7, whose user name and password it decodes and
' accepts (LOGINACK, DONE) only when they match the ones it was started with, else refuses them
' (ERROR 18456, DONE with its error bit). It runs no SQL.
' Usage: mono SqlServerStub.exe <port> <user> <password>
Module Program

    Const PreLogin As Byte = &H12, Login7 As Byte = &H10, Reply As Byte = &H4
    Const ServerName As String = "SqlServerStub"

    Sub Main(args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Listening on 127.0.0.1," & args(0))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim serving As New Threading.Thread(Sub() Serve(client, args(1), args(2))) With {.IsBackground = True}
            serving.Start()
        Loop
    End Sub

    ''' <summary>Answers each message of one connection until the client closes it.</summary>
    Sub Serve(client As TcpClient, user As String, password As String)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim type As Byte
            Dim message As Byte() = ReadMessage(stream, type)
            Do Until message Is Nothing
                If type = PreLogin Then
                    Send(stream, PreLoginReply())
                ElseIf type = Login7 Then
                    Dim loginUser As String = ReadLoginText(message, 40, False)
                    Dim loginPassword As String = ReadLoginText(message, 44, True)
                    Send(stream, If(loginUser = user AndAlso loginPassword = password, LoginAck(), LoginFailed(loginUser)))
                End If
                message = ReadMessage(stream, type)
            Loop
        End Using
    End Sub

    ''' <summary>Reads the packets of one message (up to the one marked end of message); Nothing once closed.</summary>
    Function ReadMessage(stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream()
        Do
            Dim header As Byte() = ReadExactly(stream, 8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            Dim body As Byte() = ReadExactly(stream, (header(2) * 256 + header(3)) - 8)
            If body Is Nothing Then Return Nothing
            message.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Return message.ToArray()
        Loop
    End Function

    Function ReadExactly(stream As Stream, count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        Do While done < count
            Dim read As Integer = stream.Read(buffer, done, count - done)
            If read = 0 Then Return Nothing
            done += read
        Loop
        Return buffer
    End Function

    ''' <summary>
    ''' The UTF-16 text whose offset and length (in characters) stand at position in LOGIN7. A
    ''' password's bytes are sent with their nibbles swapped and XORed with A5.
    ''' </summary>
    Function ReadLoginText(login As Byte(), position As Integer, isPassword As Boolean) As String
        Dim offset As Integer = BitConverter.ToUInt16(login, position)
        Dim bytes As Byte() = New Byte(BitConverter.ToUInt16(login, position + 2) * 2 - 1) {}
        Array.Copy(login, offset, bytes, 0, bytes.Length)
        If isPassword Then
            For i As Integer = 0 To bytes.Length - 1
                Dim b As Integer = bytes(i) Xor &HA5
                bytes(i) = CByte(((b << 4) Or (b >> 4)) And &HFF)
            Next
        End If
        Return Encoding.Unicode.GetString(bytes)
    End Function

    ''' <summary>Options VERSION (15.0.2000) and ENCRYPTION (2, not supported); offsets are big-endian.</summary>
    Function PreLoginReply() As Byte()
        Return {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, &H7, &HD0, 0, 0, 2}
    End Function

    Function LoginAck() As Byte()
        Dim token As New MemoryStream()
        Dim body As New BinaryWriter(token, Encoding.Unicode)
        body.Write(CByte(&HAD))
        body.Write(CUShort(1 + 4 + 1 + ServerName.Length * 2 + 4))
        body.Write(CByte(1))
        body.Write(New Byte() {&H74, 0, 0, 4})
        WriteBVarChar(body, ServerName)
        body.Write(New Byte() {15, 0, &H7, &HD0})
        WriteDone(body, 0)
        Return token.ToArray()
    End Function

    Function LoginFailed(user As String) As Byte()
        Dim token As New MemoryStream()
        Dim body As New BinaryWriter(token, Encoding.Unicode)
        Dim text As String = "Login failed for user '" & user & "'."
        body.Write(CByte(&HAA))
        body.Write(CUShort(4 + 1 + 1 + 2 + text.Length * 2 + 1 + ServerName.Length * 2 + 1 + 4))
        body.Write(18456)
        body.Write(CByte(1))
        body.Write(CByte(14))
        body.Write(CUShort(text.Length))
        body.Write(Encoding.Unicode.GetBytes(text))
        WriteBVarChar(body, ServerName)
        WriteBVarChar(body, "")
        body.Write(0)
        WriteDone(body, 2)
        Return token.ToArray()
    End Function

    Sub WriteBVarChar(body As BinaryWriter, text As String)
        body.Write(CByte(text.Length))
        body.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    ''' <summary>DONE with the given status (2 is its error bit), no command and no rows.</summary>
    Sub WriteDone(body As BinaryWriter, status As UShort)
        body.Write(CByte(&HFD))
        body.Write(status)
        body.Write(CUShort(0))
        body.Write(0L)
    End Sub

    ''' <summary>Sends payload as one reply packet, marked end of message.</summary>
    Sub Send(stream As Stream, payload As Byte())
        Dim length As Integer = payload.Length + 8
        Dim packet As Byte() = New Byte(length - 1) {}
        packet(0) = Reply
        packet(1) = 1
        packet(2) = CByte(length >> 8)
        packet(3) = CByte(length And &HFF)
        packet(6) = 1
        payload.CopyTo(packet, 8)
        stream.Write(packet, 0, length)
    End Sub

End Module
