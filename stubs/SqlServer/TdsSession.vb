' Stand-in for Microsoft SQL Server: the TDS protocol (version 7.4) on one client connection, as
' System.Data.SqlClient speaks it: PRELOGIN (no encryption), LOGIN7 (any login), SQL batches, RPC
' sp_executesql with typed parameters, RESETCONNECTION of pooled connections, attention, and the
' bulk load of SqlBulkCopy. Results go back as COLMETADATA/ROW/DONE tokens, errors as ERROR tokens.

Imports System.Net.Sockets
Imports System.Numerics

Friend Class TdsSession

    ''' <summary>SQL_Latin1_General_CP1_CI_AS.</summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private Const PacketSql As Byte = 1
    Private Const PacketRpc As Byte = 3
    Private Const PacketReply As Byte = 4
    Private Const PacketAttention As Byte = 6
    Private Const PacketBulk As Byte = 7
    Private Const PacketTransaction As Byte = 14
    Private Const PacketLogin As Byte = 16
    Private Const PacketPrelogin As Byte = 18

    Private ReadOnly m_tcClient As TcpClient
    Private ReadOnly m_db As Database
    Private m_stream As NetworkStream
    Private m_ssSession As SqlSession
    Private m_intPacketSize As Integer = 4096

    Public Sub New(tcClient As TcpClient, dbDatabase As Database)
        m_tcClient = tcClient
        m_db = dbDatabase
    End Sub

    Public Sub Run()
        Try
            m_tcClient.NoDelay = True
            m_stream = m_tcClient.GetStream()
            Do
                Dim bytType, bytStatus As Byte
                Dim abytMessage As Byte() = ReadMessage(bytType, bytStatus)
                If abytMessage Is Nothing Then Exit Do
                ' The reply is made under the lock and sent after it, so that a client slow to read
                ' one connection's results does not hold up its other connections.
                Dim twReply As TdsWriter = Nothing
                ' Requests from every connection run one at a time under the shared database lock,
                ' whereas SQL Server executes the requests of different connections concurrently.
                SyncLock m_db.Lock
                    Dim blnReset As Boolean = (bytStatus And &H18) <> 0
                    If blnReset AndAlso m_ssSession IsNot Nothing Then m_ssSession.Reset()
                    Select Case bytType
                        Case PacketPrelogin
                            twReply = Prelogin()
                        Case PacketLogin
                            twReply = Login(abytMessage)
                        Case PacketSql, PacketRpc, PacketBulk, PacketTransaction
                            twReply = Request(bytType, abytMessage, blnReset)
                        Case PacketAttention
                            twReply = New TdsWriter
                            ' An attention is answered with a DONE carrying the attention flag and
                            ' nothing is cancelled, since the request before it has already run to
                            ' completion on this thread; SQL Server first stops the request that
                            ' is still running.
                            twReply.Done(&HFD, &H20, 0, 0)
                    End Select
                End SyncLock
                If twReply IsNot Nothing Then Send(twReply)
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As Exception
            Console.Error.WriteLine("SqlServer session: " & ex.ToString())
        Finally
            If m_ssSession IsNot Nothing Then
                SyncLock m_db.Lock
                    m_ssSession.Dispose()
                End SyncLock
            End If
            m_tcClient.Close()
        End Try
    End Sub

    ' ---- packets --------------------------------------------------------------------------------

    Private Function ReadMessage(ByRef bytType As Byte, ByRef bytStatus As Byte) As Byte()
        Dim msMessage As New MemoryStream
        Dim blnFirst As Boolean = True
        Dim abytHeader(7) As Byte
        Do
            If Not ReadExactly(abytHeader, 8) Then
                If blnFirst Then Return Nothing
                Throw New IOException("The connection closed inside a message.")
            End If
            If blnFirst Then
                bytType = abytHeader(0)
                bytStatus = abytHeader(1)
                blnFirst = False
            End If
            Dim intLength As Integer = (CInt(abytHeader(2)) << 8) Or abytHeader(3)
            Dim abytData(intLength - 9) As Byte
            If Not ReadExactly(abytData, intLength - 8) Then Throw New IOException("The connection closed inside a packet.")
            msMessage.Write(abytData, 0, abytData.Length)
            If (abytHeader(1) And 1) <> 0 Then Exit Do
        Loop
        Return msMessage.ToArray()
    End Function

    Private Function ReadExactly(abytBuffer As Byte(), intCount As Integer) As Boolean
        Dim intRead As Integer = 0
        While intRead < intCount
            Dim n As Integer = m_stream.Read(abytBuffer, intRead, intCount - intRead)
            If n <= 0 Then Return False
            intRead += n
        End While
        Return True
    End Function

    Private Sub Send(twReply As TdsWriter)
        Dim abytData As Byte() = twReply.ToArray()
        Dim intMax As Integer = m_intPacketSize - 8
        Dim intOffset As Integer = 0
        Dim bytPacket As Byte = 1
        Do
            Dim intCount As Integer = Math.Min(intMax, abytData.Length - intOffset)
            Dim blnLast As Boolean = intOffset + intCount >= abytData.Length
            Dim abytPacket(intCount + 7) As Byte
            ' Header bytes 4 and 5 (the SPID) are left at zero in every reply packet, while SQL
            ' Server puts the session's SPID there.
            abytPacket(0) = PacketReply
            abytPacket(1) = If(blnLast, CByte(1), CByte(0))
            abytPacket(2) = CByte((intCount + 8) >> 8)
            abytPacket(3) = CByte((intCount + 8) And &HFF)
            abytPacket(6) = bytPacket
            Buffer.BlockCopy(abytData, intOffset, abytPacket, 8, intCount)
            m_stream.Write(abytPacket, 0, abytPacket.Length)
            intOffset += intCount
            bytPacket = CByte((bytPacket + 1) And &HFF)
            If blnLast Then Exit Do
        Loop
        m_stream.Flush()
    End Sub

    ' ---- PRELOGIN and LOGIN7 --------------------------------------------------------------------

    Private Function Prelogin() As TdsWriter
        ' Options: VERSION, ENCRYPTION (not supported), INSTOPT (matches), MARS (off).
        Dim twReply As New TdsWriter
        Dim aintLengths As Integer() = {6, 1, 1, 1}
        Dim intOffset As Integer = aintLengths.Length * 5 + 1
        For i As Integer = 0 To aintLengths.Length - 1
            Dim intToken As Integer = If(i = 3, 4, i)
            twReply.WriteByte(CByte(intToken))
            twReply.WriteByte(CByte(intOffset >> 8)) : twReply.WriteByte(CByte(intOffset And &HFF))
            twReply.WriteByte(0) : twReply.WriteByte(CByte(aintLengths(i)))
            intOffset += aintLengths(i)
        Next
        twReply.WriteByte(&HFF)
        twReply.WriteBytes({16, 0, &H7, &HD0, 0, 0})
        twReply.WriteByte(2)
        twReply.WriteByte(0)
        twReply.WriteByte(0)
        Return twReply
    End Function

    Private Function Login(abytLogin As Byte()) As TdsWriter
        Dim intPacketSize As Integer = BitConverter.ToInt32(abytLogin, 8)
        If intPacketSize >= 512 AndAlso intPacketSize <= 32767 Then m_intPacketSize = intPacketSize
        Dim strDatabase As String = LoginText(abytLogin, 68)
        ' An empty database name falls back to master here, while SQL Server uses the login's
        ' default database. A named database is acknowledged in the ENVCHANGE without any check,
        ' where SQL Server fails the login with error 4060 when it cannot open that database.
        If strDatabase = "" Then strDatabase = "master"
        If m_ssSession Is Nothing Then m_ssSession = New SqlSession(m_db)

        Dim twReply As New TdsWriter
        twReply.EnvChangeText(1, strDatabase, "master")
        twReply.WriteByte(&HE3)
        twReply.WriteUInt16(CUShort(3 + Collation.Length))
        twReply.WriteByte(7)
        twReply.WriteByte(CByte(Collation.Length))
        twReply.WriteBytes(Collation)
        twReply.WriteByte(0)
        twReply.EnvChangeText(4, m_intPacketSize.ToString(CultureInfo.InvariantCulture), m_intPacketSize.ToString(CultureInfo.InvariantCulture))
        ' LOGINACK: interface SQL, TDS 7.4, program name, version 16.0.
        Dim strProgram As String = "Microsoft SQL Server"
        twReply.WriteByte(&HAD)
        twReply.WriteUInt16(CUShort(1 + 4 + 1 + strProgram.Length * 2 + 4))
        twReply.WriteByte(1)
        twReply.WriteBytes({&H74, 0, 0, 4})
        twReply.WriteBVarChar(strProgram)
        twReply.WriteBytes({16, 0, 7, &HD0})
        twReply.Done(&HFD, 0, 0, 0)
        Return twReply
    End Function

    Private Shared Function LoginText(abytLogin As Byte(), intField As Integer) As String
        Dim intOffset As Integer = BitConverter.ToUInt16(abytLogin, intField)
        Dim intLength As Integer = BitConverter.ToUInt16(abytLogin, intField + 2)
        Return Encoding.Unicode.GetString(abytLogin, intOffset, intLength * 2)
    End Function

    ' ---- requests -------------------------------------------------------------------------------

    Private Function Request(bytType As Byte, abytMessage As Byte(), blnReset As Boolean) As TdsWriter
        Dim twReply As New TdsWriter
        If blnReset Then
            ' ENVCHANGE: RESETCONNECTION acknowledged.
            twReply.WriteByte(&HE3) : twReply.WriteUInt16(3) : twReply.WriteByte(18) : twReply.WriteByte(0) : twReply.WriteByte(0)
        End If
        If m_ssSession Is Nothing Then m_ssSession = New SqlSession(m_db)
        Dim blnProcedure As Boolean = bytType = PacketRpc
        Dim wsSink As New WriterSink(twReply, blnProcedure)
        Try
            Dim trReader As New TdsReader(abytMessage)
            Select Case bytType
                Case PacketSql
                    trReader.SkipAllHeaders()
                    m_ssSession.Execute(trReader.RestAsUnicode(), New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), wsSink)
                Case PacketRpc
                    trReader.SkipAllHeaders()
                    ExecuteRpc(trReader, wsSink)
                Case PacketBulk
                    Dim lngCount As Long = m_ssSession.BulkInsert(ReadBulkRows(trReader))
                    wsSink.Done(lngCount, True, SqlSession.CommandInsert)
                Case PacketTransaction
                    ' The program begins no transactions; the request is acknowledged.
                    wsSink.Done(0, False, 0)
            End Select
        Catch ex As Exception
            Dim intNumber As Integer = If(TypeOf ex Is SqlError, CType(ex, SqlError).Number, 50000)
            wsSink.Flush(True)
            twReply.ErrorToken(intNumber, ex.Message)
            If TypeOf ex IsNot SqlError AndAlso TypeOf ex IsNot InvalidOperationException Then Console.Error.WriteLine("SqlServer request: " & ex.ToString())
            If blnProcedure Then
                twReply.Done(&HFF, &H2, 0, 0)
                twReply.WriteByte(&H79) : twReply.WriteInt32(0)
                twReply.Done(&HFE, &H2, 0, 0)
            Else
                twReply.Done(&HFD, &H2, 0, 0)
            End If
            Return twReply
        End Try
        wsSink.Finish()
        Return twReply
    End Function

    ''' <summary>RPC: sp_executesql @stmt, @params, @p1 ... (proc id 10, or by name).</summary>
    Private Sub ExecuteRpc(trReader As TdsReader, wsSink As WriterSink)
        Dim intNameLength As Integer = trReader.ReadUInt16()
        Dim strProcedure As String
        If intNameLength = &HFFFF Then
            Dim intId As Integer = trReader.ReadUInt16()
            strProcedure = If(intId = 10, "sp_executesql", "#" & intId)
        Else
            strProcedure = trReader.ReadUnicode(intNameLength)
        End If
        trReader.ReadUInt16()
        Dim lstNames As New List(Of String)
        Dim lstValues As New List(Of Object)
        While Not trReader.AtEnd
            Dim bytNext As Byte = trReader.PeekByte()
            If bytNext = &H80 OrElse bytNext = &HFF OrElse bytNext = &HFE Then Exit While
            Dim strName As String = trReader.ReadBVarChar()
            trReader.ReadByte()
            Dim tiType As TypeInfo = trReader.ReadTypeInfo()
            lstNames.Add(strName)
            lstValues.Add(trReader.ReadValue(tiType))
        End While
        ' Only sp_executesql runs, whether called by ID 10 or by name. Any other procedure,
        ' including the system procedures SQL Server has, gets error 2812 here. sp_executesql sent
        ' with no arguments also gets 2812, where SQL Server reports a missing parameter.
        If Not strProcedure.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse lstValues.Count = 0 Then
            Throw New SqlError(2812, "Could not find stored procedure '" & strProcedure & "'.")
        End If
        Dim dicParams As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        ' The @params declaration in the second argument is skipped, so values go on with the
        ' types the client sent. SQL Server checks each value against the declared types and
        ' rejects parameters that were not declared.
        For i As Integer = 2 To lstValues.Count - 1
            Dim strName As String = lstNames(i)
            If Not strName.StartsWith("@") Then strName = "@" & strName
            dicParams(strName) = ToSqlite(lstValues(i))
        Next
        m_ssSession.Execute(CStr(lstValues(0)), dicParams, wsSink)
    End Sub

    ''' <summary>A parameter value as SQLite stores it: real at single precision (its shortest text), dates as sortable text, GUIDs as text.</summary>
    Friend Shared Function ToSqlite(objValue As Object) As Object
        Select Case True
            Case objValue Is Nothing
                Return Nothing
            Case TypeOf objValue Is Single
                Return Double.Parse(CSng(objValue).ToString("R", CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
            Case TypeOf objValue Is Boolean
                Return If(CBool(objValue), 1L, 0L)
            Case TypeOf objValue Is DateTime
                Return Database.DateText(CDate(objValue))
            Case TypeOf objValue Is Guid
                Return CType(objValue, Guid).ToString("D")
            Case TypeOf objValue Is Decimal
                Return CDbl(CDec(objValue))
            Case TypeOf objValue Is DateTimeOffset
                Return Database.DateText(CType(objValue, DateTimeOffset).DateTime)
            Case TypeOf objValue Is TimeSpan
                Return CType(objValue, TimeSpan).ToString("c", CultureInfo.InvariantCulture)
        End Select
        Return objValue
    End Function

    ''' <summary>A bulk load message: COLMETADATA, ROW tokens, DONE.</summary>
    Private Function ReadBulkRows(trReader As TdsReader) As List(Of Object())
        Dim lstRows As New List(Of Object())
        Dim lstTypes As New List(Of TypeInfo)
        While Not trReader.AtEnd
            Dim bytToken As Byte = trReader.ReadByte()
            Select Case bytToken
                Case &H81
                    Dim intCount As Integer = trReader.ReadUInt16()
                    If intCount = &HFFFF Then intCount = 0
                    For i As Integer = 1 To intCount
                        trReader.ReadUInt32()
                        trReader.ReadUInt16()
                        Dim tiType As TypeInfo = trReader.ReadTypeInfo()
                        If tiType.Type = &H22 OrElse tiType.Type = &H23 OrElse tiType.Type = &H63 Then
                            Dim intParts As Integer = trReader.ReadByte()
                            For intPart As Integer = 1 To intParts
                                trReader.ReadUnicode(trReader.ReadUInt16())
                            Next
                        End If
                        trReader.ReadBVarChar()
                        lstTypes.Add(tiType)
                    Next
                Case &HD1, &HD2
                    Dim abytNulls As Byte() = Nothing
                    If bytToken = &HD2 Then abytNulls = trReader.ReadBytes((lstTypes.Count + 7) \ 8)
                    Dim aobjRow As Object() = New Object(lstTypes.Count - 1) {}
                    For i As Integer = 0 To lstTypes.Count - 1
                        If abytNulls IsNot Nothing AndAlso (abytNulls(i \ 8) And (1 << (i Mod 8))) <> 0 Then Continue For
                        aobjRow(i) = ToSqlite(trReader.ReadValue(lstTypes(i), True))
                    Next
                    lstRows.Add(aobjRow)
                Case &HFD, &HFE, &HFF
                    Exit While
                Case Else
                    Throw New SqlError(4815, "Received an invalid column length from the bcp client.")
            End Select
        End While
        Return lstRows
    End Function

    ''' <summary>Writes a batch's results as TDS tokens.</summary>
    Private Class WriterSink
        Implements IResultSink

        Private ReadOnly m_twReply As TdsWriter
        Private ReadOnly m_blnProcedure As Boolean
        Private m_blnPending As Boolean
        Private m_lngCount As Long
        Private m_blnCount As Boolean
        Private m_intCommand As Integer

        Public Sub New(twReply As TdsWriter, blnProcedure As Boolean)
            m_twReply = twReply
            m_blnProcedure = blnProcedure
        End Sub

        Public Sub Result(rsResult As ResultSet) Implements IResultSink.Result
            Flush(True)
            m_twReply.ColumnMetadata(rsResult.Columns)
            For Each aobjRow In rsResult.Rows
                m_twReply.Row(rsResult.Columns, aobjRow)
            Next
        End Sub

        Public Sub Done(lngCount As Long, blnCount As Boolean, intCommand As Integer) Implements IResultSink.Done
            Flush(True)
            m_blnPending = True
            m_lngCount = lngCount
            m_blnCount = blnCount
            m_intCommand = intCommand
        End Sub

        ''' <summary>The DONE of the last statement is written once it is known whether more follow.</summary>
        Public Sub Flush(blnMore As Boolean)
            If Not m_blnPending Then Return
            m_blnPending = False
            Dim intStatus As Integer = If(blnMore OrElse m_blnProcedure, 1, 0) Or If(m_blnCount, &H10, 0)
            m_twReply.Done(If(m_blnProcedure, &HFF, &HFD), intStatus, m_intCommand, m_lngCount)
        End Sub

        Public Sub Finish()
            If m_blnProcedure Then
                Flush(True)
                m_twReply.WriteByte(&H79) : m_twReply.WriteInt32(0)
                m_twReply.Done(&HFE, 0, 0, 0)
            ElseIf m_blnPending Then
                Flush(False)
            Else
                m_twReply.Done(&HFD, 0, 0, 0)
            End If
        End Sub
    End Class

