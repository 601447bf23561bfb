''' <summary>
''' A Windows Forms demo screen that drives a door lock and RFID tags through the reader object
''' shared on MainForm. It pauses the reader's normal updates on load and routes door events through
''' DoorLockHandler, which posts them to DoorLockInfo on the UI thread; DoorLockInfo logs them with
''' AddDoorEvent and mirrors the status byte onto eight checkboxes. Starting the demo registers
''' DoorLock_Handler for tag polling, and DoorLock_Process pauses polling, checks the tag against
''' UIDListView through UIDCheck, unlocks or rejects, then restarts polling. LastUID is shared
''' between both paths: door events clear it so the same tag can be accepted again.
''' </summary>
Public Class demoDoorLock

    ''' <summary>
    ''' The event log cap (the polling interval is the 検出間隔 field).
    ''' </summary>
    Private Const DR_POLLING_INTERVAL As Integer = 200

    ''' <summary>
    ''' ステータスビットマスク
    ''' </summary>
    Private Const DR_LOCKSTAT As Byte = &H1
    Private Const DR_SOLESTAT As Byte = &H2
    Private Const DR_LOCKTYPE As Byte = &H4
    Private Const DR_LOCKCHCK As Byte = &H6 ' bit1 and bit2
    Private Const DR_AUTOLOCK As Byte = &H8
    Private Const DR_OPENSTAT As Byte = &H10
    Private Const DR_DOOROPEN As Byte = &H20
    Private Const DR_ERRORLED As Byte = &H40

    ''' <summary>
    ''' UID of the last tag acted on. Zero means none, so the next detection is processed whatever
    ''' its UID or timing.
    ''' </summary>
    Private LastUID As Long = 0

    Private Sub DoorLockForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ASI4000NET情報更新停止
        MainForm.AsiRw.ModeReset(0)
        ' The custom response handler is attached only after ModeReset, so door events from then
        ' on arrive in DoorLockHandler.
        MainForm.AsiRw.CustomResponse = AddressOf DoorLockHandler
    End Sub

    Private Sub DoorLockForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Both reader callbacks are detached before polling is stopped, so the reader is left with
        ' no handler on this closing form to call.
        MainForm.AsiRw.CustomResponse = Nothing
        MainForm.AsiRw.InventoryAndFeliCaPollingResponse = Nothing
        MainForm.AsiRw.InventoryAndFeliCaPolling(0, 0)
        'ASI4000NET情報更新再開
        MainForm.AsiRw.ModeReset(0)
    End Sub

    ''' <summary>
    ''' ドアイベント表示処理
    ''' </summary>
    ''' <param name="Msg"></param>
    ''' <param name="TextColor"></param>
    Private Sub AddDoorEvent(ByVal Msg As String, ByVal TextColor As System.Drawing.Color)
        Dim i As ListViewItem
        Dim sDate As DateTime = Now

        Try
            lvDoorEvent.BeginUpdate()
            '新規アイテムを追加
            i = lvDoorEvent.Items.Add(sDate.ToString("HHmmss.fff"))
            i.ForeColor = TextColor
            i.SubItems.Add(Msg)
            '登録可能な件数を超えたら一番古い要素（登録順で一番若い番号）を削除
            If i.Index > DR_POLLING_INTERVAL Then lvDoorEvent.Items.RemoveAt(0)
            '登録したリストを表示
            lvDoorEvent.EnsureVisible(i.Index)
            i = Nothing
        Finally
            '強制更新開始
            lvDoorEvent.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' ドアロックのカスタムコールバック定義
    ''' </summary>
    ''' <param name="UnitAddress"></param>
    ''' <param name="Type"></param>
    ''' <param name="Data"></param>
    Private Sub DoorLockHandler(UnitAddress As Byte, ByVal Type As Byte, Data As Byte)
        ' The reader calls this from outside the UI thread. BeginInvoke queues DoorLockInfo on the
        ' form's thread without blocking the caller.
        BeginInvoke(New AlnoNex.Asi.ASI4API.CustomResponseHandler(AddressOf DoorLockInfo), UnitAddress, Type, Data)
    End Sub

    Private Sub DoorLockInfo(UnitAddress As Byte, ByVal Type As Byte, ByVal Stat As Byte)
        'デスクトップUIメインスレッド上で実行してもらう。
        Static ChkList As System.Windows.Forms.CheckBox() =
        New System.Windows.Forms.CheckBox() {cbDoorInfoBit0, cbDoorInfoBit1, cbDoorInfoBit2, cbDoorInfoBit3, _
                                             cbDoorInfoBit4, cbDoorInfoBit5, cbDoorInfoBit6, cbDoorInfoBit7}
        Static StrON As String() = New String() {"0:施錠中", "0:SOL非通電", "0:非通電施錠型", "0:連続開放中", "0:閉扉中", "0:扉開閉なし", "0:LED消灯中", "0:(固定)"}
        Static StrOff As String() = New String() {"1:解錠中", "1:SOL通電中", "1:通電時施錠型", "1:閉扉後施錠", "1:開扉中", "1:扉開閉あり", "1:LED点灯中", "1:"}
        '--------------------------------------------------
        'Type:イベント種別
        'Stat:DoorInfoライクステータス情報
        '--------------------------------------------------
        Select Case Type
            ' Type codes 2 to 5 are door events from the reader. Any other value, such as the 0
            ' passed by btnGetDoorInfo_Click, only refreshes the checkboxes below.
            Case &H2 'Close
                If (Stat And DR_AUTOLOCK) = DR_AUTOLOCK Then
                    AddDoorEvent("  << ドアが閉じられました(自動施錠)", System.Drawing.Color.Blue)
                Else
                    AddDoorEvent("  << ドアが閉じられました(連続開放)", System.Drawing.Color.Blue)
                End If
                ' Close, open and lock events clear LastUID, so a tag held at the reader again is
                ' processed at once instead of waiting out the repeat interval.
                LastUID = 0
            Case &H3 'Open
                If (Stat And DR_LOCKSTAT) = 0 Then
                    '開扉イベントに先立って発生しないはずのイベントを検出（開扉時の施錠中）
                    AddDoorEvent("  >> ≪異常発生≫施錠中にドアが開かれました", System.Drawing.Color.Red)
                Else
                    If (Stat And DR_AUTOLOCK) = DR_AUTOLOCK Then
                        AddDoorEvent("  >> ドアが開かれました(自動施錠)", System.Drawing.Color.Blue)
                    Else
                        AddDoorEvent("  >> ドアが開かれました(連続開放)", System.Drawing.Color.Blue)
                    End If
                End If
                LastUID = 0
            Case &H4 'Lock
                If (Stat And DR_DOOROPEN) = 0 Then
                    AddDoorEvent("<< ドアが施錠されました(扉開閉なし)", System.Drawing.Color.Magenta)
                Else
                    AddDoorEvent("<< ドアが施錠されました(扉開閉あり)", System.Drawing.Color.Magenta)
                End If
                LastUID = 0
            Case &H5 'Unlock
                ' Bits 1 and 2 are tested as a pair. Both clear or both set counts as a manual
                ' unlock; only a mixed pair reaches the bit 3 test. For example, Stat &H0A gives
                ' (Stat And 6) = 2 with bit 3 set, so it is reported as an automatic unlock.
                If (Stat And DR_LOCKCHCK) = 0 Or (Stat And DR_LOCKCHCK) = DR_LOCKCHCK Then 'bit1 & bit2
                    AddDoorEvent(">> ドアが解錠されました(手動解錠)", System.Drawing.Color.Magenta)
                ElseIf (Stat And DR_AUTOLOCK) = DR_AUTOLOCK Then 'bit3
                    AddDoorEvent(">> ドアが解錠されました(自動解錠)", System.Drawing.Color.Magenta)
                Else
                    AddDoorEvent(">> ドアが開放されました(連続開放)", System.Drawing.Color.Magenta)
                End If
        End Select
        '====================================================================================================
        For i As Integer = 0 To 7
            With ChkList(i)
                ' Each checkbox's Tag holds the bit mask it shows. A set bit checks the box and
                ' takes its label from StrOff (the "1:" texts); a clear bit takes the label from
                ' StrON.
                .Checked = (Stat And CByte(.Tag)) <> 0
                If .Checked = True Then .Text = StrOff(i) Else .Text = StrON(i)
            End With
        Next
    End Sub

    Private Sub SetDoorLock_Click(sender As Object, e As EventArgs) Handles btnSetDoorLock3.Click, btnSetDoorLock2.Click, btnSetDoorLock1.Click, btnSetDoorLock0.Click
        Static AlarmValue As Byte() = New Byte() {&H0, &H1, &H2, &H3, &H4, &H5, &H80, &H81}
        '--------------------------------------------------
        ' 0   "ピー"
        ' 1   「チャリイーン」
        ' 2   「ピポ」
        ' 3   「ピッピッピッ」
        ' 4   「ピッピッ」
        ' 5   「ピッ」
        '80   鳴動停止
        '81   連続鳴動  
        '--------------------------------------------------

        If (cbDoorLockBuzzer.SelectedIndex < 0) Or (cbDoorLockBuzzer.SelectedIndex > AlarmValue.Length - 1) Then
            ' An out-of-range buzzer selection falls back to index 0, the first AlarmValue entry.
            cbDoorLockBuzzer.SelectedIndex = 0
        End If
        ' The clicked button's Tag supplies the lock command byte, followed by the mapped buzzer
        ' value and the wait from numDoorlockWait.
        MainForm.AsiRw.SetDoorLock(CByte(CType(sender, Control).Tag), AlarmValue(cbDoorLockBuzzer.SelectedIndex), CType(numDoorlockWait.Value, UInt16))

    End Sub

    Private Sub btnGetDoorInfo_Click(sender As Object, e As EventArgs) Handles btnGetDoorInfo.Click
        Dim DLStat As Byte

        '－－－－－－－－DoorInfo－－－－－－－－
        ' Bit7  :  リザーブ
        ' Bit6  :  FaultLED
        ' Bit5  :  UnlockDoorOpen
        ' Bit4  :  DoorBzState
        ' Bit3  :  自動施錠
        ' Bit2  :  施錠方法
        ' Bit1  :  SOL通電中
        ' Bit0  :  解錠/施錠
        '－－－－－－－－－－－－－－－－－－－－
        MainForm.AsiRw.GetDoorInfo(DLStat)
        '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        DoorLockInfo(&H80, 0, DLStat)
        '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    End Sub

    Private Sub btnDLDemoStart_Click(sender As Object, e As EventArgs) Handles btnDLDemoStart.Click
        'ASI4000NET情報更新停止
        MainForm.AsiRw.ModeReset(0)
        '--------------------------------------------------
        MainForm.AsiRw.InventoryAndFeliCaPollingResponse = AddressOf DoorLock_Handler
        ' The Start and Stop buttons switch only when the polling call returns 0; otherwise the
        ' demo stays stopped with the handler attached.
        If MainForm.AsiRw.InventoryAndFeliCaPolling(CInt(num15693InventoryCycle.Value), 0) = 0 Then
            btnDLDemoStart.Enabled = False
            btnDLDemoStop.Enabled = True
        End If
    End Sub

    Private Sub btnDLDemoStop_Click(sender As Object, e As EventArgs) Handles btnDLDemoStop.Click
        'カード検出停止
        MainForm.AsiRw.InventoryAndFeliCaPolling(0, 0)
        'ASI4000NET情報更新再開
        MainForm.AsiRw.ModeReset(0)
        '--------------------------------------------------
        btnDLDemoStart.Enabled = True
        btnDLDemoStop.Enabled = False
        '--------------------------------------------------
        MainForm.AsiRw.InventoryAndFeliCaPollingResponse = Nothing
    End Sub

    Private Function UIDCheck(ByVal Uid As Long, ByVal Type As AlnoNex.Asi.ASI4API.TagType, ByVal buf() As Byte) As Boolean
        Dim AddBool As Boolean
        ' The type prefix in the key keeps the same numeric UID from different tag types in
        ' separate rows.
        Dim sUID As String = MainForm.IIF(Type = AlnoNex.Asi.ASI4API.TagType.TAG_ISO15693, "15693 :", "FeliCa:") + MainForm.UID2Hex(Uid)
        Dim sValue As String = ""
        If Not (buf Is Nothing) Then sValue = MainForm.strByte2HexStr(buf, " ")
        With UIDListView
            ' Access depends only on the row's checkbox. A known tag returns its current checked
            ' state and has its data column refreshed.
            If (.Items.ContainsKey(sUID)) Then
                With .Items(sUID)
                    .SubItems(1).Text = sValue
                    AddBool = .Checked
                End With
            Else
                ' An unseen tag is added unchecked, so its first presentation is always rejected
                ' until an operator ticks it.
                Dim ltm As System.Windows.Forms.ListViewItem = .Items.Add(sUID, sUID, -1)
                ltm.SubItems.Add(sValue)
                ltm.Checked = False
                AddBool = ltm.Checked
            End If
        End With
        Return (AddBool)
    End Function

    Private Sub DoorLock_Handler(UnitAddress As Byte, ByVal Type As AlnoNex.Asi.ASI4API.TagType, ByVal Uid As System.Int64)
        ' The detection is marshalled onto the UI thread, just as DoorLockHandler does for door
        ' events.
        BeginInvoke(New AlnoNex.Asi.ASI4API.InventoryResponseHandler(AddressOf DoorLock_Process), UnitAddress, Type, Uid)
    End Sub

    Private Sub DoorLock_Process(UnitAddress As Byte, ByVal Type As AlnoNex.Asi.ASI4API.TagType, ByVal Uid As System.Int64)
        Static AccessLock As Boolean = False
        Static TimeMem As DateTime
        Dim buf() As Byte = Nothing

        ' AccessLock drops a detection while another is still being handled. The handler check
        ' drops detections that arrive after Stop.
        If AccessLock = False And Not (MainForm.AsiRw.InventoryAndFeliCaPollingResponse Is Nothing) Then
            AccessLock = True
            Try
                ' A different tag is handled at once; a repeat of the same tag is handled only
                ' after numUnlockInterval × 10 + 500 ms. For example, a value of 300 gives 3500
                ' ms.
                If Uid <> LastUID Or (Now - TimeMem).TotalMilliseconds > (CType(numUnlockInterval.Value, UInt16) * 10 + 500) Then
                    Dim tgId As String = MainForm.UID2Hex(Uid)
                    Dim tgNm As String = MainForm.IIF(Type = AlnoNex.Asi.ASI4API.TagType.TAG_ISO15693, "ISO/IEC15693", "FeliCa")
                    AddDoorEvent("■TAGが検出されました " & tgNm & ":" & tgId, System.Drawing.Color.Green)

                    TimeMem = Now
                    tbTime.Text = TimeMem.ToString("yy/MM/dd HH:mm:ss")
                    tbType.Text = tgNm
                    tbUID.Text = tgId
                    LastUID = Uid
                    ' Polling is halted while the tag is read and the lock is driven. It is
                    ' restarted after the outcome.
                    MainForm.AsiRw.InventoryAndFeliCaPolling(0, 0)

                    If Type = AlnoNex.Asi.ASI4API.TagType.TAG_ISO15693 Then
                        'UIDが一致しなかった場合に備えシーケンス制御
                        MainForm.AsiRw.SetTagMode(AlnoNex.Asi.ASI4API.TagMode.ISO15693, 0)
                        ' Reads 20 blocks from block 0 of the tag addressed by its UID; a return
                        ' of 0 is taken as success.
                        If MainForm.AsiRw.ReadMultiBlock(0, 20, buf, Uid, AlnoNex.Asi.ASI4API.OptionFlag.OPTION_DISABLE, 0) = 0 Then
                            MainForm.SetHexEditValue(flp15693DataHex, buf)
                            If UIDCheck(Uid, Type, buf) = True Then
                                AddDoorEvent("■認証OK", System.Drawing.Color.Green)
                                ' Arguments follow SetDoorLock_Click's order: lock command 2,
                                ' buzzer value 1, and the unlock time from numUnlockInterval.
                                MainForm.AsiRw.SetDoorLock(2, 1, CType(numUnlockInterval.Value, UInt16))
                                tbResult.Text = "OK"
                            Else
                                AddDoorEvent("■認証NG", System.Drawing.Color.Red)
                                ' Rejection uses command 0 with buzzer value 0 and a fixed wait of
                                ' 1000.
                                MainForm.AsiRw.SetDoorLock(0, 0, 1000)
                                tbResult.Text = "NG"
                            End If
                        Else
                            AddDoorEvent("■TAGのデータ読み取りに失敗しました", System.Drawing.Color.Red)
                            tbResult.Text = "ERR"
                            ' After a read failure LastUID is cleared, so the same tag is retried
                            ' on the next detection without waiting out the interval.
                            LastUID = 0
                        End If
                    Else
                        ' FeliCa tags are not read, so buf stays Nothing and the data column in
                        ' UIDListView is blanked.
                        MainForm.ClearHexEditBox(flp15693DataHex)
                        If UIDCheck(Uid, Type, buf) = True Then
                            AddDoorEvent("■認証OK", System.Drawing.Color.Green)
                            MainForm.AsiRw.SetDoorLock(2, 2, CType(numUnlockInterval.Value, UInt16))
                            tbResult.Text = "OK"
                        Else
                            AddDoorEvent("■認証NG", System.Drawing.Color.Red)
                            MainForm.AsiRw.SetDoorLock(0, 0, 1000)
                            tbResult.Text = "NG"
                        End If
                    End If
                    ' Polling resumes with the cycle value currently set in
                    ' num15693InventoryCycle.
                    MainForm.AsiRw.InventoryAndFeliCaPolling(CInt(num15693InventoryCycle.Value), 0)
                End If
            Finally
                ' The Finally always releases the guard, even if a reader call or UI update
                ' throws.
                AccessLock = False
            End Try
        End If
    End Sub
End Class
