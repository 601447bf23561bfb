' Runs a demo that polls an RF reader through an antenna multiplexer and shows the UID and
' optional block data found on each channel. The user picks a multiplexer type and channels; Start
' sets the reader mode and antenna, then starts a loop. In each cycle BackgroundWorker1_DoWork
' waits, may switch antenna, runs an inventory and an optional block read. UpdateOnCompleted then
' updates the statistics, the UID list and the channel grid on the UI thread, and calls
' AsyncRunCommand to start the next cycle. The worker and the UI share m_SelectCH, m_NewUid,
' m_Blocks and m_BlockStatus, and only one side uses them at a time because each step starts when
' the other ends.
Imports AlnoNex.Asi
Imports AlnoNex.Utility

Public Class demoMPX

    '-----------------------------------------------------------
    ' デモ用定数
    '-----------------------------------------------------------
    Private Const MAX_CH As Integer = 16

    '-----------------------------------------------------------
    ' デモ用変数
    '-----------------------------------------------------------
    Private m_SelectCH As Integer                  ' 選択されたCH
    ''' <summary>
    ''' Number of ticked channel check boxes, counted in btnStart_Click; with optMUX_A, a count
    ''' above 1 makes each cycle move to the next channel.
    ''' </summary>
    Private m_SelectCount As Integer               ' 有効なCH個数
    ''' <summary>
    ''' Set by ctrlMPX to 4 or 16 and used as the upper bound of every per-channel loop, so channels
    ''' above it are never touched.
    ''' </summary>
    Private m_CH_Count As Integer = 4              ' 有効なCHの最大数（デフォルトは4）
    ''' <summary>
    ''' Arrays declared with MAX_CH have indices 0 to 16; channels are 1-based, so slot 0 is never
    ''' filled by the constructor.
    ''' </summary>
    Private m_chkCH(MAX_CH) As CheckBox            ' 3-1.有効CH[]
    Private m_optCH(MAX_CH) As RadioButton         ' 3-2.選択CH[]
    ''' <summary>
    ''' Last UID shown per channel; Clear_Data sets -1, which no inventory result (0 or a UID)
    ''' equals, so the first cycle on each channel always writes its row.
    ''' </summary>
    Private m_Uids(MAX_CH) As Long                 ' 6-1.取得UID[]
    ''' <summary>
    ''' Filled by ReadMultiBlock and read as 4 bytes per block.
    ''' </summary>
    Private m_Blocks() As Byte                     ' 6-2.取得メモリデータ
    Private m_BlockStatus As Integer               ' 6-3.取得したメモリデータのエラーフラグ（読み込めた時は0）
    ''' <summary>
    ''' Block-read status last shown per channel, compared with m_BlockStatus to skip redrawing
    ''' unchanged block cells.
    ''' </summary>
    Private m_BlockStatuses(MAX_CH) As Integer     ' 6-3.取得したメモリデータのエラーフラグ（読み込めた時は0）
    Private m_BlockCount As Byte                   ' 6-3.取得したメモリデータのエラーフラグ（読み込めた時は0）
    ''' <summary>
    ''' Zero means the latest inventory failed; UpdateOnCompleted treats it as no tag.
    ''' </summary>
    Private m_NewUid As Long                       ' 7.最新のUID

    Private AsiRw As ASI4API                       ' 1-1.ASI使用準備
    ''' <summary>
    ''' ProcessEnabled keeps the cycle chain going; ProcessRestart makes the next AsyncRunCommand
    ''' clear data and grids before starting a worker.
    ''' </summary>
    Private ProcessEnabled As Boolean = False      ' 10-1.処理：実行しますか？
    Private ProcessRestart As Boolean = False      ' 10-1.処理：再スタートしますか？
    ''' <summary>
    ''' Stays False until the control arrays are filled, so ctrlMPX ignores CheckedChanged events
    ''' raised during InitializeComponent.
    ''' </summary>
    Private Initialized As Boolean = False


    ''' <summary>
    ''' UIDs already listed in gridUID as hex strings, used to add each UID only once per run.
    ''' </summary>
    Private uidList As List(Of String)          ' 検出されたUIDのリスト
    Private Stat As StatVals                    ' 統計データ

    ' 統計情報のデータ構造（インベントリ２、UID取得、チャタリング防止）
    Public Structure StatVals
        Public ProcessCount As Long             ' 処理回数カウント
        Public StartTime As Date                ' 処理開始時刻
        Public LastTime As Date                 ' 処理終了時刻
        Public SaveTime As Date                 ' 表示保留時刻
        Public BgwStartTime As Date             ' バッグラウンドスレッドの処理開始時刻
        Public BgwEndInventory2 As Date         ' インベントリ２完了時刻
        Public BgwEndGetUids As Date            ' UID取得完了時刻
        Public BgwEndAntiChataling As Date      ' チャタリング防止完了時刻
        Public BgwRapTime As TimeSpan           ' 各バッグラウンドスレッドの経過時間
        Public SumRapTime As TimeSpan           ' 処理累計時間
        Public MaxRapSecs As Double             ' 最大経過秒数（速）
        Public MinRapSecs As Double             ' 最小経過秒数（遅）
        Public AntiChattalingLevel As Integer   ' チャタリング防止レベル
        Public LastStatus As Integer            ' 最後の処理結果
        Public HoldUidCount As Integer          ' 表示保留された既存UIDの検知総数

        ' インベントリー２の経過秒数
        Public ReadOnly Property InventoryRapSecs() As Double
            Get
                ' Each of these three properties measures one stage as the gap between consecutive
                ' timestamps: start to inventory end, inventory end to UID end, UID end to
                ' anti-chattering end.
                Return (BgwEndInventory2 - BgwStartTime).TotalSeconds
            End Get
        End Property

        ' UID取得の経過秒数
        Public ReadOnly Property GetUidsRapSecs() As Double
            Get
                Return (BgwEndGetUids - BgwEndInventory2).TotalSeconds
            End Get
        End Property

        ' チャタリング防止の経過秒数
        Public ReadOnly Property AntiChatalingRapSecs() As Double
            Get
                Return (BgwEndAntiChataling - BgwEndGetUids).TotalSeconds
            End Get
        End Property
    End Structure

#Region "Delegates"

    ''' <summary>
    ''' Used to marshal UpdateOnCompleted onto the form's thread with Invoke.
    ''' </summary>
    Public Delegate Sub SimpleDelegate()

