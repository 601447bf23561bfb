Imports System.IO
Partial Public Class ASI4API
    Implements IDisposable

#Region " Definitions of constants "
#End Region

    ''' <summary>
    ''' Reads one frame into the shared m_RecvBuff and returns its length in bytes, or a negative
    ''' code: -10 for a short read, -100 when no 0x02 start byte arrives in time, -104 for a
    ''' checksum mismatch, and -13 when byte 2 is 0x31. Every path except a failed read inside the
    ''' start-byte loop, or an exception, reports the frame or partial frame through CallOnIOPacket
    ''' before returning. nOptLength only matters when the length byte is 0xFF.
    ''' </summary>
    Public Function RecvPacket(Optional ByVal dwTimeOut As Integer = DEFAULT_TIMEOUT, Optional ByVal nOptLength As Integer = 0) As Integer
        ' nRes starts at 0, so an exception caught by the empty Catch below makes the method
        ' return 0 rather than an error code.
        Dim nReadBytes As Integer = Nothing
        Dim nRes As Integer = Nothing
        Dim nRxLen As Integer = 0
        Dim sw As New System.Diagnostics.Stopwatch()
        Dim nLen As Integer
        ' The checksum is summed in an Integer, so adding every byte of a frame cannot overflow;
        ' only the low 8 bits of the total are compared later.
        Dim nSum As Integer = 0
        Dim i As Integer, no As Integer
        ' Ans stays 0 only while every check passes. A 0 at TAG_EXIT is replaced by the frame
        ' length, so 0 itself is never returned from that path.
        Dim Ans As Integer = &H0

        Try
            ' kun’#‚P‚¸‚°‚Ì—ñ‚ðAPI‚©‚ç—˜—p‚·‚ê‚Îm_RecvBuff‚ÍŠù‚É–³‚­‚È‚é‚Ì‚ÅClear‚µ‚È‚¢

            '–{—ˆ‚È‚ç”z—ñˆø”‚ð—p‚¢‚Ä‚énullƒ`ƒFƒbƒN‚Å—Ç‚¢‚ª
            'Œ»Ý‚Ìˆ—”z—ñˆø”ŽwŒü‚É‡‚í‚¹‚Ä‚Ì“®ì‚Æ‚·‚é
            '_; m_RecvBuff‚Æ‚¢‚¤Buffer‚Ì–ö’[ŒŽŠÊ@‚ÉNULLƒRƒs[‚ð‚¢‚ê‚æ‚¤‚Æ‚·‚é
            Buffer.SetByte(m_RecvBuff, 4095, 0)
            '_; ŽŸ‚ÉQƒXƒe[ƒ^ƒX‚ðSet‚³‚ê‚é‚Ü‚Å‘Ò‚Â
            '_; ‰#ŽŸ’¼‘O‚ÉŽn‚Ü‚é’x‰„‚Í‘O‰ñ‚Ì’x‰„–½—ß‚É‘ÎŽž‚ÌŽžŠÔ‚à‘Ò‚Á‚Ä‚½‚Ì‚Å
            '_; @‘O‰ñ‚Ì’x‰„–½—ß‚Ì‘ŽöM˜b‚ªI‚í‚Á‚Ä‚¢‚È‚©‚Á‚½ê‡@ŽÀÛ‚Ì‘Ò‚¿ŽžŠÔ’Z‚­—vƒÁƒŠ
            sw.Start()
            ' Each pass reads a single byte and keeps looping until that byte is 0x02, so any
            ' bytes that arrive ahead of a frame start are discarded one by one.
            Do
                m_RecvBuff(0) = 0 ' ‚PƒoƒCƒg‘S‚½‚ÌˆÓ–¡‚ÍNULLƒNƒŠƒA‚Æ“¯‚¶
                nReadBytes = Common_Read(m_RecvBuff, 0, 1, dwTimeOut)
                '' # read()FRAMESTART––[

                If nReadBytes <> 1 Then
                    ' A read that does not return exactly one byte ends the call at once with -10.
                    ' It jumps past TAG_EXIT, so CallOnIOPacket is not called for this case.
                    nRes = -10
                    GoTo LBL_RETURN
                End If
                If m_RecvBuff(0) = &H2 Then
                    Exit Do
                End If

                ' Sleep(0) gives up the rest of the time slice to other ready threads between
                ' single-byte reads, without adding a fixed delay.
                Threading.Thread.Sleep(0)
            Loop While sw.Elapsed.Milliseconds + sw.Elapsed.Seconds * DEFAULT_TIMEOUT < dwTimeOut ' # do...while()–[
            ' The loop has ended either on the start byte or because the elapsed time taken from
            ' the stopwatch reached dwTimeOut. The check below tells the two apart.
            sw.[Stop]()

            ' Running out of time without a 0x02 still goes through TAG_EXIT. The callback then
            ' sees a length of 0 and the code -100.
            If m_RecvBuff(0) <> &H2 Then
                Ans = -100
                GoTo TAG_EXIT
            End If

            ' The rest of a frame that has begun gets the full wait, also when the caller waits only
            ' briefly for its start (the receive thread).
            dwTimeOut = Math.Max(dwTimeOut, DEFAULT_TIMEOUT)
            ' nRxLen counts the bytes stored so far and also serves as the write offset for the
            ' next Common_Read, so header, data and trailer land back to back in m_RecvBuff.
            nRxLen = 1
            ' Bytes 1 to 3 follow the start byte. Byte 3 is the data length that decides how many
            ' bytes the next read asks for.
            nReadBytes = Common_Read(m_RecvBuff, nRxLen, 3, dwTimeOut)
            If nReadBytes <> 3 Then
                ' On a short read, the bytes that did arrive are still added to nRxLen, so
                ' CallOnIOPacket reports exactly what was received before the -10.
                If (nReadBytes > 0) Then
                    nRxLen += nReadBytes
                End If
                Ans = -10
                GoTo TAG_EXIT
            End If
            nRxLen += 3

            'XŽûM“m”F
            If (m_RecvBuff(3) = &HFF AndAlso nOptLength > 0) Then
                ' The caller's nOptLength replaces the length byte only when that byte is 0xFF and
                ' nOptLength is positive. With nOptLength 0, a 0xFF length byte is used as 255
                ' data bytes.
                nLen = nOptLength
            Else
                nLen = m_RecvBuff(3)
            End If

            ' A zero length skips the data read entirely. The frame is then the 4 header bytes
            ' plus the 3 trailer bytes, 7 in all.
            If nLen > 0 Then

                ' # read()DATA ElemenT––[
                nReadBytes = Common_Read(m_RecvBuff, nRxLen, nLen, dwTimeOut)
                If nReadBytes <> nLen Then
                    If (nReadBytes > 0) Then
                        nRxLen += nReadBytes
                    End If
                    Ans = -10
                    GoTo TAG_EXIT
                End If
                ' After the data, nRxLen points at the first of the three trailer bytes, which the
                ' checksum arithmetic below depends on.
                nRxLen += nLen
            End If

            ' # read(CS)
            nReadBytes = Common_Read(m_RecvBuff, nRxLen, 3, dwTimeOut)
            ' The three trailer bytes must all arrive. Otherwise the partial count is reported
            ' with -10, and the checksum is never evaluated.
            If nReadBytes <> 3 Then
                If (nReadBytes > 0) Then
                    nRxLen += nReadBytes
                End If
                Ans = -10
                GoTo TAG_EXIT
            End If

            ' # checksum
            no = nRxLen + 1
            ' Trace with 2 data bytes: the header is at indexes 0-3, the data at 4-5, and nRxLen
            ' is 6. The trailer fills 6-8, so no is 7 and nRxLen ends at 9. Bytes 0 to 6 are
            ' summed and compared with byte 7.
            nRxLen += 3

            ' The sum covers the start byte, the header, the data and the first trailer byte, but
            ' not the checksum byte itself or the last trailer byte.
            For i = 0 To (no) - 1
                nSum += m_RecvBuff(i)
            Next i
            ' Only the low byte of the running sum is compared. For example, a total of 0x1A3 must
            ' match a checksum byte of 0xA3.
            If m_RecvBuff(no) <> CType(nSum And &HFF, Byte) Then
                Ans = -104
                GoTo TAG_EXIT
            End If

            ' This test is reached only after the checksum passes. A 0x31 in byte 2 sets the
            ' result to -13, but the frame still goes to the callback with its full length.
            If m_RecvBuff(2) = &H31 Then
                Ans = -13
            End If

' All checks funnel here, so the packet callback always receives the byte count actually stored
' and the result code, for failures as well as successes.
TAG_EXIT:

            CallOnIOPacket(PacketType.RX_PACKET, m_RecvBuff, nRxLen, Ans)

            ' Success returns the frame length, for example 9 in the trace above. Callers can
            ' therefore treat a positive value as a frame and a negative value as an error.
            If Ans = 0 Then
                Ans = nRxLen

            End If

            nRes = Ans

        Catch ex As Exception

        End Try
LBL_RETURN:
        Return nRes
    End Function

    ' 127.T ƒ|[ƒŠƒ“ƒOŠJŽ(tag Œ):06, 02, 发 , AA, BB,Tnum, Tsize, Tlist, 发 , ÇõÎé
    Public Function Multi_StartPolling(ByVal bytSetICType As Byte, _
                                       ByVal usSystemCode As UShort, _
                                       ByVal nInterval As Integer, _
                                       Optional ByVal nUnitAddress As Integer = &H0) As Integer
        ' The buffer has 9 bytes but only the 7 written are sent, because nTXIdx, not the array
        ' size, is passed to WriteCommand as the length.
        Dim aryTx(8) As Byte
        Dim aryRx() As Byte = Nothing
        Dim nRes As Integer
        Dim nTXIdx As Integer = 0

        ' Payload is 0x01, 0x02, IC type, system code high and low, then interval high and low,
        ' sent under command code 0x81.
        aryTx(nTXIdx) = &H1                                ' # Number of TARGET
        nTXIdx += 1
        aryTx(nTXIdx) = &H2                                ' Tnum ˆ—”’l(0x02:S‚Ä‚Ì’Ê M‘ŠÖ‘ŠŽè ‚É‘Î‚·‚é’x‰„’Êmˆ—”’l)
        nTXIdx += 1
        aryTx(nTXIdx) = bytSetICType                         ' # AA IC type
        nTXIdx += 1
        ' The system code goes high byte first, so 0x12FC is sent as 0x12 then 0xFC.
        aryTx(nTXIdx) = CByte((usSystemCode >> 8) And &HFF)  ' # BB SC(H)
        nTXIdx += 1
        aryTx(nTXIdx) = CByte(usSystemCode And &HFF)         ' # BB SC(L)
        nTXIdx += 1
        ' In VB the shift binds tighter than And, so this takes bits 8-15 of nInterval. For
        ' example, 500 is sent as 0x01, 0xF4. Bits above 16 are dropped.
        aryTx(nTXIdx) = CByte(nInterval >> 8 And &HFF)       ' # ÇõÎé
        nTXIdx += 1
        aryTx(nTXIdx) = CByte(nInterval And &HFF)            ' # ÇõÎé
        nTXIdx += 1

        ' This call uses SyncType.UNCONDITION with RESPONSE_TIMEOUT_ASYNC, whereas the stop and
        ' release commands below wait with COMPLETION and RESPONSE_TIMEOUT_DEFAULT.
        nRes = WriteCommand(&H81, _
                            aryTx, _
                            nTXIdx, _
                            aryRx, _
                            SyncType.UNCONDITION, _
                            RESPONSE_TIMEOUT_ASYNC, _
                            nUnitAddress, _
                            True, _
                            0)
        ' Any nonzero WriteCommand result is collapsed to -4, losing the specific code. In that
        ' case the asynchronous receiver is not started.
        If nRes <> 0 Then
            nRes = -4
            GoTo LBL_RETURN
        End If
        ' The cards found are reported while polling runs, so they are received now.
        StartAsyncRecieve()
LBL_RETURN:
        Return nRes
    End Function

    '@Multi_StopPoilling
    Public Function Multi_StopPolling(Optional ByVal nUnitAddress As Integer = &H0) As Integer
        ' Same command code 0x81 and first byte 0x01 as Multi_StartPolling, but the second byte is
        ' 0x00 and the IC type and system code are zero. No interval bytes follow, giving 5 bytes
        ' in all.
        Dim aryTx(8) As Byte
        Dim aryRx() As Byte = Nothing
        Dim nRes As Integer
        Dim nTXIdx As Integer = 0

        ' The asynchronous receiver started by Multi_StartPolling is stopped before the stop
        ' command is written, and only when m_AsyncAlive shows that it is running.
        If m_AsyncAlive Then StopAsyncRecieve()
        aryTx(nTXIdx) = &H1                                ' # Number of TARGET
        nTXIdx += 1
        aryTx(nTXIdx) = &H0                                ' Tnum ˆ—”’l(0x02:S‚Ä‚Ì’Ê M‘ŠÖ‘ŠŽè ‚É‘Î‚·‚é’x‰„’Êmˆ—”’l)
        nTXIdx += 1
        aryTx(nTXIdx) = 0                                ' # AA IC type
        nTXIdx += 1
        aryTx(nTXIdx) = 0                  ' # BB SC(H)
        nTXIdx += 1
        aryTx(nTXIdx) = 0         ' # BB SC(L)
        nTXIdx += 1

        nRes = WriteCommand(&H81, _
                            aryTx, _
                            nTXIdx, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            nUnitAddress, _
                            True, _
                            0)
        ' As in Multi_StartPolling, any failure from WriteCommand becomes -4.
        If nRes <> 0 Then
            nRes = -4
            GoTo LBL_RETURN
        End If
LBL_RETURN:
        Return nRes
    End Function

    '@Multi_InRelease
    Public Function Multi_InRelease(Optional ByVal nUnitAddress As Integer = &H0) As Integer
        Dim aryTx(8) As Byte
        Dim aryRx() As Byte = Nothing
        Dim nRes As Integer
        Dim nTXIdx As Integer = 0

        ' The whole payload is this one byte under command code 0x81. Only the result code comes
        ' back; no response bytes are read.
        aryTx(nTXIdx) = &H2               ' 0x02: in release
        nTXIdx += 1

        nRes = WriteCommand(&H81, _
                            aryTx, _
                            nTXIdx, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            nUnitAddress, _
                            True, _
                            0)
        If nRes <> 0 Then
            nRes = -4
            GoTo LBL_RETURN
        End If
LBL_RETURN:
        Return nRes
    End Function

    Public Function Multi_PathThrough(ByVal bytCmd() As Byte, ByVal bytCmdLen As Byte, ByRef bytData() As Byte, _
                            ByRef bytDataLen As Byte, ByRef bytStatus As Byte, ByVal nTimeout As UInt16, Optional ByVal nUnitAddress As Integer = &H0) As Integer

        ' 263 bytes hold the 4 header bytes plus up to 255 command bytes, since bytCmdLen is a
        ' Byte.
        Dim aryTx(262) As Byte
        Dim aryRx() As Byte = Nothing
        Dim nTxIdx As Integer = 0
        Dim nRes As Integer

        ' Payload layout: 0xF0, timeout high and low, command length, then the command bytes
        ' themselves.
        aryTx(nTxIdx) = &HF0          ' # Command
        nTxIdx += 1                   ' # increase after setting

        ' The timeout is sent big-endian. For example, 3000 becomes 0x0B, 0xB8.
        aryTx(nTxIdx) = CType(((nTimeout >> 8) And &HFF), Byte)
        nTxIdx += 1
        aryTx(nTxIdx) = CType((nTimeout And &HFF), Byte)
        nTxIdx += 1

        aryTx(nTxIdx) = bytCmdLen     ' # continue command
        nTxIdx += 1

        ' bytCmd must contain at least bytCmdLen bytes, or BlockCopy throws.
        Buffer.BlockCopy(bytCmd, 0, aryTx, nTxIdx, CType(bytCmdLen, Integer))
        nTxIdx += bytCmdLen

        nRes = WriteCommand(&H81, _
                            aryTx, _
                            nTxIdx, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            nUnitAddress, _
                            True, _
                            0)

        ' Unlike the polling commands above, the WriteCommand result is returned unchanged, and
        ' the outputs are left untouched on failure.
        If nRes <> 0 Then
            Return nRes
        End If

        ' Response layout: status at index 5, data length at 6, data from 7. bytData must be
        ' allocated by the caller with room for bytDataLen bytes, because BlockCopy does not
        ' resize it.
        bytStatus = aryRx(5)
        bytDataLen = aryRx(6)
        Buffer.BlockCopy(aryRx, 7, bytData, 0, bytDataLen)

        Return nRes

    End Function

    Public Function LPCD_GetAnalogLevel(ByVal a_Option As Byte, ByRef a_I As Byte, ByRef a_Q As Byte, Optional ByVal nUnitAddress As Integer = &H0) As Integer
        Dim aryTx(128) As Byte
        Dim aryRx() As Byte = Nothing
        Dim nTXIdx As Integer = 0
        Dim nRes As Integer

        aryTx(nTXIdx) = &H10
        nTXIdx += 1
        aryTx(nTXIdx) = a_Option
        nTXIdx += 1

        nRes = WriteCommand(&H81, _
                            aryTx, _
                            nTXIdx, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            nUnitAddress, _
                            True, _
                            0)

        If nRes <> 0 Then
            Return nRes
        End If

        a_I = aryRx(5)
        a_Q = aryRx(6)

        Return nRes
    End Function

    '@LPCD_GetAnalogLevelThreshold
    Public Function LPCD_GetAnalogLevelThreshold(ByRef a_Imin As Byte, ByRef a_Imax As Byte, ByRef a_Qmin As Byte, ByRef a_Qmax As Byte, Optional ByVal nUnitAddress As Integer = &H0) As Integer
        Dim aryTx(128) As Byte
        Dim aryRx() As Byte = Nothing
        Dim nTXIdx As Integer = 0
        Dim nRes As Integer

        ' The second payload byte is always 0x00 here; this command takes no option from the
        ' caller.
        aryTx(nTXIdx) = &H11
        nTXIdx += 1
        aryTx(nTXIdx) = &H0
        nTXIdx += 1

        nRes = WriteCommand(&H81, _
                            aryTx, _
                            nTXIdx, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            nUnitAddress, _
                            True, _
                            0)

        If nRes <> 0 Then
            Return nRes
        End If

        ' The four thresholds arrive at indexes 5 to 8 in the order Imin, Imax, Qmin, Qmax, which
        ' is the same order LPCD_SetAnalogLevelThreshold sends them in.
        a_Imin = aryRx(5)
        a_Imax = aryRx(6)
        a_Qmin = aryRx(7)
        a_Qmax = aryRx(8)

        Return nRes
    End Function

    '@LPCD_SetAnalogLevelThreshold
    Public Function LPCD_SetAnalogLevelThreshold(ByVal a_Option As Byte, ByVal a_Imin As Byte, ByVal a_Imax As Byte, ByVal a_Qmin As Byte, ByVal a_Qmax As Byte, Optional ByVal nUnitAddress As Integer = &H0) As Integer
        Dim aryTx(128) As Byte
        Dim aryRx() As Byte = Nothing
        Dim nTXIdx As Integer = 0
        Dim nRes As Integer

        ' Six-byte payload: 0x12, the option, then the four thresholds in the order that
        ' LPCD_GetAnalogLevelThreshold reads them. Only the result code is returned.
        aryTx(nTXIdx) = &H12
        nTXIdx += 1
        aryTx(nTXIdx) = a_Option
        nTXIdx += 1
        aryTx(nTXIdx) = a_Imin
        nTXIdx += 1
        aryTx(nTXIdx) = a_Imax
        nTXIdx += 1
        aryTx(nTXIdx) = a_Qmin
        nTXIdx += 1
        aryTx(nTXIdx) = a_Qmax
        nTXIdx += 1

        nRes = WriteCommand(&H81, _
                            aryTx, _
                            nTXIdx, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            nUnitAddress, _
                            True, _
                            0)

        Return nRes
    End Function

    '@LPCD_Start
    '  Option : ‹@”\Ý’fI‚™ON‚ÉÝ’è‚µ‚Ä‚¢‚éê‡@‚‚P‚p
    '  I,Q : I‚Æ Q ‚Ì’l
    '  Interval : ¸??s‚²‚Æ‚Ì’x‰„ŽžŠÔi”’l0 :–³ŒÀA—o2`10000¸??ms ‚Ü‚½‚Í 0xFFFF:Under‚Æ‰¼’è‚·‚éj
    '@Command    : 00 13 Œ cc Option Interval
    Public Function LPCD_Start(ByVal a_Option As Byte, ByVal a_nInterval As UInt16, Optional ByVal nUnitAddress As Integer = &H0) As Integer
        Dim aryTx(128) As Byte
        Dim aryRx() As Byte = Nothing
        Dim nTXIdx As Integer = 0
        Dim nRes As Integer

        ' Four-byte payload: 0x13, the option, then the interval high byte and low byte.
        aryTx(nTXIdx) = &H13
        nTXIdx += 1
        aryTx(nTXIdx) = a_Option
        nTXIdx += 1
        ' A UInt16 shifted right by 8 is at most 255, so CByte cannot overflow. For example, 1000
        ' is sent as 0x03, 0xE8.
        aryTx(nTXIdx) = CByte(a_nInterval >> 8)
        nTXIdx += 1
        aryTx(nTXIdx) = CByte(a_nInterval And &HFF)
        nTXIdx += 1

        nRes = WriteCommand(&H81, _
                            aryTx, _
                            nTXIdx, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            nUnitAddress, _
                            True, _
                            0)

        Return nRes
    End Function

    '@LPCD_Stop
    '@Command    : 00 14 Œ cc
    Public Function LPCD_Stop(Optional ByVal bNoResponse As Boolean = False, Optional ByVal nUnitAddress As Integer = &H0) As Integer
        Dim aryTx(128) As Byte
        Dim aryRx() As Byte = Nothing
        Dim nTXIdx As Integer = 0
        Dim nRes As Integer

        ' The payload is the single byte 0x14.
        aryTx(nTXIdx) = &H14
        nTXIdx += 1

        ' The two calls differ only in WriteCommand's eighth argument: True normally, False when
        ' bNoResponse is set.
        If Not bNoResponse Then
            nRes = WriteCommand(&H81, _
                                aryTx, _
                                nTXIdx, _
                                aryRx, _
                                SyncType.COMPLETION, _
                                RESPONSE_TIMEOUT_DEFAULT, _
                                nUnitAddress, _
                                True, _
                                0)
        Else
            nRes = WriteCommand(&H81, _
                                aryTx, _
                                nTXIdx, _
                                aryRx, _
                                SyncType.COMPLETION, _
                                RESPONSE_TIMEOUT_DEFAULT, _
                                nUnitAddress, _
                                False, _
                                0)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— ƒRƒ}ƒ“ƒh : C-AA ƒRƒ}ƒ“ƒh—Ìˆæ [A0]
    Public Function FeliCa_Command(ByVal nTimeout As UInt16, _
                                   ByVal bytCmd() As Byte, _
                                   ByVal nCmdLen As Integer, _
                                   ByRef bytData() As Byte, _
                                   Optional ByVal bytOption As Byte = &H0, _
                                   Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing
        Dim nDatLen As Integer

        Using st As New IO.MemoryStream()
            Using bw As New IO.BinaryWriter(st)
                ' Payload: 0x00, option, timeout high and low, then nCmdLen bytes of bytCmd, sent
                ' under command code 0x82.
                bw.Write(CByte(&H0))                      ' # write($cmd)
                bw.Write(bytOption)                       ' # Option
                bw.Write(CByte((nTimeout >> 8) And &HFF)) ' # Timeout(MSB)
                bw.Write(CByte(nTimeout And &HFF))        ' # Timeout(LSB)
                bw.Write(bytCmd, 0, nCmdLen)              ' # write($msg)

                ' GetBuffer returns the stream's whole internal array, which can be longer than
                ' what was written. st.Position gives the written count and is passed as the
                ' length. The wait is the larger of nTimeout and RESPONSE_TIMEOUT_FELICA.
                nRes = WriteCommand(&H82, _
                                    st.GetBuffer(), _
                                    st.Position, _
                                    aryRx, _
                                    SyncType.COMPLETION, _
                                    Math.Max(nTimeout, RESPONSE_TIMEOUT_FELICA), _
                                    nUnitAddress, _
                                    True, _
                                    0)
            End Using
        End Using

        If (nRes) = 0 Then
            ' # DATA—Ìˆæ‚ðƒRƒs[
            nDatLen = aryRx(3) - 1
            If (nDatLen > 0) Then
                ' Unlike the other response parsers in this class, bytData is allocated here to
                ' the exact size. A computed length of zero or less leaves bytData as the caller
                ' passed it.
                ReDim bytData(nDatLen - 1)
                Buffer.BlockCopy(aryRx, &H5, bytData, 0, nDatLen)
            End If
        End If

        Return nRes

    End Function

    ' 126.gŒûI— ƒRƒ}ƒ“ƒh : V-AA(V01) Read Without Encryption ƒRƒ}ƒ“ƒh—Ìˆæ [A20]i6.17.1 ItemNo9¶Šx…j
    Public Function FeliCa_ReadWithoutEnc(ByVal bytIDm() As Byte, _
                                          ByVal nBlockNo As UInt16, _
                                          ByVal bytBlockNum As Byte, _
                                          ByVal usService As UInt16, _
                                          ByRef bytData() As Byte, _
                                          ByRef bytDataLen As Byte, _
                                          Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing
        ' A 25-byte buffer holds the 14-byte payload: 0x20, 8 IDm bytes, block number, block count
        ' and service code.
        Dim aryTx(24) As Byte
        Dim iIdxTx As Integer = 0

        aryTx(iIdxTx) = &H20
        iIdxTx += 1
        ' bytIDm must have at least 8 bytes, or BlockCopy throws.
        Buffer.BlockCopy(bytIDm, 0, aryTx, iIdxTx, 8)
        iIdxTx += 8
        ' The block number is sent high byte first.
        aryTx(iIdxTx) = CType((nBlockNo >> 8) And &HFF, Byte)
        iIdxTx += 1
        aryTx(iIdxTx) = CType(nBlockNo And &HFF, Byte)
        iIdxTx += 1
        aryTx(iIdxTx) = bytBlockNum
        iIdxTx += 1
        ' The service code is sent low byte first, the opposite order to the block number. For
        ' example, 0x090F is sent as 0x0F then 0x09.
        aryTx(iIdxTx) = CType(usService And &HFF, Byte)
        iIdxTx += 1
        aryTx(iIdxTx) = CType((usService >> 8) And &HFF, Byte)
        iIdxTx += 1

        nRes = WriteCommand(&H82, _
                            aryTx, _
                            iIdxTx, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            nUnitAddress, _
                            True, _
                            0)

        If nRes <> 0 Then
            Return nRes
        End If

        ' Response layout: length at index 5, data from 6. bytData must already be large enough,
        ' because it is not resized here.
        bytDataLen = aryRx(5)
        Buffer.BlockCopy(aryRx, 6, bytData, 0, bytDataLen)

        Return nRes

    End Function

    ' 126.gŒûI— ƒRƒ}ƒ“ƒh : V-AA(V01) Write Without Encryption ƒRƒ}ƒ“ƒh—Ìˆæ [A21]i6.17.1 ItemNo9¶Šx…j
    Public Function FeliCa_WriteWithoutEnc(ByVal bytIDm() As Byte, _
                                           ByVal nBlockNo As UInt16, _
                                           ByVal bytBlockNum As Byte, _
                                           ByVal usService As UInt16, _
                                           ByVal bytData() As Byte, _
                                           ByVal bytDataLen As Byte, _
                                           Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer
        Dim aryTx(262) As Byte
        Dim aryRx() As Byte = Nothing
        Dim iIdxTx As Integer = 0

        ' The layout matches the read variant above but starts with 0x21, and bytDataLen bytes of
        ' bytData follow the service code.
        aryTx(iIdxTx) = &H21
        iIdxTx += 1
        Buffer.BlockCopy(bytIDm, 0, aryTx, iIdxTx, 8)
        iIdxTx += 8
        aryTx(iIdxTx) = CType((nBlockNo >> 8) And &HFF, Byte)
        iIdxTx += 1
        aryTx(iIdxTx) = CType(nBlockNo And &HFF, Byte)
        iIdxTx += 1
        aryTx(iIdxTx) = bytBlockNum
        iIdxTx += 1
        aryTx(iIdxTx) = CType(usService And &HFF, Byte)
        iIdxTx += 1
        aryTx(iIdxTx) = CType((usService >> 8) And &HFF, Byte)
        iIdxTx += 1
        ' bytData must contain at least bytDataLen bytes.
        Buffer.BlockCopy(bytData, 0, aryTx, iIdxTx, CType(bytDataLen, Integer))
        iIdxTx += bytDataLen

        nRes = WriteCommand(&H82, _
                            aryTx, _
                            iIdxTx, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            RESPONSE_TIMEOUT_DEFAULT, _
                            nUnitAddress, _
                            True, _
                            0)

        ' Only the result code comes back; the response contents are not read.
        Return nRes

    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_Command )
    Public Function FeliCa_Command(ByVal timeout As UInt16, ByVal cmdLen As Byte, ByVal cmd() As Byte, ByRef respLen As Byte, _
                                     ByRef resp() As Byte, _
                                     Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)

                ' # write($cmd)
                '1byteIFƒGƒŠƒA‚Ì“à—e‚Í—\–ñ
                bw.Write(CType(&H0, Byte))
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB),‚±‚±‚©‚çIFƒRƒ}ƒ“ƒhƒG[ƒŠƒA
                bw.Write(cmdLen)
                bw.Write(cmd, 0, (cmdLen))

                ' The wait is timeout plus 200, or RESPONSE_TIMEOUT_FELICA if that is larger.
                ' UInt16 plus an Integer literal widens to Integer, so 65535 yields 65735 without
                ' overflow. For example, 1000 gives 1200 unless the constant exceeds it.
                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)

            End Using
        End Using

        If (nRes = 0) Then
            ' Response layout: length at index 5, data from 6. resp must be allocated by the
            ' caller, whereas the other FeliCa_Command overload allocates its own array.
            respLen = aryRx(5)
            Buffer.BlockCopy(aryRx, 6, resp, 0, respLen)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_CommandWithEnc )
    Public Function FeliCa_CommandWithEnc(ByVal timeout As UInt16, ByVal IDt() As Byte, ByVal cmdLen As Byte, ByVal cmd() As Byte, ByRef respLen As Byte, _
                                     ByRef resp() As Byte, _
                                     Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)

                ' # write($cmd)
                '1byteIFƒGƒŠƒA‚Ì“à—e‚Í—\–ñ
                bw.Write(CType(&H1, Byte))
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB),‚±‚±‚©‚çIFƒRƒ}ƒ“ƒhƒG[ƒŠƒA
                bw.Write(IDt, 0, 2)
                bw.Write(cmdLen)
                bw.Write(cmd, 0, (cmdLen))


                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)

            End Using
        End Using

        If (nRes = 0) Then
            respLen = aryRx(5)
            Buffer.BlockCopy(aryRx, 6, resp, 0, respLen)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_ReadWithoutEnc )
    Public Function FeliCa_ReadWithoutEnc(ByVal cmdOption As Byte, _
                                          ByVal timeout As UInt16, _
                                          ByVal IDm() As Byte, _
                                          ByVal serviceCodeCnt As Byte, _
                                          ByVal serviceCodeList() As UInt16, _
                                          ByVal blockCnt As Byte, _
                                          ByVal blockListLen As Byte, _
                                          ByVal blockList() As Byte, _
                                          ByRef stsFlag() As Byte, _
                                          ByRef rxBlockCnt As Byte, _
                                          ByRef rxBlockData() As Byte, _
                                          Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)

                ' Payload: 0x20, option, timeout high and low, 8 IDm bytes, service count, each
                ' service code, block count, then the raw block list.
                bw.Write(CType(&H20, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB),‚±‚±‚©‚çIDm
                bw.Write(IDm, 0, 8) 'IDm
                bw.Write(serviceCodeCnt) 'service code cnt

                Dim i As Byte
                For i = 0 To serviceCodeCnt - 1
                    ' Each service code is written low byte first. serviceCodeList needs at least
                    ' serviceCodeCnt entries.
                    bw.Write(CType((serviceCodeList(i)) And &HFF, Byte)) 'service codeli(( i )),‚±‚±‚©‚çservice code‚¨‚æ‚ÑƒJƒEƒ“ƒgŽd—lÀŒ¢ƒŠƒXƒg
                    bw.Write(CType((serviceCodeList(i) >> 8) And &HFF, Byte)) 'service codeli(( i )),‚±‚±‚©‚çservice code‚¨‚æ‚ÑƒJƒEƒ“ƒgŽd—lÀŒ¢ƒŠƒXƒg
                Next
                bw.Write(blockCnt) 'block_cnt
                ' Exactly blockListLen bytes of blockList are written; this length is supplied
                ' separately from blockCnt.
                bw.Write(blockList, 0, blockListLen) 'blocklist‚±‚±‚©‚çƒuƒƒbƒN”Ô†ƒŠƒXƒg

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)

            End Using
        End Using

        If (nRes = 0) Then
            ' Response layout: two status flag bytes at 5-6, block count at 7, then 16 bytes per
            ' block from 8. For example, 3 blocks copy 48 bytes from indexes 8 to 55. stsFlag and
            ' rxBlockData must be preallocated by the caller.
            Buffer.BlockCopy(aryRx, 5, stsFlag, 0, 2)
            rxBlockCnt = aryRx(7)
            Buffer.BlockCopy(aryRx, 8, rxBlockData, 0, rxBlockCnt * 16)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_WriteWithoutEnc )
    Public Function FeliCa_WriteWithoutEnc(ByVal cmdOption As Byte, _
                                           ByVal timeout As UInt16, _
                                           ByVal IDm() As Byte, _
                                           ByVal serviceCodeCnt As Byte, _
                                           ByVal serviceCodeList() As UInt16, _
                                           ByVal blockCnt As Byte, _
                                           ByVal blockListLen As Byte, _
                                           ByVal blockList() As Byte, _
                                           ByVal blockData() As Byte, _
                                           ByRef stsFlag() As Byte, _
                                           Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)

                ' Same request layout as the ReadWithoutEnc overload above, but the command ID is
                ' 0x21 and block data follows the block list.
                bw.Write(CType(&H21, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB)
                bw.Write(IDm, 0, 8) 'IDm
                bw.Write(serviceCodeCnt) 'service code cnt
                Dim i As Byte
                For i = 0 To serviceCodeCnt - 1
                    bw.Write(CType((serviceCodeList(i)) And &HFF, Byte))
                    bw.Write(CType((serviceCodeList(i) >> 8) And &HFF, Byte))
                Next
                bw.Write(blockCnt) 'block_cnt
                bw.Write(blockList, 0, blockListLen) 'blocklist
                ' blockCnt times 16 bytes are sent. For example, 2 blocks send 32 bytes, so
                ' blockData must hold at least that many.
                bw.Write(blockData, 0, blockCnt * 16) 'block‚±‚±‚©‚çƒuƒƒbƒN”~ƒf[ƒ^[

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)


            End Using
        End Using

        If (nRes = 0) Then
            ' Only the two status flag bytes are returned; the caller must supply a stsFlag array
            ' of at least 2 bytes.
            Buffer.BlockCopy(aryRx, 5, stsFlag, 0, 2)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_ReadWithEnc )
    Public Function FeliCa_ReadWithEnc(ByVal cmdOption As Byte, _
                                          ByVal timeout As UInt16, _
                                          ByVal IDt() As Byte, _
                                          ByVal blockCnt As Byte, _
                                          ByVal blockListLen As Byte, _
                                          ByVal blockList() As Byte, _
                                          ByRef stsFlag() As Byte, _
                                          ByRef rxBlockCnt As Byte, _
                                          ByRef rxBlockData() As Byte, _
                                          Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)

                ' Payload is 0x22, option, timeout, the 2-byte IDt in place of IDm, block count
                ' and block list. No service code list is sent.
                bw.Write(CType(&H22, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB),‚±‚±‚©‚çIDm
                bw.Write(IDt, 0, 2) 'IDt
                bw.Write(blockCnt) 'block_list cnt
                bw.Write(blockList, 0, blockListLen) 'blocklist‚±‚±‚©‚çƒuƒƒbƒN”Ô†ƒŠƒXƒg

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)

            End Using
        End Using

        ' The response is parsed like ReadWithoutEnc: status at 5-6, count at 7, 16-byte blocks
        ' from 8.
        If (nRes = 0) Then
            Buffer.BlockCopy(aryRx, 5, stsFlag, 0, 2)
            rxBlockCnt = aryRx(7)
            Buffer.BlockCopy(aryRx, 8, rxBlockData, 0, rxBlockCnt * 16)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_WriteWithEnc )
    Public Function FeliCa_WriteWithEnc(ByVal cmdOption As Byte, _
                                           ByVal timeout As UInt16, _
                                           ByVal IDt() As Byte, _
                                           ByVal blockCnt As Byte, _
                                           ByVal blockListLen As Byte, _
                                           ByVal blockList() As Byte, _
                                           ByVal blockData() As Byte, _
                                           ByRef stsFlag() As Byte, _
                                           Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)

                ' Payload is 0x23, option, timeout, the 2-byte IDt, block count, block list, then
                ' blockCnt times 16 data bytes.
                bw.Write(CType(&H23, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB)
                bw.Write(IDt, 0, 2) 'IDt
                bw.Write(blockCnt) 'block_cnt
                bw.Write(blockList, 0, blockListLen) 'blocklist
                bw.Write(blockData, 0, blockCnt * 16) 'block‚±‚±‚©‚çƒuƒƒbƒN”~ƒf[ƒ^[

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)


            End Using
        End Using

        If (nRes = 0) Then
            Buffer.BlockCopy(aryRx, 5, stsFlag, 0, 2)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_SearchServiceCode )
    Public Function FeliCa_SearchServiceCode(ByVal cmdOption As Byte, _
                                          ByVal timeout As UInt16, _
                                          ByVal IDm() As Byte, _
                                          ByVal serviceIdx As UInt16, _
                                          ByRef rxInfoLen As Byte, _
                                          ByRef rxInfo() As Byte, _
                                          Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)

                ' Payload is 0x24, option, timeout, 8 IDm bytes, then serviceIdx.
                bw.Write(CType(&H24, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB)
                bw.Write(IDm, 0, 8) 'IDm
                ' serviceIdx is sent low byte first. For example, 0x0102 is sent as 0x02, 0x01.
                bw.Write(CType((serviceIdx) And &HFF, Byte)) 'service IDx(LSB)
                bw.Write(CType((serviceIdx >> 8) And &HFF, Byte)) 'service IDx(MSB)

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)


            End Using
        End Using

        If (nRes = 0) Then
            ' Response layout: length at index 5, data from 6. rxInfo must be allocated by the
            ' caller.
            rxInfoLen = aryRx(5)
            Buffer.BlockCopy(aryRx, 6, rxInfo, 0, rxInfoLen)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_ReqProductInfo )
    Public Function FeliCa_ReqProductInfo(ByVal cmdOption As Byte, _
                                          ByVal timeout As UInt16, _
                                          ByVal IDm() As Byte, _
                                          ByRef stsFlag() As Byte, _
                                          ByRef rxInfoLen As Byte, _
                                          ByRef rxInfo() As Byte, _
                                          Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)
                ' Payload is 0x25, option, timeout and the 8 IDm bytes only.
                bw.Write(CType(&H25, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB)
                bw.Write(IDm, 0, 8) 'IDm

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)
            End Using
        End Using

        If (nRes = 0) Then
            ' Response layout: status at 5-6, info length at 7, info from 8.
            Buffer.BlockCopy(aryRx, 5, stsFlag, 0, 2)
            rxInfoLen = aryRx(7)
            Buffer.BlockCopy(aryRx, 8, rxInfo, 0, rxInfoLen)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_GetSystemStatus )
    Public Function FeliCa_GetSystemStatus(ByVal cmdOption As Byte, _
                                           ByVal timeout As UInt16, _
                                           ByVal IDm() As Byte, _
                                           ByRef stsFlag() As Byte, _
                                           ByRef fmtVer As Byte, _
                                           ByRef rxInfoLen As Byte, _
                                           ByRef rxInfo() As Byte, _
                                           Optional ByVal reserved() As Byte = Nothing, _
                                           Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)
                ' Payload is 0x26, option, timeout, 8 IDm bytes, then two reserved bytes.
                bw.Write(CType(&H26, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB)
                bw.Write(IDm, 0, 8) 'IDm
                ' Without a reserved array, two zero bytes are sent. A supplied array must have at
                ' least two bytes, and only the first two are written.
                If (reserved Is Nothing) Then
                    ReDim reserved(1)
                End If
                bw.Write(reserved, 0, 2) 'reserved‚±‚±‚©‚çƒuƒƒbƒN”Ô†ƒŠƒXƒg

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)

            End Using
        End Using

        If (nRes = 0) Then
            Buffer.BlockCopy(aryRx, 5, stsFlag, 0, 2)
            fmtVer = aryRx(7)
            rxInfoLen = aryRx(8)
            ' At most 227 bytes are copied, while rxInfoLen keeps the value from the response. For
            ' example, a reported 240 copies 227 bytes from index 9.
            Buffer.BlockCopy(aryRx, 9, rxInfo, 0, If(rxInfoLen <= 227, rxInfoLen, 227))
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_UpdateRandomId )
    Public Function FeliCa_UpdateRandomId(ByVal cmdOption As Byte, _
                                          ByVal timeout As UInt16, _
                                          ByVal IDt() As Byte, _
                                          ByRef stsFlag() As Byte, _
                                          ByRef newIDm() As Byte, _
                                          Optional ByVal nUnitAddress As Integer = &H0) As Integer
        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)
                ' Payload is 0x27, option, timeout and the 2-byte IDt.
                bw.Write(CType(&H27, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB)
                bw.Write(IDt, 0, 2) 'IDt

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)
            End Using
        End Using

        If (nRes = 0) Then
            ' After the two status bytes at 5-6, the new 8-byte IDm is read from indexes 7 to 14.
            ' newIDm must hold 8 bytes.
            Buffer.BlockCopy(aryRx, 5, stsFlag, 0, 2)
            Buffer.BlockCopy(aryRx, 7, newIDm, 0, 8)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_AuthDes )
    Public Function FeliCa_AuthDes(ByVal cmdOption As Byte, _
                                       ByVal timeout As UInt16, _
                                       ByVal IDm() As Byte, _
                                       ByVal keyType As Byte, _
                                       ByVal paramLen As UInt16, _
                                       ByVal param() As Byte, _
                                       ByRef IDi() As Byte, _
                                       ByRef PMi() As Byte, _
                                       ByRef IDt() As Byte, _
                                       Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)
                ' Payload is 0x28, option, timeout, 8 IDm bytes, key type, then paramLen bytes of
                ' param.
                bw.Write(CType(&H28, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB)
                bw.Write(IDm, 0, 8) 'IDm
                bw.Write(keyType) 'key type
                bw.Write(param, 0, paramLen) 'param

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)
            End Using
        End Using

        If (nRes = 0) Then
            ' This response has no status flag bytes. IDi is at 5-12, PMi at 13-20, and IDt at
            ' 21-22; the 2-byte IDt matches the IDt argument of the WithEnc and UpdateRandomId
            ' methods.
            Buffer.BlockCopy(aryRx, 5, IDi, 0, 8)
            Buffer.BlockCopy(aryRx, 13, PMi, 0, 8)
            Buffer.BlockCopy(aryRx, 21, IDt, 0, 2)
        End If

        Return nRes
    End Function

    ' 126.gŒûI— Command Sending ( FeliCa_AuthAes )
    Public Function FeliCa_AuthAes(ByVal cmdOption As Byte, _
                                       ByVal timeout As UInt16, _
                                       ByVal IDm() As Byte, _
                                       ByVal opParam As Byte, _
                                       ByVal keyType As Byte, _
                                       ByVal paramLen As UInt16, _
                                       ByVal param() As Byte, _
                                       ByRef IDi() As Byte, _
                                       ByRef PMi() As Byte, _
                                       ByRef IDt() As Byte, _
                                       Optional ByVal nUnitAddress As Integer = &H0) As Integer

        Dim nRes As Integer = Nothing
        Dim aryRx() As Byte = Nothing

        Using ms As New System.IO.MemoryStream()
            Using bw As New System.IO.BinaryWriter(ms)
                ' Same payload as FeliCa_AuthDes except for command ID 0x29 and the extra opParam
                ' byte between IDm and key type.
                bw.Write(CType(&H29, Byte)) 'command ID
                bw.Write(cmdOption) 'command_option
                bw.Write(CType((timeout >> 8) And &HFF, Byte)) 'timeout(MSB)
                bw.Write(CType((timeout) And &HFF, Byte)) 'timeout(LSB)
                bw.Write(IDm, 0, 8) 'IDm
                bw.Write(opParam) 'operation parameter
                bw.Write(keyType) 'key type
                bw.Write(param, 0, paramLen) 'param

                nRes = WriteCommand( _
                            &H82, _
                            ms.GetBuffer(), _
                            ms.Position, _
                            aryRx, _
                            SyncType.COMPLETION, _
                            Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), _
                            nUnitAddress, _
                            True, _
                            0)
            End Using
        End Using

        If (nRes = 0) Then
            ' The response layout is the same as FeliCa_AuthDes: IDi at 5-12, PMi at 13-20, IDt at
            ' 21-22. All three arrays must be preallocated by the caller.
            Buffer.BlockCopy(aryRx, 5, IDi, 0, 8)
            Buffer.BlockCopy(aryRx, 13, PMi, 0, 8)
            Buffer.BlockCopy(aryRx, 21, IDt, 0, 2)
        End If

        Return nRes
    End Function

End Class
