' Builds FeliCa command frames byte by byte and sends each through WriteCommand with the fixed
' first argument &H82, returning its status unchanged. Every method writes a leading command byte,
' an option field, a big-endian timeout where the method takes one, then its parameters. Only when
' the status is zero does it copy fields from the reply, at fixed offsets, into caller-allocated
' arrays or ByRef values. These methods keep no state of their own. The Lite-S authentication
' calls return a two-byte IDt, the same width FeliCa_LiteSRead and FeliCa_LiteSWrite send.
Option Explicit On

Imports System.IO
Imports System.Threading

Partial Public Class ASI4API
    Implements IDisposable

    ''' <summary>
    ''' 登録済み鍵を使用したFeliCa相互認証（DES）
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="timeout"></param>
    ''' <param name="IDm"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="keyType"></param>
    ''' <param name="systemCode"></param>
    ''' <param name="paramLen"></param>
    ''' <param name="param"></param>
    ''' <param name="IDi"></param>
    ''' <param name="PMi"></param>
    ''' <param name="IDt"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_AuthDesWithRegKey(cmdOption As Byte, timeout As UShort, IDm() As Byte, storageSel As Byte, keyType As Byte, systemCode As UShort, paramLen As UShort, param() As Byte, ByRef IDi() As Byte, ByRef PMi() As Byte, ByRef IDt As Byte(), Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        ' The frame is built in a MemoryStream. WriteCommand receives GetBuffer with Position as
        ' the length, so spare capacity after the written bytes is never sent. Writer and stream
        ' are disposed only after WriteCommand returns, because the array it reads is the stream's
        ' own buffer.
        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                ' The first byte differs in every method and tells the commands apart. The option
                ' byte follows, then the timeout split high byte first: timeout 1500 (&H05DC) is
                ' sent as 05 DC.
                w.Write(CByte(&H2A))                    'none
                w.Write(cmdOption)                      'none
                w.Write(CByte((timeout >> 8) And &HFF)) 'none
                w.Write(CByte((timeout) And &HFF))      'none
                ' Only the first 8 bytes of IDm are sent. A shorter array makes BinaryWriter throw
                ' before WriteCommand is reached, so nothing is transmitted.
                w.Write(IDm, 0, 8)                      'parameter
                w.Write(storageSel)                     'parameter
                w.Write(keyType)                        'parameter
                ' The system code goes out high byte first, so &H1234 is sent as 12 34.
                w.Write(CByte((systemCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((systemCode) And &HFF))   'parameter
                ' paramLen decides how many bytes of param follow. param may be longer than
                ' paramLen but not shorter.
                w.Write(param, 0, paramLen)             'parameter
                ' The wait is timeout plus 200 or RESPONSE_TIMEOUT_FELICA, whichever is larger;
                ' timeout 1000 gives a candidate of 1200. UShort plus the Integer literal is
                ' computed as Integer, so a timeout near 65535 does not wrap.
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), nUnitAddress, True, 0)
            End Using
        End Using
        ' Results are copied only on a zero status; on any other status the output arrays keep
        ' what the caller passed. IDi, PMi and IDt must already be allocated for 8, 8 and 2 bytes,
        ' because BlockCopy fills existing arrays and never creates them.
        If ret = 0 Then
            ' The reply holds IDi at offsets 5 to 12, PMi at 13 to 20 and IDt at 21 to 22, so
            ' these copies need a reply of at least 23 bytes.
            Buffer.BlockCopy(rx, 5, IDi, 0, 8)      'result
            Buffer.BlockCopy(rx, 13, PMi, 0, 8)     'result
            Buffer.BlockCopy(rx, 21, IDt, 0, 2)     'result
        End If
        Return ret
    End Function
    ''' <summary>
    ''' 登録済み鍵を使用したFeliCa相互認証（AES）
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="timeout"></param>
    ''' <param name="IDm"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="keyType"></param>
    ''' <param name="systemCode"></param>
    ''' <param name="paramLen"></param>
    ''' <param name="opParam"></param>
    ''' <param name="param"></param>
    ''' <param name="IDi"></param>
    ''' <param name="PMi"></param>
    ''' <param name="IDt"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_AuthAesWithRegKey(cmdOption As Byte, timeout As UShort, IDm() As Byte, storageSel As Byte, keyType As Byte, systemCode As UShort, opParam As Byte, paramLen As UShort, param() As Byte, ByRef IDi() As Byte, ByRef PMi() As Byte, ByRef IDt As Byte(), Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                ' The frame is the same as the DES variant apart from this leading byte and the
                ' extra opParam byte written before param.
                w.Write(CByte(&H2B))                    'none
                w.Write(cmdOption)                      'none
                w.Write(CByte((timeout >> 8) And &HFF)) 'none
                w.Write(CByte((timeout) And &HFF))      'none
                w.Write(IDm, 0, 8)                      'parameter
                w.Write(storageSel)                     'parameter
                w.Write(keyType)                        'parameter
                w.Write(CByte((systemCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((systemCode) And &HFF))   'parameter
                ' opParam sits between the system code and param, so param starts one byte later
                ' than in FeliCa_AuthDesWithRegKey.
                w.Write(opParam)                        'parameter
                w.Write(param, 0, paramLen)             'parameter
                ' The wait is computed the same way as in the DES variant: the larger of timeout
                ' plus 200 and RESPONSE_TIMEOUT_FELICA.
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), nUnitAddress, True, 0)
            End Using
        End Using
        ' The reply layout matches the DES variant: IDi, PMi and IDt at offsets 5, 13 and 21. The
        ' caller's arrays must be preallocated.
        If ret = 0 Then
            Buffer.BlockCopy(rx, 5, IDi, 0, 8)      'result
            Buffer.BlockCopy(rx, 13, PMi, 0, 8)     'result
            Buffer.BlockCopy(rx, 21, IDt, 0, 2)     'result
        End If
        Return ret
    End Function
    ''' <summary>
    ''' 暗号方式、発行引数の切り替え
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="timeout"></param>
    ''' <param name="switchType"></param>
    ''' <param name="IDm"></param>
    ''' <param name="cryptoType"></param>
    ''' <param name="reserved4"></param>
    ''' <param name="codeLenType"></param>
    ''' <param name="reserved2"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_ChangeParameter(cmdOption As Byte, timeout As UShort, switchType As Byte, IDm() As Byte, cryptoType As Byte,
                                           Optional reserved4() As Byte = Nothing, Optional codeLenType As Byte = 0,
                                           Optional reserved2() As Byte = Nothing, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&H2C))                    'none
                w.Write(cmdOption)                      'none
                w.Write(CByte((timeout >> 8) And &HFF)) 'none
                w.Write(CByte((timeout) And &HFF))      'none
                ' Here switchType comes before IDm. In the authentication commands, IDm follows
                ' the timeout directly.
                w.Write(switchType)                     'parameter
                w.Write(IDm, 0, 8)                      'parameter
                ' An omitted reserved field is replaced by a zero-filled array, so the frame
                ' always keeps its fixed size of 21 bytes (1+1+2+1+8+4+1+1+2). A supplied array
                ' must hold at least 4 bytes, and only those 4 are sent.
                If reserved4 Is Nothing Then
                    reserved4 = New Byte(3) {}
                End If
                w.Write(reserved4, 0, 4)                'parameter
                w.Write(cryptoType)                     'parameter
                w.Write(codeLenType)                    'parameter
                ' The same defaulting applies to the two-byte reserved field. A supplied array
                ' longer than 2 bytes contributes only its first two.
                If reserved2 Is Nothing Then
                    reserved2 = New Byte(1) {}
                End If
                w.Write(reserved2, 0, 2)                'parameter
                ' Only the status is returned; rx is never inspected by this method.
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), nUnitAddress, True, 0)
            End Using
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' FeliCa-Liteサービス相互認証
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="timeout"></param>
    ''' <param name="IDm"></param>
    ''' <param name="authMethod"></param>
    ''' <param name="serviceCode"></param>
    ''' <param name="key"></param>
    ''' <param name="IDt"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_LiteSAuth(cmdOption As Byte, timeout As UShort, IDm() As Byte, authMethod As Byte, serviceCode As UShort, ByRef key() As Byte, ByRef IDt As Byte(), Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&H41))                    'none
                w.Write(cmdOption)                      'none
                w.Write(CByte((timeout >> 8) And &HFF)) 'none
                w.Write(CByte((timeout) And &HFF))      'none
                w.Write(IDm, 0, 8)                      'parameter
                w.Write(authMethod)                     'parameter
                ' The service code goes out low byte first, the reverse of the timeout and system
                ' code. &H1234 is sent as 34 12.
                w.Write(CByte((serviceCode) And &HFF))  'parameter
                w.Write(CByte((serviceCode >> 8) And &HFF)) 'parameter
                ' Exactly 16 key bytes are sent. key is declared ByRef but is only read here and
                ' never written back.
                w.Write(key, 0, 16)                     'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), nUnitAddress, True, 0)
            End Using
        End Using
        If ret = 0 Then
            ' On success, the two-byte IDt at reply offsets 5 and 6 is copied into the caller's
            ' array, which must already hold 2 bytes.
            Buffer.BlockCopy(rx, 5, IDt, 0, 2)      'result
        End If
        Return ret
    End Function
    ''' <summary>
    ''' FeliCa-Liteサービス相互認証（登録済み鍵用）
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="timeout"></param>
    ''' <param name="IDm"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="authMethod"></param>
    ''' <param name="keyType"></param>
    ''' <param name="keyId"></param>
    ''' <param name="keyVer"></param>
    ''' <param name="IDt"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_LiteSAuthWithRegKey(cmdOption As Byte, timeout As UShort, IDm() As Byte, storageSel As Byte, authMethod As Byte, keyType As Byte,
                                          keyId As UShort, keyVer As UShort, ByRef IDt As Byte(), Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&H42))                    'none
                w.Write(cmdOption)                      'none
                w.Write(CByte((timeout >> 8) And &HFF)) 'none
                w.Write(CByte((timeout) And &HFF))      'none
                w.Write(IDm, 0, 8)                      'parameter
                ' The key is chosen by storage selector, authentication method and key type. Then
                ' keyId and keyVer follow, each low byte first, for a 20-byte frame.
                w.Write(storageSel)                     'parameter
                w.Write(authMethod)                     'parameter
                w.Write(keyType)                        'parameter
                w.Write(CByte((keyId) And &HFF))        'parameter
                w.Write(CByte((keyId >> 8) And &HFF))   'parameter
                w.Write(CByte((keyVer) And &HFF))        'parameter
                w.Write(CByte((keyVer >> 8) And &HFF))   'parameter
                ' The same wait rule as the other card commands applies: the larger of timeout
                ' plus 200 and RESPONSE_TIMEOUT_FELICA.
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), nUnitAddress, True, 0)
            End Using
        End Using
        If ret = 0 Then
            ' IDt comes from offsets 5 and 6 exactly as in FeliCa_LiteSAuth, so either call can
            ' supply the IDt later sent by the read and write commands.
            Buffer.BlockCopy(rx, 5, IDt, 0, 2)      'result
        End If
        Return ret
    End Function
    ''' <summary>
    ''' FeliCa-Liteブロック読み込み
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="timeout"></param>
    ''' <param name="IDt"></param>
    ''' <param name="macFlag"></param>
    ''' <param name="blockCnt"></param>
    ''' <param name="blockList"></param>
    ''' <param name="stsFlag"></param>
    ''' <param name="rxBlockCnt"></param>
    ''' <param name="rxBlockData"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_LiteSRead(cmdOption As Byte, timeout As UShort, IDt As Byte(), macFlag As Byte, blockCnt As Byte, blockList As Byte(),
                                ByRef stsFlag() As Byte, ByRef rxBlockCnt As Byte, ByRef rxBlockData() As Byte, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&H43))                    'none
                w.Write(cmdOption)                      'none
                w.Write(CByte((timeout >> 8) And &HFF)) 'none
                w.Write(CByte((timeout) And &HFF))      'none
                ' The first 2 bytes of IDt are sent. This is the width returned by the Lite-S
                ' authentication methods above.
                w.Write(IDt, 0, 2)                      'parameter
                w.Write(macFlag)                        'parameter
                w.Write(blockCnt)                       'parameter
                ' blockList contributes exactly blockCnt bytes, one per block: blockCnt 3 sends
                ' blockList(0) to blockList(2). With blockCnt 0, nothing follows the count byte.
                w.Write(blockList, 0, blockCnt)         'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), nUnitAddress, True, 0)
            End Using
        End Using
        If ret = 0 Then
            ' The reply holds two status flag bytes at offsets 5 and 6, the returned block count
            ' at offset 7 and the block data from offset 8.
            Buffer.BlockCopy(rx, 5, stsFlag, 0, 2)    'result
            rxBlockCnt = rx(7)                      'result
            ' The copy length comes from the count in the reply, not from blockCnt, at 16 bytes
            ' per block. A reported count of 3 copies 48 bytes from offsets 8 to 55, so
            ' rxBlockData must be allocated for that many.
            Buffer.BlockCopy(rx, 8, rxBlockData, 0, rxBlockCnt * 16)      'result
        End If
        Return ret
    End Function
    ''' <summary>
    ''' FeliCa-Liteブロック書き込み
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="timeout"></param>
    ''' <param name="IDt"></param>
    ''' <param name="macFlag"></param>
    ''' <param name="blockCnt"></param>
    ''' <param name="blockList"></param>
    ''' <param name="blockData"></param>
    ''' <param name="stsFlag"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_LiteSWrite(cmdOption As Byte, timeout As UShort, IDt As Byte(), macFlag As Byte, blockCnt As Byte, blockList As Byte(), blockData As Byte(),
                                 ByRef stsFlag() As Byte, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&H44))                    'none
                w.Write(cmdOption)                      'none
                w.Write(CByte((timeout >> 8) And &HFF)) 'none
                w.Write(CByte((timeout) And &HFF))      'none
                w.Write(IDt, 0, 2)                      'parameter
                w.Write(macFlag)                        'parameter
                w.Write(blockCnt)                       'parameter
                w.Write(blockList, 0, blockCnt)         'parameter
                ' blockData is sent as blockCnt 16-byte blocks after the list, so blockCnt 2 takes
                ' its first 32 bytes. Byte times the Integer 16 yields Integer, so 255 blocks give
                ' 4080 without overflow.
                w.Write(blockData, 0, blockCnt * 16)    'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), nUnitAddress, True, 0)
            End Using
        End Using
        If ret = 0 Then
            ' A write returns only the two status flag bytes from offset 5. No block data comes
            ' back.
            Buffer.BlockCopy(rx, 5, stsFlag, 0, 2)    'result
        End If
        Return ret
    End Function

    ''' <summary>
    ''' 残りブロック数確認
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="timeout"></param>
    ''' <param name="IDm"></param>
    ''' <param name="nodeCodeCnt"></param>
    ''' <param name="nodeCodeList"></param>
    ''' <param name="stsFlag"></param>
    ''' <param name="rxNodeListCnt"></param>
    ''' <param name="rxBlockCntInfo"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_MobileReqBlockInfo(cmdOption As Byte, timeout As UShort, IDm() As Byte, nodeCodeCnt As Byte, nodeCodeList() As UShort, ByRef stsFlag() As Byte, ByRef rxNodeListCnt As Byte, ByRef rxBlockCntInfo() As Byte, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&H61))                    'none
                w.Write(cmdOption)                      'none
                w.Write(CByte((timeout >> 8) And &HFF)) 'none
                w.Write(CByte((timeout) And &HFF))      'none
                w.Write(IDm, 0, 8)                      'parameter
                w.Write(nodeCodeCnt)                    'parameter
                ' Each node code is sent as two bytes, low byte first: &H1234 goes out as 34 12.
                ' nodeCodeList needs at least nodeCodeCnt entries.
                For i As Byte = 0 To nodeCodeCnt - 1
                    w.Write(CByte((nodeCodeList(i)) And &HFF))    'parameter
                    w.Write(CByte((nodeCodeList(i) >> 8) And &HFF))    'parameter
                Next
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), nUnitAddress, True, 0)
            End Using
        End Using
        If ret = 0 Then
            Buffer.BlockCopy(rx, 5, stsFlag, 0, 2)    'result
            rxNodeListCnt = rx(7)                   'result
            ' The block-count info is 4 bytes per node, with the node count taken from reply byte
            ' 7 rather than nodeCodeCnt. A reply reporting 2 nodes fills 8 bytes of rxBlockCntInfo
            ' from offset 8.
            Buffer.BlockCopy(rx, 8, rxBlockCntInfo, 0, rxNodeListCnt * 4)     'result
        End If
        Return ret
    End Function
    ''' <summary>
    ''' コンテナ発行者情報取得
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="timeout"></param>
    ''' <param name="IDm"></param>
    ''' <param name="containerIssueInfo"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_MobileGetContainerIssue(cmdOption As Byte, timeout As UShort, IDm() As Byte, ByRef containerIssueInfo() As Byte, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&H62))                    'none
                w.Write(cmdOption)                      'none
                w.Write(CByte((timeout >> 8) And &HFF)) 'none
                w.Write(CByte((timeout) And &HFF))      'none
                ' IDm is the only parameter, so the frame is 12 bytes: command, option, two
                ' timeout bytes and 8 IDm bytes.
                w.Write(IDm, 0, 8)                      'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, Math.Max(timeout + 200, RESPONSE_TIMEOUT_FELICA), nUnitAddress, True, 0)
            End Using
        End Using
        If ret = 0 Then
            ' Sixteen bytes from offset 5 are copied, so containerIssueInfo must already hold at
            ' least 16.
            Buffer.BlockCopy(rx, 5, containerIssueInfo, 0, 16)     'result
        End If
        Return ret
    End Function
    ''' <summary>
    ''' リード/ライトSAM用特殊コマンドの発行
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="cmdLen"></param>
    ''' <param name="cmd"></param>
    ''' <param name="respLen"></param>
    ''' <param name="resp"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_RwsamCommand(cmdOption() As Byte, cmdLen As UShort, cmd() As Byte, ByRef respLen As UShort, resp() As Byte, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&HA0))                            'none
                ' In this method the option field is two bytes taken from cmdOption. The next two
                ' bytes carry cmdLen, high byte first, where other methods put a timeout.
                w.Write(cmdOption, 0, 2)                        'none
                w.Write(CByte((cmdLen >> 8) And &HFF))          'none
                w.Write(CByte((cmdLen) And &HFF))               'none
                ' The first cmdLen bytes of cmd are passed through as they are; cmd must be at
                ' least that long.
                w.Write(cmd, 0, cmdLen)
                ' This method has no timeout parameter, so the wait is DEFAULT_TIMEOUT.
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, DEFAULT_TIMEOUT, nUnitAddress, True, 0)
            End Using
        End Using
        If ret = 0 Then
            ' The response length is big-endian at offsets 5 and 6. Bytes 01 20 give 1 shifted
            ' left 8 plus 32, which is 288, and the response data starts at offset 7.
            respLen = rx(5)
            respLen = CUShort(respLen << 8) + rx(6)
            ' Passing Nothing for resp still sets respLen, so a caller can get only the length. A
            ' supplied resp must hold respLen bytes.
            If resp IsNot Nothing Then
                Buffer.BlockCopy(rx, 7, resp, 0, respLen)
            End If
        End If
        Return ret
    End Function
    ''' <summary>
    ''' リード/ライト専用アプリケーション実行モードの設定
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="state"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_RwsamSetMode(cmdOption As Byte, state As Byte, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                ' This frame is only three bytes: command, option and state, with no timeout
                ' field.
                w.Write(CByte(&HA2))                            'none
                w.Write(cmdOption)                              'none
                w.Write(state)                                  'none
                ' A fixed value of 2000 is passed as the wait instead of a caller-supplied
                ' timeout.
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, 2000, nUnitAddress, True, 0)
            End Using
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' FeliCa鍵の登録
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="keyType"></param>
    ''' <param name="systemCode"></param>
    ''' <param name="nodeOrKeyCode"></param>
    ''' <param name="keyVer"></param>
    ''' <param name="key"></param>
    ''' <param name="nodeCodeCnt"></param>
    ''' <param name="nodeCodeList"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_RegFeliCaKey(cmdOption As Byte, storageSel As Byte, keyType As Byte, systemCode As UShort, nodeOrKeyCode As UShort, keyVer As UShort, key() As Byte,
                                        Optional nodeCodeCnt As Byte = Nothing, Optional nodeCodeList() As UShort = Nothing,
                                        Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                ' The key-management commands from here on carry no timeout field. The option byte
                ' is followed directly by the parameters, and the wait is RESPONSE_TIMEOUT_FELICA.
                w.Write(CByte(&HB1))                    'none
                w.Write(cmdOption)                      'none
                w.Write(storageSel)                     'parameter
                w.Write(keyType)                        'parameter
                ' The system code is written high byte first, while the node/key code and key
                ' version after it are low byte first. A code of &H1234 is sent as 34 12.
                w.Write(CByte((systemCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((systemCode) And &HFF))   'parameter
                w.Write(CByte((nodeOrKeyCode) And &HFF)) 'parameter
                w.Write(CByte((nodeOrKeyCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((keyVer) And &HFF))       'parameter
                w.Write(CByte((keyVer >> 8) And &HFF))  'parameter
                ' keyType sets the key length: 1 or 2 sends 8 bytes, any other value sends 16. key
                ' must hold at least that many bytes.
                w.Write(key, 0, If(keyType = 1 OrElse keyType = 2, 8, 16))  'parameter
                ' The node list is sent only when the count is above zero and a list is given.
                ' Omitting nodeCodeCnt yields 0, so the frame then ends after the key. With 3 node
                ' codes the frame gains 1 count byte plus 6 code bytes.
                If nodeCodeCnt > 0 AndAlso nodeCodeList IsNot Nothing Then
                    w.Write(nodeCodeCnt)                    'parameter
                    For i As Byte = 0 To nodeCodeCnt - 1
                        w.Write(CByte((nodeCodeList(i)) And &HFF))    'parameter
                        w.Write(CByte((nodeCodeList(i) >> 8) And &HFF))    'parameter
                    Next
                End If
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, RESPONSE_TIMEOUT_FELICA, nUnitAddress, True, 0)
            End Using
        End Using
        ' Only the status is returned; registration produces no parsed output.
        Return ret
    End Function
    ''' <summary>
    ''' FeliCa鍵の削除
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="keyType"></param>
    ''' <param name="systemCode"></param>
    ''' <param name="nodeOrKeyCode"></param>
    ''' <param name="keyVer"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_DelFeliCaKey(cmdOption As Byte, storageSel As Byte, keyType As Byte, systemCode As UShort, nodeOrKeyCode As UShort, keyVer As UShort,
                                           Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                ' This frame uses the same addressing fields as FeliCa_RegFeliCaKey but carries no
                ' key and no node list, so it is 10 bytes long.
                w.Write(CByte(&HB2))                    'none
                w.Write(cmdOption)                      'none
                w.Write(storageSel)                     'parameter
                w.Write(keyType)                        'parameter
                w.Write(CByte((systemCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((systemCode) And &HFF))   'parameter
                w.Write(CByte((nodeOrKeyCode) And &HFF)) 'parameter
                w.Write(CByte((nodeOrKeyCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((keyVer) And &HFF))       'parameter
                w.Write(CByte((keyVer >> 8) And &HFF))  'parameter
                ' Like the other key-management commands, it waits RESPONSE_TIMEOUT_FELICA and
                ' returns only the status.
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, RESPONSE_TIMEOUT_FELICA, nUnitAddress, True, 0)
            End Using
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' LiteSサービスコードの登録
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="keyType"></param>
    ''' <param name="keyId"></param>
    ''' <param name="keyVer"></param>
    ''' <param name="key"></param>
    ''' <param name="serviceCode"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_RegLiteSKey(cmdOption As Byte, storageSel As Byte, keyType As Byte, keyId As UShort, keyVer As UShort, key() As Byte, serviceCode As UShort,
                                           Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&HB3))                    'none
                w.Write(cmdOption)                      'none
                w.Write(storageSel)                     'parameter
                w.Write(keyType)                        'parameter
                ' keyId and keyVer are each written low byte first, as in
                ' FeliCa_LiteSAuthWithRegKey, which later selects the key by these values.
                w.Write(CByte((keyId) And &HFF)) 'parameter
                w.Write(CByte((keyId >> 8) And &HFF))   'parameter
                w.Write(CByte((keyVer) And &HFF)) 'parameter
                w.Write(CByte((keyVer >> 8) And &HFF))       'parameter
                ' keyType 6 sends 16 key bytes; every other value sends 24. The service code after
                ' the key therefore starts at frame offset 24 or 32.
                w.Write(key, 0, If(keyType = 6, 16, 24))    'parameter
                ' The service code goes out low byte first, matching FeliCa_LiteSAuth.
                w.Write(CByte((serviceCode) And &HFF)) 'parameter
                w.Write(CByte((serviceCode >> 8) And &HFF))       'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, RESPONSE_TIMEOUT_FELICA, nUnitAddress, True, 0)
            End Using
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' LiteSサービスコードの削除
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="keyType"></param>
    ''' <param name="keyId"></param>
    ''' <param name="keyVer"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_DelLiteSKey(cmdOption As Byte, storageSel As Byte, keyType As Byte, keyId As UShort, keyVer As UShort, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                ' This 8-byte frame repeats the addressing fields of FeliCa_RegLiteSKey without
                ' the key or service code.
                w.Write(CByte(&HB4))                    'none
                w.Write(cmdOption)                      'none
                w.Write(storageSel)                     'parameter
                w.Write(keyType)                        'parameter
                w.Write(CByte((keyId) And &HFF)) 'parameter
                w.Write(CByte((keyId >> 8) And &HFF))   'parameter
                w.Write(CByte((keyVer) And &HFF)) 'parameter
                w.Write(CByte((keyVer >> 8) And &HFF))       'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, RESPONSE_TIMEOUT_FELICA, nUnitAddress, True, 0)
            End Using
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' 鍵分散用主情報の登録
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="systemCode"></param>
    ''' <param name="codeSourceId"></param>
    ''' <param name="codeSource"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_RegDivCodeSource(cmdOption As Byte, systemCode As UShort, codeSourceId As UShort, codeSource() As Byte, Optional storageSel As Byte = Nothing, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&HB5))                    'none
                w.Write(cmdOption)                      'none
                ' storageSel is optional here and defaults to 0, because Nothing for a Byte is 0.
                ' FeliCa_RegDivCode and FeliCa_DelDivCode default it to 1 instead.
                w.Write(storageSel)                     'parameter
                ' A constant zero byte always follows the storage selector, in this method and in
                ' the three after it.
                w.Write(CByte(0))                     'parameter
                w.Write(CByte((systemCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((systemCode) And &HFF))   'parameter
                w.Write(CByte((codeSourceId) And &HFF)) 'parameter
                w.Write(CByte((codeSourceId >> 8) And &HFF))       'parameter
                ' Exactly 32 bytes of codeSource are sent, so the array must hold at least 32.
                w.Write(codeSource, 0, 32)                 'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, RESPONSE_TIMEOUT_FELICA, nUnitAddress, True, 0)
            End Using
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' 鍵分散用主情報削除
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="systemCode"></param>
    ''' <param name="codeSourceId"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_DelDivCodeSource(cmdOption As Byte, systemCode As UShort, codeSourceId As UShort, Optional storageSel As Byte = Nothing, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&HB6))                    'none
                w.Write(cmdOption)                      'none
                ' The header is the same as in FeliCa_RegDivCodeSource, including the default
                ' storage selector of 0, but with no payload after codeSourceId.
                w.Write(storageSel)                     'parameter
                w.Write(CByte(0))                     'parameter
                w.Write(CByte((systemCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((systemCode) And &HFF))   'parameter
                w.Write(CByte((codeSourceId) And &HFF)) 'parameter
                w.Write(CByte((codeSourceId >> 8) And &HFF))       'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, RESPONSE_TIMEOUT_FELICA, nUnitAddress, True, 0)
            End Using
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' 分散コードの登録
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="systemCode"></param>
    ''' <param name="codeId"></param>
    ''' <param name="code"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_RegDivCode(cmdOption As Byte, systemCode As UShort, codeId As UShort, code() As Byte, Optional storageSel As Byte = 1, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&HB7))                    'none
                w.Write(cmdOption)                      'none
                ' The storage selector defaults to 1 here, unlike the 0 used by the two
                ' code-source commands.
                w.Write(storageSel)                     'parameter
                w.Write(CByte(0))                     'parameter
                w.Write(CByte((systemCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((systemCode) And &HFF))   'parameter
                w.Write(CByte((codeId) And &HFF)) 'parameter
                w.Write(CByte((codeId >> 8) And &HFF))       'parameter
                ' Exactly 16 bytes of code are sent after the codeId, which goes out low byte
                ' first.
                w.Write(code, 0, 16)                        'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, RESPONSE_TIMEOUT_FELICA, nUnitAddress, True, 0)
            End Using
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' 分散コードの削除
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="systemCode"></param>
    ''' <param name="codeId"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_DelDivCode(cmdOption As Byte, systemCode As UShort, codeId As UShort, Optional storageSel As Byte = 1, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing

        Using msTx As New MemoryStream
            Using w As New BinaryWriter(msTx)
                w.Write(CByte(&HB8))                    'none
                w.Write(cmdOption)                      'none
                ' This mirrors FeliCa_RegDivCode's header, with the same default selector of 1,
                ' and omits the 16-byte code.
                w.Write(storageSel)                     'parameter
                w.Write(CByte(0))                     'parameter
                w.Write(CByte((systemCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((systemCode) And &HFF))   'parameter
                w.Write(CByte((codeId) And &HFF)) 'parameter
                w.Write(CByte((codeId >> 8) And &HFF))       'parameter
                ret = WriteCommand(&H82, msTx.GetBuffer, CInt(msTx.Position), rx, SyncType.Transmission, RESPONSE_TIMEOUT_FELICA, nUnitAddress, True, 0)
            End Using
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' 登録済み鍵情報習得
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="keyType"></param>
    ''' <param name="systemCode"></param>
    ''' <param name="nodeCodeOrKeyCodeOrKeyId"></param>
    ''' <param name="keyVer"></param>
    ''' <param name="rxSystemCode"></param>
    ''' <param name="rxNodeCodeOrKeyCodeOrKeyId"></param>
    ''' <param name="rxKeyVer"></param>
    ''' <param name="nodeCodeCnt"></param>
    ''' <param name="nodeCodeList"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_GetFeliCaKeyInfo(cmdOption As Byte, storageSel As Byte, keyType As Byte, systemCode As UShort, nodeCodeOrKeyCodeOrKeyId As UShort, keyVer As UShort,
                                       ByRef rxSystemCode As UShort, ByRef rxNodeCodeOrKeyCodeOrKeyId As UShort, ByRef rxKeyVer As UShort,
                                       ByRef nodeCodeCnt As Byte, ByRef nodeCodeList() As UShort, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing
        Dim i As Byte

        Using wms As New MemoryStream
            Using w As New BinaryWriter(wms)
                w.Write(CByte(&HB9))                    'none
                w.Write(cmdOption)                      'none
                w.Write(storageSel)                     'parameter
                w.Write(keyType)                        'parameter
                ' Selector 1 makes this overload address the key by system code, node/key code and
                ' key version. The other overload sends 2 and a key index instead. Both parse the
                ' reply identically.
                w.Write(CByte(1))                       'parameter
                w.Write(CByte((systemCode >> 8) And &HFF)) 'parameter
                w.Write(CByte((systemCode) And &HFF))   'parameter
                w.Write(CByte((nodeCodeOrKeyCodeOrKeyId) And &HFF))   'parameter
                w.Write(CByte((nodeCodeOrKeyCodeOrKeyId >> 8) And &HFF))   'parameter
                w.Write(CByte((keyVer) And &HFF))       'parameter
                w.Write(CByte((keyVer >> 8) And &HFF))  'parameter
                ' Key-info queries wait DEFAULT_TIMEOUT rather than RESPONSE_TIMEOUT_FELICA.
                ret = WriteCommand(&H82, wms.GetBuffer, CInt(wms.Position), rx, SyncType.Transmission, DEFAULT_TIMEOUT, nUnitAddress, True, 0)
            End Using
        End Using
        If ret = 0 Then
            ' The system code is read high byte first from offsets 5 and 6. The code and key
            ' version are read low byte first from 7 to 8 and 9 to 10, matching how they are sent.
            ' Bytes 34 12 at offsets 7 and 8 give &H1234.
            rxSystemCode = rx(5)
            rxSystemCode = CUShort(rxSystemCode << 8) + rx(6)
            rxNodeCodeOrKeyCodeOrKeyId = rx(8)
            rxNodeCodeOrKeyCodeOrKeyId = CUShort(rxNodeCodeOrKeyCodeOrKeyId << 8) + rx(7)
            rxKeyVer = rx(10)
            rxKeyVer = CUShort(rxKeyVer << 8) + rx(9)
            ' The node list is parsed only when reply byte 3 is greater than 7. Otherwise
            ' nodeCodeCnt and nodeCodeList keep the values the caller passed.
            If rx(3) > CByte(7) Then
                nodeCodeCnt = rx(11)
                For i = 0 To nodeCodeCnt - 1
                    ' Entry i takes its low byte from offset 12+2i and its high byte from 13+2i,
                    ' so entry 1 is built from offsets 14 and 15. nodeCodeList is not resized and
                    ' must already have nodeCodeCnt slots.
                    nodeCodeList(i) = rx(13 + i * 2)
                    nodeCodeList(i) = CUShort(nodeCodeList(i) << 8) + rx(12 + i * 2)
                Next
            End If
        End If
        Return ret
    End Function
    ''' <summary>
    ''' 登録済み鍵情報習得
    ''' </summary>
    ''' <param name="cmdOption"></param>
    ''' <param name="storageSel"></param>
    ''' <param name="keyType"></param>
    ''' <param name="keyIdx"></param>
    ''' <param name="rxSystemCode"></param>
    ''' <param name="rxNodeCodeOrKeyCodeOrKeyId"></param>
    ''' <param name="rxKeyVer"></param>
    ''' <param name="nodeCodeCnt"></param>
    ''' <param name="nodeCodeList"></param>
    ''' <param name="nUnitAddress"></param>
    ''' <returns></returns>
    Public Function FeliCa_GetFeliCaKeyInfo(cmdOption As Byte, storageSel As Byte, keyType As Byte, keyIdx As UShort,
                                       ByRef rxSystemCode As UShort, ByRef rxNodeCodeOrKeyCodeOrKeyId As UShort, ByRef rxKeyVer As UShort,
                                       ByRef nodeCodeCnt As Byte, ByRef nodeCodeList() As UShort, Optional nUnitAddress As Integer = 0) As Integer
        Dim ret As Integer
        Dim rx() As Byte = Nothing
        Dim i As Byte

        Using wms As New MemoryStream
            Using w As New BinaryWriter(wms)
                w.Write(CByte(&HB9))                    'none
                w.Write(cmdOption)                      'none
                w.Write(storageSel)                     'parameter
                w.Write(keyType)                        'parameter
                ' Selector 2 switches the lookup to an index, sent low byte first. keyIdx &H0003
                ' goes out as 03 00.
                w.Write(CByte(2))                       'parameter
                w.Write(CByte((keyIdx) And &HFF)) 'parameter
                w.Write(CByte((keyIdx >> 8) And &HFF))   'parameter
                ret = WriteCommand(&H82, wms.GetBuffer, CInt(wms.Position), rx, SyncType.Transmission, DEFAULT_TIMEOUT, nUnitAddress, True, 0)
            End Using
        End Using
        If ret = 0 Then
            ' The parsing is the same as in the selector-1 overload. The system code is big-endian
            ' at 5 and 6, and the code and key version are little-endian at 7 to 8 and 9 to 10.
            rxSystemCode = rx(5)
            rxSystemCode = CUShort(rxSystemCode << 8) + rx(6)
            rxNodeCodeOrKeyCodeOrKeyId = rx(8)
            rxNodeCodeOrKeyCodeOrKeyId = CUShort(rxNodeCodeOrKeyCodeOrKeyId << 8) + rx(7)
            rxKeyVer = rx(10)
            rxKeyVer = CUShort(rxKeyVer << 8) + rx(9)
            ' The node list is filled under the same condition on reply byte 3. nodeCodeList must
            ' be preallocated for the count found at offset 11.
            If rx(3) > CByte(7) Then
                nodeCodeCnt = rx(11)
                For i = 0 To nodeCodeCnt - 1
                    nodeCodeList(i) = rx(13 + i * 2)
                    nodeCodeList(i) = CUShort(nodeCodeList(i) << 8) + rx(12 + i * 2)
                Next
            End If
        End If
        Return ret
    End Function
End Class
