' Builds request frames for FeliCa, ISO/IEC 7816, Type A, Type B, SRI and ISO 18000-3 mode 3 card
' commands, plus a few unit controls, and hands each frame to WriteCommand with a command group
' byte, a response timeout and the target unit address. A result of zero from WriteCommand counts
' as success, and only then do the reading methods take payload bytes from the response array at
' fixed offsets. Below these methods sit a serial port transport and a TCP transport.
' Common_Write, Common_Read and Common_Clear pick one of them at run time from m_ConnectionDevice,
' which Connect sets to TCP and Disconnect sets back to NONE. A receive thread started by
' StartAsyncRecieve calls RecvPacket until m_AsyncEnabled is cleared, and it clears m_AsyncAlive
' on exit so that the stop methods and a later start can tell that the loop has ended.
Imports System.Net.Sockets
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Partial Public Class ASI4API
    Implements IDisposable

#Region "Constants"

#End Region


#Region "Fields"


    'TCPソケット

    'Receiveにてパケット受信処理を行う．
    '非同期受信処理イネーブル
    '非同期受信処理中フラグ

    '保持しているモデル

#End Region

#Region "FeliCa API"

    ''' <summary>
    ''' Registers a key under command group &amp;H82 with the FeliCa response timeout. The request
    ''' is the command byte, the option, a zero reserved byte, the key type, the key, and then the
    ''' 16-bit version. Only WriteCommand's result code is returned; the response bytes are not
    ''' examined.
    ''' </summary>
    Public Function FeliCa_RegRwsamUtilKey( _
                                           ByVal cmdOption As Byte, _
                                           ByVal keyType As Byte, _
                                           ByVal key As Byte(), _
                                           ByVal keyVer As UInt16, _
                                           Optional ByVal nUnitAddress As Integer = 0 _
                                           ) As Integer

        Dim nRet As Integer

        Dim apduRes As Byte() = Nothing

        ' WriteCommand is called inside both Using blocks, so the stream's buffer is still valid
        ' when it is passed on. Disposal happens only after the call returns.
        Using mem As New System.IO.MemoryStream
            Using writer As New System.IO.BinaryWriter(mem)

                writer.Write(CType(&HBA, Byte))     'Cmd
                writer.Write(cmdOption)             'Cmd Option
                writer.Write(CType(&H0, Byte))      'Reserved
                writer.Write(keyType)               'Key type
                ' The key length depends on keyType: 16 bytes when it is &HA and 32 bytes for any
                ' other value. If key holds fewer bytes, BinaryWriter.Write throws
                ' ArgumentException, and nothing here catches it.
                writer.Write(key, 0, CInt(If(keyType = &HA, 16, 32)))       'Key(16/32byte)
                ' The version goes out low byte first. For example, keyVer &H0102 is written as
                ' &H02 and then &H01.
                writer.Write(CType(keyVer And &HFF, Byte))   'Key Version(low)
                writer.Write(CType((keyVer >> 8) And &HFF, Byte))   'Key Version(high)

                ' GetBuffer returns the stream's whole internal array, which can be longer than
                ' the data. mem.Position is the count of bytes written, so only the request itself
                ' is described to WriteCommand.
                nRet = WriteCommand( _
                           &H82, _
                           mem.GetBuffer(), _
                           CType(mem.Position, Integer), _
                           apduRes, _
                           SyncType.ASYNC, _
                           RESPONSE_TIMEOUT_FELICA, _
                           nUnitAddress, _
                           True, _
                           0 _
                )

            End Using
        End Using

        Return nRet

    End Function


    ''' <summary>
    ''' Uses the same header as the registration request, but with no key bytes: command, option,
    ''' reserved zero, key type and a little-endian version, six bytes in all. The response is not
    ''' examined.
    ''' </summary>
    Public Function FeliCa_DelRwsamUtilKey( _
                                           ByVal cmdOption As Byte, _
                                           ByVal keyType As Byte, _
                                           ByVal keyVer As UInt16, _
                                           Optional ByVal nUnitAddress As Integer = 0 _
                                           ) As Integer

        Dim nRet As Integer

        Dim apduRes As Byte() = Nothing

        Using mem As New System.IO.MemoryStream
            Using writer As New System.IO.BinaryWriter(mem)

                writer.Write(CType(&HBB, Byte))     'Cmd
                writer.Write(cmdOption)             'Cmd Option
                writer.Write(CType(&H0, Byte))      'Reserved
                writer.Write(keyType)               'Key type
                writer.Write(CType(keyVer And &HFF, Byte))   'Key Version(low)
                writer.Write(CType((keyVer >> 8) And &HFF, Byte))   'Key Version(high)

                nRet = WriteCommand( _
                           &H82, _
                           mem.GetBuffer(), _
                           CType(mem.Position, Integer), _
                           apduRes, _
                           SyncType.ASYNC, _
                           RESPONSE_TIMEOUT_FELICA, _
                           nUnitAddress, _
                           True, _
                           0 _
                )

            End Using
        End Using

        Return nRet

    End Function

#End Region

#Region "ISO/IEC7816"


    ''' <summary>
    ''' Sends an APDU under group &amp;H91 and waits twice DEFAULT_TIMEOUT. A response of at least 7
    ''' bytes holds a big-endian length in bytes 5 and 6, followed by the data from offset 7. A
    ''' failure from WriteCommand is returned unchanged and leaves respLen untouched.
    ''' </summary>
    Public Function ISO7816_ApduCommand( _
                                        ByVal cmdOption As Byte(), _
                                        ByVal cmdLen As UInt16, _
                                        ByVal cmd() As Byte, _
                                        ByRef respLen As UInt16, _
                                        ByVal resp() As Byte, _
                                        Optional ByVal nUnitAddress As Integer = 0 _
                                        ) As Integer

        Dim nRet As Integer
        Dim apduRes As Byte() = Nothing

        Using mem As New System.IO.MemoryStream
            Using writer As New System.IO.BinaryWriter(mem)

                writer.Write(CType(00, Byte))           'Command(0x00)
                ' cmdOption must hold at least two bytes. Otherwise BinaryWriter.Write throws.
                writer.Write(cmdOption, 0, 2)           'CMDOPという名前らしい
                ' The APDU length goes out high byte first, the opposite of the FeliCa key
                ' version. For example, cmdLen 260 is written as &H01 and then &H04.
                writer.Write(CType((cmdLen >> 8) And &HFF, Byte))
                writer.Write(CType(cmdLen And &HFF, Byte))
                ' Exactly cmdLen bytes of cmd are copied. A shorter cmd array makes
                ' BinaryWriter.Write throw ArgumentException.
                writer.Write(cmd, 0, cmdLen)

                nRet = WriteCommand( _
                           &H91, _
                           mem.GetBuffer(), _
                           CType(mem.Position, Integer), _
                           apduRes, _
                           SyncType.ASYNC, _
                           DEFAULT_TIMEOUT * 2, _
                           nUnitAddress, _
                           True, _
                           0 _
                )

            End Using
        End Using

        If nRet = 0 Then
            ' Returns -4 when the frame is too short to hold the two length bytes at offsets 5 and
            ' 6.
            If apduRes Is Nothing OrElse apduRes.Length < 7 Then
                Return -4
            End If
            ' For example, response bytes &H00 and &H0A at offsets 5 and 6 give respLen 10. The
            ' data then sits at offsets 7 through 16.
            respLen = CType(apduRes(5), UInt16)
            respLen = (respLen << 8) + apduRes(6)
            ' respLen is set before this point even when resp is Nothing. A caller can therefore
            ' pass Nothing to learn the length alone.
            If Not resp Is Nothing Then
                ' Returns -4 if the stated length runs past the end of the frame or does not fit
                ' in resp. respLen still holds the reported length in that case, and resp is left
                ' unchanged.
                If 7 + CInt(respLen) > apduRes.Length OrElse CInt(respLen) > resp.Length Then
                    Return -4
                End If
                Buffer.BlockCopy(apduRes, 7, resp, 0, respLen)
            End If
        End If

        Return nRet

    End Function

    ''' <summary>
    ''' Sends subcommand 1 with the two option bytes under group &amp;H91. The ATR is read back
    ''' exactly as ISO7816_ApduCommand reads its response: a big-endian length at bytes 5 and 6 and
    ''' the data from offset 7.
    ''' </summary>
    Public Function ISO7816_Activate( _
                                        ByVal cmdOption As Byte(), _
                                        ByRef atrLen As UInt16, _
                                        ByVal atr() As Byte, _
                                        Optional ByVal nUnitAddress As Integer = 0 _
                                        ) As Integer

        Dim nRet As Integer
        Dim apduRes As Byte() = Nothing

        Using mem As New System.IO.MemoryStream
            Using writer As New System.IO.BinaryWriter(mem)

                writer.Write(CType(&H1, Byte))
                writer.Write(cmdOption, 0, 2)

                nRet = WriteCommand( _
                           &H91, _
                           mem.GetBuffer(), _
                           mem.Position, _
                           apduRes, _
                           SyncType.ASYNC, _
                           DEFAULT_TIMEOUT * 2, _
                           nUnitAddress, _
                           True, _
                           0 _
                )

            End Using

        End Using

        If nRet = 0 Then
            If apduRes Is Nothing OrElse apduRes.Length < 7 Then
                Return -4
            End If
            atrLen = CType(apduRes(5), UInt16)
            atrLen = (atrLen << 8) + apduRes(6)
            If Not atr Is Nothing Then
                ' As in the APDU case, this returns -4 on overrun while atrLen keeps the length
                ' the unit reported.
                If 7 + CInt(atrLen) > apduRes.Length OrElse CInt(atrLen) > atr.Length Then
                    Return -4
                End If
                Buffer.BlockCopy(apduRes, 7, atr, 0, atrLen)
            End If
        End If

        Return nRet

    End Function

    ''' <summary>
    ''' Sends subcommand 2 with the two option bytes. Only WriteCommand's result code comes back; no
    ''' response bytes are read.
    ''' </summary>
    Public Function ISO7816_Deactivate( _
                                        ByVal cmdOption As Byte(), _
                                        Optional ByVal nUnitAddress As Integer = 0 _
                                        ) As Integer

        Dim nRet As Integer
        Dim apduRes As Byte() = Nothing

        Using mem As New System.IO.MemoryStream
            Using writer As New System.IO.BinaryWriter(mem)

                writer.Write(CType(&H2, Byte))
                writer.Write(cmdOption, 0, 2)

                nRet = WriteCommand( _
                           &H91, _
                           mem.GetBuffer(), _
                           mem.Position, _
                           apduRes, _
                           SyncType.ASYNC, _
                           DEFAULT_TIMEOUT * 2, _
                           nUnitAddress, _
                           True, _
                           0 _
                )
            End Using
        End Using

        Return nRet

    End Function

#End Region

#Region "EXTCTR:拡張コントロール"
    '******************************************************************
    '外部制御コマンド
    '******************************************************************
    Public Function EXTCTRL_SetCh(ByVal nCH As Integer, Optional ByVal bytOption As Byte = 0, Optional ByVal nUnitAddress As Integer = 0) As Integer

        ' Sends a three-byte request under group &H91: &H21, the option and the channel. Under
        ' default overflow checking, CByte throws OverflowException for an nCH outside 0 to 255.
        Dim nRet As Integer = 0
        Dim szRecv As Byte() = Nothing

        Using memBuff As New System.IO.MemoryStream()
            Using cBinWriter As New System.IO.BinaryWriter(memBuff)

                cBinWriter.Write(CByte(&H21))
                cBinWriter.Write(bytOption)                 'Option
                cBinWriter.Write(CByte(nCH))                'Channel

                nRet = WriteCommand( _
                       &H91, _
                       memBuff.GetBuffer, _
                       CType(memBuff.Position, Integer), _
                       szRecv, _
                       SyncType.ASYNC, _
                       DEFAULT_TIMEOUT * 2, _
                       nUnitAddress, _
                       True, _
                       0 _
                       )
            End Using
        End Using
        Return nRet

    End Function
#End Region

#Region "TypeA Command"
    ''' <summary>
    ''' Passes a raw request through under group &amp;H83. The frame is &amp;H00, the transmit
    ''' option, a big-endian timeout and then nCmdLen bytes of bytCmd. The reply payload is returned
    ''' in a newly allocated bytData.
    ''' </summary>
    Public Function TypeA_Command(ByVal nTimeout As UInt16, ByVal bytCmd As Byte(), ByVal nCmdLen As Integer, ByRef bytData As Byte(), _
                                   Optional ByVal bytOption As Byte = 0, Optional ByVal nUnitAddress As Integer = 0) As Integer
        Dim nRet As Integer

        Dim szRecv As Byte() = Nothing

        Using mem As New System.IO.MemoryStream
            Using writer As New System.IO.BinaryWriter(mem)

                writer.Write(CByte(&H0))
                writer.Write(bytOption)                                    'Transmit Option,CRC付加bit(0x80),RFOFF(0x40),RF無し(0x20)
                writer.Write(CByte((nTimeout >> 8) And &HFF))              'Timeout Hight byte
                writer.Write(CByte(nTimeout And &HFF))                     'Timeout Low byte
                writer.Write(bytCmd, 0, nCmdLen)                         'Requestデータ

                ' The response wait is never shorter than RESPONSE_TIMEOUT_TYPEA. An nTimeout
                ' below that constant is raised to it, and a larger one is used as it is.
                nRet = WriteCommand( _
                           &H83, _
                           mem.GetBuffer(), _
                           CType(mem.Position, Integer), _
                           szRecv, _
                           SyncType.ASYNC, _
                           Math.Max(nTimeout, RESPONSE_TIMEOUT_TYPEA), _
                           nUnitAddress, _
                           True, _
                           0 _
                )

            End Using
        End Using

        If nRet = 0 Then
            ' Byte 3 of the response counts one byte more than the payload that starts at offset
            ' 5. For example, a value of 5 yields 4 bytes copied from offsets 5 to 8. Because the
            ' subtraction is done as Integer, a value of 0 gives -1 rather than wrapping.
            Dim nLen As Integer = szRecv(3) - 1
            ' When the payload length is zero or less, bytData is left as the caller passed it,
            ' and the call still returns 0.
            If nLen > 0 Then
                If 5 + nLen > szRecv.Length Then
                    Return -4
                End If
                ' ReDim replaces the caller's array with one sized to the payload exactly. Any
                ' array passed in is discarded.
                ReDim bytData(0 To nLen - 1)
                Buffer.BlockCopy(szRecv, 5, bytData, 0, nLen)
            End If
        End If
        Return nRet
    End Function
    ''' <summary>
    ''' Reads one block under group &amp;H83 with a three-byte request: &amp;H20, the option and the
    ''' block number. Unlike TypeA_Command, this method does not resize bytData, so the caller must
    ''' pass an array large enough for the block.
    ''' </summary>
    Public Function TypeA_Read(ByVal bytBlockNo As Byte, _
                                ByVal bytOption As Byte, _
                                ByRef bytData As Byte(), _
                                ByRef bytDataLen As Byte, _
                                Optional ByVal nUnitAddress As Integer = 0) As Integer

        ' The array has 25 bytes, but nCmdLen counts only the filled bytes and is passed on as the
        ' length.
        Dim bytCMD(24) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing
        Dim nRet As Integer

        '==============================
        'CMD:RESDATAでデータを取得
        bytCMD(nCmdLen) = &H20 'CMD:RESDATA
        nCmdLen += 1
        bytCMD(nCmdLen) = bytOption   'オプション:CRC付加しない
        nCmdLen += 1
        bytCMD(nCmdLen) = bytBlockNo
        nCmdLen += 1

        nRet = WriteCommand( _
               &H83, _
               bytCMD, _
               nCmdLen, _
               bytResp, _
               SyncType.ASYNC, _
               RESPONSE_TIMEOUT_DEFAULT, _
               nUnitAddress, _
               True, _
               0 _
               )
        If nRet <> 0 Then
            Return nRet
        Else
            ' A valid response holds at least the length byte at offset 5.
            If bytResp Is Nothing OrElse bytResp.Length < 6 Then
                Return -4
            End If
            ' bytDataLen is assigned before the bounds check. A -4 result therefore still shows
            ' the length the unit reported.
            bytDataLen = bytResp(5)
            If 6 + CInt(bytDataLen) > bytResp.Length OrElse CInt(bytDataLen) > bytData.Length Then
                Return -4
            End If
            Buffer.BlockCopy(bytResp, 6, bytData, 0, bytDataLen)
        End If
        Return nRet
    End Function

    Public Function TypeA_Write(ByVal bytBlockNo As Byte, ByVal bytData As Byte(), _
                                Optional ByVal nUnitAddress As Integer = 0) As Integer
        ' Writes one 16-byte block under group &H83. The request is &H21, the block number and the
        ' first 16 bytes of bytData, 18 bytes in all. A bytData shorter than 16 bytes makes
        ' Buffer.BlockCopy throw ArgumentException, which is not caught here.
        Dim nBlockSize As Byte = 16
        Dim bytCMD(128) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing
        Dim nRet As Integer

        'TypeAコマンド
        bytCMD(nCmdLen) = &H21
        nCmdLen += 1
        bytCMD(nCmdLen) = bytBlockNo
        nCmdLen += 1
        'データ配列情報
        Buffer.BlockCopy(bytData, 0, bytCMD, nCmdLen, nBlockSize)
        nCmdLen += nBlockSize

        nRet = WriteCommand( _
                   &H83, _
                   bytCMD, _
                   nCmdLen, _
                   bytResp, _
                   SyncType.ASYNC, _
                   RESPONSE_TIMEOUT_DEFAULT, _
                   nUnitAddress, _
                   True, _
                   0 _
               )

        Return nRet

    End Function

    ''' <summary>
    ''' Works the same way as TypeA_Write, but with command &amp;H22 and a 4-byte block, which makes
    ''' a 6-byte request. bytData must hold at least four bytes.
    ''' </summary>
    Public Function TypeA_Write4(ByVal bytBlockNo As Byte, ByVal bytData As Byte(), _
                                 Optional ByVal nUnitAddress As Integer = 0) As Integer
        Dim nBlockSize As Byte = 4
        Dim bytCMD(128) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing
        Dim nRet As Integer

        If nBlockSize <> 4 Then
            Return 65
        End If

        'TypeAコマンド
        bytCMD(nCmdLen) = &H22
        nCmdLen += 1
        bytCMD(nCmdLen) = bytBlockNo
        nCmdLen += 1
        'データ配列情報
        Buffer.BlockCopy(bytData, 0, bytCMD, nCmdLen, nBlockSize)
        nCmdLen += nBlockSize

        nRet = WriteCommand( _
                   &H83, _
                   bytCMD, _
                   nCmdLen, _
                   bytResp, _
                   SyncType.ASYNC, _
                   RESPONSE_TIMEOUT_DEFAULT, _
                   nUnitAddress, _
                   True, _
                   0 _
               )

        Return nRet

    End Function
    Public Function TypeA_Auth(ByVal bytKeyType As Byte, ByVal bytBlockNo As Byte, ByVal bytKey As Byte(), _
                               Optional ByVal nUnitAddress As Integer = 0) As Integer

        '//===============================================================================================================================//
        '// PCD →→→→→  PICC                 拡張認証コマンド
        '//           |    1     |    1     |    1     |       6       |
        '//           | 認証コード:60H/61H |  BLOCK NO   |   認証KEY(E)   |
        '//--------------------------------------------------------------
        '// PCD ←←←←←  PICC                 拡張認証レスポンス
        '//           |         1          |
        '//           |       認証結果      |
        '//===============================================================================================================================//
        Dim bytCMD(128) As Byte
        ' The request is 9 bytes: &H23, the key type, the block number and six key bytes. bytKey
        ' shorter than six bytes makes BlockCopy throw. The one-byte authentication result is not
        ' read here, so only WriteCommand's code reports the outcome.
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing
        Dim nRet As Integer

        'TypeAコマンド
        bytCMD(nCmdLen) = &H23
        nCmdLen += 1
        bytCMD(nCmdLen) = bytKeyType
        nCmdLen += 1
        bytCMD(nCmdLen) = bytBlockNo
        nCmdLen += 1
        'データ配列情報
        Buffer.BlockCopy(bytKey, 0, bytCMD, nCmdLen, 6)
        nCmdLen += 6

        nRet = WriteCommand( _
                   &H83, _
                   bytCMD, _
                   nCmdLen, _
                   bytResp, _
                   SyncType.ASYNC, _
                   RESPONSE_TIMEOUT_DEFAULT, _
                   nUnitAddress, _
                   True, _
                   0 _
               )

        Return nRet
    End Function

#End Region

#Region "TypeB Command"

    ''' <summary>
    ''' Follows the same frame layout and response handling as TypeA_Command, under group &amp;H84.
    ''' The wait handed to WriteCommand is four times nTimeout, but never less than
    ''' RESPONSE_TIMEOUT_TYPEA.
    ''' </summary>
    Public Function TypeB_Command(ByVal nTimeout As UInt16, ByVal bytCmd As Byte(), ByVal nCmdLen As Integer, ByRef bytData As Byte(), _
                                   Optional ByVal bytOption As Byte = 0, Optional ByVal nUnitAddress As Integer = 0) As Integer
        Dim nRet As Integer

        Dim szRecv As Byte() = Nothing

        Using mem As New System.IO.MemoryStream
            Using writer As New System.IO.BinaryWriter(mem)

                writer.Write(CByte(&H0))
                writer.Write(bytOption)                  'Transmit Option,CRC付加bit(0x80),RFOFF(0x40),RF無し(0x20)
                writer.Write(CByte((nTimeout >> 8) And &HFF))              'Timeout Hight byte(0x80*2msec)
                writer.Write(CByte(nTimeout And &HFF))                   'Timeout Low byte(1=2msec)
                writer.Write(bytCmd, 0, nCmdLen)                         'Requestデータ

                ' UInt16 times an Integer literal is computed as Integer, so nTimeout 65535 gives
                ' 262140 with no overflow. For example, nTimeout 100 asks for 400 unless the
                ' constant is larger.
                nRet = WriteCommand( _
                           &H84, _
                           mem.GetBuffer(), _
                           CType(mem.Position, Integer), _
                           szRecv, _
                           SyncType.ASYNC, _
                           Math.Max(nTimeout * 4, RESPONSE_TIMEOUT_TYPEA), _
                           nUnitAddress, _
                           True, _
                           0 _
                )

            End Using
        End Using

        If nRet = 0 Then
            Dim nLen As Integer = szRecv(3) - 1
            If nLen > 0 Then
                If 5 + nLen > szRecv.Length Then
                    Return -4
                End If
                ReDim bytData(0 To nLen - 1)
                Buffer.BlockCopy(szRecv, 5, bytData, 0, nLen)
            End If
        End If
        Return nRet
    End Function

    ''' <summary>
    ''' Reads bytReadLen bytes starting at a 16-bit block number, under group &amp;H84. The
    ''' five-byte request is &amp;H20, the option, the block number high byte first, and the length.
    ''' </summary>
    Public Function TypeB_Read(ByVal nBlockNo As UInt16, _
                                ByVal bytReadLen As Byte, _
                                ByVal bytOption As Byte, _
                                ByRef bytData As Byte(), _
                                ByRef bytDataLen As Byte, _
                                Optional ByVal nUnitAddress As Integer = 0) As Integer

        Dim bytCMD(24) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing
        Dim nRet As Integer

        '取得
        bytCMD(nCmdLen) = &H20 'CMD:RESDATA
        nCmdLen += 1
        bytCMD(nCmdLen) = bytOption   'オプション:CRC付加しない
        nCmdLen += 1
        bytCMD(nCmdLen) = CType((nBlockNo >> 8) And &HFF, Byte)
        nCmdLen += 1
        bytCMD(nCmdLen) = CType(nBlockNo And &HFF, Byte)
        nCmdLen += 1
        bytCMD(nCmdLen) = bytReadLen
        nCmdLen += 1

        nRet = WriteCommand( _
               &H84, _
               bytCMD, _
               nCmdLen, _
               bytResp, _
               SyncType.ASYNC, _
               RESPONSE_TIMEOUT_DEFAULT, _
               nUnitAddress, _
               True, _
               0 _
               )

        If nRet <> 0 Then
            Return nRet
        Else
            If bytResp Is Nothing OrElse bytResp.Length < 6 Then
                Return -4
            End If
            ' bytDataLen receives the length byte at offset 5. The bounds check and the copy below
            ' use the requested bytReadLen, so the caller's bytData must hold at least bytReadLen
            ' bytes.
            bytDataLen = bytResp(5)
            If 6 + CInt(bytReadLen) > bytResp.Length OrElse CInt(bytReadLen) > bytData.Length Then
                Return -4
            End If
            Buffer.BlockCopy(bytResp, 6, bytData, 0, bytReadLen)
        End If

        Return nRet

    End Function

    ''' <summary>
    ''' Writes bytDataLen bytes of bytData at a 16-bit block number under group &amp;H84. The
    ''' request is &amp;H21, the block number high byte first, the length and then the data. A
    ''' length of 0 sends only the four-byte header.
    ''' </summary>
    Public Function TypeB_Write(ByVal nBlockNo As UInt16, _
                                ByVal bytData As Byte(), _
                                ByVal bytDataLen As Byte, _
                                Optional ByVal nUnitAddress As Integer = 0) As Integer


        ' The array has 255 bytes. A 4-byte header plus the 251-byte maximum fills it exactly.
        Dim bytCMD(254) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing

        ' Returns 65 before anything is sent when the data would overflow the 255-byte command
        ' array.
        If bytDataLen > 251 Then Return 65

        'TypeBコマンド
        bytCMD(nCmdLen) = &H21
        nCmdLen += 1
        bytCMD(nCmdLen) = CType((nBlockNo >> 8) And &HFF, Byte)
        nCmdLen += 1
        bytCMD(nCmdLen) = CType(nBlockNo And &HFF, Byte)
        nCmdLen += 1
        bytCMD(nCmdLen) = bytDataLen
        nCmdLen += 1
        'データ配列情報
        Buffer.BlockCopy(bytData, 0, bytCMD, nCmdLen, bytDataLen)
        nCmdLen += bytDataLen

        Dim nRet As Integer = WriteCommand( _
                              &H84, _
                              bytCMD, _
                              nCmdLen, _
                              bytResp, _
                              SyncType.ASYNC, _
                              RESPONSE_TIMEOUT_DEFAULT, _
                              nUnitAddress, _
                              True, _
                              0 _
                          )

        Return nRet

    End Function

    ''' <summary>
    ''' Sets Type B parameters with a five-byte request under group &amp;H84. The request is
    ''' &amp;HEE, RfStopTime, Preampule, and PollingSofTimeout high byte first. Only WriteCommand's
    ''' code is returned.
    ''' </summary>
    Public Function TypeB_SetParam(ByVal RfStopTime As Byte, ByVal Preampule As Byte, ByVal PollingSofTimeout As UInt16, _
                                   Optional ByVal nUnitAddress As Integer = 0) As Integer

        'タイムアウト条件
        'RFサイクルタイム Receive完了してからRF停止するまでの時間(50-90msec)
        'AFAM Preampuleが0では無い場合 リトルエンディアン
        'i-p Serial Codeエンジン ポーリングソフトウェアタイムアウト

        Dim bytCMD(128) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing


        bytCMD(nCmdLen) = &HEE
        nCmdLen += 1
        bytCMD(nCmdLen) = RfStopTime  'RFサイクルタイム Receive完了してからRF停止するまでの時間
        nCmdLen += 1
        bytCMD(nCmdLen) = Preampule  '0の場合送らない
        nCmdLen += 1
        bytCMD(nCmdLen) = CType((PollingSofTimeout >> 8) And &HFF, Byte)   ''i-p Serial Codeエンジン ポーリングソフトウェアタイムアウト
        nCmdLen += 1
        bytCMD(nCmdLen) = CType(PollingSofTimeout And &HFF, Byte)
        nCmdLen += 1

        Dim nRet As Integer = WriteCommand( _
                              &H84, _
                              bytCMD, _
                              nCmdLen, _
                              bytResp, _
                              SyncType.ASYNC, _
                              RESPONSE_TIMEOUT_DEFAULT, _
                              nUnitAddress, _
                              True, _
                              0 _
                          )

        Return nRet

    End Function

    ''' <summary>
    ''' Sends the single byte &amp;HEF and reads the three parameters back from a response of at
    ''' least 9 bytes. Returns -4 on a shorter frame and leaves the ByRef arguments unchanged.
    ''' </summary>
    Public Function TypeB_GetParam(ByRef RfStopTime As Byte, ByRef Preampule As Byte, ByRef PollingSofTimeout As UInt16, _
                                    Optional ByVal nUnitAddress As Integer = 0) As Integer

        Dim bytCMD(128) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing

        bytCMD(nCmdLen) = &HEF
        nCmdLen += 1

        Dim nRet As Integer = WriteCommand( _
                              &H84, _
                              bytCMD, _
                              nCmdLen, _
                              bytResp, _
                              SyncType.ASYNC, _
                              RESPONSE_TIMEOUT_DEFAULT, _
                              nUnitAddress, _
                              True, _
                              0 _
                          )
        If nRet <> 0 Then
            Return nRet
        End If

        If bytResp Is Nothing OrElse bytResp.Length < 9 Then
            Return -4
        End If

        RfStopTime = bytResp(5)
        Preampule = bytResp(6)
        ' Bytes 7 and 8 are taken high byte first. For example, &H01 and &H2C give 300.
        PollingSofTimeout = CUShort((CUShort(bytResp(7)) << 8) + bytResp(8))

        Return nRet

    End Function

