' Stand-in for SQL Server, which is not to be had here: a console program that answers a
' client's PRELOGIN and LOGIN7 in TDS on 127.0.0.1 and checks the login for real. It serves
' no queries.
' Usage: SqlServer PORT USER PASSWORD [DATABASE ...]

Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module SqlServer

#Region " Declarations "

	Private m_User As String
	Private m_Password As String
	Private m_Databases As New List(Of String)

	Private Const PRELOGIN As Byte = &H12
	Private Const LOGIN7 As Byte = &H10
	Private Const REPLY As Byte = &H4

#End Region

	''' <summary>
	''' Listens on the port given and serves each client on its own thread, since SqlClient keeps
	''' pooled connections open.
	''' </summary>
	Public Sub Main(ByVal args As String())
		If args.Length < 3 Then
			Console.Error.WriteLine("Usage: SqlServer PORT USER PASSWORD [DATABASE ...]")
			Environment.Exit(2)
		End If
		m_User = args(1)
		m_Password = args(2)
		For i As Integer = 3 To args.Length - 1
			m_Databases.Add(args(i))
		Next

		Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
		listener.Start()
		Console.WriteLine("Listening on 127.0.0.1," & args(0))
		Do
			Dim client As TcpClient = listener.AcceptTcpClient()
			Dim worker As New Thread(Sub() Serve(client))
			worker.IsBackground = True
			worker.Start()
		Loop
	End Sub

	Private Sub Serve(ByVal client As TcpClient)
		Using client
			Dim stream As NetworkStream = client.GetStream()
			Try
				Do
					Dim type As Byte
					Dim message As Byte() = ReadMessage(stream, type)
					If message Is Nothing Then Exit Do
					If type = PRELOGIN Then
						Send(stream, PreloginReply())
					ElseIf type = LOGIN7 Then
						Send(stream, LoginReply(message))
					Else
						' Queries are not served.
						Exit Do
					End If
				Loop
			Catch ex As IOException
				' The client went away.
			End Try
		End Using
	End Sub

#Region " Packets "

	''' <summary>
	''' Reads the packets of one message and returns their data, or Nothing once the client closes.
	''' </summary>
	Private Function ReadMessage(ByVal stream As Stream, ByRef type As Byte) As Byte()
		Dim message As New MemoryStream()
		Do
			Dim header As Byte() = ReadBytes(stream, 8)
			If header Is Nothing Then Return Nothing
			type = header(0)
			Dim data As Byte() = ReadBytes(stream, header(2) * 256 + header(3) - 8)
			If data Is Nothing Then Return Nothing
			message.Write(data, 0, data.Length)
			' Status bit 0x01 marks the last packet of a message.
			If (header(1) And &H1) <> 0 Then Return message.ToArray()
		Loop
	End Function

	Private Function ReadBytes(ByVal stream As Stream, ByVal count As Integer) As Byte()
		Dim buffer(count - 1) As Byte
		Dim done As Integer = 0
		While done < count
			Dim n As Integer = stream.Read(buffer, done, count - done)
			If n = 0 Then Return Nothing
			done += n
		End While
		Return buffer
	End Function

	''' <summary>
	''' Sends a reply as one packet: length big-endian, header included.
	''' </summary>
	Private Sub Send(ByVal stream As Stream, ByVal data As Byte())
		Dim length As Integer = data.Length + 8
		Dim header As Byte() = {REPLY, &H1, CByte(length >> 8), CByte(length And &HFF), 0, 0, 1, 0}
		stream.Write(header, 0, 8)
		stream.Write(data, 0, data.Length)
	End Sub

#End Region

