' Main form state and UI handlers for the tag anti-collision screen. The constructor copies the 16
' designer channel controls into 1-based arrays, and ctrlMUX sets how many of them (m_MaxCH) the
' other handlers loop over. The start button checks channel selection, locks the settings
' controls, and sets the reader's RF power mode through AsiRw. It raises ProcessRestart and calls
' AsyncRunCommand only while ProcessEnabled is still False; the stop button clears that flag and
' unlocks the controls again. Menu handlers drive the tag list (TagList, lvTagList, CBuff, tile
' sizing), and the hold area's grid can be saved as a tab-separated text file.
Imports System.IO
Imports AlnoNex.Asi.ASI4API

Partial Public Class demoAntiCollision
    Inherits Form

#Region "定数宣言"
    '検出表示部品の背景色
    Private UPDATE_BACKCOLOR As Color = Color.LightBlue
    Private DITECTED_BACKCOLOR As Color = Color.LimeGreen
    Private DITECTED_ERR_BACKCOLOR As Color = Color.Pink
    Private UPDATE_ERR_BACKCOLOR As Color = Color.Red
#End Region

#Region "変数宣言"

    ''' <summary>
    ''' Backs the virtual list lvTagList: ClearTagList sets VirtualListSize from its Count, and the
    ''' "clear on lost" menu item reads and writes its AutoRemove property.
    ''' </summary>
    Friend TagList As New TagItemList

    ''' <summary>
    ''' Group headers for the statistics list view: overall figures and figures from the most recent
    ''' update.
    ''' </summary>
    Private lvgGeneral As New ListViewGroup("基本統計情報")
    Private lvgLastUpdate As New ListViewGroup("最終更新情報")

    ''' <summary>
    ''' Every statistics row is an OLVListItem with a fresh placeholder model object and a fixed
    ''' caption. Rows with an empty caption, such as the time rows, sit under the date row above
    ''' them.
    ''' </summary>
    Private lviStartDate As New BrightIdeasSoftware.OLVListItem(New System.Object(), "処理開始", Nothing)
    Private lviStartTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "", Nothing)
    Private lviLastDate As New BrightIdeasSoftware.OLVListItem(New System.Object(), "最終更新", Nothing)
    Private lviLastTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "", Nothing)
    Private lviUpdateTimes As New BrightIdeasSoftware.OLVListItem(New System.Object(), "検出回数", Nothing)

    Private lviProcessTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "経過時間", Nothing)

    Private lviSumRapTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "検出時間", Nothing)
    ''' <summary>
    ''' Captions starting with full-width spaces are indented to show them as average, shortest and
    ''' longest under the total row above.
    ''' </summary>
    Private lviAvgRapTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "　　平均", Nothing)
    Private lviMinRapTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "　　最短", Nothing)
    Private lviMaxRapTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "　　最長", Nothing)
    Private lviDitectMax As New BrightIdeasSoftware.OLVListItem(New System.Object(), "最多検出数", Nothing)

    Private lviUpdateTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "検出時間", Nothing)
    ''' <summary>
    ''' The box-drawing prefixes show these three rows as stages of the detection time above: tag
    ''' detection, UID read and correction.
    ''' </summary>
    Private lviRapTime1 As New BrightIdeasSoftware.OLVListItem(New System.Object(), "├ タグ検出", Nothing)
    Private lviRapTime2 As New BrightIdeasSoftware.OLVListItem(New System.Object(), "├ UID取得", Nothing)
    Private lviRapTime3 As New BrightIdeasSoftware.OLVListItem(New System.Object(), "└ 補正処理", Nothing)

    Private lviLastUIDs As New BrightIdeasSoftware.OLVListItem(New System.Object(), "UID検出数", Nothing)
    Private lviViewUIDs As New BrightIdeasSoftware.OLVListItem(New System.Object(), "UID表示数", Nothing)
    Private lviLastStat As New BrightIdeasSoftware.OLVListItem(New System.Object(), "ステータス", Nothing)

    Private lviSumReadTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "読込時間", Nothing)
    Private lviAvgReadTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "　　平均", Nothing)
    Private lviMinReadTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "　　最短", Nothing)
    Private lviMaxReadTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "　　最長", Nothing)

    Private lviSumWriteTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "書込時間", Nothing)
    Private lviAvgWriteTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "　　平均", Nothing)
    Private lviMinWriteTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "　　最短", Nothing)
    Private lviMaxWriteTime As New BrightIdeasSoftware.OLVListItem(New System.Object(), "　　最長", Nothing)

    'ListViewの選択列
    Private m_SelectedColumn As Integer = -1

    ''' <summary>
    ''' Sized (16), so each array has 17 slots, 0 to 16. The constructor fills only 1 to 16, and
    ''' every loop in this file starts at 1, so an index always equals the channel number.
    ''' </summary>
    Private m_chkCH(16) As CheckBox
    Private m_optCH(16) As RadioButton
    Private m_lblCNT(16) As Label
    ''' <summary>
    ''' Highest usable channel; ctrlMUX sets it to 4 or 16, and the start and stop loops run from 1
    ''' to this value.
    ''' </summary>
    Private m_MaxCH As Integer = 4

    ''' <summary>
    ''' 257 by 257 bytes and 257 status bytes, since VB array bounds are inclusive.
    ''' </summary>
    Private m_BlockMemory(256, 256) As Byte
    Private m_BlockStatus(256) As Byte
    Private m_UidRejectFlg As Integer = 0

    ''' <summary>
    ''' Same 1-to-16 channel layout as the other arrays, but the constructor assigns none of its
    ''' entries.
    ''' </summary>
    Private m_gridCH(16) As DataGridView

    ''' <summary>
    ''' True while a run is active. Start calls AsyncRunCommand only when this is False, so pressing
    ''' Restart during a run does not launch a second run; stop sets it back to False.
    ''' </summary>
    Private ProcessEnabled As Boolean = False
    ''' <summary>
    ''' Set to True on every start press, including Restart.
    ''' </summary>
    Private ProcessRestart As Boolean = False
    ''' <summary>
    ''' Cleared whenever the anti-chattering level actually changes and whenever the tag list is
    ''' cleared.
    ''' </summary>
    Private CBuff As New Collection
    Private Loaded As Boolean = False

    ''' <summary>
    ''' Per-UID timing records and ZedGraph point series for the average, error, total and count
    ''' trends.
    ''' </summary>
    Private TimeOfUIDs As New List(Of TimeStat)
    Private avgTimeList As New ZedGraph.PointPairList
    Private errTimeList As New ZedGraph.PointPairList
    Private sumTimeList As New ZedGraph.PointPairList
    Private getCountList As New ZedGraph.PointPairList

#End Region

#Region "列挙型"

#End Region

    ''' <summary>
    ''' InitializeComponent has to run first, because the designer controls copied into the arrays
    ''' below do not exist until it has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Array slot n holds the control for channel n, so channel loops can index the controls
        ' directly.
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

        m_lblCNT(1) = lblCNT1
        m_lblCNT(2) = lblCNT2
        m_lblCNT(3) = lblCNT3
        m_lblCNT(4) = lblCNT4
        m_lblCNT(5) = lblCNT5
        m_lblCNT(6) = lblCNT6
        m_lblCNT(7) = lblCNT7
        m_lblCNT(8) = lblCNT8
        m_lblCNT(9) = lblCNT9
        m_lblCNT(10) = lblCNT10
        m_lblCNT(11) = lblCNT11
        m_lblCNT(12) = lblCNT12
        m_lblCNT(13) = lblCNT13
        m_lblCNT(14) = lblCNT14
        m_lblCNT(15) = lblCNT15
        m_lblCNT(16) = lblCNT16
    End Sub

    ''' <summary>
    ''' Returns unchanged while chkMUX_Enable is disabled, which is the case during a run because
    ''' start disables it. Four-way TDMA unchecks and disables channels 5 to 16; sixteen-way enables
    ''' all of them.
    ''' </summary>
    Private Sub ctrlMUX()
        If Me.chkMUX_Enable.Enabled = False Then
            Return
        End If
        If optMUX_T4.Checked Then
            'TDMA - 4
            For i As Integer = 1 To 4
            Next
            ' Channels above 4 are unchecked as well as disabled, so the start check and the run
            ' loops never see them.
            For i As Integer = 5 To 16
                m_chkCH(i).Checked = False
                m_chkCH(i).Enabled = False
                ' A selected radio button is moved to CH1 before it is disabled. For example, with
                ' optCH9 selected, switching to four-way leaves optCH1 selected.
                If m_optCH(i).Checked Then
                    m_optCH(1).Checked = True
                End If
                m_optCH(i).Enabled = False
            Next
            m_MaxCH = 4
        Else
            'TDMA - 16
            For i As Integer = 1 To 16
                m_chkCH(i).Enabled = True
                m_optCH(i).Enabled = True
            Next
            m_MaxCH = 16
        End If
    End Sub

    ''' <summary>
    ''' Both TDMA options share the same steps: apply the channel limits, then clear the held UIDs
    ''' with (True, -1, -1).
    ''' </summary>
    Private Sub optMUX_T4_Click(sender As Object, e As EventArgs) Handles optMUX_T4.Click
        ctrlMUX()
        ClearHoldUids(True, -1, -1)
    End Sub

    Private Sub optMUX_T16_Click(sender As Object, e As EventArgs) Handles optMUX_T16.Click
        ctrlMUX()
        ClearHoldUids(True, -1, -1)
    End Sub

    Private Sub chkFlowMode_CheckedChanged(sender As Object, e As EventArgs) Handles tsmFlowMode.CheckedChanged, chkFlowMode.CheckedChanged
        ' Keeps the menu item and the checkbox in step. Setting Checked to the value it already
        ' has raises no CheckedChanged, so the two handlers do not call each other endlessly.
        If sender Is tsmFlowMode Then chkFlowMode.Checked = tsmFlowMode.Checked Else tsmFlowMode.Checked = chkFlowMode.Checked
    End Sub

    Private Sub tsmBeepOnCompleted_Click(sender As Object, e As EventArgs) Handles tsmBeepOnCompleted.Click

    End Sub

    Private Sub tsmDisplayTrendOnHold_CheckedChanged(sender As Object, e As EventArgs) Handles tsmDisplayTrendOnHold.CheckedChanged
        Countrol_lblCount()

    End Sub

    '保留UID検出数表示部の表示・非表示制御 
    Private Sub Countrol_lblCount()

        ' Hides the hold-area trend panel by collapsing Panel1 when the menu item is unchecked.
        If tsmDisplayTrendOnHold.Checked = True Then
            SplitContainer3.Panel1Collapsed = False
        Else
            SplitContainer3.Panel1Collapsed = True
        End If
    End Sub


    Private Sub btnStartAntiCollision_Click(sender As Object, e As EventArgs) Handles btnStartAntiCollision.Click
        ' Does nothing when MainForm reports the reader is not ready.
        If MainForm.IsAsiRwReady = False Then
            Return
        End If
        ' Scans down from m_MaxCH for the highest checked channel. For example, with m_MaxCH = 4
        ' and only CH2 checked, buf goes 4, 3, 2 and stops at 2. If nothing is checked, buf
        ' reaches 0 and the start is refused.
        If optMUX_A.Checked Then
            Dim buf As Integer = m_MaxCH
            While buf >= 1
                If Me.m_chkCH(buf).Checked Then
                    Exit While
                End If
                buf -= 1
            End While
            If buf < 1 Then
                MsgBox("マルチプレクサを使用する場合は" + vbCr + "チャンネルは１つ以上選択して下さい。", vbExclamation)
                Return
            End If
        End If


        ' Locks the run settings; btnStopAntiCollision_Click re-enables the same set.
        numWait.Enabled = False
        numWait2.Enabled = False

        Me.chkMUX_Enable.Enabled = False
        Me.optMUX_A.Enabled = False
        Me.optMUX_M.Enabled = False

        chkInventory.Enabled = False
        chkTrigUID.Enabled = False

        ' Without multiplexing, antenna Ch1 is selected and m_SelectCH is set to match. With
        ' multiplexing, the channel checkboxes are locked and their count labels blanked, but only
        ' up to m_MaxCH.
        If chkMUX_Enable.Checked = False Then
            'CH指定モード
            AsiRw.SelectAntenna(AlnoNex.Asi.ASI4API.AntennaCh.Ch1)
            m_SelectCH = 1
        Else
            'マルチプレクシングモード
            For i As Integer = 1 To m_MaxCH
                m_chkCH(i).Enabled = False
                m_lblCNT(i).Text = ""
            Next
        End If
        btnStartAntiCollision.Enabled = False
        ' The button now reads "Restart". Because ProcessRestart is set on every press, a later
        ' press restarts the active run instead of starting another one.
        btnStartAntiCollision.Text = "Restart"
        btnStopAntiCollision.Enabled = True


        grpMemoryBlock1.Enabled = False
        numBlock.Enabled = False
        grpMemoryBlock2.Enabled = False
        numWriteBlock.Enabled = False
        grpMemoryBlock3.Enabled = False
        grpKeepUID.Enabled = False

        'データ表示対象をクリア
        m_InventoryMode = True
        ' Resets the trigger UID along with switching to inventory mode.
        m_TrigUID = 0

        'タグ強制吐き
        AsiRw.SetRFPower(False, 0)
        '※必ずコマンド実行前にSetMode→GetModeを行う
        System.Threading.Thread.Sleep(500)

        chkFlowMode.Enabled = False
        ' The current mode is read before the power mode is chosen, following the SetMode/GetMode
        ' rule in the comment above.
        AsiRw.GetMode(m_Mode, m_PowerMode, 0)
        ' Continuous RF is used when flow mode is on, or when both chkLinit and chkLinitContinue
        ' are checked; otherwise normal power is used. The matching radio button on MainForm is
        ' checked to mirror the choice.
        If tsmFlowMode.Checked = True Or (chkLinit.Checked And chkLinitContinue.Checked) Then
            MainForm.rbtnCmdSDMRFControlContinue.Checked = True
            m_PowerMode = ModeFlag.RF_CONTINUE
        Else
            MainForm.rbtnCmdSDMRFControlNormal.Checked = True
            m_PowerMode = ModeFlag.NORMAL_POWER
        End If
        ' Writes m_Mode back together with the chosen power mode.
        AsiRw.SetMode(m_Mode, m_PowerMode, 0, 65535, 0, 0, False)

        ProcessRestart = True

        ' Only the first start launches the asynchronous command loop.
        If ProcessEnabled = False Then
            ProcessEnabled = True
            AsyncRunCommand()
        End If

        btnStartAntiCollision.Select()
    End Sub

    Private Sub btnStopAntiCollision_Click(sender As Object, e As EventArgs) Handles btnStopAntiCollision.Click
        ' Clearing this flag is the only stop signal in this handler.
        ProcessEnabled = False

        ' Both run buttons are disabled here, and this handler re-enables neither of them.
        btnStartAntiCollision.Enabled = False
        btnStopAntiCollision.Enabled = False
        ' Repaints the tool strip at once so the disabled buttons show before the handler returns.
        Me.ToolStrip1.Refresh()

        numWait.Enabled = True
        numWait2.Enabled = True

        ' Re-enabling chkMUX_Enable lets ctrlMUX change the channel limits again.
        Me.chkMUX_Enable.Enabled = True
        Me.optMUX_A.Enabled = True
        Me.optMUX_M.Enabled = True

        chkFlowMode.Enabled = True
        chkInventory.Enabled = True
        ' The trigger-UID option is available only while inventory is checked.
        chkTrigUID.Enabled = chkInventory.Checked
        grpMemoryBlock1.Enabled = True
        numBlock.Enabled = True
        grpMemoryBlock2.Enabled = True
        numWriteBlock.Enabled = True
        grpMemoryBlock3.Enabled = True
        grpKeepUID.Enabled = True
        ' Only channels up to m_MaxCH are re-enabled, so in four-way mode channels 5 to 16 stay
        ' disabled.
        For i As Integer = 1 To m_MaxCH
            m_chkCH(i).Enabled = True
        Next

        btnStartAntiCollision.Select()

    End Sub

    Private Sub tsmSetup_DropDownOpening(sender As Object, e As EventArgs) Handles tsmSetup.DropDownOpening

        ' Flow mode appears in the menu only when MainForm enables it.
        tsmFlowMode.Visible = MainForm.UseFlowMode

        '検出数グラフ表示設定
        tsmTrendStrip.Visible = (Me.tcMain.SelectedTab Is Me.tpHoldUIDs)
        tsmDisplayTrendOnHold.Visible = (Me.tcMain.SelectedTab Is Me.tpHoldUIDs)

        'タグリストスタイル
        tsmUIDSplit1.Visible = (Me.tcMain.SelectedTab Is Me.tpListingUIDs)

        tsmUIDListStyle.Visible = (Me.tcMain.SelectedTab Is Me.tpListingUIDs)
        tsmUIDTileFont.Visible = (Me.tcMain.SelectedTab Is Me.tpListingUIDs)
        ' The tile font item can be used only in Tile view.
        tsmUIDTileFont.Enabled = lvTagList.View = View.Tile

        tsmUIDClearOnStart.Visible = (Me.tcMain.SelectedTab Is Me.tpListingUIDs)

        tsmUIDClearOnLost.Visible = (Me.tcMain.SelectedTab Is Me.tpListingUIDs)
        ' The check mark is refreshed from TagList.AutoRemove each time the menu opens.
        tsmUIDClearOnLost.Checked = TagList.AutoRemove

        tsmUIDSplit2.Visible = (Me.tcMain.SelectedTab Is Me.tpListingUIDs)

        tsmUIDClear.Visible = (Me.tcMain.SelectedTab Is Me.tpListingUIDs)

        tsmUIDListSave.Visible = (Me.tcMain.SelectedTab Is Me.tpListingUIDs)
        ' The load item is always hidden.
        tsmUIDListLoad.Visible = False

    End Sub


    '
    ' CBuff関連
    '

    Private Sub cmbCBuff_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Sets the anti-chattering level back to 0 without clearing CBuff.
        Stat.AntiChattalingLevel = 0
    End Sub

    '
    ' アンチチャタリングレベル
    '
    Private Sub tsmCBuffLevel_DropDownOpening(sender As Object, e As EventArgs) Handles tsmCBuffLevel.DropDownOpening
        ' Checks the item whose Tag, converted with CInt, equals the current level, so each item's
        ' Tag must hold a number.
        With DirectCast(sender, ToolStripMenuItem)
            For Each o As ToolStripMenuItem In .DropDownItems
                o.Checked = (Stat.AntiChattalingLevel = CInt(o.Tag))
            Next
        End With
    End Sub

    Private Sub tsmCBuffLevel_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsmCBuffLevel.DropDownItemClicked
        Dim buff As Integer = CInt(e.ClickedItem.Tag)
        ' CBuff is cleared only when the level actually changes; choosing the current level again
        ' keeps the buffer.
        If Stat.AntiChattalingLevel <> buff Then
            CBuff.Clear()
            Stat.AntiChattalingLevel = buff
        End If
    End Sub

    '
    ' 検出UIDリスト操作
    '
    Private Sub tsmUIDListStyle_DropDownOpening(sender As Object, e As EventArgs) Handles tsmUIDListStyle.DropDownOpening
        With DirectCast(sender, ToolStripMenuItem)
            For Each o As ToolStripMenuItem In .DropDownItems
                ' Each item's Tag holds a View value as an integer; the item matching the current
                ' view is checked.
                o.Checked = (lvTagList.View = CInt(o.Tag))
            Next
        End With
    End Sub


    Private Sub tsmUIDListStyle_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsmUIDListStyle.DropDownItemClicked
        ' The tile size is recomputed from the dialog's font before the view changes.
        SetTileBounds()
        lvTagList.View = CInt(e.ClickedItem.Tag)
    End Sub

    ''' <summary>
    ''' Empties the list, resets TagItem's serial counter to 0, shrinks the virtual list to match,
    ''' and clears CBuff too.
    ''' </summary>
    Private Sub ClearTagList()
        TagList.Clear()
        TagItem.tagSerial = 0
        lvTagList.VirtualListSize = TagList.Count
        lvTagList.BuildList()
        CBuff.Clear()
    End Sub

    Private Sub tsmUIDClear_Click(sender As Object, e As EventArgs) Handles tsmUIDClear.Click
        ClearTagList()
    End Sub

    Private Sub tsmUIDListSave_Click(sender As Object, e As EventArgs) Handles tsmUIDListSave.Click
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Writes UTF-16 text. Every header and cell is followed by a tab, so each line,
            ' headers included, ends with a trailing tab before the line break.
            Using writer As StreamWriter = New StreamWriter(SaveFileDialog1.OpenFile, System.Text.Encoding.Unicode)
                For Each ch As ColumnHeader In lvTagList.Columns
                    writer.Write(ch.Text & vbTab)
                Next
                writer.WriteLine("")
                For i As Integer = 0 To lvTagList.Items.Count - 1
                    Dim lvi As ListViewItem = lvTagList.Items(i)
                    For Each lvsi As ListViewItem.ListViewSubItem In lvi.SubItems
                        writer.Write(lvsi.Text & vbTab)
                    Next
                    writer.WriteLine("")
                Next
            End Using
        End If
    End Sub

    Private Sub tsmUIDListLoad_Click(sender As Object, e As EventArgs) Handles tsmUIDListLoad.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Using reader As StreamReader = New StreamReader(OpenFileDialog1.OpenFile)
                ClearTagList()
                Do Until reader.EndOfStream = True
                Loop
            End Using
        End If
    End Sub

    Private Sub tsmUIDClearOnLost_CheckedChanged(sender As Object, e As EventArgs) Handles tsmUIDClearOnLost.CheckedChanged
        ' The menu's check state becomes TagList's AutoRemove flag; the menu reads it back when
        ' opened.
        TagList.AutoRemove = DirectCast(sender, ToolStripMenuItem).Checked
    End Sub

    Private Sub tsmUIDTileFont_Click(sender As Object, e As EventArgs) Handles tsmUIDTileFont.Click
        TileFontDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Applying a font in the dialog resizes the tiles at once.
    ''' </summary>
    Private Sub TileFontDialog_Apply(sender As Object, e As EventArgs) Handles TileFontDialog.Apply
        SetTileBounds()
    End Sub

    ''' <summary>
    ''' Returns the character repeated 16 times; for example, 'A' gives "AAAAAAAAAAAAAAAA".
    ''' </summary>
    Private Function repString(ch As Char) As String
        repString = ""
        For i As Integer = 1 To 16 Step +1
            repString &= ch
        Next
    End Function

    ''' <summary>
    ''' Copies the dialog font and color to the renderer. It measures each hex digit repeated 16
    ''' times and keeps the widest plus 1 as w; height comes from the mixed digit string. For
    ''' example, a widest width of 120.3 gives w = 121, and a height of 18.2 gives a tile of 125 by
    ''' 23.
    ''' </summary>
    Private Sub SetTileBounds()
        TagTileRenderer.TileFont = TileFontDialog.Font
        TagTileRenderer.FontColor = TileFontDialog.Color
        Using gr As Graphics = lvTagList.CreateGraphics
            Dim w As Integer = 0
            Dim h As SizeF
            For i As Integer = 0 To 15
                Dim buf As SizeF = gr.MeasureString(repString("0123456789ABCDEF"(i)),
                                                          TagTileRenderer.TileFont,
                                                          New PointF(0, 0),
                                                          New StringFormat(StringFormatFlags.NoWrap))
                ' w is an Integer, so buf.Width + 1 is rounded when stored.
                If w < buf.Width Then
                    w = buf.Width + 1
                End If
            Next
            h = gr.MeasureString("0123456789ABCDEF", TagTileRenderer.TileFont, New PointF(0, 0), New StringFormat(StringFormatFlags.NoWrap))
            lvTagList.TileSize = New Size(w + 4, h.Height + 1 + 4)
        End Using
    End Sub

    '
    ' 保留リスト操作部
    '
    Private Sub tsmDisplayTrendOnHold_Click(sender As Object, e As EventArgs) Handles tsmDisplayTrendOnHold.Click
    End Sub

    ''' <summary>
    ''' File layout: an MPX line (0, 4 or 16), then ROW and COL lines with the grid size, then one
    ''' "column&lt;TAB&gt;UID" line per saved cell. Columns are written in order, each from the top
    ''' row down.
    ''' </summary>
    Private Sub btnSaveUID_Click(sender As Object, e As EventArgs) Handles btnSaveUID.Click

        'ホールドエリアのUIDをファイルに保存
        Dim strSAVEFILE As String = ""
        Dim FileNo As Integer = 0
        Try
            SaveFileDialog2.FileName = ""
            SaveFileDialog2.Title = "保存するファイルのファイル名を入力して下さい"
            ' [ファイルの種類]に表示される選択肢を指定する
            SaveFileDialog2.Filter = "UID保存ファイル (*.lst)|*.lst|" + _
               "テキストファイル (*.txt)|*.txt|" + _
               "すべてのファイル|*.*"
            ' 既に存在するファイル名が指定されたとき上書き確認メッセージを表示する
            SaveFileDialog2.OverwritePrompt = True

            Dim resDlg As DialogResult = SaveFileDialog2.ShowDialog()
            If resDlg = System.Windows.Forms.DialogResult.OK Then
                ' OKボタンがクリックされたとき、選択されたファイル名を取得する
                strSAVEFILE = SaveFileDialog2.FileName
            End If

            ' A cancelled dialog leaves the name empty, and nothing is written.
            If strSAVEFILE = "" Then
                Return
            End If

            ' 新しいファイルを開く
            FileNo = FreeFile()
            ' Opened through the VB file-number functions with a read/write lock, so other handles
            ' cannot open the file until FileClose.
            FileOpen(FileNo, strSAVEFILE, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite, -1)
            'データを書き込む
            Dim col As Integer
            Dim row As Integer
            Dim strData As String = ""
            ' MPX is 0 without multiplexing; otherwise it is 4 for four-way TDMA and 16 for any
            ' other choice.
            If chkMUX_Enable.Checked = True Then
                If optMUX_T4.Checked Then
                    '4分割TDMA
                    strData = "MPX" & vbTab & "4"
                Else
                    '16分割TDMA
                    strData = "MPX" & vbTab & "16"
                End If
            Else
                strData = "MPX" & vbTab & "0"
            End If
            PrintLine(FileNo, strData)
            strData = "ROW" & vbTab & gridUID.RowCount.ToString
            PrintLine(FileNo, strData)
            strData = "COL" & vbTab & gridUID.ColumnCount.ToString
            PrintLine(FileNo, strData)

            With gridUID
                For col = 0 To .ColumnCount - 1
                    For row = 0 To .RowCount - 1
                        ' A column stops at its first Nothing or blank cell, and cells below that
                        ' point are not written. For example, if column 2 has UIDs in rows 0 and 1
                        ' and row 2 is empty, two lines are written for it.
                        If .Rows(row).Cells(col).Value Is Nothing = True Then
                            Exit For
                        End If

                        Dim result As String = .Rows(row).Cells(col).Value.ToString
                        If result Is Nothing Then
                            result = ""
                        End If

                        If result.Trim = "" Then
                            Exit For
                        End If

                        strData = col.ToString & vbTab & result
                        PrintLine(FileNo, strData)
                    Next
                Next
            End With
            'ファイルを閉じる
            FileClose(FileNo)
        Catch ex As Exception
            ' FreeFile hands out numbers from 1 upward, so 0 means no file was opened yet and
            ' there is nothing to close.
            If FileNo <> 0 Then
                FileClose(FileNo)
            End If
            MsgBox("ファイルの保存に失敗しました。" + vbCr + ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub btnClearUID_Click(sender As Object, e As EventArgs) Handles btnClearUID.Click
        ' The same clear that a TDMA mode change performs.
        ClearHoldUids(True, -1, -1)
    End Sub

    Private Sub chkUnknown_CheckedChanged(sender As Object, e As EventArgs) Handles chkUnknown.CheckedChanged

        ' The counter panel follows the checkbox, and its three counters restart at "0" each time
        ' it is shown.
        tlpCounter.Visible = DirectCast(sender, CheckBox).Checked
        If tlpCounter.Visible Then
            lblReg.Text = "0"
            lblNrm.Text = "0"
            lblErr.Text = "0"
        End If
    End Sub
End Class