#End Region

#Region "SRI Command"
    ''' <summary>
    ''' Runs only when ModeCheck confirms COMMAND mode; otherwise it returns -1 without sending. The
    ''' request is the fixed pair &amp;H01, &amp;H00 under group &amp;H85, sent with the inventory
    ''' response timeout.
    ''' </summary>
    Public Function SRI_Polling(ByRef uid As Long, Optional ByVal bytOption As Byte = 0, _
                                Optional ByVal nUnitAddress As Integer = 0) As Integer

        If ModeCheck(RWFunctionMode.COMMAND) = False Then
            Return -1
        End If

        Dim szRecv As Byte() = Nothing
        Dim bytCmd As Byte() = {&H1, &H0}
        Dim retCode As Integer

        retCode = WriteCommand( _
           &H85, _
           bytCmd, _
           bytCmd.Length, _
           szRecv, _
           SyncType.ASYNC, _
           RESPONSE_TIMEOUT_INVENTORY, _
           nUnitAddress, _
           True, _
           0 _
       )

        If retCode <> 0 Then
            Return retCode
        End If

        ' The reply is accepted only when byte 4 is &H01 and byte 3 is &H0A. Any other values
        ' return -4 and leave uid unchanged. GetUid then reads the identifier starting at offset
        ' 6.
        If szRecv(4) <> &H1 OrElse szRecv(3) <> &HA Then
            Return -4
        End If

        'UIDを算出する
        uid = GetUid(szRecv, 6)

        Return retCode

    End Function

    ''' <summary>
    ''' Reads a block with a three-byte request under group &amp;H85: &amp;H20, the option and the
    ''' block number. Four bytes from offset 5 of a response of at least 9 bytes are copied into
    ''' bytData, which the caller must supply with room for four bytes.
    ''' </summary>
    Public Function SRI_Read(ByVal bytBlockNo As Byte, _
                              ByVal bytOption As Byte, _
                              ByRef bytData As Byte(), _
                                 Optional ByVal nUnitAddress As Integer = 0) As Integer
        Dim bytCMD(24) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing
        Dim nRet As Integer

        'コマンド
        bytCMD(nCmdLen) = &H20 'CMD:RESDATA
        nCmdLen += 1
        bytCMD(nCmdLen) = bytOption   'オプション:CRC付加しない
        nCmdLen += 1
        bytCMD(nCmdLen) = bytBlockNo
        nCmdLen += 1

        nRet = WriteCommand( _
                   &H85, _
                   bytCMD, _
                   nCmdLen, _
                   bytResp, _
                   SyncType.ASYNC, _
                   RESPONSE_TIMEOUT_DEFAULT, _
                   nUnitAddress, _
                   True, _
                   0 _
                   )
        If nRet <> 0 Then
            Return nRet
        End If

        If bytResp Is Nothing OrElse bytResp.Length < 9 Then
            Return -4
        End If

        Buffer.BlockCopy(bytResp, 5, bytData, 0, 4)

        Return nRet
    End Function

    ''' <summary>
    ''' Sends &amp;H21, the block number and four bytes of bytData under group &amp;H85. Four bytes
    ''' from offset 5 of the response go into bytReadData, which must already hold at least four
    ''' bytes.
    ''' </summary>
    Public Function SRI_Write(ByVal bytBlockNo As Byte, ByVal bytData As Byte(), _
                               ByRef bytReadData As Byte(), _
                               Optional ByVal nUnitAddress As Integer = 0) As Integer

        Dim nBlockSize As Byte = 4
        Dim bytCMD(128) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing
        Dim nRet As Integer

        'SRIコマンド
        bytCMD(nCmdLen) = &H21
        nCmdLen += 1
        bytCMD(nCmdLen) = bytBlockNo
        nCmdLen += 1
        'データ配列情報
        Buffer.BlockCopy(bytData, 0, bytCMD, nCmdLen, nBlockSize)
        nCmdLen += nBlockSize

        nRet = WriteCommand( _
                   &H85, _
                   bytCMD, _
                    nCmdLen, _
                   bytResp, _
                   SyncType.ASYNC, _
                   RESPONSE_TIMEOUT_DEFAULT, _
                   nUnitAddress, _
                   True, _
                   0 _
               )
        If nRet <> 0 Then
            Return nRet
        End If

        If bytResp Is Nothing OrElse bytResp.Length < 9 Then
            Return -4
        End If

        Buffer.BlockCopy(bytResp, 5, bytReadData, 0, 4)
        Return nRet
    End Function
#End Region


    ''' <summary>
    ''' Sends the two-byte request &amp;H05 and the gain mode under group &amp;HA0. Only the result
    ''' code is returned.
    ''' </summary>
    Public Function AMI2000_SetDebug(ByVal bytGainMode As Byte, _
                                     Optional ByVal nUnitAddress As Integer = 0) As Integer
        Dim bytCMD(128) As Byte
        Dim nCmdLen As Integer = 0
        Dim bytResp As Byte() = Nothing

        bytCMD(nCmdLen) = &H05
        nCmdLen += 1
        bytCMD(nCmdLen) = bytGainMode
        nCmdLen += 1

        Dim nRet As Integer = WriteCommand( _
                              &HA0, _
                              bytCMD, _
                              nCmdLen, _
                              bytResp, _
                              SyncType.ASYNC, _
                              RESPONSE_TIMEOUT_DEFAULT, _
                              nUnitAddress, _
                              True, _
                              0 _
                          )

        Return nRet

    End Function


#Region "シリアルポート"


#Region "I/Oコマンド"

    ''' <summary>
    ''' シリアルポート書込み
    ''' </summary>
    ''' <param name="szBuff">送信バッファ</param>
    ''' <param name="nOfs">オフセット</param>
    ''' <param name="nSize">書込みサイズ</param>
    ''' <returns>書込みサイズ</returns>
    Private Function ComPort_Write(ByVal szBuff As Byte(), ByVal nOfs As Integer, ByVal nSize As Integer) As Integer

        ' The result is preset to -10 before the Try. It ends as nSize on success, -10 on a write
        ' timeout, or -11 on any other exception.
        ComPort_Write = -10

        Try
            m_ComPort.Write(szBuff, 0, nSize)
            ComPort_Write = nSize
        Catch ex As TimeoutException 'タイムアウト
            ComPort_Write = -10
        Catch ex As Exception
            ComPort_Write = -11
        End Try

    End Function

    ''' <summary>
    ''' シリアルポートからの読込み
    ''' </summary>
    ''' <param name="szBuff">受信バッファ</param>
    ''' <param name="nOfs">オフセット</param>
    ''' <param name="nSize">読込みサイズ</param>
    ''' <returns>読込めた数(但し、0は失敗)</returns>
    ''' <remarks>
    ''' 全て読み込むと復帰する。
    ''' 読み込めなかった場合は失敗
    ''' </remarks>
    Private Function ComPort_Read(ByVal szBuff As Byte(), ByVal nOfs As Integer, ByVal nSize As Integer, ByVal nTimeout As Integer) As Integer

        ' Loops until nSize bytes have arrived. SerialPort.Read returns whatever is available, at
        ' least one byte, up to the count asked for. Bytes land from index nOfs onward, and the
        ' result is nSize.
        ComPort_Read = -10

        '============================================================
        '指定されたサイズを受信するまでループ
        Dim nRecv As Integer            '受信バイト数
        Dim nTotalRecv As Integer = nOfs    '受信数計
        Dim nNeedRecv As Integer = nSize    '要求受信数

        Try

            ' SerialPort.ReadTimeout applies to each Read call rather than to the whole loop.
            ' Bytes that keep trickling in can therefore stretch the total wait well past
            ' nTimeout.
            m_ComPort.ReadTimeout = nTimeout

            Do
                ' For example, with nSize 10, a first Read of 4 bytes leaves 6 still needed. A
                ' second Read of 6 ends the loop with nTotalRecv at nOfs plus 10.
                nRecv = m_ComPort.Read(szBuff, nTotalRecv, nNeedRecv)
                nTotalRecv += nRecv
                nNeedRecv -= nRecv
                If nNeedRecv > 0 Then nRecv = 0
                Thread.Sleep(0)
            Loop While (nNeedRecv > 0)

            Return nSize        '受信バイト数

        Catch ex As TimeoutException 'タイムアウト
            Return -10
        Catch ex As Exception
            Return -11
        End Try
    End Function

    ''' <summary>
    ''' Drops whatever the serial driver holds in its input and output buffers. Returns 0, or -11 if
    ''' the port throws.
    ''' </summary>
    Private Function ComPort_Clear() As Integer

        ComPort_Clear = 0

        Try
            m_ComPort.DiscardInBuffer()
            m_ComPort.DiscardOutBuffer()
        Catch ex As Exception
            ComPort_Clear = -11
        End Try

    End Function
#End Region


#End Region

#Region "TCPソケット"

    ''' <summary>
    ''' 接続
    ''' </summary>
    ''' <param name="a_strAddr">接続先IPアドレス(X.X.X.X)</param>
    ''' <param name="a_nPort">接続先ポート番号</param>
    Public Function Connect(ByVal a_strAddr As String, ByVal a_nPort As Integer, Optional ByVal _Address As Integer = 0) As AsiModel

        ' Connects over TCP and returns either the model held in g_Model after ModeReset, or a
        ' negative error code carried in the AsiModel type. The codes are -6 for an invalid host
        ' or port argument, -11 for a socket error such as a refused connection, and -1 for
        ' anything else.
        Dim ret As Integer = -1

        Try

            ' Any earlier client is closed before a new one is made, so calling Connect again
            ' replaces the old link.
            If m_TCP IsNot Nothing Then
                m_TCP.Close()
            End If
            m_TCP = New System.Net.Sockets.TcpClient
            m_TCP.Connect(a_strAddr, a_nPort)                  'サーバーへ接続
            m_TCP.ReceiveTimeout = DEFAULT_TIMEOUT             'デフォルト1000ms,nRetCode = 10060,Timeout
            ' Both socket buffers are limited to 512 bytes.
            m_TCP.ReceiveBufferSize = 512
            m_TCP.SendBufferSize = 512
            m_Stream = m_TCP.GetStream()                        'メッセージの送受信に使うストリームを取得
            m_Stream.ReadTimeout = DEFAULT_TIMEOUT             'デフォルト1000ms,nRetCode = 10060,Timeout

            ret = 0

            ' The transport is set before ModeReset runs, so the Common_* routines already route
            ' to TCP during that call.
            m_ConnectionDevice = ConnectionDevice.TCP
            ModeReset(_Address)

            ret = g_Model

        Catch ex As ArgumentNullException                  ' Ex.ParamName = "hostname"
            ret = -6
        Catch ex As ArgumentOutOfRangeException            ' Ex.ParamName = "port"
            ret = -6
        Catch ex As Net.Sockets.SocketException            ' Ex.ErrorCode = 10061
            ret = -11
        Catch ex As Exception
            ret = -1
        Finally
            ' ret stays negative until setup is complete. Any exception path therefore closes and
            ' releases the client that was half opened.
            If ret < 0 Then
                If m_TCP IsNot Nothing Then
                    m_TCP.Close()
                End If
                m_TCP = Nothing
            End If

        End Try

        Return CType(ret, AsiModel)

    End Function

    ''' <summary>
    ''' 切断
    ''' </summary>
    Public Function Disconnect() As Integer
        ' Returns 7 when no TCP client exists. Otherwise it closes the stream, drops the client
        ' reference and sets the transport to NONE, after which the Common_* routines return -3.
        Try
            If m_TCP Is Nothing Then Return 7
            m_Stream.Close()                                        ' Close the client connection
            m_TCP = Nothing                                         ' Close the server
            m_ConnectionDevice = ConnectionDevice.NONE
            Return 0
        Catch ex As Exception
            Return -11
        End Try
    End Function

#Region "I/Oコマンド"
    ''' <summary>
    ''' Writes nSize bytes from offset nOfs to the network stream. Returns nSize, or -1 if the
    ''' stream throws.
    ''' </summary>
    Private Function TCP_Write(ByVal szBuff As Byte(), ByVal nOfs As Integer, ByVal nSize As Integer) As Integer
        Try
            'パケットの送信:バイト配列のszBufferをデータの開始位置nOfsから長さnSizeのデータ列で
            m_Stream.Write(szBuff, nOfs, nSize)
            Return nSize

        Catch ex As Exception
        End Try

        Return -1

    End Function

    ''' <summary>
    ''' Polls TcpClient.Available and reads until nSize bytes have arrived. Unlike the serial read,
    ''' nTimeout is measured across the whole call by a Stopwatch. Returns the byte count, -10 on
    ''' timeout, 7 when the peer has closed the connection, or -11 on an exception.
    ''' </summary>
    Private Function TCP_Read(ByVal szBuff As Byte(), ByVal nOfs As Integer, ByVal nSize As Integer, ByVal nTimeout As Integer) As Integer

        Dim ret As Integer = 0

        Dim nTotalRecv As Integer = 0               '受信数計

        Try
            Dim sw As Stopwatch = Stopwatch.StartNew()
            sw.Start()

            Do

                Dim nAvailable As Integer = m_TCP.Available
                If nAvailable <= 0 Then
                    ' While no byte of the frame has arrived, the loop sleeps 1 ms between polls.
                    ' After the first byte it only yields, which keeps the gaps short in the
                    ' middle of a frame.
                    If nTotalRecv = 0 Then
                        Thread.Sleep(1)
                    Else
                        Thread.Sleep(0)
                    End If

                    If sw.ElapsedMilliseconds >= nTimeout Then
                        Return -10
                    End If
                    Continue Do
                End If

                ' This check also runs when data is waiting. With nTimeout 0 or less, the call
                ' returns -10 on its first pass without reading anything.
                If sw.ElapsedMilliseconds >= nTimeout Then
                    Return -10
                End If

                Dim nReadLen As Integer

                ' At most the remaining count is read, so bytes that belong to the next frame stay
                ' in the socket. For example, with nSize 8 and 5 bytes available, 5 bytes are
                ' read; then with 10 available, 3 are read and 7 are left.
                If nTotalRecv + nAvailable > nSize Then
                    nReadLen = nSize - nTotalRecv
                Else
                    nReadLen = nAvailable
                End If

                ' Each read lands after the bytes already received, counted from nOfs.
                Dim nRead As Integer = m_Stream.Read(szBuff, nTotalRecv + nOfs, nReadLen)
                If nRead > 0 Then
                    nTotalRecv += nRead
                Else
                    ' NetworkStream.Read returns 0 once the remote side has closed the connection,
                    ' and 7 reports that case.
                    Return 7
                End If

                Thread.Sleep(0)

                If nTotalRecv >= nSize Then Exit Do

            Loop


            sw.Stop()

            ret = nTotalRecv
            Exit Try

        Catch ex As Exception
            ret = -11 'SocketError
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Reads and discards pending bytes one at a time. It stops when none are left or after about
    ''' 500 ms, and it returns 0 in both cases, even if bytes remain when the time runs out.
    ''' </summary>
    Private Function TCP_Clear() As Integer
        Dim ret As Integer = 0

        Try
            Dim buff(0 To 1) As Byte
            'TCPは受けないと死ぬ
            Dim sw As Stopwatch = Stopwatch.StartNew()
            Do
                Dim nAvailable As Integer = m_TCP.Available
                If nAvailable <= 0 Then
                    Exit Do
                End If
                m_Stream.Read(buff, 0, 1) 'TCPは受信しないと死ぬ
            Loop While (sw.ElapsedMilliseconds < 500)

        Catch ex As Exception
            ret = -11 'SocketError
        End Try

        Return ret
    End Function
