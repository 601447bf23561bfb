''' <summary>
''' Runs a two-antenna RFID pass-direction demo: after Start, a BackgroundWorker takes one inventory
''' reading per run, switching between the left and right antenna each time, and every completion is
''' handed to the UI thread, which shows the result and launches the next read. A tag seen on one
''' side and then, within MAX_SEC seconds, on the other side is reported as moving toward the later
''' side, with an image, an optional sound and a log row. SetUID and UpdateOnCompleted share the
''' per-side histories in m_Uids and m_Times, and m_SelectCH names the side whose read just
''' finished. Stop only clears ProcessEnabled, so the loop ends after the read in flight, and
''' AsyncRunCommand then restores the Start button and the main form's log type.
''' </summary>
Public Class demoScanWay

    ''' <summary>
    ''' 処理パフォーマンス計測 構造体
    ''' </summary>
    Structure StatVals
        Public ProcessCount As Long
        Public StartTime As DateTime
        Public LastTime As DateTime
        Public SaveTime As DateTime
        Public BgwStartTime As DateTime
        Public BgwEndInventory2 As DateTime
        Public BgwEndGetUids As DateTime
        Public BgwEndAntiChataling As DateTime
        Public BgwRapTime As TimeSpan
        Public SumRapTime As TimeSpan
        Public MaxRapSecs As Double
        Public MinRapSecs As Double
        Public AntiChattalingLevel As Integer
        Public LastStatus As Integer
        Public HoldUidCount As Integer

        ''' <summary>
        ''' Each of these three properties is the gap between two consecutive timestamps, so they
        ''' are only meaningful when the times are set in the order BgwStartTime, BgwEndInventory2,
        ''' BgwEndGetUids, BgwEndAntiChataling.
        ''' </summary>
        ReadOnly Property InventoryRapSecs As Double
            Get
                Return (BgwEndInventory2 - BgwStartTime).TotalSeconds
            End Get
        End Property

        ReadOnly Property GetUidsRapSecs As Double
            Get
                Return (BgwEndGetUids - BgwEndInventory2).TotalSeconds
            End Get
        End Property

        ReadOnly Property AntiChatalingRapSecs As Double
            Get
                Return (BgwEndAntiChataling - BgwEndGetUids).TotalSeconds
            End Get
        End Property
    End Structure

    Const MAX_CH As Integer = 2
    Const MAX_BUF As Integer = 10
    Const MAX_SEC As Integer = 3 '秒以内は同一UIDとする

    Private m_SelectCH As Integer
    ''' <summary>
    ''' Combo index chosen for each side (0 = left, 1 = right); SelectNextCh adds 1 to it when
    ''' selecting the antenna.
    ''' </summary>
    Private m_SetCH(MAX_CH) As Integer

    Private m_lblUID(MAX_CH) As Label
    Private m_lvLog(MAX_CH) As ListView
    ''' <summary>
    ''' Per-side history with index 0 holding the latest accepted UID; 0 marks an empty slot, and
    ''' only slots 0 to MAX_BUF-1 are used.
    ''' </summary>
    Private m_Uids(MAX_CH, MAX_BUF) As Long
    Private m_Times(MAX_CH, MAX_BUF) As DateTime
    ''' <summary>
    ''' -1 means no main-form log type is saved, which keeps a Restart from overwriting the setting
    ''' saved by the first Start.
    ''' </summary>
    Private m_LogSetting As Integer = -1

    Private m_ProgressVal As Integer
    Private m_ProgressWay As Boolean

    Private m_Blocks() As Byte
    Private m_BlockStatus As Integer
    Private m_BlockStatuses(MAX_CH) As Integer
    Private m_BlockCount As Byte

    Private m_NewUid As Long

    Dim AsiRw As AlnoNex.Asi.ASI4API

    Private ProcessEnabled As Boolean = False
    Private ProcessRestart As Boolean = False
    Private Initialized As Boolean = False

    Delegate Sub SimpleDelegate()


    Private Sub demoScanWay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AsiRw = MainForm.AsiRw

        cmbLEFT.SelectedIndex = 0
        cmbRIGHT.SelectedIndex = 1

        Clear_Form()

    End Sub

    ''' <summary>
    ''' 内部変数初期化
    ''' </summary>
    Private Sub Clear_Form()
        Clear_Data()

        picTechnolo.Image = My.Resources.Robot_Nobody

        '履歴表示等の初期化
        lblUID_L.Text = ""
        lblUID_R.Text = ""
        m_lblUID(0) = lblUID_L
        m_lblUID(1) = lblUID_R

        lvLog_L.Items.Clear()
        lvLog_R.Items.Clear()

        '履歴Viewを左：Index0，右：Index1に統一
        m_lvLog(0) = lvLog_L
        m_lvLog(1) = lvLog_R
        lvLog_L.Visible = chkLog.Checked
        lvLog_R.Visible = chkLog.Checked


        ToolStripProgressBar1.Value = 0
        ToolStripStatusLabel_LEFT.Text = "L:----------------"
        ToolStripStatusLabel_RIGHT.Text = "R:----------------"
        ToolStripStatusLabel.Text = "  スキャン間隔：       [msec]"
    End Sub


    Private Sub Clear_Data()
        Dim ch As Integer
        Dim buf As Integer

        For ch = 0 To MAX_CH - 1
            For buf = 0 To MAX_BUF - 1
                m_Uids(ch, buf) = 0
                ' An old date puts empty slots far outside the MAX_SEC window, so they never match
                ' a new read.
                m_Times(ch, buf) = DateValue("2000/1/1")
            Next
            m_RapTime(ch) = -1
        Next
        For buf = 0 To MAX_BUF
            m_RapTime(buf) = -1
        Next

        ' Restarts the scan-interval measurement so the first interval does not include idle time.
        m_LastTime = Now
    End Sub

    Dim m_LastTime As DateTime
    ''' <summary>
    ''' Ring of the last scan intervals in milliseconds (indices 0 to MAX_BUF, i.e. 11 entries),
    ''' where -1 marks an unused slot that the average skips.
    ''' </summary>
    Dim m_RapTime(MAX_BUF) As Integer

    ''' <summary>
    ''' 実行処理メソッド
    ''' </summary>
    Private Sub AsyncRunCommand()
        If ProcessEnabled Then
            ' Restart work runs here, between reads, so buffers are never cleared while DoWork is
            ' reading the reader.
            If ProcessRestart Then
                ProcessRestart = False
                Clear_Data()    'データテーブルやバッファを初期化
                Clear_Form()
                ' Start was disabled in btnStart_Click; it is re-enabled only once the restart has
                ' been applied.
                btnStart.Enabled = True
            End If

            BackgroundWorker1.RunWorkerAsync()
        Else
            btnStart.Text = "Start  [Enter]"
            btnStart.Enabled = True

            MainForm.cmbLogType.SelectedIndex = m_LogSetting
            m_LogSetting = -1
        End If
    End Sub

    Private Sub SelectNextCh()
        ' The Integer is tested as a Boolean: any nonzero side (1, or the -1 set by Start) goes to
        ' 0, and 0 goes to 1.
        If m_SelectCH Then
            m_SelectCH = 0
        Else
            m_SelectCH = 1
        End If
        AsiRw.SelectAntenna(1 + m_SetCH(m_SelectCH))
    End Sub

    ''' <summary>
    ''' Runs off the UI thread; its only output is m_NewUid, where 0 means the inventory failed or
    ''' found no tag.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        SelectNextCh()

        Dim resultUid As Long
        Dim ret = AsiRw.Inventory(resultUid, 0, 0)
        If ret = 0 Then
            m_NewUid = resultUid
        Else
            m_NewUid = 0
        End If
    End Sub

    Private Function SetUID() As Boolean
        Dim timeNow As DateTime = Now
        Dim strUid As String = MainForm.UID2Hex(m_NewUid)
        Dim chX As Integer = 1 - m_SelectCH

        ' A repeat is a read matching this side's latest UID within MAX_SEC seconds. Refreshing
        ' its time keeps a tag that stays in front of the antenna suppressed.
        If (m_NewUid = m_Uids(m_SelectCH, 0) AndAlso DateDiff(DateInterval.Second, m_Times(m_SelectCH, 0), timeNow) <= MAX_SEC) Then
            Dim uidFlag As Boolean = False
            ' Only the other side's latest entry is checked: if it holds the same UID with a newer
            ' time, the tag went across and came back, so the read is accepted as new.
            For i As Integer = 0 To 0
                If (m_NewUid = m_Uids(chX, i)) Then
                    If (m_Times(m_SelectCH, 0) < m_Times(chX, i)) Then
                        'UIDがあるが、最後の連続した記録でない
                        uidFlag = True
                    End If
                End If
            Next

            If uidFlag = False Then
                m_Times(m_SelectCH, 0) = timeNow
                '同一UID
                Return False
            End If
        End If

        ' Shifts this side's history down one slot and drops the oldest, so index 0 is always the
        ' latest pass.
        For i As Integer = MAX_BUF - 1 To 1 Step -1
            m_Uids(m_SelectCH, i) = m_Uids(m_SelectCH, i - 1)
            m_Times(m_SelectCH, i) = m_Times(m_SelectCH, i - 1)
        Next
        m_Uids(m_SelectCH, 0) = m_NewUid
        m_Times(m_SelectCH, 0) = timeNow

        Return True
    End Function

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If Me.IsDisposed OrElse Me.Disposing OrElse Not Me.IsHandleCreated Then
            Return
        End If
        ' UpdateOnCompleted touches controls, so it is run through Invoke on the form's thread.
        Me.Invoke(New SimpleDelegate(AddressOf UpdateOnCompleted))
    End Sub
    Public Sub New()
        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        Initialized = True
    End Sub

    Private Sub UpdateOnCompleted()
        Dim timeNow As DateTime = Now
        ' Built from only the Seconds and Milliseconds parts of the gap, e.g. 1.25 s gives 250 +
        ' 1*1000 = 1250.
        Dim interval As Integer = (timeNow - m_LastTime).Milliseconds + (timeNow - m_LastTime).Seconds * 1000
        Dim buf As Integer
        Dim sumTime As Integer
        Dim count As Integer

        m_LastTime = timeNow

        ' count starts at 1 for the new interval. Example: slots 0 and 1 hold 100 and 120 and the
        ' rest -1; after the shift the sum is 220 with count 3, plus the new 110 gives 330/3 = 110
        ' ms.
        count = 1
        sumTime = 0
        For buf = MAX_BUF To 1 Step -1
            m_RapTime(buf) = m_RapTime(buf - 1)
            If m_RapTime(buf) <> -1 Then
                sumTime += m_RapTime(buf)
                count += 1
            End If
        Next
        ' The loop leaves buf at 0, so the newest interval goes into slot 0.
        m_RapTime(buf) = interval
        sumTime += interval

        ToolStripStatusLabel.Text = Format(sumTime / count, "  スキャン間隔：#,##0.0[msec]")

        ' Back-and-forth activity bar: with Maximum 100, a step to 101 is set to 99 and the
        ' direction reverses; the Minimum end works the same way.
        If (m_ProgressWay) Then
            m_ProgressVal += 1
            If (m_ProgressVal > ToolStripProgressBar1.Maximum) Then
                m_ProgressVal = ToolStripProgressBar1.Maximum - 1
                m_ProgressWay = False
            End If
        Else
            m_ProgressVal -= 1
            If m_ProgressVal < ToolStripProgressBar1.Minimum Then
                m_ProgressVal = ToolStripProgressBar1.Minimum + 1
                m_ProgressWay = True
            End If
        End If
        ToolStripProgressBar1.Value = m_ProgressVal

        If (m_NewUid = 0) Then
            If (m_SelectCH = 0) Then
                ToolStripStatusLabel_LEFT.Text = "L:----------------"
            Else
                ToolStripStatusLabel_RIGHT.Text = "R:----------------"
            End If
            StatusStrip1.Update()
        Else
            If (m_SelectCH = 0) Then
                ToolStripStatusLabel_LEFT.Text = "L:" & MainForm.UID2Hex(m_NewUid)
            Else
                ToolStripStatusLabel_RIGHT.Text = "R:" & MainForm.UID2Hex(m_NewUid)
            End If
            StatusStrip1.Update()


            ' A direction is only judged for a read that SetUID accepted as new on this side.
            If SetUID() Then

                Dim chX As Integer = 1 - m_SelectCH

                For buf = 0 To 9
                    ' Searches the other side's whole history for the same UID seen within MAX_SEC
                    ' seconds of now; a match means the tag passed from that side to this one.
                    If m_Uids(chX, buf) = m_NewUid AndAlso DateDiff(DateInterval.Second, m_Times(chX, buf), Now) <= MAX_SEC Then
                        Exit For
                    End If
                Next

                If buf < 10 Then
                    ' Turning the idle timer off and on again restarts its countdown, so the
                    ' Nobody state appears only after a quiet period following the last pass.
                    timIdle.Enabled = False

                    m_lblUID(m_SelectCH).Text = MainForm.UID2Hex(m_NewUid)
                    m_lblUID(chX).Text = ""
                    If m_SelectCH = 0 Then
                        picTechnolo.Image = My.Resources.Robot_GoLeft
                        ' A checked chkSound mutes the sounds.
                        If Not chkSound.Checked Then My.Computer.Audio.Play(My.Resources.Sound_GoLeft, AudioPlayMode.Background)
                    Else
                        picTechnolo.Image = My.Resources.Robot_GoRight
                        If Not chkSound.Checked Then My.Computer.Audio.Play(My.Resources.Sound_GoRight, AudioPlayMode.Background)

                    End If

                    Try
                        m_lvLog(m_SelectCH).BeginUpdate()

                        Dim itm As ListViewItem

                        ' Slot 0 holds the time SetUID just stored for this read.
                        itm = m_lvLog(m_SelectCH).Items.Add(m_Times(m_SelectCH, 0).ToString("HH:mm:ss.fff"))
                        itm.BackColor = m_lvLog(m_SelectCH).BackColor
                        itm.ForeColor = Color.Black
                        itm.SubItems.Add(MainForm.UID2Hex(m_NewUid))

                        ' Keeps the log at about 200 rows by dropping the oldest row once the new
                        ' row's index passes 200.
                        If itm.Index > 200 Then
                            m_lvLog(m_SelectCH).Items.RemoveAt(0)
                        End If

                        m_lvLog(m_SelectCH).EnsureVisible(itm.Index)
                        itm = Nothing
                    Catch ex As Exception

                    Finally
                        m_lvLog(m_SelectCH).EndUpdate()
                    End Try

                    timIdle.Enabled = True
                End If
            End If
        End If

        ' Chains the next read, or ends the loop if Stop has cleared ProcessEnabled.
        AsyncRunCommand()

        Exit Sub
    End Sub

    Private Sub gridCH_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub cmbLEFT_Click(sender As Object, e As EventArgs) Handles cmbLEFT.Click

    End Sub

    Private Sub cmbLEFT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLEFT.SelectedIndexChanged

    End Sub

    Private Sub cmbLEFT_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbLEFT.SelectionChangeCommitted

    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        grpAnntena.Enabled = True
        ' The read in flight still completes; AsyncRunCommand then re-enables Start, which stays
        ' disabled until then.
        ProcessEnabled = False
        btnStart.Enabled = False
        btnStop.Enabled = False
        cmbLEFT.Enabled = True
        cmbRIGHT.Enabled = True
        btnStart.Select()
        ControlBox = True
    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        If MainForm.IsAsiRwReady() = False Then
            Exit Sub
        End If

        If (cmbLEFT.SelectedIndex = cmbRIGHT.SelectedIndex) Then
            MsgBox("LEFTとRIGHTのアンテナ設定が同じです")
            Exit Sub
        End If

        ' Saves the main form's log type once, before forcing it to 0; AsyncRunCommand restores it
        ' after Stop.
        If (m_LogSetting = -1) Then
            m_LogSetting = MainForm.cmbLogType.SelectedIndex
            MainForm.cmbLogType.SelectedIndex = 0   '履歴がスレッドを阻害するため無しをセット
        End If

        btnStart.Enabled = False
        btnStart.Text = "Restart  [Enter]"
        btnStop.Enabled = True
        cmbLEFT.Enabled = False
        cmbRIGHT.Enabled = False

        m_SetCH(0) = cmbLEFT.SelectedIndex
        m_SetCH(1) = cmbRIGHT.SelectedIndex

        Dim mode As AlnoNex.Asi.ASI4API.ModeType
        Dim flag As AlnoNex.Asi.ASI4API.ModeFlag
        AsiRw.GetMode(mode, flag, 0)

        MainForm.rbtnCmdSDMRFControlNormal.Checked = True
        ' Keeps only the lowest bit of the current mode flags before writing the mode back.
        flag = flag And 1
        AsiRw.SetMode(mode, flag, 0, &HFFFF, 0, 0, False)


        AsiRw.SetRFPower(False, 0)


        ' SelectNextCh turns -1 into 0, and the first DoWork call switches to 1, so the first read
        ' uses the right antenna.
        m_SelectCH = -1

        SelectNextCh()      'CH=1設定のために2度実行する
        Clear_Data()

        ' When already running, only this flag is set and the next completion applies it in
        ' AsyncRunCommand; otherwise the loop is started here.
        ProcessRestart = True       '初回はclear_dataを実行
        If ProcessEnabled = False Then
            ProcessEnabled = True
            AsyncRunCommand()
        End If

        ControlBox = False
        btnStart.Select()
    End Sub

    Private Sub timIdle_Tick(sender As Object, e As EventArgs) Handles timIdle.Tick
        ' Fires once per quiet period: it clears both UID labels and shows the Nobody image and
        ' sound.
        timIdle.Enabled = False

        m_lblUID(0).Text = ""
        m_lblUID(1).Text = ""

        picTechnolo.Image = My.Resources.Robot_Nobody
        picTechnolo.Update()

        If Not chkSound.Checked Then My.Computer.Audio.Play(My.Resources.Sound_Nobody, AudioPlayMode.Background)
    End Sub

    Private Sub chkLog_CheckedChanged(sender As Object, e As EventArgs) Handles chkLog.CheckedChanged
        lvLog_L.Visible = chkLog.Checked
        lvLog_R.Visible = chkLog.Checked
    End Sub

    Private Sub picTechnolo_DoubleClick(sender As Object, e As EventArgs) Handles picTechnolo.DoubleClick

    End Sub
End Class
