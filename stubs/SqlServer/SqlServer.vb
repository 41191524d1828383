' SqlServer.vb: a stand-in for Microsoft SQL Server used to run WeldeVio on machines without it:
' it speaks TDS on 127.0.0.1 and runs the statements on SQLite.
' Usage: mono SqlServer.exe PORT DBFILE SCHEMAFILE (DBFILE is made from SCHEMAFILE when it is missing)

Module SqlServer
    ''' <summary>
    ''' The packet size the client is told at login; no answer packet is bigger than this.
    ''' </summary>
    Public Const PACKET_SIZE As Integer = 4096

    ' SMP (the MARS session header) flags.
    Public Const SMP_SYN As Byte = 1
    Public Const SMP_ACK As Byte = 2
    Public Const SMP_FIN As Byte = 4
    Public Const SMP_DATA As Byte = 8

    ' DONE token status bits.
    Public Const DONE_MORE As Integer = &H1
    Public Const DONE_ERROR As Integer = &H2
    Public Const DONE_COUNT As Integer = &H10
    Public Const DONE_ATTN As Integer = &H20

    ''' <summary>
    ''' SQL_Latin1_General_CP1_CI_AS. SqlClient takes its default encoding from this and writes
    ''' VarChar parameters with it, so it must come with the login answer.
    ''' </summary>
    Public bytCollation() As Byte = {&H9, &H4, &HD0, &H0, &H34}

    Public strConnString As String

    Sub Main(ByVal args() As String)
        If args.Length < 3 Then
            Console.Error.WriteLine("usage: mono SqlServer.exe PORT DBFILE SCHEMAFILE")
            Environment.Exit(2)
        End If
        Dim intPort As Integer = CInt(args(0))
        strConnString = "Data Source=" & args(1) & ";Version=3;Default Timeout=30"

        SqliteFunction.RegisterFunction(GetType(SqlYear))
        SqliteFunction.RegisterFunction(GetType(SqlMonth))

        If Not File.Exists(args(1)) Then
            CreateDatabase(args(1), args(2))
        End If

        Dim lsnServer As New TcpListener(IPAddress.Loopback, intPort)
        lsnServer.Start()
        Console.WriteLine("SqlServer listening on 127.0.0.1:" & intPort)
        Console.Out.Flush()

        ' SqlClient pools its connections and may hold several open at once: one thread each.
        Do
            Dim tcpClient As TcpClient = lsnServer.AcceptTcpClient()
            Dim thrClient As New Thread(AddressOf ServeClient)
            thrClient.IsBackground = True
            thrClient.Start(tcpClient)
        Loop
    End Sub

    Private Sub ServeClient(ByVal objClient As Object)
        Dim conTds As New TdsConnection(CType(objClient, TcpClient))
        conTds.Serve()
    End Sub

    ''' <summary>
    ''' Runs the schema in one transaction. A schema that fails leaves no database file behind, so
    ''' the next start tries again instead of serving half a database.
    ''' </summary>
    Private Sub CreateDatabase(ByVal strDbFile As String, ByVal strSchemaFile As String)
        Try
            Using cnnDb As New SqliteConnection(strConnString)
                cnnDb.Open()
                Dim trnSchema As SqliteTransaction = cnnDb.BeginTransaction()
                For Each strStatement As String In SplitStatements(File.ReadAllText(strSchemaFile))
                    Dim cmdDb As New SqliteCommand(ToSqlite(strStatement), cnnDb, trnSchema)
                    cmdDb.ExecuteNonQuery()
                Next
                trnSchema.Commit()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("SqlServer: the schema " & strSchemaFile & " failed: " & ex.Message)
            SqliteConnection.ClearAllPools()
            File.Delete(strDbFile)
            Environment.Exit(1)
        End Try
    End Sub

    ''' <summary>
    ''' Splits a batch at ; and at GO lines, minding quoted text. -- comments are dropped so that
    ''' a quote or ; in them can't split anything.
    ''' </summary>
    Public Function SplitStatements(ByVal strSql As String) As List(Of String)
        Dim lstStatements As New List(Of String)
        Dim sbStatement As New StringBuilder
        Dim blnQuote As Boolean = False
        Dim intI As Integer = 0

        strSql = Regex.Replace(strSql, "^[ \t]*GO[ \t]*\r?$", ";", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        Do While intI < strSql.Length
            Dim chrC As Char = strSql(intI)
            If blnQuote Then
                ' '' inside a string closes and reopens the quote, which comes to the same.
                sbStatement.Append(chrC)
                If chrC = "'"c Then blnQuote = False
            ElseIf chrC = "'"c Then
                sbStatement.Append(chrC)
                blnQuote = True
            ElseIf chrC = "-"c AndAlso intI + 1 < strSql.Length AndAlso strSql(intI + 1) = "-"c Then
                Do While intI + 1 < strSql.Length AndAlso strSql(intI + 1) <> vbLf
                    intI += 1
                Loop
            ElseIf chrC = ";"c Then
                If sbStatement.ToString().Trim() <> "" Then lstStatements.Add(sbStatement.ToString().Trim())
                sbStatement.Length = 0
            Else
                sbStatement.Append(chrC)
            End If
            intI += 1
        Loop
        If sbStatement.ToString().Trim() <> "" Then lstStatements.Add(sbStatement.ToString().Trim())
        Return lstStatements
    End Function

    ''' <summary>
    ''' The few T-SQL spellings SQLite doesn't take. RTRIM, LTRIM, LEFT JOIN and table names in any
    ''' case already work there; MONTH and YEAR are registered as functions.
    ''' </summary>
    Public Function ToSqlite(ByVal strStatement As String) As String
        Dim strSql As String = strStatement

        ' SQLite has no TOP n: it takes LIMIT n at the end of the statement.
        Dim mtcTop As Match = Regex.Match(strSql, "^\s*SELECT\s+(DISTINCT\s+)?TOP\s*\(?\s*(\d+)\s*\)?", RegexOptions.IgnoreCase)
        If mtcTop.Success Then
            strSql = "SELECT " & mtcTop.Groups(1).Value & strSql.Substring(mtcTop.Length) & " LIMIT " & mtcTop.Groups(2).Value
        End If

        ' ISNULL is an operator keyword in SQLite; the function is called IFNULL there.
        strSql = Regex.Replace(strSql, "\bISNULL\s*\(", "IFNULL(", RegexOptions.IgnoreCase)
        Return strSql
    End Function

    ''' <summary>
    ''' For MONTH() and YEAR(): datetimes are kept as text such as '2026-12-15 10:30:00' or
    ''' '2026-12-15'. What isn't a date gives NULL, as an exception can't leave a SQLite callback.
    ''' </summary>
    Public Function DatePartOf(ByVal objValue As Object, ByVal strPart As String) As Object
        Dim dtValue As DateTime
        If objValue Is Nothing OrElse IsDBNull(objValue) Then Return DBNull.Value
        If Not DateTime.TryParse(Convert.ToString(objValue, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture, DateTimeStyles.None, dtValue) Then
            Return DBNull.Value
        End If
        Select Case strPart
            Case "Y"
                Return dtValue.Year
            Case Else
                Return dtValue.Month
        End Select
    End Function

    ''' <summary>
    ''' Length-prefixed UTF-16 text as TDS writes names (B_VARCHAR).
    ''' </summary>
    Public Function BVarchar(ByVal strText As String) As Byte()
        Dim bytText() As Byte = Encoding.Unicode.GetBytes(strText)
        Dim bytResult(bytText.Length) As Byte
        bytResult(0) = CByte(strText.Length)
        bytText.CopyTo(bytResult, 1)
        Return bytResult
    End Function

    Public Sub WriteDone(ByVal bwOut As BinaryWriter, ByVal bytToken As Byte, ByVal intStatus As Integer, ByVal intCurCmd As Integer, ByVal lngCount As Long)
        bwOut.Write(bytToken)
        bwOut.Write(CUShort(intStatus))
        bwOut.Write(CUShort(intCurCmd))
        bwOut.Write(lngCount)
    End Sub

    ''' <summary>
    ''' An ERROR token of class 16, so that SqlClient raises a SqlException as SQL Server would.
    ''' </summary>
    Public Sub WriteError(ByVal bwOut As BinaryWriter, ByVal strMessage As String)
        Dim stmToken As New MemoryStream
        Dim bwToken As New BinaryWriter(stmToken)
        Dim intNumber As Integer = 50000

        If strMessage.Length > 4000 Then strMessage = strMessage.Substring(0, 4000)
        If strMessage.ToLower().Contains("syntax error") Then intNumber = 102
        bwToken.Write(intNumber)
        bwToken.Write(CByte(1))
        bwToken.Write(CByte(16))
        bwToken.Write(CUShort(strMessage.Length))
        bwToken.Write(Encoding.Unicode.GetBytes(strMessage))
        bwToken.Write(BVarchar("SqlServer"))
        bwToken.Write(BVarchar(""))
        bwToken.Write(1)
        bwOut.Write(CByte(&HAA))
        bwOut.Write(CUShort(stmToken.Length))
        bwOut.Write(stmToken.ToArray())
    End Sub
End Module

''' <summary>
''' One client connection: plain TDS up to the login, then maybe MARS sessions (SMP) over it.
''' </summary>
Class TdsConnection
    Dim tcpClient As TcpClient
    Dim stmNet As NetworkStream
    Dim cnnDb As SqliteConnection
    Dim intPacketSize As Integer = PACKET_SIZE
    ' A request is gathered per MARS session until its last packet; -1 is the connection without MARS.
    Dim dicRequests As New Dictionary(Of Integer, MemoryStream)
    Dim dicSendSeq As New Dictionary(Of Integer, Integer)

    Sub New(ByVal tcpNew As TcpClient)
        tcpClient = tcpNew
        tcpClient.NoDelay = True
        stmNet = tcpClient.GetStream()
    End Sub

    Sub Serve()
        Try
            Do
                Dim bytFirst() As Byte = ReadBytes(1)
                If bytFirst(0) = &H53 Then
                    ' No TDS packet type is 0x53: this is an SMP header, so MARS is on.
                    Dim bytSmp() As Byte = ReadBytes(15)
                    Dim intSid As Integer = BitConverter.ToUInt16(bytSmp, 1)
                    Dim intLength As Integer = BitConverter.ToInt32(bytSmp, 3)
                    Select Case bytSmp(0)
                        Case SMP_SYN
                            dicRequests(intSid) = New MemoryStream
                            dicSendSeq(intSid) = 0
                            ' The client may send only 3 packets on a new session until we widen its window.
                            SendSmp(intSid, SMP_ACK, Nothing)
                        Case SMP_DATA
                            TakePacket(ReadBytes(intLength - 16), intSid)
                        Case SMP_FIN
                            dicRequests.Remove(intSid)
                            dicSendSeq.Remove(intSid)
                    End Select
                    ' An ACK only moves the client's own window; we never hold answers back for it.
                Else
                    Dim bytHeader() As Byte = ReadBytes(7)
                    Dim intLength As Integer = bytHeader(1) * 256 + bytHeader(2)
                    Dim bytPacket(intLength - 1) As Byte
                    bytPacket(0) = bytFirst(0)
                    bytHeader.CopyTo(bytPacket, 1)
                    ReadBytes(intLength - 8).CopyTo(bytPacket, 8)
                    TakePacket(bytPacket, -1)
                End If
            Loop
        Catch ex As EndOfStreamException
            ' The client closed the connection (the pool let it go).
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine("SqlServer: connection dropped: " & ex.ToString())
        Finally
            tcpClient.Close()
            If cnnDb IsNot Nothing Then cnnDb.Close()
        End Try
    End Sub

    Private Function ReadBytes(ByVal intCount As Integer) As Byte()
        Dim bytData(intCount - 1) As Byte
        Dim intDone As Integer = 0
        Do While intDone < intCount
            Dim intRead As Integer = stmNet.Read(bytData, intDone, intCount - intDone)
            If intRead = 0 Then Throw New EndOfStreamException()
            intDone += intRead
        Loop
        Return bytData
    End Function

    ''' <summary>
    ''' Adds one TDS packet to its session's request and answers the request once its last packet
    ''' (status EOM) is in. The RESETCONNECTION bit of a reused pooled connection is ignored.
    ''' </summary>
    Private Sub TakePacket(ByVal bytPacket() As Byte, ByVal intSid As Integer)
        If Not dicRequests.ContainsKey(intSid) Then dicRequests(intSid) = New MemoryStream
        Dim stmRequest As MemoryStream = dicRequests(intSid)
        stmRequest.Write(bytPacket, 8, bytPacket.Length - 8)
        If (bytPacket(1) And 1) = 0 Then Exit Sub

        Dim bytRequest() As Byte = stmRequest.ToArray()
        dicRequests(intSid) = New MemoryStream
        Select Case bytPacket(0)
            Case &H12
                SendMessage(intSid, PreloginAnswer())
            Case &H10
                SendMessage(intSid, Login(bytRequest))
            Case &H1
                ' A SQL batch: ALL_HEADERS (its first DWORD is its length), then the text.
                Dim intHeaders As Integer = BitConverter.ToInt32(bytRequest, 0)
                SendMessage(intSid, RunBatch(Encoding.Unicode.GetString(bytRequest, intHeaders, bytRequest.Length - intHeaders), Nothing, False))
            Case &H3
                SendMessage(intSid, RunRpc(bytRequest))
            Case &H6
                ' Attention: every answer has been sent whole already, so only acknowledge it.
                Dim stmOut As New MemoryStream
                WriteDone(New BinaryWriter(stmOut), &HFD, DONE_ATTN, 0, 0)
                SendMessage(intSid, stmOut.ToArray())
            Case Else
                Dim stmOut As New MemoryStream
                Dim bwOut As New BinaryWriter(stmOut)
                WriteError(bwOut, "TDS request type " & bytPacket(0) & " is not supported by this stand-in")
                WriteDone(bwOut, &HFD, DONE_ERROR, 0, 0)
                SendMessage(intSid, stmOut.ToArray())
        End Select
    End Sub

    ''' <summary>
    ''' Cuts an answer into packets no bigger than the packet size agreed at login, each wrapped in
    ''' an SMP header when the request came on a MARS session.
    ''' </summary>
    Private Sub SendMessage(ByVal intSid As Integer, ByVal bytPayload() As Byte)
        Dim intPos As Integer = 0
        Dim intPacketId As Integer = 1
        Do
            Dim intLen As Integer = Math.Min(intPacketSize - 8, bytPayload.Length - intPos)
            Dim bytPacket(intLen + 7) As Byte
            bytPacket(0) = 4
            If intPos + intLen >= bytPayload.Length Then bytPacket(1) = 1
            bytPacket(2) = CByte((intLen + 8) >> 8)
            bytPacket(3) = CByte((intLen + 8) And &HFF)
            bytPacket(6) = CByte(intPacketId Mod 256)
            Array.Copy(bytPayload, intPos, bytPacket, 8, intLen)
            If intSid < 0 Then
                stmNet.Write(bytPacket, 0, bytPacket.Length)
            Else
                SendSmp(intSid, SMP_DATA, bytPacket)
            End If
            intPos += intLen
            intPacketId += 1
        Loop While intPos < bytPayload.Length
    End Sub

    Private Sub SendSmp(ByVal intSid As Integer, ByVal bytFlags As Byte, ByVal bytData() As Byte)
        Dim intDataLen As Integer = 0
        If bytData IsNot Nothing Then intDataLen = bytData.Length
        If Not dicSendSeq.ContainsKey(intSid) Then dicSendSeq(intSid) = 0

        Dim bytSmp(15 + intDataLen) As Byte
        bytSmp(0) = &H53
        bytSmp(1) = bytFlags
        BitConverter.GetBytes(CUShort(intSid)).CopyTo(bytSmp, 2)
        BitConverter.GetBytes(16 + intDataLen).CopyTo(bytSmp, 4)
        BitConverter.GetBytes(dicSendSeq(intSid)).CopyTo(bytSmp, 8)
        If bytFlags = SMP_DATA Then dicSendSeq(intSid) += 1
        ' The window the client may send up to: so far ahead that it never waits for us.
        BitConverter.GetBytes(&H7FFFFFFF).CopyTo(bytSmp, 12)
        If intDataLen > 0 Then bytData.CopyTo(bytSmp, 16)
        stmNet.Write(bytSmp, 0, bytSmp.Length)
    End Sub

    ''' <summary>
    ''' VERSION 11.0.2100, ENCRYPTION not supported (so no TLS ever), INSTOPT 0, THREADID, MARS 1.
    ''' </summary>
    Private Function PreloginAnswer() As Byte()
        Return New Byte() {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 4, 4, 0, 38, 0, 1, &HFF,
                           11, 0, 8, 52, 0, 0, 2, 0, 0, 0, 0, 0, 1}
    End Function

    ''' <summary>
    ''' Any user and password will do: this is no security check. The answer sets the database, the
    ''' collation and the packet size, then LOGINACK for TDS 7.4 (SqlClient reads the version high
    ''' byte first).
    ''' </summary>
    Private Function Login(ByVal bytLogin() As Byte) As Byte()
        Dim stmOut As New MemoryStream
        Dim bwOut As New BinaryWriter(stmOut)

        Dim intWanted As Integer = BitConverter.ToInt32(bytLogin, 8)
        intPacketSize = Math.Max(512, Math.Min(PACKET_SIZE, intWanted))
        Dim strDatabase As String = Encoding.Unicode.GetString(bytLogin, BitConverter.ToUInt16(bytLogin, 68), BitConverter.ToUInt16(bytLogin, 70) * 2)
        If strDatabase = "" Then strDatabase = "master"

        cnnDb = New SqliteConnection(strConnString)
        cnnDb.Open()
        Dim cmdBusy As New SqliteCommand("PRAGMA busy_timeout = 30000", cnnDb)
        cmdBusy.ExecuteNonQuery()

        WriteEnvChange(bwOut, 1, BVarchar(strDatabase), BVarchar("master"))
        Dim bytNewCollation(5) As Byte
        bytNewCollation(0) = 5
        bytCollation.CopyTo(bytNewCollation, 1)
        WriteEnvChange(bwOut, 7, bytNewCollation, New Byte() {0})
        WriteEnvChange(bwOut, 4, BVarchar(CStr(intPacketSize)), BVarchar(CStr(intWanted)))

        Dim bytProgName() As Byte = BVarchar("Microsoft SQL Server")
        bwOut.Write(CByte(&HAD))
        bwOut.Write(CUShort(1 + 4 + bytProgName.Length + 4))
        bwOut.Write(CByte(1))
        bwOut.Write(New Byte() {&H74, 0, 0, 4})
        bwOut.Write(bytProgName)
        bwOut.Write(New Byte() {11, 0, 8, 52})
        WriteDone(bwOut, &HFD, 0, 0, 0)
        Return stmOut.ToArray()
    End Function

    Private Sub WriteEnvChange(ByVal bwOut As BinaryWriter, ByVal bytType As Byte, ByVal bytNew() As Byte, ByVal bytOld() As Byte)
        bwOut.Write(CByte(&HE3))
        bwOut.Write(CUShort(1 + bytNew.Length + bytOld.Length))
        bwOut.Write(bytType)
        bwOut.Write(bytNew)
        bwOut.Write(bytOld)
    End Sub

    ''' <summary>
    ''' SqlClient sends every command with parameters as sp_executesql (ProcID 10): the statement,
    ''' the declarations, then the values by name.
    ''' </summary>
    Private Function RunRpc(ByVal bytRequest() As Byte) As Byte()
        Dim dicParams As New Dictionary(Of String, Object)
        Dim strStatement As String
        Try
            Dim intPos As Integer = BitConverter.ToInt32(bytRequest, 0)
            Dim intNameLen As Integer = BitConverter.ToUInt16(bytRequest, intPos)
            Dim strProc As String
            intPos += 2
            If intNameLen = &HFFFF Then
                strProc = "procedure id " & BitConverter.ToUInt16(bytRequest, intPos)
                If BitConverter.ToUInt16(bytRequest, intPos) = 10 Then strProc = "sp_executesql"
                intPos += 2
            Else
                strProc = Encoding.Unicode.GetString(bytRequest, intPos, intNameLen * 2)
                intPos += intNameLen * 2
            End If
            If strProc.ToLower() <> "sp_executesql" Then Throw New Exception("Could not find stored procedure '" & strProc & "'.")
            intPos += 2

            Dim lstValues As New List(Of Object)
            ' 0xFF or 0x80 would start a further RPC of the same request; SqlClient sends those only
            ' for batched updates, which the program doesn't use.
            Do While intPos < bytRequest.Length AndAlso bytRequest(intPos) <> &HFF AndAlso bytRequest(intPos) <> &H80
                Dim intLen As Integer = bytRequest(intPos)
                Dim strName As String = Encoding.Unicode.GetString(bytRequest, intPos + 1, intLen * 2)
                intPos += 1 + intLen * 2 + 1
                Dim objValue As Object = ReadValue(bytRequest, intPos)
                If lstValues.Count >= 2 Then dicParams(strName) = objValue
                lstValues.Add(objValue)
            Loop
            strStatement = CStr(lstValues(0))
        Catch ex As Exception
            Dim stmOut As New MemoryStream
            Dim bwOut As New BinaryWriter(stmOut)
            WriteError(bwOut, ex.Message)
            WriteDone(bwOut, &HFE, DONE_ERROR, 0, 0)
            Return stmOut.ToArray()
        End Try
        Return RunBatch(strStatement, dicParams, True)
    End Function

    ''' <summary>
    ''' Reads one parameter (TYPE_INFO and value) into what SQLite is given for it: datetimes as
    ''' text "yyyy-MM-dd HH:mm:ss" as they are kept in the database, bits as 1/0.
    ''' </summary>
    Private Function ReadValue(ByVal bytData() As Byte, ByRef intPos As Integer) As Object
        Dim bytType As Byte = bytData(intPos)
        Dim intLen As Integer
        Dim objValue As Object = DBNull.Value
        intPos += 1
        Select Case bytType
            Case &H26, &H68, &H6D, &H6F
                ' INTN, BITN, FLTN, DATETIMN: maximum length, then length and value.
                intLen = bytData(intPos + 1)
                intPos += 2
                If intLen > 0 Then
                    Select Case bytType
                        Case &H26
                            If intLen = 1 Then objValue = CInt(bytData(intPos))
                            If intLen = 2 Then objValue = CInt(BitConverter.ToInt16(bytData, intPos))
                            If intLen = 4 Then objValue = BitConverter.ToInt32(bytData, intPos)
                            If intLen = 8 Then objValue = BitConverter.ToInt64(bytData, intPos)
                        Case &H68
                            objValue = If(bytData(intPos) <> 0, 1, 0)
                        Case &H6D
                            If intLen = 4 Then objValue = CDbl(BitConverter.ToSingle(bytData, intPos)) Else objValue = BitConverter.ToDouble(bytData, intPos)
                        Case &H6F
                            Dim dtValue As New DateTime(1900, 1, 1)
                            If intLen = 4 Then
                                dtValue = dtValue.AddDays(BitConverter.ToUInt16(bytData, intPos)).AddMinutes(BitConverter.ToUInt16(bytData, intPos + 2))
                            Else
                                dtValue = dtValue.AddDays(BitConverter.ToInt32(bytData, intPos)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(bytData, intPos + 4) * 10 / 3.0))
                            End If
                            objValue = dtValue.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                    End Select
                End If
                intPos += intLen
            Case &HA7, &HAF, &HE7, &HEF
                ' (N)VARCHAR, (N)CHAR: maximum length (0xFFFF: MAX, sent in PLP chunks), the
                ' collation, then the value.
                Dim intMax As Integer = BitConverter.ToUInt16(bytData, intPos)
                Dim bytValue() As Byte = Nothing
                intPos += 7
                If intMax = &HFFFF Then
                    bytValue = ReadPlp(bytData, intPos)
                Else
                    intLen = BitConverter.ToUInt16(bytData, intPos)
                    intPos += 2
                    If intLen <> &HFFFF Then
                        ReDim bytValue(intLen - 1)
                        Array.Copy(bytData, intPos, bytValue, 0, intLen)
                        intPos += intLen
                    End If
                End If
                If bytValue IsNot Nothing Then objValue = DecodeValue(bytType, bytValue)
            Case Else
                Throw New NotSupportedException("Parameter type 0x" & Hex(bytType) & " is not supported by this stand-in.")
        End Select
        Return objValue
    End Function

    Private Function ReadPlp(ByVal bytData() As Byte, ByRef intPos As Integer) As Byte()
        Dim lngTotal As Long = BitConverter.ToInt64(bytData, intPos)
        Dim stmValue As New MemoryStream
        intPos += 8
        If lngTotal = -1 Then Return Nothing
        Do
            Dim intChunk As Integer = BitConverter.ToInt32(bytData, intPos)
            intPos += 4
            If intChunk = 0 Then Exit Do
            stmValue.Write(bytData, intPos, intChunk)
            intPos += intChunk
        Loop
        Return stmValue.ToArray()
    End Function

    Private Function DecodeValue(ByVal bytType As Byte, ByVal bytValue() As Byte) As Object
        If bytType = &HE7 OrElse bytType = &HEF Then Return Encoding.Unicode.GetString(bytValue)
        ' VARCHAR is written with the collation we gave at login: code page 1252.
        Return Encoding.GetEncoding(1252).GetString(bytValue)
    End Function

    ''' <summary>
    ''' Runs each statement of a batch on its own and answers each with its own DONE (DONEINPROC
    ''' inside sp_executesql, which then ends with RETURNSTATUS and DONEPROC as SQL Server does).
    ''' The first failing statement ends the batch with an ERROR token; the connection goes on.
    ''' </summary>
    Private Function RunBatch(ByVal strSql As String, ByVal dicParams As Dictionary(Of String, Object), ByVal blnRpc As Boolean) As Byte()
        Dim stmOut As New MemoryStream
        Dim bwOut As New BinaryWriter(stmOut)
        Dim bytDone As Byte = If(blnRpc, CByte(&HFF), CByte(&HFD))
        Dim blnError As Boolean = False
        Dim lstStatements As List(Of String) = SplitStatements(strSql)

        For intI As Integer = 0 To lstStatements.Count - 1
            ' Each statement's answer is kept apart, so that one failing mid-way sends no half rows.
            Dim stmStatement As New MemoryStream
            Dim blnMore As Boolean = blnRpc OrElse intI < lstStatements.Count - 1
            Try
                RunStatement(lstStatements(intI), dicParams, New BinaryWriter(stmStatement), bytDone, blnMore)
                stmStatement.WriteTo(stmOut)
            Catch ex As Exception
                ' SQLite's messages start with a line "SQLite error"; the line after it tells what.
                WriteError(bwOut, ex.Message.Replace("SQLite error", "").Trim())
                WriteDone(bwOut, bytDone, DONE_ERROR Or If(blnRpc, DONE_MORE, 0), 0, 0)
                blnError = True
                Exit For
            End Try
        Next

        If blnRpc Then
            bwOut.Write(CByte(&H79))
            bwOut.Write(0)
            WriteDone(bwOut, &HFE, If(blnError, DONE_ERROR, 0), 0, 0)
        ElseIf lstStatements.Count = 0 Then
            WriteDone(bwOut, &HFD, 0, 0, 0)
        End If
        Return stmOut.ToArray()
    End Function

    Private Sub RunStatement(ByVal strStatement As String, ByVal dicParams As Dictionary(Of String, Object), ByVal bwOut As BinaryWriter, ByVal bytDone As Byte, ByVal blnMore As Boolean)
        Dim cmdDb As New SqliteCommand(ToSqlite(strStatement), cnnDb)
        Dim intMore As Integer = If(blnMore, DONE_MORE, 0)
        Dim intCurCmd As Integer = 0

        ' Only the parameters the statement names are bound, by the statement's own spelling: SQL
        ' Server accepts parameters a statement doesn't use, SQLite refuses them.
        If dicParams IsNot Nothing Then
            For Each kvpParam As KeyValuePair(Of String, Object) In dicParams
                Dim mtcName As Match = Regex.Match(cmdDb.CommandText, Regex.Escape(kvpParam.Key) & "(?![\w@#$])", RegexOptions.IgnoreCase)
                If mtcName.Success Then cmdDb.Parameters.AddWithValue(mtcName.Value, kvpParam.Value)
            Next
        End If

        Select Case strStatement.Split(New Char() {" "c, vbTab, vbCr, vbLf, "("c}, StringSplitOptions.RemoveEmptyEntries)(0).ToUpper()
            Case "SELECT"
                intCurCmd = &HC1
            Case "INSERT"
                intCurCmd = &HC3
            Case "DELETE"
                intCurCmd = &HC4
            Case "UPDATE"
                intCurCmd = &HC5
        End Select

        ' A computed column has no declared type in SQLite. For "CAST(... AS bit) AS Name" the
        ' cast says which type SQL Server would give it.
        Dim dicCasts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each mtcCast As Match In Regex.Matches(strStatement, "\bAS\s+(\w+)\s*\)\s*AS\s+\[?(\w+)", RegexOptions.IgnoreCase)
            dicCasts(mtcCast.Groups(2).Value) = mtcCast.Groups(1).Value.ToLower()
        Next

        Dim dReader As SqliteDataReader = cmdDb.ExecuteReader()
        Try
            If dReader.FieldCount = 0 Then
                ' INSERT, UPDATE, DELETE: the row count is what ExecuteNonQuery returns.
                If intCurCmd = &HC3 OrElse intCurCmd = &HC4 OrElse intCurCmd = &HC5 Then
                    dReader.Close()
                    WriteDone(bwOut, bytDone, DONE_COUNT Or intMore, intCurCmd, dReader.RecordsAffected)
                Else
                    WriteDone(bwOut, bytDone, intMore, intCurCmd, 0)
                End If
                Exit Sub
            End If

            Dim strKinds(dReader.FieldCount - 1) As String
            bwOut.Write(CByte(&H81))
            bwOut.Write(CUShort(dReader.FieldCount))
            For intI As Integer = 0 To dReader.FieldCount - 1
                strKinds(intI) = ColumnKind(dReader, intI, dicCasts)
                bwOut.Write(0)
                ' Flags: nullable.
                bwOut.Write(CUShort(1))
                Select Case strKinds(intI)
                    Case "bit"
                        bwOut.Write(New Byte() {&H68, 1})
                    Case "int"
                        bwOut.Write(New Byte() {&H26, 4})
                    Case "bigint"
                        bwOut.Write(New Byte() {&H26, 8})
                    Case "float"
                        bwOut.Write(New Byte() {&H6D, 8})
                    Case "datetime"
                        bwOut.Write(New Byte() {&H6F, 8})
                    Case Else
                        bwOut.Write(New Byte() {&HE7, &HFF, &HFF})
                        bwOut.Write(bytCollation)
                End Select
                bwOut.Write(BVarchar(dReader.GetName(intI)))
            Next

            Dim lngRows As Long = 0
            Do While dReader.Read()
                bwOut.Write(CByte(&HD1))
                For intI As Integer = 0 To dReader.FieldCount - 1
                    WriteColumnValue(bwOut, strKinds(intI), dReader, intI)
                Next
                lngRows += 1
            Loop
            WriteDone(bwOut, bytDone, DONE_COUNT Or intMore, intCurCmd, lngRows)
        Finally
            dReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' SQLite's reader takes the .NET type from the declared column type (bit, int, bigint, float,
    ''' datetime, varchar, text), or for a computed column from its value; this picks the SQL Server
    ''' type that gives the program the same .NET type back. Text and the rest go as NVARCHAR(MAX).
    ''' INTEGER is int in SQL Server, though SQLite's reader makes it Int64.
    ''' </summary>
    Private Function ColumnKind(ByVal dReader As SqliteDataReader, ByVal intI As Integer, ByVal dicCasts As Dictionary(Of String, String)) As String
        Dim strDeclared As String = dReader.GetDataTypeName(intI).ToLower()
        If strDeclared = "" AndAlso dicCasts.ContainsKey(dReader.GetName(intI)) Then strDeclared = dicCasts(dReader.GetName(intI))
        Select Case strDeclared
            Case "bit"
                Return "bit"
            Case "int", "integer"
                Return "int"
            Case "bigint"
                Return "bigint"
            Case "float", "real"
                Return "float"
            Case "datetime", "date"
                Return "datetime"
        End Select

        Dim typField As Type = dReader.GetFieldType(intI)
        If typField Is GetType(Boolean) Then Return "bit"
        If typField Is GetType(Int32) OrElse typField Is GetType(Int16) OrElse typField Is GetType(Byte) Then Return "int"
        If typField Is GetType(Int64) Then Return "bigint"
        If typField Is GetType(Double) OrElse typField Is GetType(Single) OrElse typField Is GetType(Decimal) Then Return "float"
        If typField Is GetType(DateTime) Then Return "datetime"
        Return "nvarchar"
    End Function

    Private Sub WriteColumnValue(ByVal bwOut As BinaryWriter, ByVal strKind As String, ByVal dReader As SqliteDataReader, ByVal intI As Integer)
        If dReader.IsDBNull(intI) Then
            If strKind = "nvarchar" Then bwOut.Write(-1L) Else bwOut.Write(CByte(0))
            Exit Sub
        End If

        Dim objValue As Object = dReader.GetValue(intI)
        Select Case strKind
            Case "bit"
                bwOut.Write(CByte(1))
                bwOut.Write(CByte(If(Convert.ToBoolean(objValue), 1, 0)))
            Case "int"
                bwOut.Write(CByte(4))
                bwOut.Write(Convert.ToInt32(objValue))
            Case "bigint"
                bwOut.Write(CByte(8))
                bwOut.Write(Convert.ToInt64(objValue))
            Case "float"
                bwOut.Write(CByte(8))
                bwOut.Write(Convert.ToDouble(objValue))
            Case "datetime"
                ' Days since 1900-01-01 and the time of day in 1/300 seconds.
                Dim dtValue As DateTime = Convert.ToDateTime(objValue)
                Dim intTicks As Integer = CInt(Math.Min(25919999, Math.Round(dtValue.TimeOfDay.TotalMilliseconds * 3 / 10)))
                bwOut.Write(CByte(8))
                bwOut.Write((dtValue.Date - New DateTime(1900, 1, 1)).Days)
                bwOut.Write(intTicks)
            Case Else
                ' NVARCHAR(MAX) goes as PLP: total length, one chunk, then a zero chunk length.
                Dim bytText() As Byte = Encoding.Unicode.GetBytes(Convert.ToString(objValue, CultureInfo.InvariantCulture))
                bwOut.Write(CLng(bytText.Length))
                If bytText.Length > 0 Then
                    bwOut.Write(bytText.Length)
                    bwOut.Write(bytText)
                End If
                bwOut.Write(0)
        End Select
    End Sub
End Class

' MONTH() and YEAR() of T-SQL as SQLite functions.
<SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class SqlYear
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Return DatePartOf(args(0), "Y")
    End Function
End Class

<SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class SqlMonth
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Return DatePartOf(args(0), "M")
    End Function
End Class