#End Region

#End Region

#Region "IO共通部"

    ''' <summary>
    ''' Sends the clear to the active transport. Returns -3 when no link is open, and 0 when the
    ''' device value matches neither transport.
    ''' </summary>
    Private Function Common_Clear() As Integer

        Try
            If m_ConnectionDevice = ConnectionDevice.NONE Then
                Return -3
            End If
            If m_ConnectionDevice = ConnectionDevice.SERIAL Then
                Return ComPort_Clear()
            End If

            If m_ConnectionDevice = ConnectionDevice.TCP Then
                Return TCP_Clear()
            End If
        Catch ex As Exception
            Return -11
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' パケット書込み
    ''' </summary>
    ''' <param name="szBuff">書込みパケット</param>
    ''' <param name="nSize">書込みサイズ</param>
    Private Function Common_Write(ByVal szBuff As Byte(), ByVal nOfs As Integer, ByVal nSize As Integer) As Integer

        ' Passes the write to the transport selected by m_ConnectionDevice and returns that
        ' transport's result, or -3 when no link is open.
        Try
            If m_ConnectionDevice = ConnectionDevice.NONE Then
                Return -3
            End If
            If m_ConnectionDevice = ConnectionDevice.SERIAL Then
                Return ComPort_Write(szBuff, nOfs, nSize)
            End If

            If m_ConnectionDevice = ConnectionDevice.TCP Then
                Return TCP_Write(szBuff, nOfs, nSize)
            End If

        Catch ex As Exception
            Exit Try
        End Try

    End Function

    Private Function Common_Read(ByVal szBuff As Byte(), ByVal nOfs As Integer, ByVal nSize As Integer, ByVal nTimeout As Integer) As Integer

        ' The two transports this dispatches to treat nTimeout differently: serial applies it to
        ' each Read call, while TCP applies it to the whole read.
        Try
            If m_ConnectionDevice = ConnectionDevice.NONE Then
                Return -3
            End If

            If m_ConnectionDevice = ConnectionDevice.SERIAL Then
                Return ComPort_Read(szBuff, nOfs, nSize, nTimeout)
            End If

            If m_ConnectionDevice = ConnectionDevice.TCP Then
                Return TCP_Read(szBuff, nOfs, nSize, nTimeout)
            End If
        Catch ex As Exception

        End Try

    End Function

#End Region

#Region "スレッド操作"

    ''' <summary>
    ''' スレッド生成
    ''' </summary>
    ''' <remarks>プライベートスレッド更新</remarks>
    Public Function StartAsyncRecieve() As Boolean
        ' Starts a receive thread only when m_AsyncAlive is False. The result is True only when a
        ' thread was actually started. The thread runs with the invariant culture and is left as a
        ' foreground thread.
        Try
            If Not m_AsyncAlive Then
                m_ThreadRW = New Threading.Thread(AddressOf AsyncRun)
                m_ThreadRW.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
                m_AsyncEnabled = True
                ' Both flags are set before Start, so a StopAsyncRecieve made right after this
                ' call sees the thread as alive and waits for it.
                m_AsyncAlive = True
                m_ThreadRW.Start()
                StartAsyncRecieve = True

            End If
            Exit Try

        Catch ex As Exception
            Exit Try
        End Try


    End Function

    ''' <summary>
    ''' スレッドキャンセル
    ''' </summary>
    Public Function StopAsyncRecieve() As Boolean

        Try

            ' Clearing the flag ends the AsyncRun loop after its current receive. m_ThreadRW is
            ' released in the Finally, whether the wait completes or throws.
            m_AsyncEnabled = False

            ' Spins until AsyncRun clears m_AsyncAlive after its loop ends. Called from the
            ' receive thread itself, this never returns. Called from elsewhere, the wait lasts
            ' about as long as the RecvPacket call in progress: 10 ms, or the frame it is reading.
            Do
                Thread.Sleep(1)
            Loop While (m_AsyncAlive)
            Return True

        Catch ex As Exception
            Exit Try
        Finally
            m_ThreadRW = Nothing

        End Try

        Return False

    End Function

    ''' <summary>
    ''' スレッドキャンセルリクエスト
    ''' </summary>
    Public Sub StopAsyncRecieveReq()

        ' Only requests the stop and returns at once. This is the form to use from the receive
        ' thread itself. m_AsyncAlive stays True until the loop really ends, so StartAsyncRecieve
        ' will not start a second thread before then.
        m_AsyncEnabled = False

    End Sub


    Public Sub AsyncRun()

        ' The body runs at least once even when m_AsyncEnabled is already False. The flag is only
        ' checked after each RecvPacket returns, so a stop request takes effect at the end of the
        ' current receive. The wait for the start of the next frame is short (10 ms), so that a
        ' stop does not wait for the next report; a frame that has begun is read whole.
        Do

            Try

                ' Exceptions from RecvPacket are swallowed here, so a failed receive does not end
                ' the loop. Only m_AsyncEnabled ends it.
                RecvPacket(10, 0)
                Threading.Thread.Sleep(0)

                Exit Try

            Catch ex As Exception
                Exit Try
            End Try

        Loop While (m_AsyncEnabled)

        ' Clearing this flag releases the wait in StopAsyncRecieve and lets StartAsyncRecieve
        ' create a new thread.
        m_AsyncAlive = False

    End Sub
#End Region


#Region "Iso180003-M3 Command"

    ''' <summary>
    ''' インベントリ
    ''' </summary>
    Public Function ISO180003M3_Inventory(ByVal nTimeout As UInt16, ByVal IdType As Byte, ByRef nResultCount As UInt16, Optional ByVal unitAddress As Integer = 0) As Integer

        ' Runs only in COMMAND mode; otherwise it returns -1 without sending. The four-byte
        ' request under group &H86 is &H01, the timeout high byte first, and IdType.
        If ModeCheck(RWFunctionMode.COMMAND) = False Then
            Return -1
        End If

        Dim bytTimeout(0 To 1) As Byte
        bytTimeout(0) = CByte((nTimeout >> 8) And 255)          'Timeout上位bit
        bytTimeout(1) = CByte(nTimeout And 255)                 'Timeout下位bit

        Dim bytResp As Byte() = Nothing
        Dim bytCmd As Byte() = {&H1, bytTimeout(0), bytTimeout(1), IdType}
        Dim nRet As Integer

        nRet = WriteCommand( _
            &H86, _
            bytCmd, _
            bytCmd.Length, _
            bytResp, _
            SyncType.ASYNC, _
            RESPONSE_TIMEOUT_INVENTORY2, _
            unitAddress, _
            True, _
            0 _
        )

        If nRet = 0 Then
            ' Returns -4 unless byte 4 is &H01 and byte 3 is at least 3. The count below is still
            ' computed from bytes 5 and 6 in that case.
            If bytResp(4) <> &H1 OrElse bytResp(3) < &H3 Then
                nRet = -4
            End If

            ' Byte 5 is multiplied by SEND_BUFFER_SIZE and byte 6 is added. For example, bytes 0
            ' and 7 give a count of 7 whatever the constant is.
            nResultCount = CType(bytResp(5) * SEND_BUFFER_SIZE + bytResp(6), UInt16)
        End If

        Return nRet

    End Function

#End Region

End Class
