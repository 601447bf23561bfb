' Sends the reader's ISO180003M3 tag commands (Inventory, Activate, Read, Write, Lock, Kill,
' SetEpc, SetPassword) and declares the enums, structures and delegates that the partial class
' uses. Each command function first checks through ModeCheck that the class is in COMMAND mode. It
' then serializes a payload: the sub-command byte, the timeout in big-endian order, the password
' where the command has one, the tag identity in the form IdType selects, and the operation's own
' fields. WriteCommand sends that payload synchronously under MainCmd.ISO180003M3 and fills
' ResBuff with the reply. The function then checks that byte 4 of the reply echoes the sub-command
' before reporting success.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.ConstrainedExecution
Imports System.Runtime.CompilerServices
Imports System.Net.Sockets


Partial Public Class ASI4API
    Implements IDisposable


#Region "Command Function"

    ''' <summary>
    ''' Starts an ISO180003M3 inventory and returns, through nResultCount, how many tags the reader
    ''' reports. The nOptRead_ parameters are ByRef but are only read here; they describe an
    ''' optional memory read that goes out with the inventory. The wait comes from
    ''' RESPONSE_TIMEOUT_INVENTORY2 rather than from nTimeout, so this command's host-side wait does
    ''' not grow with a longer nTimeout.
    ''' </summary>
    Public Function ISO180003M3_Inventory(ByVal nTimeout As UShort, ByVal IdType As Byte, ByRef nResultCount As UShort, ByRef nOptRead_Membank As Byte, ByRef nOptRead_WordPtrLen As Byte, ByRef nOptRead_WordPtr As Byte(), ByRef nOptRead_WordLen As Byte, Optional ByVal unitAddress As Integer = 0) As Integer

        ' Every command in this file refuses to send unless the class is in COMMAND mode, and in
        ' that case returns STS_ILLIGAL_OPERATION without touching the port.
        If ModeCheck(RWFunctionMode.COMMAND) <> True Then
            Return AsiStatus.STS_ILLIGAL_OPERATION
        End If

        Dim nTemp As Byte() = {CType(nTimeout >> 8 And &HFF, Byte), CType(nTimeout And &HFF, Byte)}

        Dim ResBuff As Byte() = Nothing
        ' The buffer is fixed at SEND_BUFFER_SIZE, and only the first sendLen bytes are handed to
        ' WriteCommand, so the whole payload has to fit within that size.
        Dim sendBuff As Byte() = New Byte(SEND_BUFFER_SIZE - 1) {}
        Dim sendLen As Integer = 0
        sendBuff(sendLen) = CType(SubCmdISO180003M3.Inventory, Byte) : sendLen += 1
        ' The timeout goes high byte first: 500 (&H01F4) is sent as &H01 and then &HF4. The shift
        ' is evaluated before the And, so the mask applies to the shifted value.
        sendBuff(sendLen) = CType(nTimeout >> 8 And &HFF, Byte) : sendLen += 1
        sendBuff(sendLen) = CType(nTimeout And &HFF, Byte) : sendLen += 1
        sendBuff(sendLen) = IdType : sendLen += 1
        sendBuff(sendLen) = nOptRead_Membank : sendLen += 1
        sendBuff(sendLen) = nOptRead_WordPtrLen : sendLen += 1

        ' The word pointer is sent as nOptRead_WordPtrLen + 1 bytes, so a length byte of 0 means
        ' one address byte and 1 means two. nOptRead_WordPtr must hold at least that many bytes,
        ' or BlockCopy throws.
        Dim tempLen As Integer = nOptRead_WordPtrLen + 1
        Buffer.BlockCopy(nOptRead_WordPtr, 0, sendBuff, sendLen, tempLen)
        sendLen += tempLen

        ' With a pointer length byte of 0, the payload comes to 8 bytes: sub-command, two timeout
        ' bytes, IdType, membank, pointer length, one pointer byte and the word length.
        sendBuff(sendLen) = nOptRead_WordLen : sendLen += 1

        Dim res As Integer = WriteCommand(MainCmd.ISO180003M3, sendBuff, sendLen, ResBuff, SyncType.SYNC, RESPONSE_TIMEOUT_INVENTORY2, unitAddress, True, 0)
        If res = AsiStatus.STS_OK Then
            ' The reply must echo Inventory (1) at byte 4, and byte 3 must be at least 3, enough
            ' for the echo and the two count bytes read next.
            If ResBuff(4) <> &H1 Or ResBuff(3) < &H3 Then
                res = AsiStatus.STS_ILLIGAL_RESPONSE
            End If

            ' The count is big-endian in bytes 5 and 6: &H01, &H2C gives 256 + 44 = 300. This line
            ' runs whenever WriteCommand returned STS_OK, so it is reached even when the check
            ' above has just set STS_ILLIGAL_RESPONSE.
            nResultCount = CUShort(ResBuff(5)) * 256 + ResBuff(6)
        End If

        Return res
    End Function

    ''' <summary>
    ''' Activates one tag, identified by IdType and nId, and succeeds only if the reply carries
    ''' nothing but the Activate echo.
    ''' </summary>
    Public Function ISO180003M3_ActiveTarget(ByVal nTimeout As UShort, ByVal IdType As Byte, ByVal nEpcLen As Byte, ByVal nId As Byte(), Optional ByVal unitAddress As Integer = 0) As Integer

        If ModeCheck(RWFunctionMode.COMMAND) <> True Then
            Return AsiStatus.STS_ILLIGAL_OPERATION
        End If

        Dim ResBuff As Byte() = Nothing
        Dim res As Integer

        ' A MemoryStream grows to fit, so unlike Inventory this payload has no fixed upper size.
        ' The Using blocks dispose the writer and the stream once WriteCommand has returned.
        Using stream As New MemoryStream
            Using binWriter As New BinaryWriter(stream)

                binWriter.Write(CType(SubCmdISO180003M3.Activate, Byte))
                binWriter.Write(CType(nTimeout >> 8 And &HFF, Byte))
                binWriter.Write(CType(nTimeout And &HFF, Byte))
                binWriter.Write(IdType)

                ' This identity block is the same in every tag command below. IdType 1 sends a
                ' length byte followed by nEpcLen bytes of nId. IdType 2 sends exactly 12 bytes,
                ' and IdType 4 exactly 2, with no length byte. Any other IdType sends no identity
                ' bytes at all, and nId must be long enough for the count the chosen case writes.
                Select Case IdType
                    Case 1
                        binWriter.Write(nEpcLen)
                        binWriter.Write(nId, 0, nEpcLen)

                    Case 2
                        binWriter.Write(nId, 0, 12)

                    Case 4
                        binWriter.Write(nId, 0, 2)

                End Select

                ' GetBuffer returns the stream's whole backing array, which can be longer than
                ' the packet, so stream.Position gives the length actually written. The host
                ' waits the larger of nTimeout + 100 and RESPONSE_TIMEOUT_TYPEA, as the other
                ' tag commands do: with nTimeout 500 and a floor of 300, Activate waits 600
                ' like Read.
                res = WriteCommand(MainCmd.ISO180003M3, stream.GetBuffer, stream.Position, ResBuff, SyncType.SYNC, Math.Max(nTimeout + 100, Me.RESPONSE_TIMEOUT_TYPEA), unitAddress, True, 0)
            End Using
        End Using

        ' On a failed send, ResBuff may still be Nothing, so the jump skips the indexing below and
        ' the WriteCommand status is returned unchanged.
        If res <> AsiStatus.STS_OK Then GoTo Exit_Function
        ' Activate (2) must be echoed at byte 4, and byte 3 must be exactly 1, which leaves no
        ' data after the echo.
        If ResBuff(4) <> &H2 Or ResBuff(3) <> &H1 Then
            res = AsiStatus.STS_ILLIGAL_RESPONSE
        End If

Exit_Function:
        Return res
    End Function

    ''' <summary>
    ''' Reads nReadWrordCount words from memory bank nMembank of the identified tag and copies the
    ''' returned bytes into nReadData. nReadData is only filled, never allocated, so the caller has
    ''' to pass an array large enough for the reply's data.
    ''' </summary>
    Public Function ISO180003M3_Read(ByVal nTimeout As UShort, ByVal bytPassword As Byte(), ByVal IdType As Byte, ByVal nEpcLen As Byte, ByVal nId As Byte(), ByVal nMembank As Byte, ByVal nWordPtrLength As Byte, ByVal nStartAddr As Byte(), ByVal nReadWrordCount As Byte, ByRef nReadData As Byte(), ByRef nReadDataLen As Byte, Optional ByVal unitAddress As Integer = 0) As Integer

        If ModeCheck(RWFunctionMode.COMMAND) <> True Then
            Return AsiStatus.STS_ILLIGAL_OPERATION
        End If

        Dim ResBuff As Byte() = Nothing
        Dim res As Integer

        Using stream As New MemoryStream
            Using binWriter As New BinaryWriter(stream)

                binWriter.Write(CType(SubCmdISO180003M3.Read, Byte))
                binWriter.Write(CType(nTimeout >> 8 And &HFF, Byte))
                binWriter.Write(CType(nTimeout And &HFF, Byte))
                ' Exactly 4 password bytes are written, so bytPassword needs at least 4 elements.
                ' The same applies in Write, Lock, Kill, SetEpc and SetPassword.
                binWriter.Write(bytPassword, 0, 4)
                binWriter.Write(IdType)

                Select Case IdType
                    Case 1
                        binWriter.Write(nEpcLen)
                        binWriter.Write(nId, 0, nEpcLen)

                    Case 2
                        binWriter.Write(nId, 0, 12)

                    Case 4
                        binWriter.Write(nId, 0, 2)

                End Select

                binWriter.Write(nMembank)
                binWriter.Write(nWordPtrLength)
                ' Start-address bytes follow the same rule as in Inventory, nWordPtrLength + 1 of
                ' them. With IdType 1, a 12-byte EPC and a pointer length of 0, the Read payload
                ' is 25 bytes long.
                binWriter.Write(nStartAddr, 0, nWordPtrLength + 1)
                binWriter.Write(nReadWrordCount)

                res = WriteCommand(MainCmd.ISO180003M3, stream.GetBuffer, stream.Position, ResBuff, SyncType.SYNC, Math.Max(nTimeout + 100, Me.RESPONSE_TIMEOUT_TYPEA), unitAddress, True, 0)
            End Using
        End Using

        If res <> AsiStatus.STS_OK Then GoTo Exit_Function
        ' Only the echo at byte 4 is checked here. Byte 3 is not range-checked before it is used
        ' as a length.
        If ResBuff(4) <> SubCmdISO180003M3.Read Then
            res = AsiStatus.STS_ILLIGAL_RESPONSE
        Else
            ' Byte 3 counts the echo byte plus the data, so one less is the data length. If byte 3
            ' is 9, then 8 bytes (four words) are copied from byte 5 onward. If byte 3 is 0, the
            ' Byte subtraction overflows and throws.
            nReadDataLen = ResBuff(3) - 1
            Buffer.BlockCopy(ResBuff, 5, nReadData, 0, nReadDataLen)
        End If

Exit_Function:
        Return res
    End Function

    ''' <summary>
    ''' Writes nWordCount words from nData into memory bank nMembank of the identified tag, starting
    ''' at nStartAddr. Success means only that the reply echoed Write at byte 4.
    ''' </summary>
    Public Function ISO180003M3_Write(ByVal nTimeout As UShort, ByVal bytPassword As Byte(), ByVal IdType As Byte, ByVal nEpcLen As Byte, ByVal nId As Byte(), ByVal nMembank As Byte, ByVal nWordPtrLength As Byte, ByVal nStartAddr As Byte(), ByVal nWordCount As Byte, ByRef nData As Byte(), Optional ByVal unitAddress As Integer = 0) As Integer

        If ModeCheck(RWFunctionMode.COMMAND) <> True Then
            Return AsiStatus.STS_ILLIGAL_OPERATION
        End If

        Dim ResBuff As Byte() = Nothing
        Dim res As Integer

        Using stream As New MemoryStream
            Using binWriter As New BinaryWriter(stream)

                binWriter.Write(CType(SubCmdISO180003M3.Write, Byte))
                binWriter.Write(CType(nTimeout >> 8 And &HFF, Byte))
                binWriter.Write(CType(nTimeout And &HFF, Byte))
                binWriter.Write(bytPassword, 0, 4)
                binWriter.Write(IdType)

                Select Case IdType
                    Case 1
                        binWriter.Write(nEpcLen)
                        binWriter.Write(nId, 0, nEpcLen)

                    Case 2
                        binWriter.Write(nId, 0, 12)

                    Case 4
                        binWriter.Write(nId, 0, 2)

                End Select

                binWriter.Write(nMembank)
                binWriter.Write(nWordPtrLength)
                binWriter.Write(nStartAddr, 0, nWordPtrLength + 1)
                binWriter.Write(nWordCount)
                ' Words are two bytes each, so nWordCount 4 sends 8 bytes of nData, and nData must
                ' hold at least that many. nData is ByRef but is only read.
                binWriter.Write(nData, 0, nWordCount * 2)

                res = WriteCommand(MainCmd.ISO180003M3, stream.GetBuffer, stream.Position, ResBuff, SyncType.SYNC, Math.Max(nTimeout + 100, Me.RESPONSE_TIMEOUT_TYPEA), unitAddress, True, 0)
            End Using
        End Using

        If res <> AsiStatus.STS_OK Then GoTo Exit_Function
        If ResBuff(4) <> SubCmdISO180003M3.Write Then
            res = AsiStatus.STS_ILLIGAL_RESPONSE
        End If

Exit_Function:
        Return res
    End Function

    ''' <summary>
    ''' Sends a 3-byte lock payload to the identified tag, authorized by the 4-byte password.
    ''' </summary>
    Public Function ISO180003M3_Lock(ByVal nTimeout As UShort, ByVal bytPassword As Byte(), ByVal IdType As Byte, ByVal nEpcLen As Byte, ByVal nId As Byte(), ByVal bytLockPayload As Byte(), Optional ByVal unitAddress As Integer = 0) As Integer

        If ModeCheck(RWFunctionMode.COMMAND) <> True Then
            Return AsiStatus.STS_ILLIGAL_OPERATION
        End If

        ' The payload length is checked before anything is serialized. A wrong length returns
        ' STS_ILLIGAL_PARAM and nothing is sent to the reader.
        If bytLockPayload.Length <> 3 Then
            Return AsiStatus.STS_ILLIGAL_PARAM
        End If

        Dim ResBuff As Byte() = Nothing
        Dim res As Integer

        Using stream As New MemoryStream
            Using binWriter As New BinaryWriter(stream)

                binWriter.Write(CType(SubCmdISO180003M3.Lock, Byte))
                binWriter.Write(CType(nTimeout >> 8 And &HFF, Byte))
                binWriter.Write(CType(nTimeout And &HFF, Byte))
                binWriter.Write(bytPassword, 0, 4)
                binWriter.Write(IdType)

                Select Case IdType
                    Case 1
                        binWriter.Write(nEpcLen)
                        binWriter.Write(nId, 0, nEpcLen)

                    Case 2
                        binWriter.Write(nId, 0, 12)

                    Case 4
                        binWriter.Write(nId, 0, 2)

                End Select

                binWriter.Write(bytLockPayload, 0, 3)

                res = WriteCommand(MainCmd.ISO180003M3, stream.GetBuffer, stream.Position, ResBuff, SyncType.SYNC, Math.Max(nTimeout + 100, Me.RESPONSE_TIMEOUT_TYPEA), unitAddress, True, 0)
            End Using
        End Using

        ' As in the other tag commands, the reply's status comes from WriteCommand, and the only
        ' extra check is the echo of Lock at byte 4.
        If res <> AsiStatus.STS_OK Then GoTo Exit_Function
        If ResBuff(4) <> SubCmdISO180003M3.Lock Then
            res = AsiStatus.STS_ILLIGAL_RESPONSE
        End If

Exit_Function:
        Return res
    End Function

    ''' <summary>
    ''' Sends Kill to the identified tag. The single bytKillOption byte after the identity is passed
    ''' through unchanged.
    ''' </summary>
    Public Function ISO180003M3_Kill(ByVal nTimeout As UShort, ByVal bytPassword As Byte(), ByVal IdType As Byte, ByVal nEpcLen As Byte, ByVal nId As Byte(), ByVal bytKillOption As Byte, Optional ByVal unitAddress As Integer = 0) As Integer

        If ModeCheck(RWFunctionMode.COMMAND) <> True Then
            Return AsiStatus.STS_ILLIGAL_OPERATION
        End If

        Dim ResBuff As Byte() = Nothing
        Dim res As Integer

        Using stream As New MemoryStream
            Using binWriter As New BinaryWriter(stream)

                binWriter.Write(CType(SubCmdISO180003M3.Kill, Byte))
                binWriter.Write(CType(nTimeout >> 8 And &HFF, Byte))
                binWriter.Write(CType(nTimeout And &HFF, Byte))
                binWriter.Write(bytPassword, 0, 4)
                binWriter.Write(IdType)

                Select Case IdType
                    Case 1
                        binWriter.Write(nEpcLen)
                        binWriter.Write(nId, 0, nEpcLen)

                    Case 2
                        binWriter.Write(nId, 0, 12)

                    Case 4
                        binWriter.Write(nId, 0, 2)

                End Select

                ' bytKillOption is the last byte of the payload, so the reader gets sub-command,
                ' timeout, password, identity and then this byte.
                binWriter.Write(bytKillOption)

                res = WriteCommand(MainCmd.ISO180003M3, stream.GetBuffer, stream.Position, ResBuff, SyncType.SYNC, Math.Max(nTimeout + 100, Me.RESPONSE_TIMEOUT_TYPEA), unitAddress, True, 0)
            End Using
        End Using

        If res <> AsiStatus.STS_OK Then GoTo Exit_Function
        If ResBuff(4) <> SubCmdISO180003M3.Kill Then
            res = AsiStatus.STS_ILLIGAL_RESPONSE
        End If

Exit_Function:
        Return res
    End Function

    ''' <summary>
    ''' Sends SetEpc with nWordCount words taken from nData to the identified tag. The layout
    ''' matches Write but has no memory bank or start address.
    ''' </summary>
    Public Function ISO180003M3_SetEpc(ByVal nTimeout As UShort, ByVal bytPassword As Byte(), ByVal IdType As Byte, ByVal nEpcLen As Byte, ByVal nId As Byte(), ByVal nWordCount As Byte, ByRef nData As Byte(), Optional ByVal unitAddress As Integer = 0) As Integer

        If ModeCheck(RWFunctionMode.COMMAND) <> True Then
            Return AsiStatus.STS_ILLIGAL_OPERATION
        End If

        Dim ResBuff As Byte() = Nothing
        Dim res As Integer

        Using stream As New MemoryStream
            Using binWriter As New BinaryWriter(stream)

                binWriter.Write(CType(SubCmdISO180003M3.SetEpc, Byte))
                binWriter.Write(CType(nTimeout >> 8 And &HFF, Byte))
                binWriter.Write(CType(nTimeout And &HFF, Byte))
                binWriter.Write(bytPassword, 0, 4)
                binWriter.Write(IdType)

                Select Case IdType
                    Case 1
                        binWriter.Write(nEpcLen)
                        binWriter.Write(nId, 0, nEpcLen)

                    Case 2
                        binWriter.Write(nId, 0, 12)

                    Case 4
                        binWriter.Write(nId, 0, 2)

                End Select

                binWriter.Write(nWordCount)
                ' nData must hold nWordCount * 2 bytes. For example, 6 words take 12 bytes.
                binWriter.Write(nData, 0, nWordCount * 2)

                res = WriteCommand(MainCmd.ISO180003M3, stream.GetBuffer, stream.Position, ResBuff, SyncType.SYNC, Math.Max(nTimeout + 100, Me.RESPONSE_TIMEOUT_TYPEA), unitAddress, True, 0)
            End Using
        End Using

        If res <> AsiStatus.STS_OK Then GoTo Exit_Function
        If ResBuff(4) <> SubCmdISO180003M3.SetEpc Then
            res = AsiStatus.STS_ILLIGAL_RESPONSE
        End If

Exit_Function:
        Return res
    End Function

    ''' <summary>
    ''' Sends SetPassword with a new kill password and a new access password, authorized by the
    ''' current bytPassword.
    ''' </summary>
    Public Function ISO180003M3_SetPassword(ByVal nTimeout As UShort, ByVal bytPassword As Byte(), ByVal IdType As Byte, ByVal nEpcLen As Byte, ByVal nId As Byte(), ByRef nKillPassword As Byte(), ByRef nAccessPassword As Byte(), Optional ByVal unitAddress As Integer = 0) As Integer

        If ModeCheck(RWFunctionMode.COMMAND) <> True Then
            Return AsiStatus.STS_ILLIGAL_OPERATION
        End If

        Dim ResBuff As Byte() = Nothing
        Dim res As Integer

        Using stream As New MemoryStream
            Using binWriter As New BinaryWriter(stream)

                binWriter.Write(CType(SubCmdISO180003M3.SetPassword, Byte))
                binWriter.Write(CType(nTimeout >> 8 And &HFF, Byte))
                binWriter.Write(CType(nTimeout And &HFF, Byte))
                binWriter.Write(bytPassword, 0, 4)
                binWriter.Write(IdType)

                Select Case IdType
                    Case 1
                        binWriter.Write(nEpcLen)
                        binWriter.Write(nId, 0, nEpcLen)

                    Case 2
                        binWriter.Write(nId, 0, 12)

                    Case 4
                        binWriter.Write(nId, 0, 2)

                End Select

                ' The kill password goes first, then the access password, 4 bytes each, so both
                ' arrays must have at least 4 elements. Swapping the order of these two writes
                ' would swap the roles on the tag.
                binWriter.Write(nKillPassword, 0, 4)
                binWriter.Write(nAccessPassword, 0, 4)

                res = WriteCommand(MainCmd.ISO180003M3, stream.GetBuffer, stream.Position, ResBuff, SyncType.SYNC, Math.Max(nTimeout + 100, Me.RESPONSE_TIMEOUT_TYPEA), unitAddress, True, 0)
            End Using
        End Using

        If res <> AsiStatus.STS_OK Then GoTo Exit_Function
        If ResBuff(4) <> SubCmdISO180003M3.SetPassword Then
            res = AsiStatus.STS_ILLIGAL_RESPONSE
        End If

Exit_Function:
        Return res
    End Function

#End Region

#Region "Types"

    ''' <summary>
    ''' Antenna channel numbers run from 1 to 16 and match the enum names, with no zero member.
    ''' </summary>
    Public Enum AntennaCh As Integer
        Ch1 = 1
        Ch2 = 2
        Ch3 = 3
        Ch4 = 4
        Ch5 = 5
        Ch6 = 6
        Ch7 = 7
        Ch8 = 8
        Ch9 = 9
        Ch10 = 10
        Ch11 = 11
        Ch12 = 12
        Ch13 = 13
        Ch14 = 14
        Ch15 = 15
        Ch16 = 16
    End Enum

    ''' <summary>
    ''' The library's own model numbering. CANTOPEN (-1) and UNKOWN (0) are the two values outside
    ''' the model list.
    ''' </summary>
    Public Enum AsiModel As Integer
        CANTOPEN = -1
        UNKOWN = 0
        ASI4000 = 1
        ASI4300 = 2
        ASI4400 = 3
        ASINET = 4
        ASI4000R2 = 5
        AMI2000 = 6
        AMI2400 = 7
        AMI2450 = 8
        NEX5000S = 9
        NEX7600 = 10
        HXP100 = 11
        HXP200 = 12
        HXS100 = 13
        HXS200 = 14
        ' a reader on a multiplexer base with the AMI2010 4-channel antenna switch
        ASI_MpxBase_Ami2010 = 15
        ' an ISO15693-only reader
        ASI4100 = 16
    End Enum

    ''' <summary>
    ''' Module codes are 16-bit values. No mapping between these and AsiModel is shown here, and the
    ''' same name can carry a different number in each enum.
    ''' </summary>
    Public Enum AsiModuleCode As UShort
        UNNOWN = 0
        ASI4000 = 257
        ASI4008 = 258
        ASI4000X = 259
        ASI4000S = 260
        ASI4400 = 261
        ASI4000R2F = 262
        ASI4000R2I = 263
        ASI4020 = 513
        AMI2000_A1735 = 769
        AMI2000_A3445 = 770
        AMI2000_A5070 = 771
        ASI4300 = 4353
        AMI2400 = 1025
        AMI2450 = 1026
        NEX7600 = 8198
        NEX5000S = 12289
        HXP100 = 16385
        HXP200 = 16386
        HXS100 = 16387
        HXS200 = 16388
    End Enum

    ''' <summary>
    ''' Zero is success, and the negative and positive codes share one Integer space. Every command
    ''' function in this file compares only against STS_OK, so a nonzero value of either sign counts
    ''' as failure.
    ''' </summary>
    Public Enum AsiStatus As Integer
        STS_OK = 0
        STS_ILLIGAL_OPERATION = -1
        STS_ILLIGAL_PACKET = -2
        STS_PORT_NOTOPEN = -3
        STS_ILLIGAL_RESPONSE = -4
        STS_CANCEL_LOWPOWER = -5
        STS_ILLIGAL_PARAM = -6
        STS_TIME_OUT = -10
        STS_ERR_EXCEPTION = -11
        STS_RCV_NAK = -13
        STS_ILLIGAL_STX = -100
        STS_ILLIGAL_CMD = -101
        STS_ILLIGAL_LEN = -102
        STS_ILLIGAL_ETX = -103
        STS_ILLIGAL_SUM = -104
        STS_TIME_OVR = 2
        STS_RXBUSY_ERR = 4
        STS_ERR = 7
        STS_ERR_DETECT = 8
        STS_ERR_WRITEBYTES = 9
        STS_ANT_PROTECTED = 10
        STS_ERR_MEMOVER = 11
        STS_DATANUM_ERR = 65
        STS_SUM_ERR = 66
        STS_CMD_ERR = 68
        STS_MODE_CHNG_ERR = 70
        STS_MODE_ERR = 71
        STS_CONTINUE_ERR = 72
        STS_ADRS_ERR = 73
        STS_IIC_ERR = 74
        STS_IIC_SECT_ERR = 75
        STS_RDM_BLOCKS_ERR = 76
        STS_NO_UID = 77
        STS_UID_POS_ERR = 78
        STS_UID_NUM_ERR = 79
        STS_AUTH_ERR = 81
        STS_SAM_NONE = 161
        STS_KEY_NOT_FOUND = 162
        STS_KEY_EXIST = 163
        STS_KEY_FULL = 164
        STS_SAM_ERR = 175
        STS_RESPONSE_TIMEOUT = 256
    End Enum

    ''' <summary>
    ''' A private delegate that takes the RWFunctionMode to switch to.
    ''' </summary>
    Private Delegate Sub ChangeFunctionModeHandler(ByVal mode As RWFunctionMode)

    Public Enum ConnectionDevice As Integer
        NONE = 0
        SERIAL = 1
        TCP = 2
    End Enum

    ''' <summary>
    ''' Callback signature that carries a unit address, a type byte and a single data byte.
    ''' </summary>
    Public Delegate Sub CustomResponseHandler(ByVal UnitAddress As Byte, ByVal Type As Byte, ByVal Data As Byte)

    ''' <summary>
    ''' Holds one debug switch, FullRxdLog.
    ''' </summary>
    Public Structure DebugFlagStruct
        Public FullRxdLog As Boolean
    End Structure

    Public Enum IOMode As Integer
        SetInOut = 0
        GetInOut = 1
        SetIOValue = 2
        GetIOValue = 3
    End Enum

    ''' <summary>
    ''' The packet array and its size are passed separately, together with a PacketType, a status
    ''' code and a time stamp.
    ''' </summary>
    Public Delegate Sub IOPacketHandler(ByVal type As PacketType, ByVal baPacket As Byte(), ByVal byPacketSize As Integer, ByVal status As Integer, ByVal pTime As DateTime)

    ''' <summary>
    ''' Callback for ISO180003M3 inventory replies, which are passed as raw bytes with their length.
    ''' </summary>
    Public Delegate Sub ISO180003M3_InventoryResponseHandler(ByVal UnitAddress As Byte, ByVal Response As Byte(), ByVal ResponseLength As Integer)

    Public Delegate Sub InventoryResponseHandler(ByVal UnitAddress As Byte, ByVal Type As TagType, ByVal Uid As Long)

    ''' <summary>
    ''' Main command bytes. ISO7816 and EXTCTRLCMD share the value 145, so the byte alone cannot
    ''' tell them apart and a conversion back to a name yields only one of them.
    ''' </summary>
    Private Enum MainCmd As Byte
        GetAntSig = 77
        GetControl = 79
        SetControl = 78
        Buzzer = 66
        ISO15693 = 120
        ConnectMode = 112
        InvAndPoll = 113
        GetIDM = 114
        FeliCaCMD_1 = 115
        FeliCaCMD_2 = 116
        IOControl = 117
        InventoryInterval = 111
        BaudRate = 123
        DoorLock = 240
        DoorInfo = 241
        MultiRwCmd = 129
        FeliCa = 130
        TypeA = 131
        TypeB = 132
        SRI = 133
        ISO7816 = 145
        EXTCTRLCMD = 145
        ISO180003M3 = 134
        RspInventoryMode = 100
        RspISO15693Cmd = 101
        RspMultiPollingMode = 102
        RspISO180003M3Inventory = 104
        Maintenance = 160
    End Enum

    ''' <summary>
    ''' NORMAL_POWER is 0 and the other members are distinct single bits.
    ''' </summary>
    Public Enum ModeFlag As Byte
        NORMAL_POWER = 0
        LOW_POWER = 1
        RF_CONTINUE = 2
        NO_RETURN_UID = 4
        FAST_INVENTORY = 8
    End Enum

    ''' <summary>
    ''' Mode bytes. COMMAND is 0, and the other values are not single bits.
    ''' </summary>
    Public Enum ModeType As Byte
        COMMAND = 0
        INVENTORY = 80
        MULTIPOLLING = 81
        INVENTORYREAD = 96
    End Enum

    Public Delegate Sub MultiPollingResponseHandler(ByVal UnitAddress As Byte, ByVal Type As Byte, ByVal Response As Byte())

    Public Enum OptionFlag As Integer
        OPTION_DISABLE = 0
        UID_DIRECT = 1
        UID_CURRENT = 2
        GET_SECURITY = 16
    End Enum

    ''' <summary>
    ''' Tags each packet passed to IOPacketHandler as a transmission, a reception of some kind, or
    ''' an error message.
    ''' </summary>
    Public Enum PacketType As Byte
        TX_PACKET = 0
        RX_PACKET = 1
        RX_INVENTORY_PACKET = 2
        RX_ERROR_PACKET = 3
        RX_ERROR_RESPONSE = 4
        ERR_MSG = 5
        RX_SOURCE_PACKET = 6
        RX_I180003M3_PACKET = 7
    End Enum

    Private Enum RFPower As Byte
        PowerOff = 0
        PowerOn = 1
    End Enum

    ''' <summary>
    ''' Protocol numbers run from 1 to 4.
    ''' </summary>
    Public Enum RFProtocol As Byte
        FeliCa = 1
        ISO14443A = 2
        ISO14443B = 3
        ISO15693 = 4
    End Enum

    ''' <summary>
    ''' Private function modes. Each value is a distinct power of two, listed out of numeric order
    ''' (FELICA = 16 follows UNKOWN = 128). COMMAND is the mode every command function in this file
    ''' requires.
    ''' </summary>
    Private Enum RWFunctionMode As Integer
        COMMAND = 1
        INVENTORY = 2
        INVENTORY_LOWPOWER = 4
        INV_AND_FELICA = 8
        FELICAPOLLING = 32
        MODERESET = 64
        UNKOWN = 128
        FELICA = 16
        SETMODE = 256
        TAGMODE = 512
        INVENTORY2 = 1024
    End Enum

    ''' <summary>
    ''' Sub-command bytes sent under MainCmd.ISO15693.
    ''' </summary>
    Private Enum SubCmd15693 As Byte
        Command = 0
        Inventory = 1
        Inventory2 = 240
        Inventory2Async = 241
        StayQuiet = 2
        ReadSingleBlock = 32
        WriteSingleBlock = 33
        LockBlock = 34
        ReadMultiBlock = 35
        WriteAFI = 39
        LockAFI = 40
        WriteDSFID = 41
        LockDSFID = 42
        GetSystemInfo = 43
        GetMBlockSecSt = 44
        WriteBytes = 161
    End Enum

    ''' <summary>
    ''' Control sub-commands. Version (144) and ModuleType (146) sit between Reset and
    ''' ISO1563_RFTYPE in numeric order, not in the order written.
    ''' </summary>
    Private Enum SubCmdCtl As Byte
        status = 0
        CurrentUID = 80
        GetUIDs = 84
        RFPower = 158
        Reset = 159
        Version = 144
        ModuleType = 146
        ISO1563_RFTYPE = 160
        SaveRWParam = 224
        InitRWParam = 225
        RWParam = 226
        ProtocolParam = 227
        SaveProtocolParam = 228
    End Enum

    Public Enum SubCmdFeliCa As Byte
        Command = 0
        ReadWithoutEnc = 32
        WriteWithoutEnc = 33
        CommandWithEnc = 1
        ReadWithEnc = 34
        WriteWithEnc = 35
        SearchServiceCode = 36
        ReqProductInfo = 37
        GetSystemStatus = 38
        UpdateRandomId = 39
        AuthDes = 40
        AuthAes = 41
        AuthDesWithRegKey = 42
        AuthAesWithRegKey = 43
        ChangeParameter = 44
        LiteSAuth = 65
        LiteSAuthWithRegKey = 66
        LiteSRead = 67
        LiteSWrite = 68
        MobileReqBlockInfo = 97
        MobileGetContainerIssue = 98
        RwsamCommand = 160
        RwsamSelfCheck = 161
        RwsamSetMode = 162
        RegFeliCaKey = 177
        DelFeliCaKey = 178
        RegLiteSKey = 179
        DelLiteSKey = 180
        RegDivCodeSource = 181
        DelDivCodeSource = 182
        RegDivCode = 183
        DelDivCode = 184
        GetFeliCaKeyInfo = 185
        RegRwsamUtilKey = 186
        DelRwsamUtilKey = 187
    End Enum

    ''' <summary>
    ''' The first payload byte of each ISO180003M3 command in this file, and the value each reply
    ''' must echo at byte 4. Changing a value here changes both what is sent and what is accepted.
    ''' </summary>
    Public Enum SubCmdISO180003M3 As Byte
        Inventory = 1
        Activate = 2
        Read = 32
        Write = 33
        Lock = 34
        Kill = 35
        SetEpc = 48
        SetPassword = 49
    End Enum

    Public Enum SubCmdISO7816 As Byte
        ApduCommand = 0
        Activate = 1
        Deactivate = 2
    End Enum

    Private Enum SubCmdIoControl As Byte
        LEDControl = 17
    End Enum

    Public Enum SubCmdMaintenance As Byte
        Ami2000Gain = 5
    End Enum

    ''' <summary>
    ''' Sub-commands for MainCmd.MultiRwCmd.
    ''' </summary>
    Public Enum SubCmdMultiRwCmd As Byte
        MultiPolling = 1
        InRelease = 2
        LPCD_GetAnalogLevel = 16
        LPCD_GetAnalogLevelThreshold = 17
        LPCD_SetAnalogLevelThreshold = 18
        LPCD_Start = 19
        LPCD_Stop = 20
        PathThrough = 240
    End Enum

    Public Enum SubCmdSRI As Byte
        Polling = 1
        Read = 32
        Write = 33
    End Enum

    Public Enum SubCmdTypeA As Byte
        Command = 0
        Read = 32
        Write = 33
        Write4 = 34
        Auth = 35
    End Enum

    Public Enum SubCmdTypeB As Byte
        Command = 0
        Read = 32
        Write = 33
        SetParam = 238
        GetParam = 239
    End Enum

    Public Enum SubExtCtrlCmd As Byte
        SetAntena = 33
    End Enum

    ''' <summary>
    ''' Every command function in this file calls WriteCommand with SYNC and waits for the reply.
    ''' </summary>
    Public Enum SyncType As Byte
        SYNC = 0
        ASYNC = 1
        COMPLETION = 2
        Transmission = 3
        UNCONDITION = 4
    End Enum

    ''' <summary>
    ''' ISO15693 system information. Uid is held as a Long, and BlockSize and BlockCount as Short.
    ''' </summary>
    Public Structure SystemInfo
        Public Flag As Byte
        Public Uid As Long
        Public Dsfid As Byte
        Public Afi As Byte
        Public BlockSize As Short
        Public BlockCount As Short
        Public ICInfo As Byte
    End Structure

    ''' <summary>
    ''' Each member is a distinct single bit.
    ''' </summary>
    Public Enum SystemInfoFlag As Byte
        DsfiInfo = 1
        AfiInfo = 2
        MemoryInfo = 4
        ICInfo = 8
    End Enum

    Public Enum TagMode As Byte
        ISO15693 = 0
        FELICA = 1
    End Enum

    ''' <summary>
    ''' Tag types 1 and 2, as carried by InventoryResponseHandler.
    ''' </summary>
    Public Enum TagType As Byte
        TAG_ISO15693 = 1
        TAG_FeliCa = 2
    End Enum

#End Region

End Class
