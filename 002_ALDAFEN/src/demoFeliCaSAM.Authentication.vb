' Button and key handlers behind the form's card-authentication tab: they build the byte payloads
' for the AsiRw card and secure-module calls from text boxes, list boxes and count controls, then
' show the results as hex. A successful mutual authentication stores the card and terminal
' identifiers in FeliCaInfo, and the read handler refuses to run until that has happened. The
' GSK/USK and GK generators wrap one module command between two FeliCa_RwsamSetMode(0, 0, 0)
' calls. They write their keys, as plain hex, into the same text boxes that the DES and AES
' authentication routines later read. The shared list-edit handlers use GetListEditControls to
' route any add or remove action to one of six list/text/count groups.
Imports AlnoNex.Asi

Partial Public Class demoFeliCaSAM
    Inherits System.Windows.Forms.Form

#Region "FeliCaカードコマンド"
    'モジュール記述	    ：暗号化なしRead/Writeボタン押下時の処理
    'イベント名         : -
    '返り値　　         : -

#Region "暗号化なしFeliCa"
    ''' <summary>
    ''' Reads blocks from the card with AsiRw.FeliCa_ReadWithEnc and lists each returned 16-byte
    ''' block as hex. It needs the IDt that a successful authentication has stored. The block list
    ''' is taken from the items of lst5000SRwWithEncBlockList, up to the count chosen in
    ''' num5000SRwWithEncBlockElemCnt.
    ''' </summary>
    Private Sub btn5000SFeliCaReadWithoutEnc_Click( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs)

        ' Filled with the raw bytes of every block-list item, in list order, then passed to the
        ' read call as one flat array.
        Dim svcCodeList As New List(Of Byte)
        ' Receives the status flags of the read; only elements 0 and 1 are checked below.
        Dim idm(2) As Byte
        ' Set by the read call to the number of blocks returned, and used as the loop count when
        ' the data is shown.
        Dim sf As Byte = 0
        ' Holds 241 bytes, so at 16 bytes per block it can carry up to 15 whole blocks.
        Dim data(240) As Byte

        ' IDt is only set by the authentication handler, and only when authentication succeeds. A
        ' null value or one shorter than 2 bytes means no session exists yet.
        If FeliCaInfo.IDt Is Nothing OrElse FeliCaInfo.IDt.Length < 2 Then
            MsgBox("Authenticationを実行してIDtを取得してください")
            Exit Sub
        End If

        ' Extra list items beyond the chosen count are ignored, but too few would index past the
        ' end of the list in the loop below.
        If lst5000SRwWithEncBlockList.Items.Count < num5000SRwWithEncBlockElemCnt.Value Then
            MsgBox("ブロックリストのアイテム数がブロック数未満です")
            Exit Sub
        End If

        Dim j As Byte = 0

        ' Each item is split into two-character hex pairs. For example, "1A2B" adds 0x1A and 0x2B.
        ' With an odd length such as "1A2", the loop ends at index Length - 2, so the trailing
        ' character is dropped.
        For i As Integer = 0 To Convert.ToInt32(num5000SRwWithEncBlockElemCnt.Value) - 1
            'サービスリストを取得
            For istrIndex As Integer = 0 To lst5000SRwWithEncBlockList.Items(i).ToString.Length - 2 Step 2
                svcCodeList.Add(Convert.ToByte(lst5000SRwWithEncBlockList.Items(i).ToString.Substring(istrIndex, 2), 16))
                ' Counts every byte added across all items and is passed to the read call as the
                ' block-list length. It is a Byte, so the running total is modulo 256.
                j = j + 1
            Next
        Next

        'リード
        If AsiRw.FeliCa_ReadWithEnc(0, Convert.ToUInt16(num5000STimeout.Value), FeliCaInfo.IDt, _
            Convert.ToByte(num5000SRwWithEncBlockElemCnt.Value), j, svcCodeList.ToArray, _
            idm, sf, data, 0) <> 0 Then
            ' The list box is left untouched on failure, so it still shows the data from the
            ' previous successful read.
            MsgBox("Readに失敗しました")
            Exit Sub
        End If

        '取得データ文字列生成
        If sf > 0 Then
            Dim dataStr As String = Nothing
            ' The old rows are cleared only when at least one block came back; a zero block count
            ' leaves the previous rows in place.
            lst5000SReadWithEncBlockData.Items.Clear()
            For i As Integer = 0 To sf - 1
                ' Block i is formatted from byte offset i * 16. For example, a block count of 2
                ' shows data(0..15) and data(16..31) as two rows.
                Call MainForm.Byte2HexStr(dataStr, data, 16, i * 16)
                lst5000SReadWithEncBlockData.Items.Add(dataStr)
            Next
        End If

        ' The flags are checked only after the data has been listed, so blocks stay visible even
        ' when the warning is shown.
        If idm(0) <> &H0 OrElse idm(1) <> &H0 Then
            MsgBox("ステータスフラグが正常ではありません" & vbCrLf & _
                   String.Format("ステータスフラグ1,2 = {0:X2},{1:X2}", idm(0), idm(1)))
        End If

    End Sub
#End Region

#Region "暗号化なしFeliCa"
    Private Sub btn5000SFeliCaWriteWithoutEnc_Click( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs)
    End Sub
#End Region