#End Region


#Region "Construtors"

    ' コンストラクタ
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' Puts the designer controls into arrays so a channel number indexes its check box and
        ' radio button directly.
        m_chkCH(1) = chkCH1
        m_chkCH(2) = chkCH2
        m_chkCH(3) = chkCH3
        m_chkCH(4) = chkCH4
        m_chkCH(5) = chkCH5
        m_chkCH(6) = chkCH6
        m_chkCH(7) = chkCH7
        m_chkCH(8) = chkCH8
        m_chkCH(9) = chkCH9
        m_chkCH(10) = chkCH10
        m_chkCH(11) = chkCH11
        m_chkCH(12) = chkCH12
        m_chkCH(13) = chkCH13
        m_chkCH(14) = chkCH14
        m_chkCH(15) = chkCH15
        m_chkCH(16) = chkCH16
        m_optCH(1) = optCH1
        m_optCH(2) = optCH2
        m_optCH(3) = optCH3
        m_optCH(4) = optCH4
        m_optCH(5) = optCH5
        m_optCH(6) = optCH6
        m_optCH(7) = optCH7
        m_optCH(8) = optCH8
        m_optCH(9) = optCH9
        m_optCH(10) = optCH10
        m_optCH(11) = optCH11
        m_optCH(12) = optCH12
        m_optCH(13) = optCH13
        m_optCH(14) = optCH14
        m_optCH(15) = optCH15
        m_optCH(16) = optCH16
        ' Initialized must be set before ctrlMPX, which otherwise exits without applying the
        ' selected multiplexer type.
        Initialized = True
        ctrlMPX()

    End Sub

#End Region