End Class

''' <summary>A TDS type (TYPE_INFO) as the client sends it.</summary>
Friend Class TypeInfo
    Public Type As Byte
    Public Length As Integer
    Public Precision As Byte
    Public Scale As Byte
    Public IsPlp As Boolean
End Class

''' <summary>Reads the client's TDS messages.</summary>
Friend Class TdsReader
    Private ReadOnly m_abyt As Byte()
    Private m_intPos As Integer

    Public Sub New(abytData As Byte())
        m_abyt = abytData
    End Sub

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return m_intPos >= m_abyt.Length
        End Get
    End Property

    Public Sub SkipAllHeaders()
        If m_abyt.Length >= 4 Then
            Dim intLength As Integer = BitConverter.ToInt32(m_abyt, 0)
            If intLength >= 4 AndAlso intLength <= m_abyt.Length Then m_intPos = intLength
        End If
    End Sub

    Public Function RestAsUnicode() As String
        Return Encoding.Unicode.GetString(m_abyt, m_intPos, m_abyt.Length - m_intPos)
    End Function

    Public Function PeekByte() As Byte
        Return m_abyt(m_intPos)
    End Function

    Public Function ReadByte() As Byte
        m_intPos += 1
        Return m_abyt(m_intPos - 1)
    End Function

    Public Function ReadBytes(intCount As Integer) As Byte()
        Dim abytResult(intCount - 1) As Byte
        Buffer.BlockCopy(m_abyt, m_intPos, abytResult, 0, intCount)
        m_intPos += intCount
        Return abytResult
    End Function

    Public Function ReadUInt16() As Integer
        m_intPos += 2
        Return BitConverter.ToUInt16(m_abyt, m_intPos - 2)
    End Function

    Public Function ReadUInt32() As UInteger
        m_intPos += 4
        Return BitConverter.ToUInt32(m_abyt, m_intPos - 4)
    End Function

    Public Function ReadUnicode(intChars As Integer) As String
        m_intPos += intChars * 2
        Return Encoding.Unicode.GetString(m_abyt, m_intPos - intChars * 2, intChars * 2)
    End Function

    Public Function ReadBVarChar() As String
        Return ReadUnicode(ReadByte())
    End Function

    Public Function ReadTypeInfo() As TypeInfo
        Dim tiType As New TypeInfo With {.Type = ReadByte()}
        Select Case tiType.Type
            Case &H1F : tiType.Length = 0
            Case &H30, &H32 : tiType.Length = 1
            Case &H34 : tiType.Length = 2
            Case &H38, &H3B, &H3A, &H7A : tiType.Length = 4
            Case &H7F, &H3E, &H3D, &H3C : tiType.Length = 8
            Case &H28 : tiType.Length = 3
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                tiType.Length = ReadByte()
            Case &H6A, &H6C, &H37, &H3F
                tiType.Length = ReadByte()
                tiType.Precision = ReadByte()
                tiType.Scale = ReadByte()
            Case &H29, &H2A, &H2B
                tiType.Scale = ReadByte()
            Case &HA5, &HAD
                tiType.Length = ReadUInt16()
                tiType.IsPlp = tiType.Length = &HFFFF
            Case &HA7, &HAF, &HE7, &HEF
                tiType.Length = ReadUInt16()
                tiType.IsPlp = tiType.Length = &HFFFF
                ReadBytes(5)
            Case &H22
                tiType.Length = CInt(ReadUInt32() And &H7FFFFFFF)
            Case &H23, &H63
                tiType.Length = CInt(ReadUInt32() And &H7FFFFFFF)
                ReadBytes(5)
            Case &HF1
                tiType.IsPlp = True
                If ReadByte() <> 0 Then
                    ReadUnicode(ReadByte()) : ReadUnicode(ReadByte()) : ReadUnicode(ReadUInt16())
                End If
            Case Else
                ' Types missing from this list, such as sql_variant, fail with error 8009 in this
                ' stub, while SQL Server accepts them.
                Throw New SqlError(8009, "The incoming TDS stream has an unsupported data type 0x" & tiType.Type.ToString("X2") & ".")
        End Select
        Return tiType
    End Function

    ''' <summary>One value of a type; Nothing for NULL. In a bulk load, text/image values carry a text pointer.</summary>
    Public Function ReadValue(tiType As TypeInfo, Optional blnRow As Boolean = False) As Object
        Dim abytData As Byte()
        Select Case tiType.Type
            Case &H1F
                Return Nothing
            Case &H30, &H32, &H34, &H38, &H3B, &H3E, &H7F, &H3D, &H3A, &H3C, &H7A
                abytData = ReadBytes(tiType.Length)
            Case &H22, &H23, &H63
                If blnRow Then
                    Dim intPointer As Integer = ReadByte()
                    If intPointer = 0 Then Return Nothing
                    ReadBytes(intPointer + 8)
                End If
                Dim uintLength As UInteger = ReadUInt32()
                If uintLength = &HFFFFFFFFUI Then Return Nothing
                abytData = ReadBytes(CInt(uintLength))
            Case &HA5, &HAD, &HA7, &HAF, &HE7, &HEF, &HF1
                If tiType.IsPlp Then
                    abytData = ReadPlp()
                    If abytData Is Nothing Then Return Nothing
                Else
                    Dim intLength As Integer = ReadUInt16()
                    If intLength = &HFFFF Then Return Nothing
                    abytData = ReadBytes(intLength)
                End If
            Case Else
                Dim intLength As Integer = ReadByte()
                If intLength = 0 Then Return Nothing
                abytData = ReadBytes(intLength)
        End Select
        Return Decode(tiType, abytData)
    End Function

    Private Function ReadPlp() As Byte()
        Dim lngLength As ULong = BitConverter.ToUInt64(m_abyt, m_intPos)
        m_intPos += 8
        If lngLength = ULong.MaxValue Then Return Nothing
        Dim msData As New MemoryStream
        Do
            Dim intChunk As Integer = CInt(ReadUInt32())
            If intChunk = 0 Then Exit Do
            msData.Write(m_abyt, m_intPos, intChunk)
            m_intPos += intChunk
        Loop
        Return msData.ToArray()
    End Function

    Private Shared Function Decode(tiType As TypeInfo, b As Byte()) As Object
        Select Case tiType.Type
            Case &H30, &H34, &H38, &H7F, &H26
                Select Case b.Length
                    Case 1 : Return CLng(b(0))
                    Case 2 : Return CLng(BitConverter.ToInt16(b, 0))
                    Case 4 : Return CLng(BitConverter.ToInt32(b, 0))
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H32, &H68
                Return b(0) <> 0
            Case &H3B, &H3E, &H6D
                If b.Length = 4 Then Return BitConverter.ToSingle(b, 0)
                Return BitConverter.ToDouble(b, 0)
            Case &H3C, &H7A, &H6E
                If b.Length = 4 Then Return CDec(BitConverter.ToInt32(b, 0)) / 10000D
                Return CDec((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
            Case &H3D, &H3A, &H6F
                If b.Length = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddTicks(CLng(Math.Round(BitConverter.ToUInt32(b, 4) * 10000000.0R / 300.0R)))
            Case &H28
                Return New DateTime(0).AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16))
            Case &H29, &H2A, &H2B
                Dim intTimeBytes As Integer = If(tiType.Scale <= 2, 3, If(tiType.Scale <= 4, 4, 5))
                Dim lngTime As Long = 0
                For i As Integer = intTimeBytes - 1 To 0 Step -1
                    lngTime = (lngTime << 8) Or b(i)
                Next
                Dim lngTicks As Long = lngTime * CLng(Math.Pow(10, 7 - tiType.Scale))
                If tiType.Type = &H29 Then Return New TimeSpan(lngTicks)
                Dim intDays As Integer = b(intTimeBytes) Or (CInt(b(intTimeBytes + 1)) << 8) Or (CInt(b(intTimeBytes + 2)) << 16)
                Dim dtValue As New DateTime(New DateTime(0).AddDays(intDays).Ticks + lngTicks)
                If tiType.Type = &H2B Then dtValue = dtValue.AddMinutes(BitConverter.ToInt16(b, intTimeBytes + 3))
                Return dtValue
            Case &H24
                Return New Guid(b)
            Case &H6A, &H6C, &H37, &H3F
                Dim abytMagnitude(b.Length - 1) As Byte
                Buffer.BlockCopy(b, 1, abytMagnitude, 0, b.Length - 1)
                Dim biValue As New BigInteger(abytMagnitude)
                Dim decValue As Decimal = CDec(biValue) / CDec(Math.Pow(10, tiType.Scale))
                Return If(b(0) = 0, -decValue, decValue)
            Case &HE7, &HEF, &H63, &HF1
                Return Encoding.Unicode.GetString(b)
            Case &HA7, &HAF, &H23
                ' varchar, char and text values are read as Latin-1 whatever collation their
                ' TYPE_INFO carried, because ReadTypeInfo reads those five bytes and drops them;
                ' SQL Server uses that collation's code page.
                Return Encoding.Latin1.GetString(b)
            Case Else
                Return b
        End Select
    End Function
End Class

''' <summary>Writes TDS tokens.</summary>
Friend Class TdsWriter
    Private ReadOnly m_ms As New MemoryStream

    Public Function ToArray() As Byte()
        Return m_ms.ToArray()
    End Function

    Public Sub WriteByte(b As Byte)
        m_ms.WriteByte(b)
    End Sub

    Public Sub WriteBytes(b As Byte())
        m_ms.Write(b, 0, b.Length)
    End Sub

    Public Sub WriteUInt16(n As UShort)
        WriteBytes(BitConverter.GetBytes(n))
    End Sub

    Public Sub WriteInt32(n As Integer)
        WriteBytes(BitConverter.GetBytes(n))
    End Sub

    Public Sub WriteInt64(n As Long)
        WriteBytes(BitConverter.GetBytes(n))
    End Sub

    Public Sub WriteBVarChar(s As String)
        WriteByte(CByte(s.Length))
        WriteBytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub WriteUsVarChar(s As String)
        WriteUInt16(CUShort(s.Length))
        WriteBytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub EnvChangeText(bytType As Byte, strNew As String, strOld As String)
        WriteByte(&HE3)
        WriteUInt16(CUShort(1 + 1 + strNew.Length * 2 + 1 + strOld.Length * 2))
        WriteByte(bytType)
        WriteBVarChar(strNew)
        WriteBVarChar(strOld)
    End Sub

    Public Sub Done(bytToken As Byte, intStatus As Integer, intCommand As Integer, lngCount As Long)
        WriteByte(bytToken)
        WriteUInt16(CUShort(intStatus))
        WriteUInt16(CUShort(intCommand))
        WriteInt64(lngCount)
    End Sub

    Public Sub ErrorToken(intNumber As Integer, strMessage As String)
        If strMessage.Length > 4000 Then strMessage = strMessage.Substring(0, 4000)
        Dim strServer As String = "127.0.0.1"
        WriteByte(&HAA)
        WriteUInt16(CUShort(4 + 1 + 1 + 2 + strMessage.Length * 2 + 1 + strServer.Length * 2 + 1 + 4))
        WriteInt32(intNumber)
        WriteByte(1)
        WriteByte(16)
        WriteUsVarChar(strMessage)
        WriteBVarChar(strServer)
        WriteBVarChar("")
        WriteInt32(1)
    End Sub

    Public Sub ColumnMetadata(lstColumns As List(Of ResultColumn))
        WriteByte(&H81)
        WriteUInt16(CUShort(lstColumns.Count))
        For Each rc In lstColumns
            ' Every column except rowversion is flagged nullable, and none is flagged as identity,
            ' whatever the table declares. SQL Server reports each column's real flags.
            WriteInt32(If(rc.Type = SqlType.Timestamp, &H50, 0))
            WriteUInt16(If(rc.Type = SqlType.Timestamp, CUShort(&H0), CUShort(&H9)))
            Select Case rc.Type
                Case SqlType.Int : WriteByte(&H26) : WriteByte(4)
                Case SqlType.BigInt : WriteByte(&H26) : WriteByte(8)
                Case SqlType.SmallInt : WriteByte(&H26) : WriteByte(2)
                Case SqlType.TinyInt : WriteByte(&H26) : WriteByte(1)
                Case SqlType.Bit : WriteByte(&H68) : WriteByte(1)
                Case SqlType.Real : WriteByte(&H6D) : WriteByte(4)
                Case SqlType.Float : WriteByte(&H6D) : WriteByte(8)
                ' decimal columns always describe precision 38 with a 17-byte length, and
                ' datetime2 columns always describe scale 7, whatever the column was declared
                ' with. SQL Server sends the declared precision and scale.
                Case SqlType.Decimal : WriteByte(&H6C) : WriteByte(17) : WriteByte(38) : WriteByte(CByte(rc.Scale))
                Case SqlType.NVarChar
                    ' nvarchar and varbinary columns that are not long always announce 8000 bytes,
                    ' where SQL Server announces the column's declared maximum length.
                    WriteByte(&HE7) : WriteUInt16(If(rc.IsLong, CUShort(&HFFFF), CUShort(8000))) : WriteBytes(TdsSession.Collation)
                Case SqlType.DateTime2 : WriteByte(&H2A) : WriteByte(7)
                Case SqlType.Guid : WriteByte(&H24) : WriteByte(16)
                Case SqlType.Timestamp : WriteByte(&HAD) : WriteUInt16(8)
                Case SqlType.VarBinary : WriteByte(&HA5) : WriteUInt16(If(rc.IsLong, CUShort(&HFFFF), CUShort(8000)))
            End Select
            WriteBVarChar(rc.Name)
        Next
    End Sub

    Public Sub Row(lstColumns As List(Of ResultColumn), aobjRow As Object())
        WriteByte(&HD1)
        For i As Integer = 0 To lstColumns.Count - 1
            Dim rc As ResultColumn = lstColumns(i)
            Dim v As Object = aobjRow(i)
            Select Case rc.Type
                Case SqlType.Int, SqlType.BigInt, SqlType.SmallInt, SqlType.TinyInt, SqlType.Bit, SqlType.Real, SqlType.Float, SqlType.DateTime2, SqlType.Guid, SqlType.Decimal
                    If v Is Nothing Then
                        WriteByte(0)
                        Continue For
                    End If
            End Select
            Select Case rc.Type
                Case SqlType.Int : WriteByte(4) : WriteInt32(CInt(v))
                Case SqlType.BigInt : WriteByte(8) : WriteInt64(CLng(v))
                Case SqlType.SmallInt : WriteByte(2) : WriteBytes(BitConverter.GetBytes(CShort(v)))
                Case SqlType.TinyInt : WriteByte(1) : WriteByte(CByte(v))
                Case SqlType.Bit : WriteByte(1) : WriteByte(If(CBool(v), CByte(1), CByte(0)))
                Case SqlType.Real : WriteByte(4) : WriteBytes(BitConverter.GetBytes(CSng(v)))
                Case SqlType.Float : WriteByte(8) : WriteBytes(BitConverter.GetBytes(CDbl(v)))
                Case SqlType.Decimal
                    Dim decValue As Decimal = CDec(v)
                    Dim biValue As BigInteger = New BigInteger(Decimal.Truncate(Math.Abs(decValue) * CDec(Math.Pow(10, rc.Scale))))
                    Dim abytMagnitude As Byte() = biValue.ToByteArray()
                    Dim abyt16(15) As Byte
                    Buffer.BlockCopy(abytMagnitude, 0, abyt16, 0, Math.Min(16, abytMagnitude.Length))
                    WriteByte(17) : WriteByte(If(decValue < 0, CByte(0), CByte(1))) : WriteBytes(abyt16)
                Case SqlType.DateTime2
                    Dim dtValue As DateTime = CDate(v)
                    Dim lngTime As Long = dtValue.TimeOfDay.Ticks
                    Dim intDays As Integer = CInt(dtValue.Date.Ticks \ TimeSpan.TicksPerDay)
                    WriteByte(8)
                    For intByte As Integer = 0 To 4
                        WriteByte(CByte((lngTime >> (8 * intByte)) And &HFF))
                    Next
                    WriteByte(CByte(intDays And &HFF)) : WriteByte(CByte((intDays >> 8) And &HFF)) : WriteByte(CByte((intDays >> 16) And &HFF))
                Case SqlType.Guid : WriteByte(16) : WriteBytes(CType(v, Guid).ToByteArray())
                Case SqlType.NVarChar
                    WriteVariable(If(v Is Nothing, Nothing, Encoding.Unicode.GetBytes(CStr(v))), rc.IsLong)
                Case SqlType.Timestamp, SqlType.VarBinary
                    WriteVariable(CType(v, Byte()), rc.IsLong)
            End Select
        Next
    End Sub

    Private Sub WriteVariable(abytData As Byte(), blnPlp As Boolean)
        If blnPlp Then
            If abytData Is Nothing Then
                WriteInt64(-1)
            Else
                WriteInt64(abytData.Length)
                If abytData.Length > 0 Then
                    WriteInt32(abytData.Length)
                    WriteBytes(abytData)
                End If
                WriteInt32(0)
            End If
        ElseIf abytData Is Nothing Then
            WriteUInt16(&HFFFF)
        Else
            WriteUInt16(CUShort(abytData.Length))
            WriteBytes(abytData)
        End If
    End Sub
End Class
