' Builds byte payloads for reader commands and hands them to WriteCommand or Write15693Command,
' then turns each reply into a status code and out values. SendPacket, at the end, frames and
' writes a raw packet. Each function returns 0 on success. The negative codes used here are -1
' when ModeCheck fails or a command is refused during polling, -4 when reply bytes do not match
' what was expected, -102 for a reply too short, -3 with no connection, and -11 when an exception
' is caught. Polling starts call StartAsyncRecieve only after a 0 status, and polling stops call
' StopAsyncRecieve first, because SendPacket rejects every command except &H4E while m_AsyncAlive
' is set. Most settings commands go out under &H4E for writes or &H4F for reads, and are told
' apart by a first payload byte from &HE0 to &HE4.
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO.Ports
Imports System.IO

Partial Public Class ASI4API
    Implements IDisposable

#Region "Type definition"

#Region "Const fields"

#End Region

#End Region


#Region "Private Field"

#End Region

    ''' <summary>
    ''' Sends subcommand &amp;HF0, optionally followed by a read limit, under command &amp;H78. When
    ''' the reply echoes &amp;HF0 at byte 4 with 2 at byte 3, byte 5 is copied into uidCount; on any
    ''' failure uidCount is left untouched.
    ''' </summary>
    Public Function Inventory2(ByRef uidCount As Byte, _
                               Optional ByVal unitAddress As Int32 = 0, _
                               Optional ByVal ReadLimit As Byte = 0) As Int32
        ' Starts at -11 so that an exception swallowed by the empty Catch still yields a failure
        ' code rather than 0.
        Dim ret As Int32 = -11
        Try
            Dim result As Byte() = Nothing

            If Not ModeCheck(RWFunctionMode.COMMAND) Then
                Return -1
            End If

            ' The array always holds two bytes, but len decides how many are sent. ReadLimit 0
            ' sends only &HF0, while ReadLimit 5 sends &HF0 &H05.
            Dim bytCommand As Byte() = New Byte() {&HF0S, ReadLimit}
            Dim len As Integer = 0
            If ReadLimit = 0 Then
                len = 1
            Else
                len = 2
            End If

            ' Addresses outside 0 to 126 are replaced by 0, so 127 or -1 both go to unit 0 instead
            ' of failing.
            If unitAddress < 0 Or unitAddress > 126 Then
                unitAddress = 0
            End If

            ' Synchronous send with the inventory timeout; on a 0 status, result holds the reply
            ' indexed below.
            ret = WriteCommand(&H78, _
                               bytCommand, _
                               len, _
                               result, _
                               SyncType.SYNC, _
                               RESPONSE_TIMEOUT_INVENTORY2, _
                               unitAddress, _
                               True, _
                               0)
            If ret = 0 Then
                ' Both checks must pass; a wrong echo at byte 4 or a wrong value at byte 3 turns
                ' the success into -4.
                If result(4) = &HF0S AndAlso result(3) = &H2S Then
                    uidCount = result(5)
                Else
                    ret = -4
                End If
            End If
        Catch ex As Exception
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Same exchange as Inventory2 with subcommand &amp;HF1 and no read limit. There is no Try
    ''' block and no unit address range check, so an exception from WriteCommand or from indexing
    ''' the reply reaches the caller instead of becoming -11.
    ''' </summary>
    Public Function Inventory2Async(ByRef uidCount As Byte, _
                                    Optional ByVal unitAddress As Int32 = 0) As Int32
        If Not ModeCheck(RWFunctionMode.COMMAND) Then
            Return -1
        End If

        Dim result As Byte() = Nothing
        Dim bytCommand As Byte() = New Byte() {&HF1S}

        Dim ret As Int32 = WriteCommand(&H78, _
                            bytCommand, _
                            bytCommand.Length, _
                            result, _
                            SyncType.SYNC, _
                            RESPONSE_TIMEOUT_INVENTORY2, _
                            unitAddress, _
                            True, _
                            0)

        If ret = 0 Then
            ' On a 0 status the reply must echo &HF1 at byte 4 and carry 2 at byte 3; byte 5 then
            ' becomes uidCount.
            If result(4) = &HF1S AndAlso result(3) = &H2S Then
                uidCount = result(5)
            Else
                ret = -4
            End If
        End If
        Return ret
    End Function
    'Single Block Read
    Public Function ReadSingleBlock(ByVal blockNum As Byte, _
                         ByRef readBuffer() As Byte, _
                         Optional ByVal uid As Long = 0, _
                         Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                         Optional ByVal unitAddress As Int32 = 0) As Int32
        ' Two-byte payload of &H20 and the block number. readBuffer is handed to Write15693Command
        ' as the reply buffer, and uid and optionFlag go along unchanged.
        Dim bytCommand As Byte() = {&H20S, blockNum}
        Return Write15693Command(bytCommand, bytCommand.Length, readBuffer, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
    End Function
    'Single Block Write
    Public Function WriteSingleBlock(ByVal blockNum As Byte, _
                         ByVal buffer As Byte(), _
                         ByVal count As Int32, _
                         Optional ByVal uid As Long = 0, _
                         Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                         Optional ByVal unitAddress As Int32 = 0) As Int32
        Dim result As Byte() = Nothing
        ' The payload is assembled in a MemoryStream because its length depends on count.
        ' GetBuffer can return more bytes than were written, so the length passed on is
        ' stream.Position.
        Using stream As New System.IO.MemoryStream()
            Using writer As New System.IO.BinaryWriter(stream)
                writer.Write(CByte(&H21S)) 'Write Single Block
                writer.Write(blockNum) 'blocknumber
                ' Copies exactly count bytes. A count larger than buffer allows makes BinaryWriter
                ' throw, and that exception is not caught here.
                writer.Write(buffer, 0, count)

                ' Example: blockNum 3 with count 4 gives &H21 &H03 followed by the four data
                ' bytes, with Position 6. The reply lands in a local, so only the status code
                ' reaches the caller.
                Return Write15693Command(stream.GetBuffer(), CInt(stream.Position), result, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
            End Using
        End Using
    End Function
    'Lock Block
    Public Function LockBlock(ByVal blockNum As Byte, _
                             Optional ByVal uid As Long = 0, _
                             Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                             Optional ByVal unitAddress As Int32 = 0) As Int32
        ' As with the other write-style block commands, the reply lands in a local and only the
        ' status is returned.
        Dim result As Byte() = Nothing
        Dim bytCommand As Byte() = {&H22S, blockNum}
        Return Write15693Command(bytCommand, bytCommand.Length, result, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
    End Function
    'Multi Block Read
    Public Function ReadMultiBlock(ByVal blockNum As Byte, _
                       ByVal count As Byte, _
                       ByRef readBuffer() As Byte, _
                       Optional ByVal uid As Long = 0, _
                       Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                       Optional ByVal unitAddress As Int32 = 0) As Int32
        ' Three-byte payload: &H23, the first block, then count exactly as given. The raw reply
        ' goes to readBuffer.
        Dim bytCommand As Byte() = {&H23S, blockNum, count}
        Return Write15693Command(bytCommand, bytCommand.Length, readBuffer, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
    End Function
    'Write AFI
    Public Function WriteAFI(ByVal afiValue As Byte, _
                             Optional ByVal uid As Long = 0, _
                             Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                             Optional ByVal unitAddress As Int32 = 0) As Int32
        Dim result As Byte() = Nothing
        ' Two-byte payload: &H27 plus the new value.
        Dim bytCommand As Byte() = {&H27S, afiValue}
        Return Write15693Command(bytCommand, bytCommand.Length, result, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
    End Function
    'Lock AFI
    Public Function LockAFI(Optional ByVal uid As Long = 0, _
                             Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                             Optional ByVal unitAddress As Int32 = 0) As Int32
        Dim result As Byte() = Nothing
        ' Single-byte payload; which tag is addressed depends only on uid and optionFlag.
        Dim bytCommand As Byte() = {&H28S}
        Return Write15693Command(bytCommand, bytCommand.Length, result, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
    End Function
    'Write DSFID
    Public Function WriteDSFID(ByVal dsfidValue As Byte, _
                         Optional ByVal uid As Long = 0, _
                         Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                         Optional ByVal unitAddress As Int32 = 0) As Int32
        Dim result As Byte() = Nothing
        ' Two-byte payload: &H29 plus the new value.
        Dim bytCommand As Byte() = {&H29S, dsfidValue}
        Return Write15693Command(bytCommand, bytCommand.Length, result, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
    End Function
    'Lock DSFID
    Public Function LockDSFID(Optional ByVal uid As Long = 0, _
                        Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                         Optional ByVal unitAddress As Int32 = 0) As Int32
        Dim result As Byte() = Nothing
        ' Single-byte payload, the same shape as LockAFI.
        Dim bytCommand As Byte() = {&H2AS}
        Return Write15693Command(bytCommand, bytCommand.Length, result, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
    End Function
    'Get System Info
    Public Function GetSystemInfo(ByRef systemInfo As SystemInfo, _
                        Optional ByVal uid As Long = 0, _
                        Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                        Optional ByVal unitAddress As Int32 = 0) As Int32
        Dim result As Byte() = Nothing
        Dim bytCommand As Byte() = {&H2BS}
        ' The reply is parsed only when the status is 0. On failure, systemInfo keeps whatever the
        ' caller passed in.
        Dim ret As Int32 = Write15693Command(bytCommand, bytCommand.Length, result, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
        If ret = 0 Then
            ' Command Response Data
            '   Inventory Flag         1byte
            '   Tag UID                8bytes
            '   DSFID                  1byte (option)
            '   AFI                    1byte (option)
            '   Memory Size            2byte (option)
            '   IC Info                1byte (option)
            ' Inventory Flag
            '   B0:DSFID, B1:AFI, B2:Memory Size, B3:IC Info, B4-7:Reserve     

            systemInfo.Flag = result(0)
            ' The UID is read from the bytes that follow the flag byte at offset 0.
            systemInfo.Uid = GetUid(result, 1)
            ' 9 is one flag byte plus eight UID bytes. From there pos walks over the optional
            ' fields in a fixed order and moves only past fields whose flag bit is set.
            Dim pos As Integer = 9
            ' The test relies on a nonzero And result converting to True. Example: flag &H0C skips
            ' DSFID and AFI, reads memory size from bytes 9 and 10, and reads IC info from byte
            ' 11.
            If systemInfo.Flag And &H1 Then
                systemInfo.Dsfid = result(pos)
                pos = pos + 1
            End If
            If systemInfo.Flag And &H2 Then
                systemInfo.Afi = result(pos)
                pos = pos + 1
            End If
            If systemInfo.Flag And &H4 Then
                ' Both stored values are one more than their raw bytes. The byte plus the Integer
                ' 1 is computed as Integer, so a raw 255 gives 256 without overflow. Example:
                ' bytes &H1B &H03 give 28 blocks of 4 bytes, and only the low five bits of the
                ' second byte count.
                systemInfo.BlockCount = result(pos) + 1
                systemInfo.BlockSize = (result(pos + 1) And &H1F) + 1
                pos = pos + 2
            End If
            If systemInfo.Flag And &H8 Then
                ' This is the last field, so pos is not advanced.
                systemInfo.ICInfo = result(pos)
            End If
        End If
        Return ret
    End Function
    'Get Multi Block Security Status
    Public Function GetMBlockSecSt(ByVal blockNum As Byte, _
                        ByVal blockCount As Byte, _
                        ByRef readBuffer() As Byte, _
                        Optional ByVal uid As Long = 0, _
                        Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                        Optional ByVal unitAddress As Int32 = 0) As Int32
        ' Three-byte payload: &H2C, the first block and the block count. The raw reply goes to
        ' readBuffer without parsing.
        Dim bytCommand As Byte() = {&H2CS, blockNum, blockCount}
        Return Write15693Command(bytCommand, bytCommand.Length, readBuffer, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
    End Function
    'Write Bytes
    Public Function WriteBytes(ByVal blockNum As Byte, _
                         ByVal buffer As Byte(), _
                         ByVal count As Byte, _
                         Optional ByVal uid As Long = 0, _
                         Optional ByVal optionFlag As OptionFlag = OptionFlag.OPTION_DISABLE, _
                         Optional ByVal unitAddress As Int32 = 0) As Int32
        Dim result As Byte() = Nothing
        ' The payload is &HA1, the block number, a count byte, then count data bytes. Because
        ' count is a Byte, at most 255 data bytes fit. The send uses RESPONSE_TIMEOUT_WRITEBYTES
        ' instead of the default timeout.
        Using stream As New System.IO.MemoryStream()
            Using writer As New System.IO.BinaryWriter(stream)
                writer.Write(CByte(&HA1S)) 'Write Byte
                writer.Write(blockNum) 'blocknumber
                writer.Write(count)
                writer.Write(buffer, 0, count)

                Return Write15693Command(stream.GetBuffer(), CInt(stream.Position), result, uid, optionFlag, SyncType.SYNC, RESPONSE_TIMEOUT_WRITEBYTES, unitAddress)
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Change Function Mode setting Tag Mode
    ''' </summary>
    ''' <returns>If style is normal,return value zero.</returns>
    Public Function SetTagMode(ByVal tagMode As TagMode, _
        Optional ByVal unitAddress As Int32 = 0) As Int32
        ' Unlike the command functions, this one requires TAGMODE; any other mode returns -1
        ' without sending.
        If Not ModeCheck(RWFunctionMode.TAGMODE) Then
            Return -1
        End If

        Dim result As Byte() = Nothing
        ' The enum value is narrowed to a single byte, which is the whole payload.
        Dim bytCommand As Byte() = {CByte(tagMode)}

        Dim ret As Int32 = WriteCommand(&H70, _
                            bytCommand, _
                            bytCommand.Length, _
                            result, _
                            SyncType.SYNC, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            unitAddress, _
                            True, _
                            0)

        If ret = 0 Then
            ' Success needs the value 1 at reply byte 3; anything else becomes -4.
            If result(3) <> 1 Then
                ret = -4
            End If
        End If
        Return ret
    End Function

    'Running at selection "AMI4KMG/Specification"?????? - Bad spec
    'ex 100 =>10*100 = 1000ms
    Public Function InventoryAndFeliCaPolling(ByVal interval As Int32, _
                                    Optional ByVal unitAddress As Int32 = 0) As Int32
        ' Requires INVENTORY2 mode.
        If Not ModeCheck(RWFunctionMode.INVENTORY2) Then
            Return -1
        End If

        Dim result As Byte() = Nothing
        Using stream As New System.IO.MemoryStream()
            Using writer As New System.IO.BinaryWriter(stream)
                ' The interval goes out big-endian in two bytes. >> binds tighter than And, so
                ' 1000 is sent as &H03 &HE8, and bits above the low 16 are dropped.
                writer.Write(CByte(interval >> 8 And &HFFS))
                writer.Write(CByte(interval And &HFFS))

                Dim ret As Int32
                ' A positive interval starts polling; zero or a negative value stops it.
                If interval > 0 Then
                    ' BytesPollingStart is appended as a whole array after the two interval bytes.
                    writer.Write(BytesPollingStart)
                    ret = WriteCommand(&H71, _
                                       stream.GetBuffer(), _
                                             CInt(stream.Position), _
                                             result, _
                                             SyncType.ASYNC, _
                                             RESPONSE_TIMEOUT_ASYNC, _
                                             unitAddress, _
                                             False, _
                                             0)

                    ' 成功扱い
                    If ret = 0 AndAlso result IsNot Nothing Then
                        ' For this asynchronous send, success means a 0 status with no reply data.
                        ' A reply that does arrive is treated as unexpected and gives -4, which
                        ' also keeps the receive loop from starting.
                        ret = -4
                    End If
                    ' The tags found are reported while polling runs, so they are received now.
                    If ret = 0 Then StartAsyncRecieve()
                Else
                    ' Commands other than &H4E are sent only with the receive stopped.
                    If m_AsyncAlive Then StopAsyncRecieve()
                    ' The stop payload is the two interval bytes followed by BytesPollingStop. It
                    ' is sent synchronously so the reply can be checked.
                    writer.Write(BytesPollingStop)
                    ret = WriteCommand(&H71, _
                                       stream.GetBuffer(), _
                                       CInt(stream.Position), _
                                       result, _
                                       SyncType.SYNC, _
                                       RESPONSE_TIMEOUT_DEFAULT, _
                                       unitAddress, _
                                       True, _
                                       0)
                    If ret = 0 Then
                        ' The stop is confirmed only by 0 at reply byte 3.
                        If result(3) <> 0 Then
                            ret = -4
                        End If
                    End If
                End If
                Return ret
            End Using
        End Using
    End Function

    Public Function FeliCaPolling(ByVal interval As Int32, _
                                    Optional ByVal detectNum As Int32 = -1, _
                                    Optional ByVal unitAddress As Int32 = 0, _
                                    Optional ByVal timeOut As Int32 = RESPONSE_TIMEOUT_DEFAULT) As Int32
        ' Requires FELICA mode.
        If Not ModeCheck(RWFunctionMode.FELICA) Then
            Return -1
        End If

        Dim result As Byte() = Nothing
        Dim syncMode As SyncType = SyncType.ASYNC
        Dim adjustedNum As Byte

        ' detectNum -1 and 0 both map to &H01. Other values use the magnitude shifted left by
        ' five, so 3 gives &H60 and -3 gives the same. A magnitude above 7 exceeds 255, and CByte
        ' then throws OverflowException, which is not caught.
        If detectNum = -1 Then '-1=無制限/restriction=none
            adjustedNum = &H1S
        ElseIf detectNum = 0 Then  '0=指定数不能/Designation number impossibility
            adjustedNum = &H1S
        Else
            adjustedNum = CByte(Math.Abs(detectNum) << 5)
        End If

        Using stream As New System.IO.MemoryStream()
            Using writer As New System.IO.BinaryWriter(stream)
                writer.Write(CByte(interval >> 8 And &HFFS))
                writer.Write(CByte(interval And &HFFS))

                Dim ret As Int32
                If interval > 0 Then
                    writer.Write(adjustedNum)
                    writer.Write(BytesPollingStart)
                    ' Leaving timeOut at its default keeps the ASYNC send with
                    ' RESPONSE_TIMEOUT_ASYNC. Any other timeout makes the start command
                    ' synchronous with that timeout.
                    If timeOut = RESPONSE_TIMEOUT_DEFAULT Then
                        timeOut = RESPONSE_TIMEOUT_ASYNC
                    Else
                        syncMode = SyncType.SYNC
                    End If
                    ' The start payload is the two interval bytes, the detect-count byte, then
                    ' BytesPollingStart.
                    ret = WriteCommand(&H72, _
                                       stream.GetBuffer(), _
                                       CInt(stream.Position), _
                                       result, _
                                       syncMode, _
                                       timeOut, _
                                       unitAddress, _
                                       False, _
                                       0)

                    ' 成功扱い
                    If ret = 0 AndAlso result IsNot Nothing Then
                        ' Same rule as the combined polling start: reply data turns status 0 into
                        ' -4, and the async receive starts only on 0.
                        ret = -4
                    End If
                    ' The cards found are reported while polling runs, so they are received now.
                    If ret = 0 Then StartAsyncRecieve()
                Else
                    ' StopAsyncRecieve must come first, since SendPacket refuses &H72 with -1
                    ' while m_AsyncAlive is set.
                    If m_AsyncAlive Then StopAsyncRecieve()
                    ' A zero detect-count byte keeps the stop payload laid out like the start
                    ' payload: interval, count, then the stop bytes.
                    writer.Write(CByte(&H0S))
                    writer.Write(BytesPollingStop)
                    ret = WriteCommand(&H72, _
                                       stream.GetBuffer(), _
                                       CInt(stream.Position), _
                                       result, _
                                       SyncType.SYNC, _
                                       RESPONSE_TIMEOUT_DEFAULT, _
                                       unitAddress, _
                                       True, _
                                       0)
                    If ret = 0 Then
                        ' The stop is confirmed only by 0 at reply byte 3.
                        If result(3) <> 0 Then
                            ret = -4
                        End If
                    End If
                End If

                Return ret
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Wraps caller data for command &amp;H73: retryInterval as two big-endian bytes, a length
    ''' byte, then the data. readBuffer receives the converted reply and is left unchanged on
    ''' failure.
    ''' </summary>
    Public Function FeliCaCommand(ByVal retryInterval As Integer, _
                                ByVal buffer As Byte(), _
                                ByVal count As Integer, _
                                ByRef readBuffer() As Byte, _
                                Optional ByVal unitAddress As Int32 = 0) As Int32
        If Not ModeCheck(RWFunctionMode.FELICA) Then
            Return -1
        End If

        Dim result As Byte() = Nothing

        Dim ret As Int32
        Using stream As New System.IO.MemoryStream()
            Using writer As New System.IO.BinaryWriter(stream)
                writer.Write(CByte(retryInterval >> 8 And &HFFS))
                writer.Write(CByte(retryInterval And &HFFS))
                ' The length byte is count + 1, so count 5 sends &H06. A count of 255 or more
                ' makes CByte throw.
                writer.Write(CByte(count + 1))
                writer.Write(buffer, 0, count)
                ' The timeout is ten times retryInterval unless RESPONSE_TIMEOUT_FELICA is larger.
                ' For example, retryInterval 500 gives 5000 when that exceeds the FeliCa constant.
                ret = WriteCommand(&H73, _
                                   stream.GetBuffer(), _
                                   CInt(stream.Position), _
                                   result, _
                                   SyncType.SYNC, _
                                   Math.Max(retryInterval * 10, RESPONSE_TIMEOUT_FELICA), _
                                   unitAddress, _
                                   True, _
                                   0)
            End Using
        End Using

        If ret = 0 Then
            ' The reply passes through ResponseData with offset 0 before it reaches the caller.
            readBuffer = ResponseData(result, 0)
        End If

        Return ret
    End Function

    Public Function MobileFeliCaCommand(ByVal retryInterval As Integer, _
                        ByVal command As Byte, _
                        ByVal buffer As Byte(), _
                        ByVal count As Integer, _
                        ByRef readBuffer() As Byte, _
                        Optional ByVal unitAddress As Int32 = 0, _
                        Optional ByVal timeOut As Int32 = RESPONSE_TIMEOUT_DEFAULT) As Int32
        ' Requires FELICA mode.
        If Not ModeCheck(RWFunctionMode.FELICA) Then
            Return -1
        End If

        Dim ret As Int32
        Dim result As Byte() = Nothing
        Using stream As New System.IO.MemoryStream()
            Using writer As New System.IO.BinaryWriter(stream)
                writer.Write(CByte(retryInterval >> 8 And &HFFS))
                writer.Write(CByte(retryInterval And &HFFS))
                ' The header is retryInterval as two big-endian bytes, a length byte of count + 2,
                ' then the command byte. For example, count 10 gives length &H0C.
                writer.Write(CByte(count + 2))
                writer.Write(command)

                writer.Write(buffer, 0, count)

                ' The complete payload is split into pieces of at most COMMAND_DATA_MAXSIZE bytes,
                ' each sent in order as its own &H74 command. A payload of twice that size plus 10
                ' makes three sends, the last carrying 10 bytes.
                For i As Integer = 0 To CInt(stream.Position - 1) Step COMMAND_DATA_MAXSIZE
                    ' VB array bounds are inclusive, so sendBuff has COMMAND_DATA_MAXSIZE + 1
                    ' elements; only sendDataLength of them are sent.
                    Dim sendBuff(COMMAND_DATA_MAXSIZE) As Byte
                    Dim sendDataLength As Long = Math.Min(CLng(COMMAND_DATA_MAXSIZE), stream.Position - i)
                    If sendDataLength > 0 Then
                        Array.Copy(stream.GetBuffer(), CLng(i), sendBuff, 0L, sendDataLength)
                        ' The default is replaced once, and later pieces reuse the already
                        ' substituted RESPONSE_TIMEOUT_FELICA.
                        If timeOut = RESPONSE_TIMEOUT_DEFAULT Then
                            timeOut = RESPONSE_TIMEOUT_FELICA
                        End If
                        ret = WriteCommand(&H74, _
                                           sendBuff, _
                                           CInt(sendDataLength), _
                                           result, _
                                           SyncType.SYNC, _
                                           timeOut, _
                                           unitAddress, _
                                           True, _
                                           0)
                        ' The first failed piece ends the call with its code, and later pieces are
                        ' not sent.
                        If ret <> 0 Then
                            Return ret
                        End If
                    End If
                Next
            End Using
        End Using

        If ret = 0 Then
            ' Only the reply to the last piece is kept, since each send overwrites result.
            readBuffer = ResponseData(result, 0)
        End If

        Return ret
    End Function


    ''' <summary>
    ''' Sends subcommand &amp;HB0 through MobileFeliCaCommand. The payload is the 8-byte IDm, a
    ''' length byte, the data and a 16-bit checksum. The reply data goes to a local, so only the
    ''' status is returned.
    ''' </summary>
    Public Function MobileFeliCaPush(ByVal IDm As Long, _
                    ByVal buffer As Byte(), _
                    ByVal count As Integer, _
                    Optional ByVal cycleTime As Integer = 500, _
                    Optional ByVal unitAddress As Int32 = 0, _
                    Optional ByVal timeOut As Int32 = RESPONSE_TIMEOUT_DEFAULT) As Int32
        Dim checkSum As Integer = 0

        Dim result As Byte() = Nothing

        'Check Sum=後続データ（Subcommand + Length + Data）の補数和（下位2バイトのみ）
        'Check Sum =Subcommand+Length+Data's complement sum (only 2 bytes of lower grade)
        For i As Integer = 0 To count - 1
            ' Only the count bytes of buffer enter the sum, each subtracted from 0, so the result
            ' is the negated sum. Example: data 01 02 03 gives -6, whose low 16 bits are &HFFFA.
            checkSum = checkSum - buffer(i)
        Next
        Using stream As New System.IO.MemoryStream()
            Using writer As New System.IO.BinaryWriter(stream)
                ' BinaryWriter writes the Long as eight bytes, least significant first.
                writer.Write(IDm)
                ' The length byte is count + 2, and CByte throws if count exceeds 253.
                writer.Write(CByte(count + 2))
                writer.Write(buffer, 0, count)
                ' Masking before the shift keeps a negative checkSum in byte range. Continuing the
                ' example, -6 gives &HFF then &HFA, high byte first.
                writer.Write(CByte((checkSum And &HFF00) >> 8))
                writer.Write(CByte(checkSum And &HFF))

                ' cycleTime becomes MobileFeliCaCommand's retryInterval, so it fills the two
                ' interval bytes of the header and sets the timeout floor there.
                Return MobileFeliCaCommand(cycleTime, _
                                            &HB0S, _
                                            stream.GetBuffer(), _
                                            CInt(stream.Position), _
                                            result, _
                                            unitAddress, _
                                             timeOut)
            End Using
        End Using
    End Function

    Public Function MobileFeliCaActive2(ByVal IDm As Long, _
                        Optional ByVal cycleTime As Integer = 500, _
                        Optional ByVal unitAddress As Int32 = 0, _
                        Optional ByVal timeOut As Int32 = RESPONSE_TIMEOUT_DEFAULT) As Int32
        Dim result As Byte() = Nothing
        Using stream As New System.IO.MemoryStream()
            Using writer As New System.IO.BinaryWriter(stream)
                ' The payload is the 8-byte IDm, least significant byte first, followed by a zero
                ' length byte and no data.
                writer.Write(IDm)
                writer.Write(CByte(&H0S)) 'Length= 0

                ' Subcommand &HA4. As with MobileFeliCaPush, only the status code is returned.
                Return MobileFeliCaCommand(cycleTime, _
                                           &HA4S, _
                                           stream.GetBuffer(), _
                                           CInt(stream.Position), _
                                           result, _
                                           unitAddress, _
                                             timeOut)
            End Using
        End Using
    End Function
    '20100 added 
    Public Sub SelectAntennaForAMI2010(ByVal ch As AntennaCh)
        ' NULL文字で初期化する。
        Dim value1 As Byte = 0

        ' value1 is passed to IOControl with GetIOValue before the mask below is applied to it.
        IOControl(IOMode.GetIOValue, value1, 0)

        ' IO制御コマンドに対するレスポンスには、
        ' 本機の入力IOに設定される値を返す。
        ' (XXXX XXXX)
        '   b0:Input IO0(SW1) 0：ON 1:OFF 
        '   b1:Input IO1(SW2) 0：ON 1:OFF 
        '   b2~b3:Output IO0,1(ANT_Sel0,1) ON write
        '   b4~b5:Output IO4,5(ANT_Sel2,3) ON always output
        Dim antenna_Port As Byte

        ' &HF3 clears bits 2 and 3 and keeps every other bit. Example: &H0F becomes &H03.
        value1 = value1 And &HF3S

        ' Ch1 leaves both bits clear, Ch2 sets bit 3, Ch3 sets bit 2 and Ch4 sets both. Continuing
        ' the example, Ch2 turns &H03 into &H0B. Any other channel falls through with both bits
        ' clear, the same as Ch1.
        Select Case ch
            Case AntennaCh.Ch1
                antenna_Port = &H0S

                value1 = value1 Or antenna_Port

            Case AntennaCh.Ch2
                antenna_Port = &H8S

                value1 = value1 Or antenna_Port

            Case AntennaCh.Ch3
                antenna_Port = &H4S

                value1 = value1 Or antenna_Port

            Case AntennaCh.Ch4
                antenna_Port = &HCS

                value1 = value1 Or antenna_Port

        End Select

        ' The merged value is written back with SetIOValue, so bits outside 2 and 3 keep the value
        ' they had in value1.
        IOControl(IOMode.SetIOValue, value1, 0)

    End Sub


    ' copy 20110712 from hall
    Public Sub SelectAntenna(ByVal ch As AntennaCh)

        ' Starts from the fixed value &H0C instead of reading the current IO state.
        Dim value1 As Byte = &HCS


        ' IO制御コマンドに対するレスポンスには、
        ' 本機の入力IOに設定される値を返す。
        ' (XXXX XXXX)
        '   b0:Input IO0(SW1) 0：ON 1:OFF 
        '   b1:Input IO1(SW2) 0：ON 1:OFF 
        '   b2~b3:Output IO0,1(ANT_Sel0,1) ON write
        '   b4~b5:Output IO4,5(ANT_Sel2,3) ON always output
        Dim antenna_Port As Byte

        ' &H0C And &HF8 is &H08, so bit 3 stays set and bits 0 to 2 are left free for the channel.
        value1 = value1 And &HF8S

        ' Results: Ch1 gives &H0C, Ch2 &H0E, Ch3 &H0D and Ch4 &H0F. Any other channel leaves &H08.
        Select Case ch
            Case AntennaCh.Ch1
                antenna_Port = &H4S

                value1 = value1 Or antenna_Port

            Case AntennaCh.Ch2
                antenna_Port = &H6S

                value1 = value1 Or antenna_Port

            Case AntennaCh.Ch3
                antenna_Port = &H5S

                value1 = value1 Or antenna_Port

            Case AntennaCh.Ch4
                antenna_Port = &H7S

                value1 = value1 Or antenna_Port

        End Select

        ' No value is read first, so bits 4 to 7 are always sent as zero.
        IOControl(IOMode.SetIOValue, value1, 0)


    End Sub

    ' copy 20111111 from hall
    Public Sub SelectAntenna2(ByVal ch As AntennaCh)

        ' 人感センサ(Bit0)取得
        Dim port As Int32 = &H4S

        ' Swich( db1 & 3)
        Select Case ch
            ' port starts at &H04. Within each group of four channels, bits 3 and 4 count from 0
            ' to 3. Bits 0 and 1 select the group: 0 for Ch1 to Ch4, 1 for Ch5 to Ch8, 2 for Ch9
            ' to Ch12 and 3 for Ch13 to Ch16. Example: Ch10 gives &H04 Or &H0A = &H0E. The largest
            ' result is &H1F, so CByte(port) cannot overflow. An unlisted channel leaves &H04.
            Case AntennaCh.Ch1
                port = port Or &H0S   ' アンテナセレクト0 (bit3=0、bit4=0 ON)
            Case AntennaCh.Ch2
                port = port Or &H8S   ' アンテナセレクト1 (bit3=1、bit4=0 ON)
            Case AntennaCh.Ch3
                port = port Or &H10S  ' アンテナセレクト2 (bit3=0、bit4=1 ON)
            Case AntennaCh.Ch4
                port = port Or &H18S  ' アンテナセレクト3 (bit3=1、bit4=1 ON)
            Case AntennaCh.Ch5
                port = port Or &H1S   ' アンテナセレクト4 (bit3=0、bit4=0 ON)
            Case AntennaCh.Ch6
                port = port Or &H9S   ' アンテナセレクト5 (bit3=1、bit4=0 ON)
            Case AntennaCh.Ch7
                port = port Or &H11S  ' アンテナセレクト6 (bit3=0、bit4=1 ON)
            Case AntennaCh.Ch8
                port = port Or &H19S  ' アンテナセレクト7 (bit3=1、bit4=1 ON)

            Case AntennaCh.Ch9
                port = port Or &H2S   ' アンテナセレクト8
            Case AntennaCh.Ch10
                port = port Or &HAS
            Case AntennaCh.Ch11
                port = port Or &H12S
            Case AntennaCh.Ch12
                port = port Or &H1AS

            Case AntennaCh.Ch13
                port = port Or &H3S
            Case AntennaCh.Ch14
                port = port Or &HBS
            Case AntennaCh.Ch15
                port = port Or &H13S
            Case AntennaCh.Ch16
                port = port Or &H1BS

        End Select

        ' Select Antenna
        IOControl(2, CByte(port), 0)

    End Sub

 

    ''' <summary>
    ''' Sends &amp;H4E with two bytes: &amp;HE0, then 1 when a_bSetDefault is True and 0 otherwise.
    ''' The status comes straight from WriteCommand and the reply is not examined. There is no
    ''' ModeCheck, and SendPacket accepts &amp;H4E even while polling runs.
    ''' </summary>
    Public Function SetSaveParam(ByVal a_bSetDefault As Boolean, _
                                 Optional ByVal unitAddress As Int32 = 0) As Int32
        Dim szDataBuff As Byte() = Nothing

        ' 初期設定及び変更後の設定値を専用エリアに書き込む事を
        ' 指示する。
        ' &E0N - 保存、
        ' &E1N - 初期設定化
        Dim SetPrm(1) As Byte
        ' wSetPrm only walks the fixed array; the length sent is the array's own length.
        Dim wSetPrm As Integer = 0
        SetPrm(wSetPrm) = CByte(&HE0S)
        wSetPrm = wSetPrm + 1
        ' IIFを使うとbyteにキャストするため文字が化ける。
        SetPrm(wSetPrm) = IIf(a_bSetDefault, 1, 0)
        wSetPrm = wSetPrm + 1

        ' SetPrm.Length is 2, because Dim SetPrm(1) declares indices 0 and 1.
        Return WriteCommand(&H4E, SetPrm, SetPrm.Length, szDataBuff, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress, True, 0)

    End Function

    ''' <summary>
    ''' Same shape as SetSaveParam, with &amp;HE1 as the first byte and a_bClearFlush deciding 1 or
    ''' 0.
    ''' </summary>
    Public Function SetInitParam(ByVal a_bClearFlush As Boolean, _
                                 Optional ByVal unitAddress As Int32 = 0) As Int32

        Dim szDataBuff As Byte() = Nothing

        ' 受信フラッシュの設定を指示する
        ' &E1N - クリア
        ' &E0N - クリアしない
        Dim SetPrm(1) As Byte
        Dim wSetPrm As Integer = 0
        SetPrm(wSetPrm) = CByte(&HE1S)
        wSetPrm = wSetPrm + 1
        ' IIFを使うとbyteにキャストするため文字が化ける。
        SetPrm(wSetPrm) = IIf(a_bClearFlush, 1, 0)
        wSetPrm = wSetPrm + 1

        ' The reply content is not examined; any 0 status counts as success.
        Return WriteCommand(&H4E, SetPrm, SetPrm.Length, szDataBuff, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress, True, 0)
    End Function

    ''' <summary>
    ''' Writes a_DataLen bytes of a_Data under &amp;H4E after the header &amp;HE2, address low byte,
    ''' address high byte and length. Example: address &amp;H0123 with two bytes gives &amp;HE2
    ''' &amp;H23 &amp;H01 &amp;H02 followed by the data.
    ''' </summary>
    Public Function SetRWParam(ByVal a_MemAddress As UInt16, ByVal a_Data As Byte(), ByVal a_DataLen As Int32, _
                               Optional ByVal unitAddress As Int32 = 0) As Int32

        Dim szDataBuff As Byte() = Nothing

        ' Sized exactly 4 + a_DataLen, so SetPrm.Length matches the bytes filled.
        Dim SetPrm(0 To (4 + a_DataLen - 1)) As Byte
        Dim wSetPrm As Integer = 0
        SetPrm(wSetPrm) = CByte(&HE2S)
        wSetPrm = wSetPrm + 1

        SetPrm(wSetPrm) = (a_MemAddress And &HFFS)
        wSetPrm = wSetPrm + 1
        SetPrm(wSetPrm) = (a_MemAddress >> 8) And &HFFS
        wSetPrm = wSetPrm + 1

        ' The implicit narrowing of the Integer to Byte throws OverflowException when a_DataLen
        ' exceeds 255.
        SetPrm(wSetPrm) = a_DataLen
        wSetPrm = wSetPrm + 1

        ' BlockCopy throws if a_Data holds fewer than a_DataLen bytes.
        System.Buffer.BlockCopy(a_Data, 0, SetPrm, wSetPrm, a_DataLen)
        wSetPrm = wSetPrm + a_DataLen

        Return WriteCommand(&H4E, SetPrm, SetPrm.Length, szDataBuff, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress, True, 0)

    End Function

    ''' <summary>
    ''' Requires COMMAND mode and sends a fixed five-byte &amp;H4E payload: &amp;HE2, &amp;H80, then
    ''' protocol, address and value.
    ''' </summary>
    Public Function SetRWParam(ByVal bProto As Byte, _
                               ByVal bAddr As Byte, ByVal bVal As Byte, _
                               Optional ByVal unitAddress As Int32 = 0) As Int32
        If Not ModeCheck(RWFunctionMode.COMMAND) Then
            Return -1
        End If


        Dim result As Byte() = Nothing
        Dim bytCommand As Byte() = New Byte() {CByte(&HE2S), CByte(&H80S), bProto, bAddr, bVal}

        Dim ret = WriteCommand(&H4E, _
                           bytCommand, _
                            bytCommand.Length, _
                            result, _
                            SyncType.SYNC, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            unitAddress, _
                            True, _
                            0)
        If ret = 0 Then
            ' The reply must carry 2 in byte 3 and &HE2 (the echo) in byte 4, otherwise -4 is returned.
            If result(4) <> &HE2S OrElse result(3) <> &H2S Then
                ret = -4
            End If
        End If
        Return ret

    End Function

    ''' <summary>
    ''' Read counterpart of the first SetRWParam, using command &amp;H4F and the four-byte header
    ''' &amp;HE2, address low, address high, length. The caller must pass a_Data already allocated
    ''' with at least a_DataLen bytes, because the method only copies into it.
    ''' </summary>
    Public Function GetRWParam(ByVal a_MemAddress As UInt16, ByRef a_Data As Byte(), ByVal a_DataLen As Int32, _
                               Optional ByVal unitAddress As Int32 = 0) As Int32

        Dim szDataBuff As Byte() = Nothing

        Dim SetPrm(3) As Byte
        Dim wSetPrm As Integer = 0
        SetPrm(wSetPrm) = CByte(&HE2S)
        wSetPrm = wSetPrm + 1

        SetPrm(wSetPrm) = (a_MemAddress And &HFFS)
        wSetPrm = wSetPrm + 1
        SetPrm(wSetPrm) = (a_MemAddress >> 8) And &HFFS
        wSetPrm = wSetPrm + 1

        ' The length goes into a single byte, so a_DataLen above 255 throws on the implicit
        ' conversion.
        SetPrm(wSetPrm) = a_DataLen
        wSetPrm = wSetPrm + 1

        Dim ret = WriteCommand(&H4F, SetPrm, SetPrm.Length, szDataBuff, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress, True, 0)

        If (ret = 0) Then
            ' The data starts at reply offset 5, and a_Data is written only on a 0 status.
            System.Buffer.BlockCopy(szDataBuff, 5, a_Data, 0, a_DataLen)
        End If

        Return ret

    End Function

    ''' <summary>
    ''' Sends command &amp;H81 and, on success, fills the out parameters from the reply according to
    ''' its type code. bytID, bytItem1 and bytItem2 must arrive allocated and large enough, because
    ''' values are copied into them, never created. Out values that the matching case does not set
    ''' keep what the caller passed.
    ''' </summary>
    Public Function Multi_Polling(ByVal bytSetICType As Byte, ByRef bytOption As Byte, ByRef bytICType As Byte, ByRef bytID As Byte(), ByRef nIDLen As Int16, ByRef bytItem1 As Byte(), ByRef nItem1Len As Int16, ByRef bytItem2 As Byte(), ByRef nItem2Len As Int16, _
                               Optional ByVal usSystemCode As UInt16 = &HFFFF, _
                               Optional ByVal bytTypeBAFI As Byte = 0, _
                               Optional ByVal byt15693AFI As Byte = 0, _
                            Optional ByVal nUnitAddress As Int32 = 0, _
                            Optional ByVal bStopRF As Boolean = True, _
                            Optional ByVal bytFeliCaSpan As Nullable(Of Byte) = Nothing, _
                            Optional ByVal bytTypeASpan As Nullable(Of Byte) = Nothing, _
                            Optional ByVal bytTypeBSpan As Nullable(Of Byte) = Nothing, _
                            Optional ByVal byt15693Span As Nullable(Of Byte) = Nothing) As Int32

        ' Thirteen bytes are declared, but only wPollingPrm of them are sent: 7 normally, and 11
        ' when all four span values are given.
        Dim PollingPrm(12) As Byte
        Dim szDataBuff As Byte() = Nothing

        Dim wPollingPrm As Integer = 0
        ' The two leading &H01 bytes are fixed here and precede the IC type.
        PollingPrm(wPollingPrm) = &H1S
        wPollingPrm = wPollingPrm + 1
        PollingPrm(wPollingPrm) = &H1S
        wPollingPrm = wPollingPrm + 1
        PollingPrm(wPollingPrm) = bytSetICType
        wPollingPrm = wPollingPrm + 1
        ' The system code goes big-endian: the default &HFFFF gives &HFF &HFF, and &H12FC gives
        ' &H12 &HFC.
        PollingPrm(wPollingPrm) = (usSystemCode >> 8) And &HFFS
        wPollingPrm = wPollingPrm + 1
        PollingPrm(wPollingPrm) = (usSystemCode) And &HFFS
        wPollingPrm = wPollingPrm + 1
        PollingPrm(wPollingPrm) = bytTypeBAFI
        wPollingPrm = wPollingPrm + 1
        PollingPrm(wPollingPrm) = byt15693AFI
        wPollingPrm = wPollingPrm + 1

        ' All four span values must be present; if any one is Nothing, none of them are sent.
        If bytFeliCaSpan.HasValue AndAlso _
        bytTypeASpan.HasValue AndAlso _
        bytTypeBSpan.HasValue AndAlso _
        byt15693Span.HasValue Then
            PollingPrm(wPollingPrm) = bytFeliCaSpan.Value
            wPollingPrm = wPollingPrm + 1
            PollingPrm(wPollingPrm) = bytTypeASpan.Value
            wPollingPrm = wPollingPrm + 1
            PollingPrm(wPollingPrm) = bytTypeBSpan.Value
            wPollingPrm = wPollingPrm + 1
            PollingPrm(wPollingPrm) = byt15693Span.Value
            wPollingPrm = wPollingPrm + 1
        End If
        Dim ret = WriteCommand(&H81, PollingPrm, wPollingPrm, szDataBuff, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, nUnitAddress, True, 0)

        If (ret = 0) Then
            ' Parsing starts at offset 5. The Select key is byte 6, the same byte later stored in
            ' bytICType, so the case equals the returned type code.
            wPollingPrm = 5
            Select Case szDataBuff(6)
                ' Type 1: option, type, an 8-byte ID, then 8 bytes into bytItem1.
                Case 1
                    ' option
                    bytOption = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1
                    ' System ID
                    bytICType = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1
                    ' IDm
                    nIDLen = 8
                    System.Buffer.BlockCopy(szDataBuff, wPollingPrm, bytID, 0, nIDLen)
                    wPollingPrm = wPollingPrm + nIDLen
                    ' 詳細情報の列挙
                    ' PMm
                    nItem1Len = 8
                    System.Buffer.BlockCopy(szDataBuff, wPollingPrm, bytItem1, 0, nItem1Len)
                    wPollingPrm = wPollingPrm + nItem1Len
                ' Type 2: option, type, 2 bytes into bytItem1, 1 byte into bytItem2, then a length
                ' byte that sets nIDLen, followed by that many ID bytes.
                Case 2
                    ' option
                    bytOption = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1
                    ' System ID
                    bytICType = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1
                    ' Reserve
                    nItem1Len = 2
                    System.Buffer.BlockCopy(szDataBuff, wPollingPrm, bytItem1, 0, nItem1Len)
                    wPollingPrm = wPollingPrm + nItem1Len

                    nItem2Len = 1
                    System.Buffer.BlockCopy(szDataBuff, wPollingPrm, bytItem2, 0, nItem2Len)
                    wPollingPrm = wPollingPrm + nItem2Len
                    ' NFCID0xLength
                    nIDLen = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1

                    ' NFCID0x
                    System.Buffer.BlockCopy(szDataBuff, wPollingPrm, bytID, 0, nIDLen)

                ' Type 3: option, type, a 12-byte ID, then a length byte for nItem1Len, followed
                ' by that many bytes into bytItem1.
                Case 3
                    ' option
                    bytOption = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1
                    ' System ID
                    bytICType = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1
                    ' UID
                    nIDLen = 12
                    System.Buffer.BlockCopy(szDataBuff, wPollingPrm, bytID, 0, nIDLen)
                    wPollingPrm = wPollingPrm + nIDLen
                    ' 詳細情報の列挙
                    ' DSFID
                    nItem1Len = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1
                    System.Buffer.BlockCopy(szDataBuff, wPollingPrm, bytItem1, 0, nItem1Len)

                ' Type 4: option, type, 1 byte into bytItem1, then an 8-byte ID. Any other type
                ' code sets no out values, yet the call still returns 0.
                Case 4
                    ' option
                    bytOption = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1
                    ' System ID
                    bytICType = szDataBuff(wPollingPrm)
                    wPollingPrm = wPollingPrm + 1
                    ' PicoPass CSN
                    nItem1Len = 1
                    System.Buffer.BlockCopy(szDataBuff, wPollingPrm, bytItem1, 0, nItem1Len)
                    wPollingPrm = wPollingPrm + nItem1Len
                    ' UID
                    nIDLen = 8
                    System.Buffer.BlockCopy(szDataBuff, wPollingPrm, bytID, 0, nIDLen)
                    wPollingPrm = wPollingPrm + nIDLen
            End Select

            ' The RF field is switched off only after a successful poll and only when bStopRF is
            ' True; SetRFPower's outcome does not change ret.
            If bStopRF Then
                SetRFPower(False, 0)
            End If
            ' Sleep(0) gives up the rest of the thread's time slice.
            System.Threading.Thread.Sleep(0)

        End If

        Return ret
    End Function


    ''' <summary>
    ''' Sends &amp;H4E with four bytes: &amp;HE3, protocol number, address and value. The array has
    ''' five slots, but the length sent is wSetPrm, which is 4.
    ''' </summary>
    Public Function SetProtocolParam(ByVal a_ProtocolNo As Byte, _
                                     ByVal a_Addr As Byte, _
                                     ByVal a_Val As Byte, _
                                     Optional ByVal unitAddress As Int32 = 0) As Int32

        Dim SetPrm(0 To 5 - 1) As Byte
        Dim wSetPrm As Integer = 0
        Dim szDataBuff As Byte() = Nothing
        SetPrm(wSetPrm) = CByte(&HE3S)
        wSetPrm = wSetPrm + 1

        SetPrm(wSetPrm) = a_ProtocolNo
        wSetPrm = wSetPrm + 1

        SetPrm(wSetPrm) = a_Addr
        wSetPrm = wSetPrm + 1

        SetPrm(wSetPrm) = a_Val
        wSetPrm = wSetPrm + 1

        Return WriteCommand(&H4E, SetPrm, wSetPrm, szDataBuff, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress, True, 0)

    End Function
    ''' <summary>
    ''' Sends the three bytes &amp;HE3, protocol number and address under &amp;H4F, then takes the
    ''' value from the reply.
    ''' </summary>
    Public Function GetProtocolParam(ByVal a_ProtocolNo As Byte, _
                                     ByVal a_Addr As Byte, ByRef a_Val As Byte, _
                                     Optional ByVal unitAddress As Int32 = 0) As Int32

        Dim SetPrm(0 To 5 - 1) As Byte
        Dim wSetPrm As Integer = 0
        Dim szDataBuff As Byte() = Nothing
        SetPrm(wSetPrm) = CByte(&HE3S)
        wSetPrm = wSetPrm + 1

        SetPrm(wSetPrm) = a_ProtocolNo
        wSetPrm = wSetPrm + 1

        SetPrm(wSetPrm) = a_Addr
        wSetPrm = wSetPrm + 1

        Dim ret = WriteCommand(&H4F, SetPrm, wSetPrm, szDataBuff, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress, True, 0)

        ' A reply shorter than 11 bytes returns -102, and a reply whose byte 6 differs from the
        ' requested address returns -4; in both cases a_Val is not touched. Otherwise byte 7
        ' becomes a_Val.
        If ret = 0 Then
            ' プロトコルパラメータ取得コマンド　レスポンス
            '   レングス   　    3バイト　固定
            '   リザーブ           1バイト
            '   プロトコル　ナンバー    　1バイト
            '   アドレス        1バイト
            '   データ　         1バイト

            If szDataBuff.Length < 11 Then
                Return -102
            ElseIf szDataBuff(6) <> a_Addr Then
                Return -4
            End If
            ' データ分類
            a_Val = szDataBuff(7)
        End If

        Return ret

    End Function

    ''' <summary>
    ''' Sends &amp;H4E with &amp;HE4 and a_Option. A failing status passes through, and an empty
    ''' reply turns a success into -102.
    ''' </summary>
    Public Function SaveProtocolParam(ByVal a_Option As Byte, _
                                      Optional ByVal unitAddress As Int32 = 0) As Int32

        ' Five slots are declared, but only the first two are sent, since wSetPrm ends at 2.
        Dim SetPrm(0 To 5 - 1) As Byte
        Dim wSetPrm As Integer = 0
        Dim szDataBuff As Byte() = Nothing
        SetPrm(wSetPrm) = CByte(&HE4S)
        wSetPrm = wSetPrm + 1

        SetPrm(wSetPrm) = a_Option
        wSetPrm = wSetPrm + 1

        Dim ret = WriteCommand(&H4E, SetPrm, wSetPrm, szDataBuff, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress, True, 0)

        If ret <> 0 Then
            Return ret
        ElseIf szDataBuff.Length < 1 Then
            Return -102
        End If

        Return ret

    End Function



    ''' <summary>
    ''' Frames and writes one packet: start byte 2, address, command, length, data, end byte 3, a
    ''' checksum byte, then 13. The checksum is the low byte of the sum of every byte before it.
    ''' Example: address 0, command &amp;H4E and data &amp;HE0 &amp;H01 give 02 00 4E 02 E0 01 03,
    ''' which sums to &amp;H136, so 36 and 0D follow, nine bytes in all.
    ''' </summary>
    Public Function SendPacket(ByVal bCmd As Byte, _
    ByVal bAddr As Byte, _
    ByVal nLength As Integer, _
    ByVal szData() As Byte) As Int32
        Try
            Dim nCount As Integer = 0
            Dim nCSSumrataCount As Integer = 0
            Dim nSum As Integer = 0
            ' Outside polling, stale input is discarded first (the serial input buffer, or
            ' TCP_Clear), so old bytes are not read as this command's reply. Without a connection
            ' the call returns -3 before building anything.
            If Not m_AsyncAlive Then
                If m_ConnectionDevice = ConnectionDevice.NONE Then
                    Return -3
                ElseIf m_ConnectionDevice = ConnectionDevice.SERIAL Then
                    Me.m_ComPort.DiscardInBuffer()
                ElseIf m_ConnectionDevice = ConnectionDevice.TCP Then
                    ' 念のため空にする。
                    Me.TCP_Clear()
                End If
            Else
                ' Pollingモード中は発行できるコマンドを制限する
                If bCmd <> &H4E Then
                    ' During polling only &H4E may be sent, and the receive loop keeps running.
                    Return -1
                End If
            End If

            System.Buffer.SetByte(m_SendBuff, m_SendBuff.Length - 1, CByte(&HFF))
            ' SOH
            m_SendBuff(nCount) = 2
            nCount = nCount + 1
            ' ADR
            m_SendBuff(nCount) = bAddr
            nCount = nCount + 1
            ' CMD
            m_SendBuff(nCount) = bCmd
            nCount = nCount + 1
            ' LEN
            m_SendBuff(nCount) = nLength
            nCount = nCount + 1
            ' DATA
            If nLength > 0 Then
                ' m_SendBuff is an instance buffer reused by every call. It must hold nLength + 7
                ' bytes, or an exception is thrown and -11 results.
                System.Buffer.BlockCopy(szData, 0, m_SendBuff, nCount, nLength)
                nCount = nCount + nLength
            End If
            ' ETX
            m_SendBuff(nCount) = 3
            nCount = nCount + 1
            ' CS
            For nCSSumrataCount = 0 To nCount - 1
                nSum = nSum + m_SendBuff(nCSSumrataCount)
            Next

            ' Only the low eight bits of the sum are kept, so 310 gives &H36.
            m_SendBuff(nCount) = nSum And &HFFS
            nCount = nCount + 1
            ' EOT
            m_SendBuff(nCount) = 13
            nCount = nCount + 1
            ' 送信
            Dim writeRet As Int32 = Me.Common_Write(m_SendBuff, 0, nCount)
            If writeRet < 0 Then
                Return writeRet
            End If
            ' Listeners receive the sent frame only after a successful write.
            Me.CallOnIOPacket(PacketType.TX_PACKET, m_SendBuff, nCount, 0)
            Return 0
        Catch
        End Try
        ' Reached only through the Catch, so any exception while framing or writing returns -11.
        Return -11
    End Function

End Class