#Region " Replies "

	''' <summary>
	''' Answers ENCRYPTION = not supported, so the login comes in clear.
	''' </summary>
	Private Function PreloginReply() As Byte()
		' Option headers: token, offset and length (big-endian), then 0xFF and the values.
		Return New Byte() {
			0, 0, 26, 0, 6,
			1, 0, 32, 0, 1,
			2, 0, 33, 0, 1,
			3, 0, 34, 0, 0,
			4, 0, 34, 0, 1,
			&HFF,
			16, 0, 0, 0, 0, 0,
			&H2,
			0,
			0}
	End Function

	''' <summary>
	''' Checks the login's user, password and database, and answers LOGINACK or ERROR.
	''' </summary>
	Private Function LoginReply(ByVal login As Byte()) As Byte()
		Dim user As String = LoginText(login, 1, False)
		Dim password As String = LoginText(login, 2, True)
		Dim database As String = LoginText(login, 8, False)
		If database = "" AndAlso m_Databases.Count > 0 Then database = m_Databases(0)

		Dim reply As New BinaryWriter(New MemoryStream())
		Dim accepted As Boolean = False
		If user <> m_User OrElse password <> m_Password Then
			WriteError(reply, 18456, "Login failed for user '" & user & "'.")
			WriteDone(reply, &H2)
		ElseIf Not m_Databases.Exists(Function(name) String.Equals(name, database, StringComparison.OrdinalIgnoreCase)) Then
			WriteError(reply, 4060, "Cannot open database """ & database & """ requested by the login. The login failed.")
			WriteDone(reply, &H2)
		Else
			' ENVCHANGE type 1: the database, new then old.
			WriteToken(reply, &HE3, Join(New Byte() {1}, BVarChar(database), BVarChar("master")))
			' LOGINACK: interface 1, TDS 7.4 (big-endian), program name, version.
			WriteToken(reply, &HAD, Join(New Byte() {1, &H74, 0, 0, 4}, BVarChar("SqlServer stand-in"), New Byte() {16, 0, 0, 0}))
			WriteDone(reply, 0)
			accepted = True
		End If
		Console.WriteLine("Login of '" & user & "' to '" & database & "': " & If(accepted, "accepted", "refused"))
		Return CType(reply.BaseStream, MemoryStream).ToArray()
	End Function

	''' <summary>
	''' Reads field i of a LOGIN7 message; a password is unmasked (XOR 0xA5, nibbles swapped).
	''' </summary>
	Private Function LoginText(ByVal login As Byte(), ByVal i As Integer, ByVal masked As Boolean) As String
		Dim offset As Integer = BitConverter.ToUInt16(login, 36 + 4 * i)
		Dim length As Integer = BitConverter.ToUInt16(login, 38 + 4 * i) * 2
		Dim text(length - 1) As Byte
		For j As Integer = 0 To length - 1
			Dim b As Integer = login(offset + j)
			If masked Then
				b = b Xor &HA5
				b = ((b << 4) Or (b >> 4)) And &HFF
			End If
			text(j) = CByte(b)
		Next
		Return Encoding.Unicode.GetString(text)
	End Function

	Private Sub WriteError(ByVal reply As BinaryWriter, ByVal number As Integer, ByVal message As String)
		Dim text As Byte() = Encoding.Unicode.GetBytes(message)
		' Number, state 1, class 14, message (UInt16 length), server, procedure, line.
		Dim head As New BinaryWriter(New MemoryStream())
		head.Write(number)
		head.Write(CByte(1))
		head.Write(CByte(14))
		head.Write(CUShort(message.Length))
		head.Write(text)
		WriteToken(reply, &HAA, Join(CType(head.BaseStream, MemoryStream).ToArray(), BVarChar(Dns.GetHostName()), BVarChar(""), New Byte() {1, 0, 0, 0}))
	End Sub

	Private Sub WriteDone(ByVal reply As BinaryWriter, ByVal status As UShort)
		reply.Write(CByte(&HFD))
		reply.Write(status)
		reply.Write(CUShort(0))
		reply.Write(CULng(0))
	End Sub

	''' <summary>
	''' Writes a token with a UInt16 length before its data.
	''' </summary>
	Private Sub WriteToken(ByVal reply As BinaryWriter, ByVal token As Byte, ByVal data As Byte())
		reply.Write(token)
		reply.Write(CUShort(data.Length))
		reply.Write(data)
	End Sub

	''' <summary>
	''' Text with its length in characters as one byte, then UTF-16LE.
	''' </summary>
	Private Function BVarChar(ByVal text As String) As Byte()
		Return Join(New Byte() {CByte(text.Length)}, Encoding.Unicode.GetBytes(text))
	End Function

	Private Function Join(ByVal ParamArray parts As Byte()()) As Byte()
		Dim all As New List(Of Byte)
		For Each part As Byte() In parts
			all.AddRange(part)
		Next
		Return all.ToArray()
	End Function

#End Region

End Module