#Region "Routines"

    'マルチプレクサ　コントロール
    Private Sub ctrlMPX()
        Dim c As Integer

        If Not Initialized Then
            Exit Sub
        End If

        If optMUX_T4.Checked Then
            ' 4ch タイプ選択時
            c = 1
            Do While True
                c = c + 1
                If c > 4 Then
                    Exit Do
                End If
            Loop

            ' For 4-channel types, channels 5 to 16 are unticked and disabled; if one of them held
            ' the radio selection, the selection moves to channel 1 so an enabled channel stays
            ' selected.
            c = 5
            Do While True
                m_chkCH(c).Checked = False
                m_chkCH(c).Enabled = False

                If m_optCH(c).Checked Then
                    m_optCH(1).Checked = True
                End If
                m_optCH(c).Enabled = False

                c = c + 1
                If c > 16 Then
                    Exit Do
                End If
            Loop
            m_CH_Count = 4

        ElseIf optMUX_T16.Checked Then
            ' 16ch タイプ選択時
            c = 1
            ' The 16-channel type re-enables every channel control but keeps their ticked and
            ' selected states.
            Do While True
                m_chkCH(c).Enabled = True
                m_optCH(c).Enabled = True
                c = c + 1
                If c > 16 Then
                    Exit Do
                End If
            Loop
            m_CH_Count = 16
        Else
            ' 4ch AMI2010 タイプ選択時
            c = 1
            Do While True
                c = c + 1
                If c > 4 Then
                    Exit Do
                End If
            Loop

            ' Same handling as the 4-channel branch, used when the AMI2010 type is selected.
            c = 5
            Do While True
                m_chkCH(c).Checked = False
                m_chkCH(c).Enabled = False

                If m_optCH(c).Checked Then
                    m_optCH(1).Checked = True
                End If
                m_optCH(c).Enabled = False

                c = c + 1
                If c > 16 Then
                    Exit Do
                End If
            Loop
            m_CH_Count = 4
        End If
    End Sub

    ' データグリッドをクリア
    Private Sub Clear_Form()
        Dim i As Integer

        ' 測定結果テーブルをクリア
        With gridCH
            ' Columns 4 to 7 hold block data; all are hidden, then the first m_BlockCount are
            ' shown, e.g. numBlock = 2 shows columns 4 and 5.
            .Rows.Clear()
            For i = 1 To 4
                .Columns(3 + i).Visible = False
            Next
            If chkReadBlock.Checked Then
                m_BlockCount = numBlock.Value
                For i = 1 To m_BlockCount
                    .Columns(3 + i).Visible = True
                Next
            End If
            ' One row per channel with its number in column 0; rows of unused channels are gray:
            ' unticked check boxes with optMUX_A, otherwise every channel whose radio is not
            ' selected.
            For i = 1 To m_CH_Count
                .Rows.Add()
                .Rows(i - 1).Cells(0).Value = CStr(i)

                If optMUX_A.Checked Then
                    If m_chkCH(i).Checked = False Then
                        .Rows(i - 1).DefaultCellStyle.BackColor = Color.Gray
                        .Rows(i - 1).DefaultCellStyle.SelectionBackColor = Color.Gray
                    Else
                        .Rows(i - 1).DefaultCellStyle.BackColor = Color.White
                        .Rows(i - 1).DefaultCellStyle.SelectionBackColor = Color.White
                    End If
                Else
                    If m_optCH(i).Checked = False Then
                        .Rows(i - 1).DefaultCellStyle.BackColor = Color.Gray
                        .Rows(i - 1).DefaultCellStyle.SelectionBackColor = Color.Gray
                    Else
                        .Rows(i - 1).DefaultCellStyle.BackColor = Color.White
                        .Rows(i - 1).DefaultCellStyle.SelectionBackColor = Color.White
                    End If
                End If
                .Rows(i - 1).DefaultCellStyle.SelectionForeColor = Color.Black

            Next
        End With

        ' 取得UIDテーブルをクリア
        uidList = New List(Of String)
        ' A new list and an empty gridUID mean UIDs seen in an earlier run are counted again.
        gridUID.Rows.Clear()
        txtUidNum.Text = "0"

        ' 統計データの表示をクリア
        txtStartDate.Text = Format(Stat.StartTime, "yy/MM/dd HH:mm:ss")
        txtScanTime.Text = ""
        txtScanInterval.Text = ""

    End Sub

    ' データをクリア
    Private Sub Clear_Data()
        Dim i As Integer

        ' Index 0 is also reset although no channel uses it.
        For i = 0 To MAX_CH
            m_Uids(i) = -1
            m_BlockStatuses(i) = 0
        Next
        m_BlockCount = numBlock.Value

        ' 統計データのクリア
        Stat.StartTime = Now()
        Stat.ProcessCount = 0
    End Sub

    'バックグランド処理を実行
    Private Sub AsyncRunCommand()
        ' Called by btnStart_Click and at the end of each UpdateOnCompleted, so each finished
        ' cycle starts the next until ProcessEnabled is cleared.
        If ProcessEnabled Then
            ' The first cycle after Start or Restart clears the statistics, per-channel state and
            ' grids, then enables Start so the run can be restarted.
            If ProcessRestart Then
                ProcessRestart = False
                Clear_Data()
                Clear_Form()
                btnStart.Enabled = True
            End If

            BackgroundWorker1.RunWorkerAsync()

        Else
            ' Reached when btnStop_Click has cleared ProcessEnabled; the running cycle ends here
            ' and Start becomes usable again.
            btnStart.Text = "Start  [Enter]"
            btnStart.Enabled = True
        End If

    End Sub

    ' 次のChを選択
    Private Sub SelectNextCh()
        ' With optMUX_A, moves round-robin to the next ticked channel above m_SelectCH, wrapping
        ' to the lowest ticked one; e.g. channels 1 and 3 ticked with m_SelectCH = 3 and 4
        ' channels: the first loop ends with i = 5, which differs from m_SelectCH, so the second
        ' loop picks 1.
        Dim i As Integer

        ' 次のCHを選択
        If optMUX_A.Checked Then
            ' 上のチャンネルにあるものを優先
            For i = m_SelectCH + 1 To m_CH_Count
                If m_chkCH(i).Checked Then
                    m_SelectCH = i
                    Exit For
                End If
            Next

            ' When the first loop finds a channel it exits with i equal to m_SelectCH; otherwise i
            ' ends at m_CH_Count + 1, which never equals it.
            If i <> m_SelectCH Then
                ' 見つからない時は下
                For i = 1 To m_CH_Count
                    If m_chkCH(i).Checked Then
                        m_SelectCH = i
                        Exit For
                    End If
                Next
            End If

        Else
            ' Otherwise the lowest channel whose radio button is selected is used.
            For i = 1 To m_CH_Count
                If m_optCH(i).Checked Then
                    m_SelectCH = i
                    Exit For
                End If
            Next
        End If


    End Sub

    ' スレッド：メインルーチン
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' numWait gives a pause in milliseconds before each cycle, on the worker thread.
        If numWait.Value > 0 Then
            Threading.Thread.Sleep(CInt(numWait.Value))
        End If

        ' Antenna switching happens per cycle only with optMUX_A and more than one ticked channel;
        ' otherwise btnStart_Click set the antenna once.
        If m_SelectCount > 1 And optMUX_A.Checked Then
            ' チャンネルがマニュアルの時はCH切替なし。
            ' 次のCHを選択
            SelectNextCh()

            ' The antenna call depends on the multiplexer type, matching the three branches of
            ' ctrlMPX.
            If optMUX_T4.Checked Then
                AsiRw.SelectAntenna(m_SelectCH)
            ElseIf optMUX_T16.Checked Then
                AsiRw.SelectAntenna2(m_SelectCH)
            Else
                AsiRw.SelectAntennaForAMI2010(m_SelectCH)
            End If

        End If


        ' インベントリー２、UID取得、チャタリング防止
        Dim LngUid As Long
        Dim sts As Integer

        ' A status of 0 means a tag was found with its UID in LngUid; only then are blocks read
        ' from block 0, addressed to that UID.
        sts = AsiRw.Inventory(LngUid)
        If sts = 0 Then
            m_NewUid = LngUid
            If chkReadBlock.Checked Then
                m_BlockStatus = AsiRw.ReadMultiBlock(0, m_BlockCount, m_Blocks, LngUid)
            End If
        Else
            m_NewUid = 0
        End If

    End Sub

    ' スレッド：メインルーチンが終了した時の処理
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' Runs UpdateOnCompleted on the form's thread, where the controls can be updated.
        Me.Invoke(New SimpleDelegate(AddressOf UpdateOnCompleted))

    End Sub

    ' 処理開始
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim i As Integer
        Dim Mode As ASI4API.ModeType
        Dim Flag As ASI4API.ModeFlag

        ' Nothing starts unless MainForm reports the reader as ready.
        If Not MainForm.IsAsiRwReady() Then
            Exit Sub
        End If

        If optMUX_A.Checked Then
            ' 選択CHが配置と合っているかチェック
            For i = m_CH_Count To 1 Step -1
                If m_chkCH(i).Checked Then
                    m_SelectCH = i
                    'CH選択解除のチェックを一旦外す。（選択されたCHチェックを外されるため）
                    m_optCH(i).Checked = True
                    Exit For
                End If
            Next
            If i < 1 Then
                MsgBox("マルチプレクサを使用する場合は" & vbCr & _
                       "チャンネルは１つ以上選択して下さい。", _
                        MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' Settings that change what a cycle does are locked while the loop runs and unlocked again
        ' in btnStop_Click.
        numWait.Enabled = False
        optMUX_A.Enabled = False
        optMUX_M.Enabled = False
        chkReadBlock.Enabled = False
        numBlock.Enabled = False
        GroupBox1.Enabled = False
        ' 処理が終わるまで「のCH選択機能をロックする。
        For i = 1 To m_CH_Count
            m_optCH(i).Visible = False
        Next

        ' Also disables every check box; radio buttons are disabled only when optMUX_A is off,
        ' because their selection then fixes the channel.
        m_SelectCount = 0
        For i = 1 To m_CH_Count
            m_chkCH(i).Enabled = False
            If optMUX_A.Checked = False Then
                m_optCH(i).Enabled = False
            End If

            If m_chkCH(i).Checked Then
                m_SelectCount = m_SelectCount + 1
            End If
        Next

        ' For the AMI2010 type, reads the I/O value, sets bits 2 and 3 with mask &HC while keeping
        ' the other bits, and writes it back.
        If optMUX_AMI2010_T4.Checked Then
            Dim data As Byte = 0
            AsiRw.IOControl(ASI4API.IOMode.GetIOValue, data)
            data = data Or &HC
            AsiRw.IOControl(ASI4API.IOMode.SetIOValue, data)
        End If

        ' Start is relabelled as Restart; it is enabled again by the first AsyncRunCommand of the
        ' new run.
        btnStart.Enabled = False
        btnStart.Text = "Restart  [Enter]"
        btnStop.Enabled = True

        ' 処理に必要なモードセットをする
        AsiRw.GetMode(Mode, Flag)

        ' RF出力オン
        MainForm.rbtnCmdSDMRFControlNormal.Checked = True

        ' RF出力を行うFlagをセット            
        Flag = Flag Or ASI4API.ModeFlag.RF_CONTINUE
        ' The Or above adds the RF_CONTINUE bit and keeps the other current flags.
        AsiRw.SetMode(Mode, Flag)
        AsiRw.SetRFPower(False)

        ' When the channel never changes per cycle, it is chosen and set on the antenna now,
        ' before the loop starts.
        If m_SelectCount = 1 Or optMUX_A.Checked = False Then
            ' 次のCHを選択（選択後のWaitが使われない状態であらかじめCH指定しておく）
            SelectNextCh()

            If optMUX_T4.Checked Then
                AsiRw.SelectAntenna(m_SelectCH)
            ElseIf optMUX_T16.Checked Then
                AsiRw.SelectAntenna2(m_SelectCH)
            Else
                AsiRw.SelectAntennaForAMI2010(m_SelectCH)
            End If
        End If

        ' Always set, so Restart during a running loop only makes the next cycle clear the data
        ' without starting a second worker.
        ProcessRestart = True

        ' バックグランド処理を実行
        If Not ProcessEnabled Then
            ' A worker is started only when no loop is running; a running loop continues by
            ' itself.
            ProcessEnabled = True
            AsyncRunCommand()
        End If

        ' Removing the title bar buttons keeps the form from being closed while cycles are still
        ' running.
        Me.ControlBox = False
        Me.btnStart.Select()
    End Sub


#End Region

    Private Sub demoMPX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The reader object belongs to MainForm and is shared, not created here.
        AsiRw = MainForm.AsiRw

        ' ダブルバッファリングを有効にする
        EnableDoubleBuffering(gridCH)
        EnableDoubleBuffering(gridUID)

        'パケット監視ハンドラー一時解除
        AsiRw.OnIOPacket = Nothing

        ' Only the multiplexer types that fit the connected model are enabled, and a matching
        ' default is selected, which fires ctrlMPX.
        optMUX_T4.Enabled = False
        optMUX_T16.Enabled = False
        optMUX_AMI2010_T4.Enabled = False
        Select Case AsiRw.Model
            Case ASI4API.AsiModel.ASI_MpxBase_Ami2010
                optMUX_AMI2010_T4.Enabled = True
                optMUX_AMI2010_T4.Checked = True
            Case Else
                optMUX_T4.Enabled = True
                optMUX_T16.Enabled = True
                optMUX_T4.Checked = True
        End Select

    End Sub

    Private Sub demoMPX_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Restores MainForm's packet handler, which demoMPX_Load removed.
        AsiRw.OnIOPacket = AddressOf MainForm.PacketHandler

    End Sub

    Private Sub UpdateOnCompleted()
        ' 検知カウント
        With Stat
            ' Counted on every cycle, whether or not a tag was found.
            .ProcessCount += 1

            ' 処理時間を取得
            .LastTime = Now()

            ' 処理時間を集計
            .SumRapTime = .LastTime - .StartTime

            ' スキャン処理の平均経過時間
            Dim scan As Double = .SumRapTime.Seconds + .SumRapTime.Minutes * 60 + .SumRapTime.Hours * 3600 + .SumRapTime.Days * 3600 * 24 + .SumRapTime.Milliseconds / 1000
            ' Average milliseconds per cycle since StartTime, e.g. 10.5 s over 21 cycles gives
            ' 10.5 / 21 * 1000 = 500.
            Dim avgSec As Double = scan / .ProcessCount * 1000

            ' 統計データの表示
            txtScanTime.Text = Format(Stat.ProcessCount, "#,##0")
            txtScanInterval.Text = Format(avgSec, "#,##0.0")
        End With

        ' 検知CHの画面表示を元に戻す
        Dim index As Integer = m_SelectCH - 1
        ' Selects the radio of the channel just read, so the selection follows the channel being
        ' scanned.
        m_optCH(m_SelectCH).Checked = True

        ' 検知したUID
        If m_NewUid <> 0 Then
            ' A short tone plays for every cycle that found a tag, including repeats.
            If chkBeep.Checked Then
                MainForm.m_MIDI.Play(96, 10, 0, 127)
            End If
            Dim hexUid As String = MainForm.UID2Hex(m_NewUid)
            ' The UID list grows only with UIDs not yet seen in this run; the count shows distinct
            ' UIDs.
            If uidList.Contains(hexUid) = False Then
                gridUID.Rows.Add(New Object() {hexUid})
                uidList.Add(hexUid)
            End If
            txtUidNum.Text = uidList.Count.ToString
        End If

        With gridCH
            ' An unchanged UID on this channel leaves the UID, state and time cells as they are;
            ' block cells are rewritten only when the read status differs from the stored one.
            If m_Uids(m_SelectCH) = m_NewUid Then
                ' 同じUID
                If m_NewUid <> 0 Then
                    If chkReadBlock.Checked Then
                        If m_BlockStatus = m_BlockStatuses(m_SelectCH) Then
                        Else
                            ' Block i occupies m_Blocks(i * 4) to m_Blocks(i * 4 + 3), shown as
                            ' four two-digit hex bytes separated by spaces.
                            For i As Integer = 0 To m_BlockCount - 1
                                If m_BlockStatus = 0 Then
                                    .Rows(index).Cells(4 + i).Value = Hex(m_Blocks(i * 4 + 0)).PadLeft(2, "0") & " " &
                                    Hex(m_Blocks(i * 4 + 1)).PadLeft(2, "0") & " " &
                                    Hex(m_Blocks(i * 4 + 2)).PadLeft(2, "0") & " " &
                                    Hex(m_Blocks(i * 4 + 3)).PadLeft(2, "0")
                                Else
                                    .Rows(index).Cells(4 + i).Value = "Error"
                                End If
                            Next
                            m_BlockStatuses(m_SelectCH) = m_BlockStatus
                        End If
                    End If
                End If
                ' Continues the loop early; m_Uids needs no update because it already equals
                ' m_NewUid.
                AsyncRunCommand()
                Exit Sub
            End If

            ' No tag: the row is reset to dashes and the not-detected label.
            If m_NewUid = 0 Then
                .Rows(index).Cells(1).Value = "-"
                .Rows(index).Cells(2).Value = "未検出"
                .Rows(index).Cells(3).Value = "-"
                If chkReadBlock.Checked Then
                    For i As Integer = 0 To m_BlockCount - 1
                        .Rows(index).Cells(4 + i).Value = "-"
                    Next
                End If
            Else
                ' A new UID on this channel records the time it was first seen there.
                .Rows(index).Cells(1).Value = MainForm.UID2Hex(m_NewUid)
                .Rows(index).Cells(2).Value = "検出中"
                .Rows(index).Cells(3).Value = Format(Now(), "yy/MM/dd HH:mm:ss")
                If chkReadBlock.Checked Then
                    For i As Integer = 0 To m_BlockCount - 1
                        If m_BlockStatus = 0 Then
                            .Rows(index).Cells(4 + i).Value = Hex(m_Blocks(i * 4 + 0)).PadLeft(2, "0") & " " &
                                Hex(m_Blocks(i * 4 + 1)).PadLeft(2, "0") & " " &
                                Hex(m_Blocks(i * 4 + 2)).PadLeft(2, "0") & " " &
                                Hex(m_Blocks(i * 4 + 3)).PadLeft(2, "0")
                        Else
                            .Rows(index).Cells(4 + i).Value = "Error"
                        End If
                    Next
                    m_BlockStatuses(m_SelectCH) = m_BlockStatus
                End If
            End If
        End With
        ' Stored so the next cycle on this channel can tell whether the UID changed.
        m_Uids(m_SelectCH) = m_NewUid

        AsyncRunCommand()

    End Sub


    ' 処理停止
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        ' Clearing the flag ends the loop after the running cycle, whose AsyncRunCommand then
        ' re-enables Start and resets its label.
        ProcessEnabled = False
        btnStart.Enabled = False
        btnStop.Enabled = False

        numWait.Enabled = True
        optMUX_A.Enabled = True
        optMUX_M.Enabled = True
        chkReadBlock.Enabled = True
        numBlock.Enabled = True

        ' 処理終了後、停止中に「のCH選択機能を再開。
        Dim c As Integer
        ' Undoes the per-channel locking and hiding done in btnStart_Click.
        For c = 1 To m_CH_Count
            m_chkCH(c).Enabled = True
            m_optCH(c).Enabled = True
            m_optCH(c).Visible = True
        Next
        GroupBox1.Enabled = True

        btnStart.Select()
        Me.ControlBox = True

    End Sub

    ''' <summary>
    ''' Both 4-channel types share this handler; ctrlMPX reads which option is checked.
    ''' </summary>
    Private Sub optMUX_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMUX_T4.CheckedChanged, optMUX_AMI2010_T4.CheckedChanged
        ctrlMPX()
    End Sub

    Private Sub optMUX_T16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMUX_T16.CheckedChanged
        ctrlMPX()
    End Sub


    ''' <summary> 
    ''' DataGridViewをダブルバッファにする 
    ''' </summary> 
    ''' <param name="control">ダブルバッファにする DataGridView</param> 
    Private Sub EnableDoubleBuffering(ByVal control As Control)
        ' DoubleBuffered is not public on Control, so it is set through reflection with the
        ' NonPublic flag.
        control.GetType().InvokeMember("DoubleBuffered", _
        System.Reflection.BindingFlags.SetProperty Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic, Nothing, control, New Object() {True})
    End Sub

    Private Sub gridUID_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles gridUID.CellPainting
        ' Column index -1 is the row header; for data rows it draws the 1-based row number
        ' right-aligned over the default painting, and Handled stops the default painting from
        ' covering it.
        If 0 > e.ColumnIndex AndAlso 0 <= e.RowIndex Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim rect As Rectangle = e.CellBounds

            '少し小さくする
            rect.Inflate(-2, -2)

            '描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, e.CellStyle.Font, rect, e.CellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            ' また描画されないようにする
            e.Handled = True
        End If
    End Sub
End Class
