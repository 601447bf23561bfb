Imports System.IO
Imports System.IO.Ports
Imports System.Globalization


Partial Public Class ASI4API



    '------- Information -------


    ''' <summary>
    ''' Write command
    ''' </summary>
    ''' <param name="buffer">command data packet data buffer</param>
    ''' <param name="count">command data packet data length</param>
    ''' <param name="readBuffer">response data packet data buffer</param>
    ''' <param name="syncType">synchronous mode</param>
    ''' <param name="timeOut">Timeout</param>
    ''' <returns>0:Successful, 65:Invalid parameter, -3:Communication error,-4:Response error,-10:Response timeout</returns>
    Public Function WriteCommand(ByVal buffer As Byte(), ByVal count As Integer, ByRef readBuffer As Byte(), Optional ByVal syncType As SyncType = SyncType.SYNC, Optional ByVal timeOut As Integer = RESPONSE_TIMEOUT_DEFAULT) As Integer
        Dim recvLen As Integer = 0
        ' The send and the read both run under this one lock, so a second caller cannot read this
        ' command's reply. SyncLock throws if responseSignal is Nothing, so it must be assigned
        ' before the first call.
        SyncLock responseSignal

            responsePacket = Nothing
            ' Counts above 255 are rejected with 65 before anything is logged or sent.
            If count > 255 Then Return 65

            ' LastCommand and LastSubCommand are only updated for packets of at least 7 bytes
            ' whose second byte is below &H80.
            If count >= 7 And buffer(1) < &H80 Then
                LastCommand = buffer(2)
                LastSubCommand = buffer(4)
            End If

            Try
                ' The TX packet is reported before it is written, so the callback sees it even
                ' when the write then fails. recvLen is still 0 here.
                CallOnIOPacket(PacketType.TX_PACKET, buffer, count, recvLen)
                ' An exception from the callback or the write gives -3 with readBuffer set to
                ' Nothing.
                Common_Write(buffer, 0, count)
            Catch ex As Exception
                readBuffer = Nothing
                Return -3
            End Try


            ' While m_AsyncAlive is set, no reply is read here. The call returns 0 and leaves
            ' readBuffer as it was.
            If m_AsyncAlive Then
                Return 0
            End If

            '------- Receive data packet -------
            recvLen = RecvPacket(timeOut, 0)

            If recvLen > 0 Then
                ' ASYNC callers get their own copy, so a later receive into m_RecvBuff cannot
                ' change it. ReDim with upper bound recvLen - 1 makes the copy exactly as long as
                ' the data. SYNC callers get m_RecvBuff itself, which the next receive overwrites.
                If syncType = SyncType.ASYNC Then
                    '------- Create result data -------
                    ReDim readBuffer(recvLen - 1)
                    System.Buffer.BlockCopy(m_RecvBuff, 0, readBuffer, 0, recvLen)
                Else
                    readBuffer = m_RecvBuff
                End If


            Else

                ' A timeout is not passed on as -10. ASYNC callers get 0 and SYNC callers get
                ' SEND_BUFFER_SIZE (256); both get a Nothing buffer.
                If recvLen = -10 Then
                    If syncType = SyncType.ASYNC Then
                        readBuffer = Nothing
                        recvLen = 0
                    Else
                        readBuffer = Nothing
                        recvLen = SEND_BUFFER_SIZE
                    End If

                Else
                    ' Other negative codes from RecvPacket are returned unchanged.
                    readBuffer = Nothing
                End If

            End If
        End SyncLock

        ' The RX callback runs outside the lock. It fires for every SYNC call, but for ASYNC calls
        ' only when recvLen is nonzero, so an ASYNC timeout is not reported.
        If syncType = SyncType.SYNC Or recvLen <> 0 Then
            Dim len As Integer = 0
            If Not readBuffer Is Nothing Then len = readBuffer.Length
            CallOnIOPacket(PacketType.RX_PACKET, readBuffer, len, recvLen)
        End If

        ' A positive value is either a received length or the SYNC timeout value 256. 0 means
        ' nothing was read.
        Return recvLen
    End Function


    ''' <summary>
    ''' Write command second type for packet dividing
    ''' </summary>
    ''' <param name="cmd">command</param>
    ''' <param name="buffer">command data packet data buffer</param>
    ''' <param name="count">command data packet data length</param>
    ''' <param name="readBuffer">response data packet data buffer</param>
    ''' <param name="syncType">synchronous mode</param>
    ''' <param name="timeOut">Timeout</param>
    ''' <param name="unitAddress">Unit address</param>
    ''' <returns>0:Successful, 65:Invalid parameter, -3:Communication error,-4:Response error,-10:Response timeout</returns>
    Public Function WriteCommand(ByVal cmd As Byte, ByVal buffer As Byte(), ByVal count As Integer, ByRef readBuffer As Byte(), Optional ByVal syncType As SyncType = SyncType.SYNC, Optional ByVal timeOut As Integer = RESPONSE_TIMEOUT_DEFAULT, Optional ByVal unitAddress As Integer = 0, Optional ByVal isResponse As Boolean = True, Optional ByVal nOptLength As Integer = 0) As Integer
        Dim recvLen As Integer
        ' 0 stands for DefaultUnitAddress, so unit 0 itself cannot be addressed through this
        ' parameter.
        If unitAddress = 0 Then unitAddress = Me.DefaultUnitAddress

        ' As in the first overload, 65 is returned before anything is sent, and readBuffer is left
        ' untouched.
        If count > 255 Then Return 65

        ' For SYNC calls, leftover input is discarded before sending, so an earlier late reply is
        ' not read as the answer to this command.
        If syncType = SyncType.SYNC AndAlso m_ComPort IsNot Nothing AndAlso m_ComPort.IsOpen Then
            If m_ConnectionDevice = ConnectionDevice.SERIAL Then
                If m_ComPort IsNot Nothing AndAlso m_ComPort.IsOpen Then m_ComPort.DiscardInBuffer()
            ElseIf m_ConnectionDevice = ConnectionDevice.TCP Then
                TCP_Clear()
            End If
        End If


        '------- Send command -------
        recvLen = SendPacket(cmd, CType(unitAddress, Byte), count, buffer)
        ' A negative result from SendPacket means nothing was read. unitAddress must fit in a Byte
        ' for the conversion above to succeed.
        If recvLen < 0 Then Return recvLen

        ' Fire-and-forget commands return 0 right after sending and leave readBuffer as it was.
        If isResponse = False Then
            Return 0
        End If


        If m_AsyncAlive Then Return 0

        '------- read response -------
        Do
            ' nOptLength tells RecvPacket how many data bytes to expect for long replies. GetUIDs
            ' passes its computed size here.
            recvLen = RecvPacket(timeOut, nOptLength)
            If recvLen < 0 Then Exit Do
            ' Reports (response code &H64, &H66, &H67, &H68 and the door unit's CUSTOM1) are skipped and reading
            ' continues. Each pass gets the full timeOut, so the total wait can be longer than
            ' timeOut.
            If m_RecvBuff(2) <> &H64 And m_RecvBuff(2) <> &H66 And m_RecvBuff(2) <> &H67 And m_RecvBuff(2) <> &H68 And m_RecvBuff(2) <> CUSTOM1 Then
                readBuffer = m_RecvBuff
                Exit Do
            End If
        Loop

        ' On a receive error, readBuffer is not assigned.
        If recvLen < 0 Then Return recvLen

        '------- Check unit address of the response packet -------
        If m_RecvBuff(1) <> unitAddress Then
            ' A reply from another unit gives 73 even though readBuffer already holds that reply.
            Return 73
        End If


        ' Unlike the buffer-only overload, success here is always 0, not the received length.
        Return 0 ' successful
    End Function


    '*************************************************************************************
    '
    'Utility functions
    '
    'Utility function to translate the address and length returned by TIFormatBufferResponseData.
    'Aug 12, 2008
    Private Shared Function UnitAddress(ByVal response As Byte()) As Byte
        Return response(1)
    End Function
    '************************************************************************************
    Private Shared Function ResponseCode(ByVal response As Byte()) As Byte
        Return response(2)
    End Function
    '************************************************************************************
    Private Shared Function DataOf(ByVal response As Byte(), ByVal offset As Integer) As Byte
        Return response(4 + offset)
    End Function
    '************************************************************************************
    Private Shared Function ResponseData(ByVal response As Byte(), Optional ByVal offset As Integer = 0) As Byte()
        ' Packet layout as used by these helpers: byte 1 unit address, byte 2 response code, byte
        ' 3 data length, data from byte 4. Example: length 5 with offset 1 copies 4 bytes starting
        ' at byte 5. An offset equal to the length gives an empty array.
        Dim length As Integer = response(3) - offset
        Dim data = New Byte(length - 1) {}
        Array.Copy(response, 4 + offset, data, 0, length)
        Return data
    End Function
    '*************************************************************************************

    '*************************************************************************************
    '
    'Functions for a Host
    '
    '*************************************************************************************
    '************************************************************************************
    '
    'Control Command
    '
    'ModeReset
    'This command is used to set the device to Default mode.
    'Parameters
    '   unitAddress: Destination unit address. This address represents the destination address for the command.
    'Returns
    '   true if the module's mode successfully reset.
    '   false if not or any error occurs.
    'Sep 05, 2008
    Public Function ModeReset(Optional ByVal unitAddress As Integer = 0) As Boolean
        Dim OldTimeOut As Integer
        OldTimeOut = RESPONSE_TIMEOUT
        ' Probing uses at most 500 ms for RESPONSE_TIMEOUT. The old value is put back before
        ' returning.
        RESPONSE_TIMEOUT = Math.Min(500, RESPONSE_TIMEOUT)

        Dim result As Integer
        Dim moduleType As UShort

        ' The local function mode is set first, because the commands below check it through
        ' ModeCheck.
        Me.SetFunctionMode(RWFunctionMode.MODERESET)


        ' The result of this branch is overwritten by the SetMode call that follows, so only
        ' SetMode decides success.
        If InventoryAndFeliCaPolling(0, unitAddress) = 0 Then
            result = Me.SetTagMode(TagMode.ISO15693, unitAddress)
        End If
        'Unreseted Mode could also have inventory active mode. So we should send Label Read stop command, here.

        result = SetMode(ModeType.COMMAND, ModeFlag.NORMAL_POWER, 0, &HFFFFUS, 0, unitAddress, False)
        'Error here doesn't mean that the device isn't an ASI4000.
        If result = 0 Then

            ' Reached only when switching to COMMAND mode succeeded. ASI4300 stays the model if
            ' the tag-mode or version probe fails.
            g_Model = AsiModel.ASI4300

            result = Me.SetTagMode(TagMode.ISO15693, unitAddress)
            If result = 0 Then
                Dim modeVersionString As String = ""
                Dim modeVersionDateString As String = ""
                result = GetVersion(modeVersionString, modeVersionDateString, unitAddress)

                If result = 0 Then

                    ' This probe uses a 500 ms timeout and unit address 0, which means the default
                    ' unit, not the unitAddress argument. Any result other than 0 or -13 is taken
                    ' as ASI4000R2.
                    Select Case Me.GetModuleType(moduleType, 500, 0)

                        Case -13
                            g_Model = AsiModel.ASI4000

                        Case 0
                            g_ModuleType = moduleType

                            Select Case moduleType
                                Case 769, 770, 771
                                    g_Model = AsiModel.AMI2000
                                Case &H401
                                    g_Model = AsiModel.AMI2400
                                Case &H402
                                    g_Model = AsiModel.AMI2450
                                Case &H3001
                                    g_Model = AsiModel.NEX5000S
                                Case &H2006
                                    g_Model = AsiModel.NEX7600
                                Case &H4001
                                    g_Model = AsiModel.HXP100
                                Case &H4002
                                    g_Model = AsiModel.HXP200
                                Case &H4003
                                    g_Model = AsiModel.HXS100
                                Case &H4004
                                    g_Model = AsiModel.HXS200
                                Case Else
                                    ' modeVersionString comes from GetVersion in the form "3.01".
                                    ' A major version below 3 means ASI4000; for example "2.10"
                                    ' gives 2.1.
                                    Dim versionValue As Double
                                    If Double.TryParse(modeVersionString, NumberStyles.Float, CultureInfo.InvariantCulture, versionValue) AndAlso versionValue < 3 Then
                                        g_Model = AsiModel.ASI4000
                                    Else
                                        g_Model = AsiModel.ASI4000R2
                                    End If
                            End Select

                        Case Else
                            g_Model = AsiModel.ASI4000R2

                    End Select

                End If
            End If
            ' COMMAND is restored only on the path where SetMode succeeded.
            Call Me.SetFunctionMode(ASI4API.RWFunctionMode.COMMAND)

        Else
            ' Any SetMode failure makes ModeReset return False.
            g_Model = AsiModel.UNKOWN
            Me.SetFunctionMode(ASI4API.RWFunctionMode.UNKOWN)
        End If

        RESPONSE_TIMEOUT = OldTimeOut

        ' True on every path except SetMode failing.
        Return g_Model <> AsiModel.UNKOWN
    End Function

    ''' <summary>
    ''' Get Ant Connection Status,Bit4 of ANT2, Bit3 of Ant1,0 of ANT0
    ''' </summary>
    ''' <param name="unitAddress">Unit Address</param>
    ''' <returns>Result</returns>
    Public Function GetAntSig(Optional ByVal unitAddress As Integer = 0) As Integer
        Dim result As Integer
        Dim responsePacket As Byte() = Nothing

        Dim writeData(0) As Byte

        Dim Sig As Integer = 0

        ' One zero data byte is sent with command &H4D.
        result = WriteCommand(&H4D, writeData, writeData.Length, responsePacket, CType(0, SyncType), RESPONSE_TIMEOUT_DEFAULT, unitAddress)


        If result = 0 Then
            ' The reply byte is subtracted from 256. For example, &HF0 gives 16 and 0 gives 256.
            ' -1 is returned on any error.
            Sig = &H100 - responsePacket(5)
        Else
            Sig = -1
        End If


        Return Sig
    End Function


    '*************************************************************************************
    '
    'Mode
    '
    ''' <summary>
    ''' This command is used to read the device's working mode such as Normal, Continuous reading mode etc
    ''' </summary>
    ''' <param name="mode">Mode type</param>
    ''' <param name="modeFlag">Read the current flags</param>
    ''' <param name="unitAddress">Destination unit address.This address represents the destination address for the command.</param>
    ''' <returns>0 if successful,
    ''' 1 if M8 extension is not supported by this model,
    ''' -3 if an I/O error occurred,
    ''' -4 if an invalid response was received, -10 if the command timed out.</returns>
    Public Function GetMode(ByRef mode As ModeType, ByRef modeFlag As ModeFlag, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.INVENTORY Or ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        Dim writeData(0) As Byte

        Dim result As Integer
        result = WriteCommand(&H4F, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then

            ' A valid reply echoes sub-command 0 and carries exactly 9 data bytes. The mode is in
            ' byte 5 and the flags are in byte 7.
            If responsePacket(4) = 0 And responsePacket(3) = &H9 Then
                mode = responsePacket(5)
                modeFlag = responsePacket(7)
            Else
                result = -4
            End If
        End If


        Return result
    End Function
    ''' <summary>
    ''' Same request as the two-argument GetMode. The multi-polling fields are only filled when the
    ''' device reports MULTIPOLLING; otherwise they keep their input values.
    ''' </summary>
    Public Function GetMode(ByRef mode As ModeType, ByRef modeFlag As ModeFlag, ByRef multiIcType As Byte, ByRef multiFeliCaSystemCode As UInt16, ByRef multiTypeBAfi As Byte, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.INVENTORY Or ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        Dim writeData(0) As Byte

        Dim result As Integer
        result = WriteCommand(&H4F, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then

            If responsePacket(4) = 0 And responsePacket(3) = &H9 Then
                mode = responsePacket(5)
                modeFlag = responsePacket(7)
                If mode = ModeType.MULTIPOLLING Then
                    multiIcType = responsePacket(6)
                    ' Big-endian: bytes &H12, &H34 give &H1234.
                    multiFeliCaSystemCode = CUShort(responsePacket(8)) << 8 Or responsePacket(9)
                    multiTypeBAfi = responsePacket(10)
                End If
            Else
                result = -4
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Used to set the current mode to select the Working function.
    ''' </summary>
    ''' <param name="mode">Mode type</param>
    ''' <param name="modeFlag">Mode flag</param>
    ''' <param name="multiIcType">Multi IC type flag</param>
    ''' <param name="multiFeliCaSystemCode">Multi FeliCa systemcode</param>
    ''' <param name="multi15693Afi">Multi Afi</param>
    ''' <param name="unitAddress">Destination unit address.This address represents the destination address for the command.</param>
    ''' <param name="NoResponse">Command Only for ASI4000R2</param>
    Public Function SetMode(ByVal mode As ModeType, Optional ByVal modeFlag As ModeFlag = ModeFlag.NORMAL_POWER, Optional ByVal multiIcType As Byte = 0, Optional ByVal multiFeliCaSystemCode As UInt16 = &HFFFFUS, Optional ByVal multi15693Afi As Byte = 0, Optional ByVal unitAddress As Integer = 0, Optional ByVal NoResponse As Boolean = False) As Integer
        Dim responsePacket As Byte() = Nothing

        If ModeCheck(ASI4API.RWFunctionMode.SETMODE Or ASI4API.RWFunctionMode.INVENTORY_LOWPOWER Or ASI4API.RWFunctionMode.INVENTORY Or ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        ' Payload: 0, mode, IC type, &H80 plus the flag, system code high byte, system code low
        ' byte, AFI. The last four stay zero unless mode is MULTIPOLLING.
        Dim writeData As Byte() = {0, mode, 0, &H80 + modeFlag, 0, 0, 0}

        If mode = ModeType.MULTIPOLLING Then
            writeData(2) = multiIcType
            writeData(4) = (multiFeliCaSystemCode >> 8) And &HFF
            writeData(5) = multiFeliCaSystemCode And &HFF
            writeData(6) = multi15693Afi
        End If

        Dim result As Integer
        If Not NoResponse Then
            result = WriteCommand(&H4E, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
        Else
            ' No reply is read. The local mode is set to COMMAND and 0 is returned, whatever mode
            ' was requested.
            result = WriteCommand(&H4E, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress, False)
            Call Me.SetFunctionMode(ASI4API.RWFunctionMode.COMMAND)
            Return 0
        End If
        If result = 0 Then
            ' With m_AsyncAlive, no reply was read and responsePacket is Nothing, so the local
            ' function mode is not updated.
            If m_AsyncAlive Then Return 0

            ' A successful set carries no data bytes. The local function mode then follows the
            ' requested mode, because ModeCheck in later calls relies on it.
            If responsePacket(3) <> 0 Then
                result = -4
            ElseIf mode = ModeType.COMMAND Then
                Call Me.SetFunctionMode(ASI4API.RWFunctionMode.COMMAND)
            ElseIf modeFlag And ModeFlag.LOW_POWER Then
                Call Me.SetFunctionMode(ASI4API.RWFunctionMode.INVENTORY_LOWPOWER)
            Else
                Call Me.SetFunctionMode(ASI4API.RWFunctionMode.INVENTORY)
            End If


        End If

        Return result
    End Function

    Public Function SetMode_InventoryRead(Optional ByVal modeFlag As ModeFlag = ModeFlag.NORMAL_POWER, Optional ByVal opt15693Afi As Byte = 0, Optional ByVal optStartBlock As Byte = 0, Optional ByVal optBlockCount As Byte = 0, Optional ByVal unitAddress As Integer = 0) As Integer
        Dim responsePacket As Byte() = Nothing

        If ModeCheck(ASI4API.RWFunctionMode.SETMODE Or ASI4API.RWFunctionMode.INVENTORY_LOWPOWER Or ASI4API.RWFunctionMode.INVENTORY Or ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        ' Mode byte &H60 is fixed. Bytes 4 to 6 carry the start block, block count and AFI.
        Dim writeData As Byte() = {0, &H60, 0, &H80 + modeFlag, 0, 0, 0}

        writeData(4) = optStartBlock
        writeData(5) = optBlockCount
        writeData(6) = opt15693Afi

        Dim result As Integer
        result = WriteCommand(&H4E, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then
            If m_AsyncAlive Then Return 0

            If responsePacket(3) <> 0 Then
                result = -4
            Else
                Call Me.SetFunctionMode(ASI4API.RWFunctionMode.INVENTORY)
            End If

        End If

        Return result
    End Function

    Public Function SetInventoryInterval(ByVal interval As Integer, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        ' Big-endian 16 bits. For example, 1000 is sent as &H03, &HE8. Bits above 16 are dropped.
        Dim writeData As Byte() = {(&HFF And interval >> 8), (&HFF And interval)}

        Dim result As Integer
        result = WriteCommand(&H6F, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 AndAlso responsePacket(3) <> 0 Then result = -4

        Return result

    End Function

    Public Function SoundBuzzer(ByVal type As Byte, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        ' The reply must carry no data bytes, or the result becomes -4.
        Dim writeData As Byte() = {1, type}

        Dim result As Integer
        result = WriteCommand(&H42, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 AndAlso responsePacket(3) <> 0 Then result = -4

        Return result
    End Function

    Public Function SetBaudRate(ByVal baudRate As Integer) As Integer
        Dim result As Integer
        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        ' The rate is sent as ASCII decimal digits. For example, 9600 becomes &H39 &H36 &H30 &H30.
        ' The default unit address is always used, and the local port speed is not changed here.
        Dim temp As String = baudRate.ToString
        Dim writeData As Byte() = New Byte(temp.Length - 1) {}
        For i = 0 To temp.Length - 1
            writeData(i) = Asc(temp(i))
        Next
        result = WriteCommand(&H7B, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT)

        Return result
    End Function


    '*************************************************************************************
    '
    'IO
    '
    ' The extended Memory area's address of the ASI4000 reader mode is used to control the IO port by the Operation & the IO port status information.
    '
    'IOControl
    ' Parameters
    ' mode    :   See the Enumeration Mode Information
    ' value   :   Output is specified as a value that can be read in by performing an Input operation
    'Returns
    ' 0 if successful, otherwise error code
    ' 3 if port does not support requested operation (note that pin 1 may yield this result at certain times)
    ' 1 if the unit address passed has not been provided
    Public Function IOControl(ByVal mode As IOMode, ByRef value As Byte, Optional ByVal unitAddress As Integer = 0) As Integer

        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        ' value is both input and output. The reply must carry exactly one data byte, which
        ' replaces it.
        Dim writeData As Byte() = {mode, value}

        Dim result As Integer
        result = WriteCommand(&H75, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then

            If responsePacket(3) <> 1 Then
                result = -4
            Else
                value = responsePacket(4)

            End If

        End If

        Return result
    End Function

    ''' <summary>
    ''' Sends 8 bytes with command &amp;H75, starting with &amp;H11. a_nPattern needs at least two
    ''' elements. The reply data is not checked, and the WriteCommand result is returned as an
    ''' AsiStatus.
    ''' </summary>
    Public Function LEDControl(ByVal a_nPortNo As Byte, ByVal a_nBitTime As Byte, ByVal a_nBitNum As Byte, ByVal a_nPattern() As Byte, ByVal a_nInterval As Byte, ByVal a_nRepeat As Byte, Optional ByVal UnitAddress As Byte = 0) As AsiStatus

        Dim a_Response() As Byte = Nothing
        Dim a_Cmd(16) As Byte
        Dim a_nCmdLen As Integer = 0


        a_Cmd(a_nCmdLen) = &H11
        a_nCmdLen += 1

        ' set port no 0 or 1
        a_Cmd(a_nCmdLen) = a_nPortNo
        a_nCmdLen += 1

        ' bit time(HBTM/LBTM) set
        a_Cmd(a_nCmdLen) = a_nBitTime
        a_nCmdLen += 1

        ' number of bit  set
        a_Cmd(a_nCmdLen) = a_nBitNum
        a_nCmdLen += 1

        ' port pattern set
        a_Cmd(a_nCmdLen) = a_nPattern(0)
        a_nCmdLen += 1
        ' port pattern set
        a_Cmd(a_nCmdLen) = a_nPattern(1)
        a_nCmdLen += 1


        ' interval set 
        a_Cmd(a_nCmdLen) = a_nInterval
        a_nCmdLen += 1

        ' repeat be set 
        a_Cmd(a_nCmdLen) = a_nRepeat
        a_nCmdLen += 1

        Return CType(WriteCommand(&H75, a_Cmd, a_nCmdLen, a_Response, CType(0, SyncType), RESPONSE_TIMEOUT_DEFAULT, CType(UnitAddress, Integer)), AsiStatus)
    End Function

    '*************************************************************************************
    '
    'Multi mode
    '
    'GetCurrentUID
    'This command is used to read the current unique identifier. Please note that this is different than the Get Label UID.
    'Parameters
    '   uid: Unique ID that was read.
    '   unitAddress: Destination unit address. This address represents the destination address for the command.
    'Returns
    '0 if successful, otherwise error code.
    '1 if M8 extension is not supported by this model,
    '-3 if an I/O error occurred,
    '-4 if an invalid response was received, -10 if the command timed out.
    'mainly M8
    'Sep 08, 2008
    Public Function GetCurrentUID(ByRef uid As Long, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.INVENTORY Or ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        Dim writeData As Byte() = {&H50}

        Dim result As Integer
        result = WriteCommand(&H4F, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then

            ' A valid reply is the &H50 echo followed by 8 UID bytes, 9 in all.
            If responsePacket(4) <> &H50 Or responsePacket(3) <> &H9 Then
                result = -4
            Else
                uid = GetUid(responsePacket, 5)
            End If

        End If

        Return result
    End Function
    '*************************************************************************************
    'GetUIDs
    ' This command is used to read the UID associated with the current inventory slot. This command can be used in the following mode: Single polling
    '   mode, Continuous polling mode, Polling Next Window mode, Continuous Polling / Ignore UID mode.
    'Parameters
    '   startPos: Starting position of the inventory slot for reading the UID.
    '   count: Number of inventory slots to be read.
    '   uids: List of UIDs.
    '   unitAddress: Destination unit address. This address represents the destination address for the command.
    'Returns
    '   0 if successful, otherwise error code
    '   4 if there are no labels to be read
    '   1 if Get UIDs extension is not supported by this model, 3 if the function is not supported by the current mode, and 2 if the number of inventory slots requested is larger than the physical limit.
    '   3 if the function is not supported by the current mode
    '   2 if the number of inventory slots requested is larger than the physical limit
    '   -3 if an I/O error occurred, -4 if an invalid response was received, -10 if the command timed out,
    '   1 if the unit address passed has not been provided.
    'Sep 08, 2008
    Public Function GetUIDs(ByVal startPos As Byte, ByVal count As Byte, ByRef uids() As Long, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        Dim writeData As Byte() = {&H54, startPos, count}

        ' Each UID takes 8 bytes, plus one echo byte. For example, count 3 gives 25. This size
        ' also tells RecvPacket how much to read.
        g_RequestDataSize = count * 8 + 1
        Dim result As Integer
        result = WriteCommand(&H4F, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_INVENTORY2, unitAddress, True, g_RequestDataSize)

        If result = 0 Then

            ' The one-byte length field caps the expected length at &HFF. For example, count 32
            ' gives 257, so 255 is expected. Count 0 yields an empty array.
            If responsePacket(4) <> &H54 Or responsePacket(3) <> Math.Min(count * 8 + 1, &HFF) Then
                result = -4
            Else
                ReDim uids(count - 1)
                For i As Integer = 0 To count - 1
                    uids(i) = GetUid(responsePacket, i * 8 + 5)
                Next
            End If

        End If

        Return result
    End Function


    '*************************************************************************************
    '*************************************************************************************
    'GetVersion
    'This command is used to read the ASI4000's firmware version. This information is in the form of major.minor and revision.
    'Parameters
    '   version: Version
    '   versionDate: Version date
    '   unitAddress: Destination unit address. This address represents the destination address for the command.
    'Returns
    '   0 if successful, otherwise error code
    '   4 if there are no labels to be read
    '   1 if the unit address passed has not been provided
    '   -3 if an I/O error occurred
    '   -4 if an invalid response was received
    Public Function GetVersion(ByRef version As String, ByRef versionDate As String, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.INVENTORY Or ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        Dim writeData As Byte() = {&H90, 0}

        Dim result As Integer
        result = WriteCommand(&H4F, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then

            ' A valid reply is the &H90 echo followed by 9 ASCII characters.
            If responsePacket(4) <> &H90 Or responsePacket(3) <> &HA Then
                result = -4
            Else

                ' Bytes 5 to 7 form "major.minor" characters. For example, '3','0','1' give
                ' "3.01", which ModeReset parses as a number.
                version = Chr(responsePacket(5)) + "." + Chr(responsePacket(6)) + Chr(responsePacket(7))

                ' ASI4000 and ASI4300 get slashes between the three character pairs. Other models
                ' get the six characters as they are.
                If Model = AsiModel.ASI4000 Or Model = AsiModel.ASI4300 Then
                    versionDate = Chr(responsePacket(8)) + Chr(responsePacket(9)) + "/" + Chr(responsePacket(10)) + Chr(responsePacket(11)) + "/" + Chr(responsePacket(12)) + Chr(responsePacket(13))
                Else
                    versionDate = Chr(responsePacket(8)) + Chr(responsePacket(9)) + Chr(responsePacket(10)) + Chr(responsePacket(11)) + Chr(responsePacket(12)) + Chr(responsePacket(13))
                End If


            End If

        End If

        Return result
    End Function
    '*************************************************************************************
    Public Function GetModuleType(ByRef a_ModuleType As UInt16, Optional ByVal timeOut As Integer = RESPONSE_TIMEOUT_DEFAULT, Optional ByVal unitAddress As Integer = 0) As Integer
        Dim responsePacket As Byte() = Nothing
        ' Cleared before ModeCheck, so the output is 0 after any failure.
        a_ModuleType = 0

        If ModeCheck(ASI4API.RWFunctionMode.INVENTORY Or ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim writeData As Byte() = {&H92, 0}

        Dim result As Integer
        result = WriteCommand(&H4F, writeData, writeData.Length, responsePacket, 0, timeOut, unitAddress)

        If result = 0 Then

            If responsePacket(4) <> &H92 Then
                result = -4
            Else
                ' Big-endian: &H40, &H01 give &H4001. The reply length is not checked.
                a_ModuleType = CUShort(responsePacket(5)) << 8 Or responsePacket(6)
            End If

        End If

        Return result
    End Function
    '*************************************************************************************
    Public Function GetISO15693RfType(ByRef a_RFType As Byte, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.INVENTORY Or ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        Dim writeData As Byte() = {&HA0, 0}

        Dim result As Integer
        result = WriteCommand(&H4F, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then

            If responsePacket(4) <> &HA0 Then
                result = -4
            Else
                a_RFType = responsePacket(5)
            End If

        End If

        Return result
    End Function

    '*************************************************************************************
    '
    'Event Handler
    '
    '*************************************************************************************

    Public Property CustomResponse As CustomResponseHandler
        Get
            Return FCustomResponse
        End Get
        Set(ByVal value As CustomResponseHandler)
            FCustomResponse = value
        End Set
    End Property

    Private Sub CallCustomResponse(ByVal UnitAddress As Byte, ByVal Type As Byte, ByVal Data As Byte)
        ' Nothing happens when no handler is set.
        If CustomResponse IsNot Nothing Then
            CustomResponse.Invoke(UnitAddress, Type, Data)
        End If
    End Sub

    '*************************************************************************************
    '
    'Door Locking Functions (for ASI4300)
    '
    '*************************************************************************************
    Public Function SetDoorLock(ByVal doorlock As Byte, ByVal buzzer As Byte, ByVal waittime As UInt16) As Integer
        Dim responsePacket As Byte() = Nothing

        ' Six zero bytes follow the three fields, so 10 bytes are sent.
        Dim writeData As Byte() = New Byte(5) {}

        Using mem As New MemoryStream
            Using w As New BinaryWriter(mem)
                w.Write(doorlock)
                w.Write(buzzer)
                ' BinaryWriter writes waittime little-endian, unlike the big-endian fields built
                ' by hand elsewhere.
                w.Write(waittime)
                w.Write(writeData)

                ' GetBuffer returns the whole internal array, so Position gives the length to
                ' send. The unit address is fixed at &H80, and the reply must come from that
                ' address.
                Return WriteCommand(&HF0, mem.GetBuffer, CInt(mem.Position), responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, &H80)
            End Using
        End Using
    End Function
    '*************************************************************************************
    'GetDoorInfo()
    'Parameters
    '   Status of Door
    'Returns
    '   Sep 15, 2008
    Public Function GetDoorInfo(ByRef doorStatus As Byte) As Integer
        Dim responsePacket As Byte() = Nothing

        Dim result As Integer
        ' Sends an empty payload to unit &H80. The status is taken from data byte 5 without
        ' checking byte 4.
        result = WriteCommand(&HF1, New Byte(0) {}, 0, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, &H80)

        If result = 0 Then
            doorStatus = responsePacket(5)
        End If

        Return result
    End Function

    '*************************************************************************************
    '
    'UID Set Command
    '
    'SetCurrentUID
    '  This -command is needed prior to reading the UID. To determine if this command should be used consult the Get Current UID command.
    'Parameters
    '   uid: Unique ID to be set.
    'Returns
    '   0 if successful, otherwise error code
    '   1 if M8 extension is not supported by this model
    '   3 if mode does not support operation
    '   -3 if an I/O error occurred
    '   -4 if an invalid response was received
    '   -10 if the command timed out
    Public Function SetCurrentUID(ByVal uid As Long, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.INVENTORY Or ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        Dim result As Integer
        Using memStream As New MemoryStream
            Using writer As New BinaryWriter(memStream)
                writer.Write(CByte(&H50))
                ' The Long is written as 8 little-endian bytes after &H50, giving 9 bytes in all.
                writer.Write(uid)

                result = WriteCommand(&H4E, memStream.GetBuffer, CInt(memStream.Position), responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
            End Using
        End Using
        If result = 0 Then
            If responsePacket(3) <> 0 Then result = -4
        End If

        Return result
    End Function

    '*************************************************************************************
    '
    'SetRFPower
    '  Sets the power on or off. In the case of On, the last mode will be restored.
    'Parameters
    '   powerOn: Turns RF power on and off. When turning RF power on, the module reverts to its Operating mode prior to the termination of this function and continues.
    'Returns
    '   0 if successful, otherwise error code
    '   3 if mode does not support operation or power already on/off
    '   -3 if an I/O error occurred
    '   -4 if an invalid response was received
    '   -10 if the command timed out
    'NOTES
    '   Sep 05, 2008
    Public Function SetRFPower(ByVal powerOn As Boolean, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1

        Dim responsePacket As Byte() = Nothing

        Dim nParam As Byte = 0  'RF power off


        If powerOn Then nParam = 1 'RF Power On

        ' set command
        Dim writeData As Byte() = {&H9E, nParam}

        'send command
        Dim result As Integer = WriteCommand(&H4E, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then
            ' A valid reply is the &H9E echo followed by one byte.
            If (responsePacket(4) <> &H9E Or responsePacket(3) <> &H2) Then 'Check R/W Response
                result = -4
            End If
        End If

        Return result

    End Function


    '*************************************************************************************
    '
    'SetReset
    '  sends a Reset command to the reader
    'Parameters
    '   None
    'Returns
    '   0 if successful, otherwise error code
    '   3 if mode does not support operation or power already on/off
    '   -3 if an I/O error occurred
    '   -4 if an invalid response was received
    '   -10 if the command timed out
    'NOTES
    '   Sep 05, 2008
    Public Function SetReset(Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1

        Dim responsePacket As Byte() = Nothing

        ' set command
        Dim writeData As Byte() = {&H9F}

        'send command
        Dim result As Integer = WriteCommand(&H4E, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then
            'This command could execute without responsePacket
            If Not responsePacket Is Nothing Then
                If responsePacket(4) <> &H9F Or responsePacket(3) <> &H1 Then 'Check R/W Response
                    result = -4
                End If
            End If
        End If

        Return result

    End Function
    '*************************************************************************************
    '
    'SetISO15693RFType
    '  Sets the ISO15693 RF Type for the ASI4000R module.
    'Parameters
    '   nRFTyp: 0: Normal RF Type
    '           1: Monza RF Type
    'Returns
    '   0 if successful, otherwise error code
    '   3 if mode does not support operation or power already on/off
    '   -3 if an I/O error occurred
    '   -4 if an invalid response was received
    '   -10 if the command timed out
    'NOTES
    '   Sep 05, 2008
    Public Function SetISO15693RFType(ByVal a_RFType As Byte, Optional ByVal unitAddress As Integer = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1

        Dim responsePacket As Byte() = Nothing

        Dim b_RFtype As Byte = 0


        b_RFtype = a_RFType '0:normal, 1:Monza

        ' set command
        Dim writeData As Byte() = {&HA0, b_RFtype}

        'send command
        Dim result As Integer = WriteCommand(&H4E, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then
            ' A valid reply is the &HA0 echo followed by one byte.
            If (responsePacket(4) <> &HA0 Or responsePacket(3) <> &H2) Then 'Check R/W Response
                result = -4
            End If
        End If

        Return result

    End Function
    '*************************************************************************************
    '
    '* For ISO15693

    ''' <summary>
    ''' Write command for ISO15693 command
    ''' </summary>
    ''' <param name="buffer">command data packet data buffer</param>
    ''' <param name="count">command data packet data length</param>
    ''' <param name="respdata">response data packet data buffer</param>
    ''' <param name="uid">UID</param>
    ''' <param name="optionFlag">option flag</param>
    ''' <param name="syncType">synchronous mode</param>
    ''' <param name="timeOut">Timeout</param>
    ''' <param name="unitAddress">Destination unit address. This address represents the destination address for the command.</param>
    ''' <returns>0:Successful, 65:Invalid parameter, -3:Communication error,-4:Response error,-10:Response timeout</returns>
    Protected Function Write15693Command(ByVal buffer As Byte(), ByVal count As Integer, ByRef respdata As Byte(), Optional ByVal uid As Long = 0, Optional ByVal optionFlag As OptionFlag = 0, Optional ByVal syncType As SyncType = SyncType.SYNC, Optional ByVal timeOut As Integer = RESPONSE_TIMEOUT_DEFAULT, Optional ByVal unitAddress As Integer = 0) As Integer
        Dim result As Integer

        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1

        Dim responsePacket As Byte() = Nothing


        Dim addrMode As Byte = optionFlag And &HFFFFFFFC  'If mode is not UID_DIRECT or UID_CURRENT, Check if uid is zero and decide the Addressmode between UID_CURRENT and UID_DIRECT. 
        'The result of AND operation to optionFlag above became null only in ISO15693 and the results can be read in other functions. Since Multi-poll cannot send Inventory command when addressmode is UID_CURRENT, addrmode will be decided by the result of AND operation. 
        'If the AND operation above turns addrMode to O(like in GetCustomLabelInfo), UID will be also automatically put on thecmdData below.

        Select Case optionFlag And &H3 ' Check the first two lower bits
            ' The low two bits choose the addressing: UID_DIRECT sets bit 0 and UID_CURRENT sets
            ' bit 1. Without either, a zero uid selects current and any other uid selects direct.
            Case OptionFlag.UID_DIRECT
                addrMode = addrMode Or &H1
            Case OptionFlag.UID_CURRENT
                addrMode = addrMode Or &H2
            Case Else
                If uid = 0 Then
                    addrMode = addrMode Or &H2
                Else
                    addrMode = addrMode Or &H1
                End If
        End Select


        Using memStream As New MemoryStream
            Using writer As New BinaryWriter(memStream)
                ' Payload: the command bytes, then addrMode, then the 8-byte little-endian uid
                ' only when bit 0 is set.
                writer.Write(buffer, 0, count)
                writer.Write(addrMode)
                If addrMode And &H1 Then writer.Write(uid)

                result = WriteCommand(&H78, memStream.GetBuffer, CInt(memStream.Position), responsePacket, syncType, timeOut, unitAddress)
            End Using
        End Using

        If result = 0 Then
            ' The reply must echo the first command byte. respdata receives the data after that
            ' echo.
            If responsePacket(4) <> buffer(0) Then
                result = -4
            Else
                respdata = ResponseData(responsePacket, 1)
            End If
        End If

        Return result
    End Function

    Public Function ISO15693Command(ByVal a_Cmd As Byte(), ByVal a_CmdLen As Integer, ByVal a_Option As Byte, ByVal a_TimeoutSOF As UInt16, ByRef a_Response As Byte(), Optional ByVal unitAddress As Integer = 0) As Integer
        Dim result As Integer

        Dim cmdData As Byte() = New Byte(a_CmdLen + 3) {}
        Dim responsePacket As Byte() = Nothing

        cmdData(0) = &H0
        ' Big-endian SOF timeout: &H0123 is sent as &H01, &H23.
        cmdData(1) = CType((a_TimeoutSOF And &HFF00) >> 8, Byte)
        cmdData(2) = CType(a_TimeoutSOF And &HFF, Byte)
        cmdData(3) = CType(a_Option, Byte)
        Buffer.BlockCopy(a_Cmd, 0, cmdData, 4, a_CmdLen)

        ' The length goes through a Byte conversion, so a_CmdLen must stay at most 251.
        result = WriteCommand(&H78, cmdData, CType(a_CmdLen + 4, Byte), responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)

        If result = 0 Then
            If responsePacket(4) <> &H0 Then
                result = -4
            Else
                ' The length field includes the echo byte. When no data follows it, a_Response is
                ' left as passed in.
                Dim resLen As Integer = responsePacket(3) - 1
                If resLen > 0 Then
                    ReDim a_Response(resLen - 1)
                    Buffer.BlockCopy(responsePacket, 5, a_Response, 0, resLen)
                End If
            End If
        End If

        Return result
    End Function

    Public Function Inventory(ByRef uid As Long, Optional ByVal unitAddress As Integer = 0, Optional ByVal afi As Byte = 0) As Integer
        If ModeCheck(ASI4API.RWFunctionMode.COMMAND) = False Then Return -1
        Dim responsePacket As Byte() = Nothing

        Dim writeData As Byte() = {&H1, afi}

        Dim result As Integer
        result = WriteCommand(&H78, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_INVENTORY, unitAddress)

        If result = 0 Then

            ' A valid reply is the &H01 echo plus 9 bytes, with the 8 UID bytes starting at byte
            ' 6.
            If responsePacket(4) <> &H1 Or responsePacket(3) <> &HA Then
                result = -4
            Else
                uid = GetUid(responsePacket, 6)
            End If

        End If

        Return result
    End Function


    Public Function StayQuiet(ByVal sendUIDFlag As Boolean, Optional ByVal uid As Long = 0, Optional ByVal unitAddress As Integer = 0) As Integer
        Dim result As Integer
        Dim responsePacket As Byte() = Nothing

        If sendUIDFlag = False Then
            ' These are the bytes Write15693Command would build for uid 0, command 2 with addrMode
            ' 2. Sent directly, they skip its ModeCheck and its reply echo check.
            Dim writeData As Byte() = {&H2, &H2}
            result = WriteCommand(&H78, writeData, writeData.Length, responsePacket, 0, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
        Else
            Dim writeData As Byte() = {&H2}
            ' UID_DIRECT forces the uid to be sent even when it is 0.
            result = Write15693Command(writeData, writeData.Length, responsePacket, uid, OptionFlag.UID_DIRECT, SyncType.SYNC, RESPONSE_TIMEOUT_DEFAULT, unitAddress)
        End If

        Return result
    End Function
End Class