#Region "FeliCa相互認証"
    ''' <summary>
    ''' Runs mutual authentication against the card last found by polling, using the method picked
    ''' by the tab page. On success it stores IDi, PMi and IDt in FeliCaInfo and shows them as hex.
    ''' </summary>
    Private Sub btn5000SFeliCaAuthentication_Click( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles btn5000SFeliCaAuthentication.Click

        ' The output arrays have 9, 9 and 3 elements; only the first 8, 8 and 2 bytes are shown in
        ' the text boxes.
        Dim idi(8) As Byte
        Dim pmi(8) As Byte
        Dim idt(2) As Byte
        Dim rtn As Integer

        ' FeliCaInfo.IDm must hold the 8-byte card ID from a Polling run; every authentication
        ' routine below passes it to the card.
        If FeliCaInfo.IDm Is Nothing OrElse FeliCaInfo.IDm.Length < 8 Then
            MsgBox("Pollingを実行してIDmを取得してください")
            Exit Sub
        End If

        ' The tab index is the only switch between the four routines. Tabs 0 and 1 use the DES and
        ' AES routines in this file, and the AES call always passes 0 as its option parameter.
        If tab5000SAuthentication.SelectedIndex = 0 Then
            'DES
            rtn = FeliCaAuthenticationDES(0, Convert.ToUInt16(num5000STimeout.Value), FeliCaInfo.IDm, idi, pmi, idt)
        ElseIf tab5000SAuthentication.SelectedIndex = 1 Then
            'AES
            rtn = FeliCaAuthenticationAES(0, Convert.ToUInt16(num5000STimeout.Value), FeliCaInfo.IDm, 0, idi, pmi, idt)
        ElseIf tab5000SAuthentication.SelectedIndex = 2 Then
            'DES(登録鍵)
            rtn = FeliCaAuthenticationDESRegKey(0, Convert.ToUInt16(num5000STimeout.Value), FeliCaInfo.IDm, idi, pmi, idt)
        ElseIf tab5000SAuthentication.SelectedIndex = 3 Then
            'AES(登録鍵)
            rtn = FeliCaAuthenticationAESRegKey(0, Convert.ToUInt16(num5000STimeout.Value), FeliCaInfo.IDm, idi, pmi, idt)
        Else
            MsgBox("暗号化種別異常")
            ' A non-zero value makes the block below also report an authentication failure, so the
            ' user sees two messages for an unknown tab.
            rtn = 68
        End If

        If rtn = 0 Then
            ' These are the only assignments of the session identifiers in this file. The read
            ' handler's IDt check depends on them.
            FeliCaInfo.IDi = idi
            FeliCaInfo.PMi = pmi
            FeliCaInfo.IDt = idt
            ' Only IDi, PMi and IDt are shown: 8, 8 and 2 bytes from the start of each array.
            MainForm.Byte2HexStr(txt5000SIDi.Text, idi, 8, 0)
            MainForm.Byte2HexStr(txt5000SPMi.Text, pmi, 8, 0)
            MainForm.Byte2HexStr(txt5000SIDt.Text, idt, 2, 0)
        Else
            ' On failure FeliCaInfo keeps any identifiers from an earlier successful
            ' authentication.
            MsgBox("FeliCa相互認証に失敗しました")
        End If

    End Sub
#End Region

#Region "FeliCa相互認証(DES)"
    ''' <summary>
    ''' FeliCa相互認証(DES)
    ''' </summary>
    ''' <param name="cmdOption">コマンドオプション</param>
    ''' <param name="timeout">RWコマンドタイムアウト値(ms)[1～65535]</param>
    ''' <param name="idm">対象カードのIDm[固定長8バイト]</param>
    ''' <param name="idi">カードID[固定長8バイト]</param>
    ''' <param name="pmi">製造 パラメータ[固定長8バイト]</param>
    ''' <param name="idt">端末ID[固定長2バイト]</param>
    ''' <returns>0:成功、0以外:失敗(エラーコードは戻り値定義参照)</returns>
    ''' <remarks>
    ''' [説明]
    ''' 選択された鍵種別に従い、FeliCa相互認証(DES)を実行します。<br/>
    ''' ・ノード鍵：システム鍵以下のデータを設定(個別化種別：1)<br/>
    ''' ・GSK/USK：GSK/USKに付随するデータを設定(個別化種別：2)<br/>
    ''' [制限]
    ''' なし
    ''' </remarks>
    Private Function FeliCaAuthenticationDES( _
        ByVal cmdOption As Byte, _
        ByVal timeout As UShort, _
        ByVal idm() As Byte, _
        ByRef idi() As Byte, _
        ByRef pmi() As Byte, _
        ByRef idt() As Byte) As Integer

        ' Built in the exact field order that AsiRw.FeliCa_AuthDes receives. Every count byte is
        ' followed by that many entries. Any rejected field returns 68 before anything is sent to
        ' the card.
        Dim reqData As New List(Of Byte)
        Dim kt As Byte

        ' The node-key radio selects key type 1 and the GSK/USK radio selects type 2. If neither
        ' is checked the function returns 7 without calling the card.
        If rad5000SDesNodeKey.Checked Then
            kt = 1
            'システム鍵以下のデータ(2セット)を列挙 
            'システム鍵
            If Not AddHexStrToByteList(txt5000SDesSystemKey.Text, 8, reqData, 0, "システム鍵") Then
                ' Stops at the first key that AddHexStrToByteList rejects, passing a length of 8
                ' for every DES key.
                FeliCaAuthenticationDES = 68
                Exit Function
            End If

            '(1) エリア数
            'エリアコード数
            If lst5000SDesAreaCode.Items.Count < num5000SDesAreaNum.Value Then
                ' The list must hold at least as many items as the chosen count; extra items are
                ' ignored and never sent.
                MsgBox("エリアコードのアイテム数がエリアコード数未満です")
                FeliCaAuthenticationDES = 68
                Exit Function
            End If
            reqData.Add(Convert.ToByte(num5000SDesAreaNum.Value))
            'エリアコード
            For i As Integer = 0 To Convert.ToInt32(num5000SDesAreaNum.Value) - 1
                'エリアコードを先頭１バイトから順番に配列の末尾から追加
                reqData.Add(Convert.ToByte(lst5000SDesAreaCode.Items(i).ToString.Substring(2, 2), 16))
                ' Each code item is read as four hex characters, and its two bytes are stored in
                ' reverse order. For example, "1234" adds 0x34 then 0x12. Items shorter than four
                ' characters would make Substring throw.
                reqData.Add(Convert.ToByte(lst5000SDesAreaCode.Items(i).ToString.Substring(0, 2), 16))
            Next

            '(2) エリア鍵数N1
            'エリア鍵数
            If lst5000SDesAreaKey.Items.Count < num5000SDesAreaKeyNum.Value Then
                MsgBox("エリア鍵のアイテム数がエリア鍵数未満です")
                FeliCaAuthenticationDES = 68
                Exit Function
            End If
            ' Area keys follow the area codes, each preceded by its count. For example, 1 area, 1
            ' area key, 1 service and 1 service key, with 8 bytes per key, gives 8+1+2+1+8+1+2+1+8
            ' = 32 bytes.
            reqData.Add(Convert.ToByte(num5000SDesAreaKeyNum.Value))
            'エリア鍵
            For i As Integer = 0 To Convert.ToInt32(num5000SDesAreaKeyNum.Value) - 1
                ' Each area key is appended as 8 bytes; one bad entry abandons the whole request.
                If Not AddHexStrToByteList(lst5000SDesAreaKey.Items(i).ToString, 8, reqData, 0, "エリア鍵") Then
                    FeliCaAuthenticationDES = 68
                    Exit Function
                End If
            Next

            '(3) サービス数L
            'サービスコード数
            If lst5000SDesServiceCode.Items.Count < num5000SDesServiceNum.Value Then
                MsgBox("サービスコードのアイテム数がサービスコード数未満です")
                FeliCaAuthenticationDES = 68
                Exit Function
            End If
            ' Service codes use the same swapped two-byte layout as area codes.
            reqData.Add(Convert.ToByte(num5000SDesServiceNum.Value))
            'サービスコード
            For i As Integer = 0 To Convert.ToInt32(num5000SDesServiceNum.Value) - 1
                'サービスコードを先頭１バイトから順番に配列の末尾から追加
                reqData.Add(Convert.ToByte(lst5000SDesServiceCode.Items(i).ToString.Substring(2, 2), 16))
                reqData.Add(Convert.ToByte(lst5000SDesServiceCode.Items(i).ToString.Substring(0, 2), 16))
            Next

            '(4) サービス鍵数N2
            'サービス鍵数
            If lst5000SDesServiceKey.Items.Count < num5000SDesServiceKeyNum.Value Then
                MsgBox("サービス鍵のアイテム数がサービス鍵数未満です")
                FeliCaAuthenticationDES = 68
                Exit Function
            End If
            ' The service key count and keys come last in the node-key layout.
            reqData.Add(Convert.ToByte(num5000SDesServiceKeyNum.Value))
            'サービス鍵	
            For i As Integer = 0 To Convert.ToInt32(num5000SDesServiceKeyNum.Value) - 1
                If Not AddHexStrToByteList(lst5000SDesServiceKey.Items(i).ToString, 8, reqData, 0, "サービス鍵") Then
                    FeliCaAuthenticationDES = 68
                    Exit Function
                End If
            Next
        ElseIf rad5000SDesGskUsk.Checked Then
            ' The GSK/USK layout reuses the same area and service code lists, without the system
            ' key or per-node keys, and ends with the two 8-byte keys. These are usually filled by
            ' btn5000SDesGenerateGskUsk_Click.
            kt = 2
            'GSK/USKに付随するデータを列挙 
            'エリアの数
            If lst5000SDesAreaCode.Items.Count < num5000SDesAreaNum.Value Then
                MsgBox("エリアコードのアイテム数がエリアコード数未満です")
                FeliCaAuthenticationDES = 68
                Exit Function
            End If
            '(1) エリア数
            'エリアコード数
            reqData.Add(Convert.ToByte(num5000SDesAreaNum.Value))
            'エリアコード
            For i As Integer = 0 To Convert.ToInt32(num5000SDesAreaNum.Value) - 1
                'エリアコードを先頭１バイトから順番に配列の末尾から追加
                reqData.Add(Convert.ToByte(lst5000SDesAreaCode.Items(i).ToString.Substring(2, 2), 16))
                ' Same reversed byte order as in the node-key branch: the low pair of characters
                ' first.
                reqData.Add(Convert.ToByte(lst5000SDesAreaCode.Items(i).ToString.Substring(0, 2), 16))
            Next
            'サービスの数
            If lst5000SDesServiceCode.Items.Count < num5000SDesServiceNum.Value Then
                MsgBox("サービスコードのアイテム数がサービスコード数未満です")
                FeliCaAuthenticationDES = 68
                Exit Function
            End If
            '(3) サービス数L
            'サービスコード数
            reqData.Add(Convert.ToByte(num5000SDesServiceNum.Value))
            'サービスコード
            For i As Integer = 0 To Convert.ToInt32(num5000SDesServiceNum.Value) - 1
                'サービスコードを先頭１バイトから順番に配列の末尾から追加
                reqData.Add(Convert.ToByte(lst5000SDesServiceCode.Items(i).ToString.Substring(2, 2), 16))
                reqData.Add(Convert.ToByte(lst5000SDesServiceCode.Items(i).ToString.Substring(0, 2), 16))
            Next
            'GSK
            If Not AddHexStrToByteList(txt5000SDesGsk.Text, 8, reqData, 0, "GSK") Then
                ' GSK and USK are read from their text boxes after the codes, so the generation
                ' handler must leave them as plain hex.
                FeliCaAuthenticationDES = 68
                Exit Function
            End If
            'USK
            If Not AddHexStrToByteList(txt5000SDesUsk.Text, 8, reqData, 0, "USK") Then
                FeliCaAuthenticationDES = 68
                Exit Function
            End If
        Else
            ' Reached only when neither radio button is checked. The caller treats this like any
            ' other non-zero result.
            FeliCaAuthenticationDES = 7
            Exit Function
        End If

        ' The byte count passed is reqData.Count, so it always matches the array built above. idi,
        ' pmi and idt are filled by the library call.
        Return AsiRw.FeliCa_AuthDes(cmdOption, timeout, idm, kt, reqData.Count, reqData.ToArray, _
                    idi, pmi, idt, 0)
    End Function
#End Region

#Region "FeliCa相互認証(AES)"
    ''' <summary>
    ''' FeliCa相互認証(AES)
    ''' </summary>
    ''' <param name="cmdOption">コマンドオプション</param>
    ''' <param name="timeout">RWコマンドタイムアウト値(ms)[1～65535]</param>
    ''' <param name="idm">対象カードのIDm[固定長8バイト]</param>
    ''' <param name="opParam">オプションパラメータ</param>
    ''' <param name="idi">カードID[固定長8バイト]</param>
    ''' <param name="pmi">製造 パラメータ[固定長8バイト]</param>
    ''' <param name="idt">端末ID[固定長2バイト]</param>
    ''' <returns>0:成功、0以外:失敗(エラーコードは戻り値定義参照)</returns>
    ''' <remarks>
    ''' [説明]
    ''' 選択された鍵種別に従い、FeliCa相互認証(AES)を実行します。<br/>
    ''' ・ノード鍵：個別化コード、サービスコード、サービス鍵を設定(個別化種別：1)<br/>
    ''' ・GK：個別化コード、サービスコード、GKを設定(個別化種別：2)<br/>
    ''' [制限]
    ''' なし
    ''' </remarks>
    Private Function FeliCaAuthenticationAES(ByVal cmdOption As Byte, _
                                             ByVal timeout As UShort, _
                                             ByVal idm() As Byte, _
                                             ByVal opParam As Byte, _
                                             ByRef idi() As Byte, _
                                             ByRef pmi() As Byte, _
                                             ByRef idt() As Byte) As Integer

        ' The AES layout always starts with a 16-byte diversification code, followed by the
        ' service count and swapped service codes. It ends with either the service keys (type 1)
        ' or the single GK (type 2). Every AES key is 16 bytes.
        Dim reqData As New List(Of Byte)
        Dim kt As Byte

        ' The node-key radio selects type 1 and the GK radio selects type 2. Neither checked
        ' returns 7.
        If rad5000SAesNodeKey.Checked Then
            kt = 1
            '以下のデータ(3セット)を列挙 
            '個別化コード
            If Not AddHexStrToByteList(txt5000SAesDiversificationCode.Text, 16, reqData, 0, "個別化コード") Then
                ' A rejected diversification code ends the call before the count checks run.
                Return 68
            End If

            '(2) サービス数L
            'サービスコード数
            If lst5000SAesServiceCode.Items.Count < num5000SAesServiceNum.Value Then
                MsgBox("サービスコードのアイテム数がサービスコード数未満です")
                Return 68
            End If
            ' Service codes are added as two bytes each, low character pair first, as in the DES
            ' routine.
            reqData.Add(Convert.ToByte(num5000SAesServiceNum.Value))
            'サービスコード
            For i As Integer = 0 To Convert.ToInt32(num5000SAesServiceNum.Value) - 1
                'サービスコードを先頭１バイトから順番に配列の末尾から追加
                reqData.Add(Convert.ToByte(lst5000SAesServiceCode.Items(i).ToString.Substring(2, 2), 16))
                reqData.Add(Convert.ToByte(lst5000SAesServiceCode.Items(i).ToString.Substring(0, 2), 16))
            Next
            '(4) サービス鍵数N2
            'サービス鍵数
            If lst5000SAesServiceKey.Items.Count < num5000SAesServiceKeyNum.Value Then
                MsgBox("サービス鍵のアイテム数がサービス鍵数未満です")
                Return 68
            End If
            ' Only the node-key branch sends a key count, followed by that many 16-byte service
            ' keys.
            reqData.Add(Convert.ToByte(num5000SAesServiceKeyNum.Value))
            'サービス鍵	
            For i As Integer = 0 To Convert.ToInt32(num5000SAesServiceKeyNum.Value) - 1
                ' Each service key must pass as a 16-byte value; the first failure returns 68.
                If Not AddHexStrToByteList(lst5000SAesServiceKey.Items(i).ToString, 16, reqData, 0, "サービス鍵") Then
                    Return 68
                End If
            Next
        ElseIf rad5000SAesGk.Checked Then
            ' The GK branch sends no key count, only the single 16-byte GK after the service
            ' codes.
            kt = 2
            '以下のデータを列挙 
            '個別化コード
            If Not AddHexStrToByteList(txt5000SAesDiversificationCode.Text, 16, reqData, 0, "個別化コード") Then
                Return 68
            End If
            '(2) サービス数L
            'サービスコード数
            If lst5000SAesServiceCode.Items.Count < num5000SAesServiceNum.Value Then
                MsgBox("サービスコードのアイテム数がサービスコード数未満です")
                Return 68
            End If
            reqData.Add(Convert.ToByte(num5000SAesServiceNum.Value))
            'サービスコード
            For i As Integer = 0 To Convert.ToInt32(num5000SAesServiceNum.Value) - 1
                'サービスコードを先頭１バイトから順番に配列の末尾から追加
                reqData.Add(Convert.ToByte(lst5000SAesServiceCode.Items(i).ToString.Substring(2, 2), 16))
                reqData.Add(Convert.ToByte(lst5000SAesServiceCode.Items(i).ToString.Substring(0, 2), 16))
            Next
            'GK
            If Not AddHexStrToByteList(txt5000SAesGk.Text, 16, reqData, 0, "GK") Then
                ' txt5000SAesGk is the box that btn5000SDesGenerateGk_Click fills with the
                ' generated value.
                Return 68
            End If
        Else
            ' Reached only when neither AES radio button is checked.
            Return 7
        End If

        ' opParam is passed through unchanged; the only caller in this file gives 0.
        Return AsiRw.FeliCa_AuthAes(cmdOption, timeout, idm, opParam, kt, reqData.Count, _
                    reqData.ToArray, idi, pmi, idt, 0)
    End Function
#End Region

#Region "FeliCa GSK/USK生成"
    '------------------------------------------------------------------------------------------
    'クラス名	        ：btn5000SDesGenerateGskUsk_Click
    'メソッド名		    ：btn5000SDesGenerateGskUsk_Click
    'モジュール記述	    ：GSK/USK生成ボタン押下時の処理
    'イベント名         : -
    '返り値　　         : -
    '------------------------------------------------------------------------------------------

    ''' <summary>
    ''' GSK/USK生成ボタン押下イベント処理関数
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks>なし</remarks>
    Private Sub btn5000SDesGenerateGskUsk_Click( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5000SDesGenerateGskUsk.Click
        ' The module command is assembled here: a fixed 13-byte header, then the system key, the
        ' area key count and keys, and the service key count and keys.
        Dim reqData As New List(Of Byte)
        ' Sent as the options argument of FeliCa_RwsamCommand; both bytes are 0.
        Dim options() As Byte = {0, 0}
        Dim actSize As UShort = 0
        ' 31-byte response buffer. A response is used only if at least 30 bytes (0x1E) came back,
        ' which covers both keys at offsets 14..21 and 22..29.
        Dim respParam(30) As Byte


            'RW-SAM通常モードへの移行
            If AsiRw.FeliCa_RwsamSetMode(0, 0, 0) <> 0 Then
                ' The command is not built or sent unless this first mode call returns 0.
                MsgBox("RW-SAMのNormalステート移行に失敗しました")
                Exit Sub
            End If

            'RW-SAMコマンド[FeliCa相互認証用GSK/USK生成処理[DES]]
            reqData.Add(&H0)    'コマンドオプション
            ' Header bytes are fixed; only the key data after them comes from the form.
            reqData.Add(&H0)    'MAC生成
            reqData.Add(&H0)    'MAC照合
            reqData.Add(&HB6)   '命令種別
            reqData.Add(&HB2)   '命令種別
            reqData.Add(&H0)    'RD/WRセキュア識別子[MSB]
            reqData.Add(&H0)    'RD/WRセキュア識別子
            reqData.Add(&H0)    'RD/WRセキュア識別子
            reqData.Add(&H1)    'RD/WRセキュア識別子[LSB]
            reqData.Add(&H0)    'DESセキュア識別子[MSB]
            reqData.Add(&H0)    'DESセキュア識別子
            reqData.Add(&H0)    'DESセキュア識別子
            reqData.Add(&H0)    'DESセキュア識別子[LSB]
            ' The area and service key inputs are the same controls used by the DES node-key
            ' authentication. If the system key is rejected, nothing below runs, including the
            ' closing mode call.
            If AddHexStrToByteList(txt5000SDesSystemKey.Text, 8, reqData, 0, "システム鍵") Then
                ' An exit from here, or from a rejected key in the loops below, returns before the
                ' closing mode call.
                If lst5000SDesAreaKey.Items.Count < num5000SDesAreaKeyNum.Value Then
                    MsgBox("エリア鍵のアイテム数がエリア鍵数未満です")
                    Exit Sub
                End If
                ' One count byte, then that many 8-byte area keys taken from the start of the
                ' list.
                reqData.Add(Convert.ToByte(num5000SDesAreaKeyNum.Value))
                For i As Integer = 0 To Convert.ToInt32(num5000SDesAreaKeyNum.Value) - 1
                    If Not AddHexStrToByteList(lst5000SDesAreaKey.Items(i).ToString, 8, reqData, 0, "エリア鍵") Then
                        Exit Sub
                    End If
                Next

                ' Same rule as for the area keys: the list must hold at least the chosen number of
                ' service keys.
                If lst5000SDesServiceKey.Items.Count < num5000SDesServiceKeyNum.Value Then
                    MsgBox("エリア鍵のアイテム数がサービス鍵数未満です")
                    Exit Sub
                End If
                reqData.Add(Convert.ToByte(num5000SDesServiceKeyNum.Value))
                For i As Integer = 0 To Convert.ToInt32(num5000SDesServiceKeyNum.Value) - 1
                    If Not AddHexStrToByteList(lst5000SDesServiceKey.Items(i).ToString, 8, reqData, 0, "サービス鍵") Then
                        Exit Sub
                    End If
                Next

                'RW-SAMコマンド発行
                If AsiRw.FeliCa_RwsamCommand(options, _
                                                 reqData.Count, _
                                                 reqData.ToArray, _
                                                 actSize, _
                                                 respParam, _
                                                 0) = 0 AndAlso actSize >= &H1E Then
                    'GSK
                    MainForm.Byte2HexStr(txt5000SDesGsk.Text, respParam, 8, 14)
                    ' Spaces are removed so the box holds a bare 16-character hex string, which is
                    ' what the DES GSK/USK authentication reads back.
                    txt5000SDesGsk.Text = txt5000SDesGsk.Text.Replace(" ", "")

                    'USK
                    MainForm.Byte2HexStr(txt5000SDesUsk.Text, respParam, 8, 22)
                    ' USK is taken from offset 22, directly after the 8 GSK bytes.
                    txt5000SDesUsk.Text = txt5000SDesUsk.Text.Replace(" ", "")
                Else
                    ' Either a non-zero result or a response shorter than 30 bytes lands here; the
                    ' text boxes keep their previous values.
                    MsgBox("GSK/USKの生成に失敗しました")
                End If

                'RW-SAM通常モードへの移行
                If AsiRw.FeliCa_RwsamSetMode(0, 0, 0) <> 0 Then
                    ' The closing mode call runs whether generation succeeded or not, as long as
                    ' the key inputs were accepted.
                    MsgBox("RW-SAMのNormalステート移行に失敗しました")
                End If
            End If
    End Sub
#End Region

#Region "FeliCa GK生成"
    '------------------------------------------------------------------------------------------
    'クラス名	        ：btn5000SDesGenerateGk_Click
    'メソッド名		    ：btn5000SDesGenerateGk_Click
    'モジュール記述	    ：GK生成ボタン押下時の処理
    'イベント名         : -
    '返り値　　         : -
    '------------------------------------------------------------------------------------------

    ''' <summary>
    ''' GK生成ボタン押下イベント処理関数
    ''' </summary>
    ''' <param name="sender">呼び出し元コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks>なし</remarks>
    Private Sub btn5000SDesGenerateGk_Click( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5000SDesGenerateGk.Click
        ' The request is the same 13-byte header as the GSK/USK command, except for the second
        ' command-type byte. It is followed by the AES service key count and 16-byte service keys
        ' only.
        Dim reqData As New List(Of Byte)
        Dim options() As Byte = {0, 0}
        Dim actSize As UShort = 0
        ' Same 31-byte buffer and 30-byte minimum as the GSK/USK command; here the 16-byte GK
        ' occupies offsets 14..29.
        Dim respParam(30) As Byte

            'RW-SAM通常モードへの移行
            If AsiRw.FeliCa_RwsamSetMode(0, 0, 0) <> 0 Then
                ' Nothing is sent unless the first mode call succeeds.
                MsgBox("RW-SAMのNormalステート移行に失敗しました")
                Exit Sub
            End If

            'RW-SAMコマンド[FeliCa相互認証用GK生成処理[AES]]
            reqData.Add(&H0)    'コマンドオプション
            ' Header bytes are fixed; no system key or diversification code is part of this
            ' request.
            reqData.Add(&H0)    'MAC生成
            reqData.Add(&H0)    'MAC照合
            reqData.Add(&HB6)   '命令種別
            reqData.Add(&HB4)   '命令種別
            reqData.Add(&H0)    'RD/WRセキュア識別子[MSB]
            reqData.Add(&H0)    'RD/WRセキュア識別子
            reqData.Add(&H0)    'RD/WRセキュア識別子
            reqData.Add(&H1)    'RD/WRセキュア識別子[LSB]
            reqData.Add(&H0)    'AESセキュア識別子[MSB]
            reqData.Add(&H0)    'AESセキュア識別子
            reqData.Add(&H0)    'AESセキュア識別子
            reqData.Add(&H0)    'AESセキュア識別子[LSB]

            ' An exit here, or from a rejected key below, returns before the closing mode call.
            If lst5000SAesServiceKey.Items.Count < num5000SAesServiceKeyNum.Value Then
                MsgBox("サービス鍵のアイテム数がサービス鍵数未満です")
                Exit Sub
            End If
            ' Uses the AES service key list shared with the AES node-key authentication.
            reqData.Add(Convert.ToByte(num5000SAesServiceKeyNum.Value))
            For i As Integer = 0 To Convert.ToInt32(num5000SAesServiceKeyNum.Value) - 1
                If Not AddHexStrToByteList(lst5000SAesServiceKey.Items(i).ToString, 16, reqData, 0, "サービス鍵") Then
                    Exit Sub
                End If
            Next

            'RW-SAMコマンド発行
            If AsiRw.FeliCa_RwsamCommand(options, _
                                             reqData.Count, _
                                             reqData.ToArray, _
                                             actSize, _
                                             respParam, _
                                             0) = 0 AndAlso actSize >= &H1E Then
                'GK
                MainForm.Byte2HexStr(txt5000SAesGk.Text, respParam, 16, 14)
                ' Removing spaces leaves a bare 32-character hex string, which the AES GK
                ' authentication reads back from this box.
                txt5000SAesGk.Text = txt5000SAesGk.Text.Replace(" ", "")
            Else
                ' A failed command or a short response leaves the GK box unchanged.
                MsgBox("GKの生成に失敗しました")
            End If

            'RW-SAM通常モードへの移行
            If AsiRw.FeliCa_RwsamSetMode(0, 0, 0) <> 0 Then
                ' The closing mode call runs after every sent command, whatever its result.
                MsgBox("RW-SAMのNormalステート移行に失敗しました")
            End If

    End Sub
#End Region

#Region "FeliCa 汎用認証情報設定(追加/削除)"
    ''' <summary>
    ''' One Click handler for all six add buttons. GetListEditControls finds the group that belongs
    ''' to the button, and the text box entry is then added to its list. The text box's MaxLength
    ''' and the count control's Maximum are passed to AddTextToListBox as its limits.
    ''' </summary>
    Private Sub btnAuthAdd_Click( _
        ByVal sender As System.Object, ByVal e As System.EventArgs _
        ) Handles _
        btn5000SDesAreaCodeAdd.Click, _
        btn5000SDesAreaKeyAdd.Click, _
        btn5000SDesServiceCodeAdd.Click, _
        btn5000SDesServiceKeyAdd.Click, _
        btn5000SAesServiceCodeAdd.Click, _
        btn5000SAesServiceKeyAdd.Click

        Dim targetLst As ListBox = Nothing
        Dim targetTxt As TextBox = Nothing
        Dim targetNum As NumericUpDown = Nothing

        ' The three controls come back as Nothing when the sender is not in any known group.
        GetListEditControls(sender, targetLst, targetTxt, targetNum)

        ' All three must be found, so an unmapped sender does nothing.
        If (targetLst IsNot Nothing) AndAlso (targetTxt IsNot Nothing) AndAlso (targetNum IsNot Nothing) Then
            ' The text box is cleared only when AddTextToListBox reports success, so a rejected
            ' entry stays visible for correction.
            If AddTextToListBox(targetLst, targetTxt.Text, targetTxt.MaxLength, Convert.ToInt32(targetNum.Maximum), True) Then
                targetTxt.Clear()
            End If
            ' Focus returns to the text box in both cases, so several entries can be typed in a
            ' row.
            targetTxt.Select()
        End If
    End Sub
    ''' <summary>
    ''' Pressing Enter in any of the six entry boxes does the same as clicking that group's add
    ''' button; other keys are ignored.
    ''' </summary>
    Private Sub txtAuthTextBox_KeyDown( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles _
            txt5000SDesAreaCode.KeyDown, _
            txt5000SDesServiceCode.KeyDown, _
            txt5000SDesAreaKey.KeyDown, _
            txt5000SDesServiceKey.KeyDown, _
            txt5000SAesServiceCode.KeyDown, _
            txt5000SAesServiceKey.KeyDown


        ' Only Enter triggers the add; the rest of the logic repeats btnAuthAdd_Click.
        If e.KeyCode = Keys.Enter Then
            Dim targetLst As ListBox = Nothing
            Dim targetTxt As TextBox = Nothing
            Dim targetNum As NumericUpDown = Nothing

            GetListEditControls(sender, targetLst, targetTxt, targetNum)

            If (targetLst IsNot Nothing) AndAlso (targetTxt IsNot Nothing) AndAlso (targetNum IsNot Nothing) Then
                If AddTextToListBox(targetLst, targetTxt.Text, targetTxt.MaxLength, Convert.ToInt32(targetNum.Maximum), True) Then
                    targetTxt.Clear()
                End If
                targetTxt.Select()
            End If
        End If
    End Sub
    ''' <summary>
    ''' One handler for all six remove buttons; it deletes the selected item of the matching list
    ''' through RemoveListBoxSelectedItem.
    ''' </summary>
    Private Sub btnAuthRemove_Click( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _
            btn5000SDesAreaCodeRemove.Click, _
            btn5000SDesAreaKeyRemove.Click, _
            btn5000SDesServiceCodeRemove.Click, _
            btn5000SDesServiceKeyRemove.Click, _
            btn5000SAesServiceCodeRemove.Click, _
            btn5000SAesServiceKeyRemove.Click

        Dim targetLst As ListBox = Nothing
        Dim targetTxt As TextBox = Nothing
        Dim targetNum As NumericUpDown = Nothing

        GetListEditControls(sender, targetLst, targetTxt, targetNum)

        ' The text box and count control are not used for removal, but they must still resolve, as
        ' in the add path.
        If (targetLst IsNot Nothing) AndAlso (targetTxt IsNot Nothing) AndAlso (targetNum IsNot Nothing) Then
            RemoveListBoxSelectedItem(targetLst)
        End If

    End Sub
    ''' <summary>
    ''' Pressing Delete in any of the six lists removes its selected item, the same as its remove
    ''' button.
    ''' </summary>
    Private Sub lstAuthListBox_KeyDown( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles _
            lst5000SDesAreaCode.KeyDown, _
            lst5000SDesServiceCode.KeyDown, _
            lst5000SDesAreaKey.KeyDown, _
            lst5000SDesServiceKey.KeyDown, _
            lst5000SAesServiceCode.KeyDown, _
            lst5000SAesServiceKey.KeyDown

        ' Any other key falls through, so normal list navigation is unaffected.
        If e.KeyCode = Keys.Delete Then
            Dim targetLst As ListBox = Nothing
            Dim targetTxt As TextBox = Nothing
            Dim targetNum As NumericUpDown = Nothing

            GetListEditControls(sender, targetLst, targetTxt, targetNum)

            If (targetLst IsNot Nothing) AndAlso (targetTxt IsNot Nothing) AndAlso (targetNum IsNot Nothing) Then
                RemoveListBoxSelectedItem(targetLst)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps a sender to its group by reference: add button, remove button, entry text box or list.
    ''' It returns the group's list, text box and count control through the ByRef parameters.
    ''' </summary>
    Private Sub GetListEditControls( _
        ByVal obj As Object, _
        ByRef listBox As ListBox, _
        ByRef textBox As TextBox, _
        ByRef numUpDown As NumericUpDown)

        ' Each block tests one of the six groups and exits on the first match, so a control
        ' belongs to at most one group.
        If obj Is btn5000SDesAreaCodeAdd OrElse _
            obj Is btn5000SDesAreaCodeRemove OrElse _
            obj Is txt5000SDesAreaCode OrElse _
            obj Is lst5000SDesAreaCode Then
            listBox = lst5000SDesAreaCode
            textBox = txt5000SDesAreaCode
            numUpDown = num5000SDesAreaNum
            Exit Sub
        End If
        If obj Is btn5000SDesServiceCodeAdd OrElse _
            obj Is btn5000SDesServiceCodeRemove OrElse _
            obj Is txt5000SDesServiceCode OrElse _
            obj Is lst5000SDesServiceCode Then
            listBox = lst5000SDesServiceCode
            textBox = txt5000SDesServiceCode
            numUpDown = num5000SDesServiceNum
            Exit Sub
        End If
        If obj Is btn5000SDesAreaKeyAdd OrElse _
            obj Is btn5000SDesAreaKeyRemove OrElse _
            obj Is txt5000SDesAreaKey OrElse _
            obj Is lst5000SDesAreaKey Then
            listBox = lst5000SDesAreaKey
            textBox = txt5000SDesAreaKey
            numUpDown = num5000SDesAreaKeyNum
            Exit Sub
        End If
        If obj Is btn5000SDesServiceKeyAdd OrElse _
            obj Is btn5000SDesServiceKeyRemove OrElse _
            obj Is txt5000SDesServiceKey OrElse _
            obj Is lst5000SDesServiceKey Then
            listBox = lst5000SDesServiceKey
            textBox = txt5000SDesServiceKey
            numUpDown = num5000SDesServiceKeyNum
            Exit Sub
        End If
        If obj Is btn5000SAesServiceCodeAdd OrElse _
            obj Is btn5000SAesServiceCodeRemove OrElse _
            obj Is txt5000SAesServiceCode OrElse _
            obj Is lst5000SAesServiceCode Then
            listBox = lst5000SAesServiceCode
            textBox = txt5000SAesServiceCode
            numUpDown = num5000SAesServiceNum
            Exit Sub
        End If
        If obj Is btn5000SAesServiceKeyAdd OrElse _
            obj Is btn5000SAesServiceKeyRemove OrElse _
            obj Is txt5000SAesServiceKey OrElse _
            obj Is lst5000SAesServiceKey Then
            listBox = lst5000SAesServiceKey
            textBox = txt5000SAesServiceKey
            numUpDown = num5000SAesServiceKeyNum
            Exit Sub
        End If

        ' No match clears all three outputs; every caller treats that as a request to do nothing.
        listBox = Nothing
        textBox = Nothing
        numUpDown = Nothing
    End Sub
#End Region

#End Region

End Class
