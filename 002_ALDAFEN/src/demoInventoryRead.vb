' A form that puts the reader shared from MainForm into inventory-read mode and counts the
' inventory reports it receives. Start checks the on-screen AFI and block settings, reconfigures
' the reader with async receive paused, and points its packet callback at this form. Each received
' packet is queued to the UI thread, where OnRecv counts it and shows the count. Stop, which also
' runs when the form closes, ends the notifications and hands the callback back to MainForm. The
' Start and Stop buttons are enabled in turn, so only one of them can be pressed at a time.
Imports AlnoNex.Asi

Public Class demoInventoryRead
    ''' <summary>
    ''' IDLE enables only Start; START enables only Stop.
    ''' </summary>
    Private Enum MODE_FORM_CONTROL As Short 'フォームコントロール状態
        IDLE = 0
        START
    End Enum

    'メンバー変数
    Private m_Asi As AlnoNex.Asi.ASI4API   'Asiオブジェクト
    ''' <summary>
    ''' Counts inventory reports since the last clear, and wraps to 0 once it passes the maximum set
    ''' on screen.
    ''' </summary>
    Private m_ulCounter As UInt64 = 0

    ' ******************************************************************************/
    'モジュール名     : demoInventoryRead.Load
    'モジュール機能   : ロードイベント
    ' ******************************************************************************/
    Private Sub demoInventoryRead_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The reader object is shared with MainForm, not created here, so later calls change
            ' the state MainForm sees.
            m_Asi = MainForm.AsiRw
            SetFormControl(MODE_FORM_CONTROL.IDLE)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub demoInventoryRead_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

  ' ******************************************************************************/
  'モジュール名     : demoInventoryRead.FormClosing
  'モジュール機能   : フォームクロージングイベント
  ' ******************************************************************************/
  Private Sub demoInventoryRead_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

  End Sub

  ' ******************************************************************************/
  'モジュール名     : demoInventoryRead.FormClosed
  'モジュール機能   : フォームクロースイベント
  ' ******************************************************************************/
  Private Sub demoInventoryRead_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    Try
      ' Closing without pressing Stop still gives the packet callback back to MainForm, so packets
      ' are not sent on to this closed form.
      StopInventoryRead()

    Catch ex As Exception
      MsgBox(ex.Message)
      Exit Sub
    End Try
  End Sub

  ' ******************************************************************************/
  'モジュール名     : btnStart_Click
  'モジュール機能   : インベントリー開始ボタンイベント
  ' ******************************************************************************/
  Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Try
            ' The counter is cleared before the reader is set up, so it is already 0 even if Start
            ' then rejects the AFI input.
            ClearForm()
            StartInventoryRead()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

  ' ******************************************************************************/
  'モジュール名     : btnStop_Click
  'モジュール機能   : 停止ボタンイベント
  ' ******************************************************************************/
  Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        Try
            StopInventoryRead()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' Finally runs even after Exit Sub in the Catch, so the buttons return to idle even
            ' when stopping throws.
            SetFormControl(MODE_FORM_CONTROL.IDLE)
        End Try
    End Sub

    ' ******************************************************************************/
    'モジュール名     : btnCounterReset_Click
    'モジュール機能   : カウンタークリアボタンイベント
    ' ******************************************************************************/
    Private Sub btnCounterReset_Click(sender As Object, e As EventArgs) Handles btnCounterReset.Click
        Try
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ' ******************************************************************************/
    'モジュール名     : SetFormControl
    'モジュール機能   : 画面状態に合わせてコントロールの操作を設定する
    'パラメータ       : MODE_FORM_CONTROL
    ' ******************************************************************************/
    Private Sub SetFormControl(ByVal a_Mode As MODE_FORM_CONTROL)
        Select Case a_Mode
            Case MODE_FORM_CONTROL.IDLE
                btnStart.Enabled = True                 '開始
                btnStop.Enabled = False                 '停止
            Case MODE_FORM_CONTROL.START
                btnStart.Enabled = False                '開始
                btnStop.Enabled = True                  '停止
        End Select
    End Sub

    ' ******************************************************************************/
    'モジュール名     : ClearForm
    'モジュール機能   : 画面をクリア
    'パラメータ       : N/A
    ' ******************************************************************************/
    Private Sub ClearForm()
        m_ulCounter = 0
        ' The "{0:0}" format shows a whole number with no separators, for example 1234 rather than
        ' 1,234.
        lblCounter.Text = String.Format("{0:0}", m_ulCounter)
    End Sub
    

    ' ******************************************************************************/
    'モジュール名     : StartInventoryRead
    'モジュール機能   : インベントリーリード開始
    'パラメータ       : N/A
    ' ******************************************************************************/
    Private Sub StartInventoryRead()
    Dim byFlags As AlnoNex.Asi.ASI4API.ModeFlag = 0
        ' The flags start at 0, and the NO_RETURN_UID bit is set only when the checkbox is ticked.
        If cbCmdSDMCmd_NO_UID.Checked = True Then byFlags = byFlags Or ASI4API.ModeFlag.NO_RETURN_UID  '初期データ取得時はUIDなしを設定
        ' UIDあり(MODE_FLAG_NO_UID の ビット OFF)

    Dim byAFI As Byte
    Try
      ' The text is read as hex, so "0A" gives 10. Input that is not hex, or that is above FF,
      ' throws, and the reader has not been changed yet at that point.
      byAFI = Convert.ToByte(txtCmdSDMCmd_AFI.Text, 16)     '16進数値に変換
        Catch ex As Exception
      MsgBox("ISO15693 AFIに16進数値文字列を入力してください")
      txtCmdSDMCmd_AFI.Focus()
      Exit Sub
        End Try
    ' A block value above 255 throws an OverflowException here, which btnStart_Click catches and
    ' shows.
    Dim byStartBlock As Byte = Convert.ToByte(numCmdSDMCmd_StartBlock.Value)
        Dim byBlockCount As Byte = Convert.ToByte(numCmdSDMCmd_BlockCount.Value)

    ' Async receive is paused while the mode and the callback are changed, then restarted only
    ' after the new handler is in place.
    m_Asi.StopAsyncRecieve()
    m_Asi.SetInventoryInterval(1, 0)                                            '15693ポーリング間隔を設定する
    m_Asi.SetMode_InventoryRead(byFlags, byAFI, byStartBlock, byBlockCount, 0)  'インベントリーリードを実行する
    ' From here on, RX packets go to this form's PacketHandler instead of MainForm's.
    m_Asi.OnIOPacket = New AlnoNex.Asi.ASI4API.IOPacketHandler(AddressOf PacketHandler)
    m_Asi.StartAsyncRecieve()
    SetFormControl(MODE_FORM_CONTROL.START)     '画面状態を開始状態に変更
    End Sub

  ' ******************************************************************************/
  'モジュール名     : StopInventoryRead
  'モジュール機能   : インベントリーリード停止
  'パラメータ       : N/A
  ' ******************************************************************************/
  Private Sub StopInventoryRead()
    m_Asi.StopAsyncRecieve()
    m_Asi.SetMode(0, 0, 0, 65535, 0, 0, False)         '通知を停止する
    ' This gives back the callback taken over in StartInventoryRead, so MainForm handles packets
    ' again.
    m_Asi.OnIOPacket = New AlnoNex.Asi.ASI4API.IOPacketHandler(AddressOf MainForm.PacketHandler)
    SetFormControl(MODE_FORM_CONTROL.IDLE)      '画面状態を停止状態に変更

  End Sub

  'デリゲート定義
  Private Delegate Sub AddRecvHandler(ByVal by() As Byte, ByVal byPacketSize As Integer)

    ' ******************************************************************************/
    'モジュール名   : OnRecv
    'モジュール機能   : デリゲート関数/データ受信時に処理する関数
    'パラメータ       : インベントリータグリスト用データ
    ' ******************************************************************************/
    Private Sub OnRecv(ByVal a_btData() As Byte, ByVal a_btPacketSize As Integer)
        'インベントリーリード電文受信時レスポンス
        If (a_btData(2) = 103) Then
            ' Only packets whose third byte is 103 are counted, and every other received packet is
            ' ignored.
            m_ulCounter += 1UL
            ' The counter wraps when it goes past the maximum. With a maximum of 5, the sixth
            ' report takes it to 6, so it becomes 0. With a maximum of 0, the display always shows
            ' 0.
            If (m_ulCounter > Convert.ToInt64(numMaxDetectedCounter.Value)) Then
                m_ulCounter = 0
            End If

            lblCounter.Text = String.Format("{0:0}", m_ulCounter)
        End If
    End Sub

    ' ******************************************************************************/
    'モジュール名     : PacketHandler
    'モジュール機能   : ASI4APIデリゲート定義へのハンドル
    'パラメータ       : PacketType/データ(Byte配列)/データ長
    ' ******************************************************************************/
    Private Sub PacketHandler(PacketType As AlnoNex.Asi.ASI4API.PacketType, baPacket As Byte(), byPacketSize As Integer, Status As Integer, pTime As Date)
        Select Case PacketType
            Case AlnoNex.Asi.ASI4API.PacketType.RX_PACKET
                ' Only received packets are passed on (OnRecv counts the reports); other types are dropped. BeginInvoke
                ' queues OnRecv on the form's UI thread without waiting, so lblCounter and
                ' m_ulCounter are only changed there.
                BeginInvoke(New AddRecvHandler(AddressOf OnRecv), New Object() {baPacket, byPacketSize})
        End Select
    End Sub
End Class
