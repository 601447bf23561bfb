' Implements the operator side of the repeated tag-scan screen: starting and stopping the scan
' cycle, the multiplexer channel controls, the statistics list rows, and saving and loading the
' grid of held UIDs. Starting sets ProcessEnabled and calls AsyncRunCommand, and UpdateOnCompleted
' calls AsyncRunCommand again after each pass, so scanning repeats until Stop or form closing
' clears ProcessEnabled. ctrlMUX sets m_MaxCH, which bounds every later loop over the channel
' control arrays, so it must run whenever the 4/16 choice changes. The UID file written by
' btnSaveUID_Click is the only format btnLoadUID_Click accepts.
Imports AlnoNex.Asi.ASI4API
Imports System.IO
Imports BrightIdeasSoftware
Imports System.Threading.Thread
Imports ZedGraph

Partial Public Class demoAntiCollision2
    Inherits Form

#Region "非同期実行"

    Private TagList As New TagItemList

    ''' <summary>
    ''' Predicate for list searches; it matches when the entry's UIDs equals TimeOfUIDsFindKey, so
    ''' that field must be assigned before the search runs.
    ''' </summary>
    Private Function TimeOfUIDsFind(ts As TimeStat) As Boolean
        Return ts.UIDs = TimeOfUIDsFindKey
    End Function

    ''' <summary>
    ''' Runs after each scan pass: an optional beep, then the hold grid and statistics refresh, then
    ''' the next pass is queued.
    ''' </summary>
    Private Sub UpdateOnCompleted()
        Try
            If tsmBeepOnCompleted.Checked Then
                ' Pitch 100 when at least one UID was seen and 60 when none was, so the result can
                ' be told apart by ear.
                MainForm.m_MIDI.Play(If(Stat.UidCount > 0, CByte(100), CByte(60)), 16, 0, 127)
            End If
            'バッファクリア
            UpdateHoldUids()
            StatisticsUpdate(1)
        Catch ex As Exception
        End Try
        ' Sits outside the Try, so a failing display update still queues the next pass and the
        ' cycle keeps going.
        AsyncRunCommand()
    End Sub

#End Region

#Region "タブページコントロール"

    ''' <summary>
    ''' Shows or hides a tab page; it does nothing until Loaded is set, and it selects a tab only
    ''' when it actually adds it.
    ''' </summary>
    Private Sub TabPageControl(tab As TabPage, visible As Boolean)
        If Loaded Then
            With tcMain
                If visible Then
                    If Not .TabPages.Contains(tab) Then
                        .TabPages.Add(tab)
                        .SelectedTab = tab
                    End If
                Else
                    .TabPages.Remove(tab)
                End If
            End With
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Keeps the form open while the worker runs: clearing ProcessEnabled asks the cycle to stop,
    ''' and DoEvents pumps messages so the worker's completion events can be handled and IsBusy can
    ''' turn false.
    ''' </summary>
    Private Sub demoAntiCollision2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Do While BackgroundWorker1.IsBusy
            ProcessEnabled = False
            Application.DoEvents()
        Loop
    End Sub

    Private Sub tsmStatistics_CheckedChanged(sender As Object, e As EventArgs) Handles tsmStatistics.CheckedChanged
        ' The statistics panel is collapsed exactly when the menu item is unchecked.
        scMain.Panel1Collapsed = Not DirectCast(sender, ToolStripMenuItem).Checked
    End Sub

    ''' <summary>
    ''' With the multiplexer on, the channel panel is shown and the grid selects whole columns, one
    ''' per channel; with it off, single cells are selected.
    ''' </summary>
    Private Sub chkMUX_Enable_CheckedChanged(sender As Object, e As EventArgs) Handles chkMUX_Enable.CheckedChanged
        If chkMUX_Enable.Checked Then
            SplitContainer1.Panel1Collapsed = False
            gridUID.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        Else
            SplitContainer1.Panel1Collapsed = True
            gridUID.SelectionMode = DataGridViewSelectionMode.CellSelect
        End If
        tcMain.Update()
        ' Any change of multiplexer mode empties the held UID grid, because its column layout
        ' depends on the mode.
        ClearHoldUids(False, -1, -1)
    End Sub

    '動的リスト
    Private ReadOnly lvgGeneral As New ListViewGroup("基本統計情報")
    Private ReadOnly lvgLastUpdate As New ListViewGroup("最終更新情報")

    Private ReadOnly lviStartDate As New OLVListItem(New Object, "処理開始")
    Private ReadOnly lviStartTime As New OLVListItem(New Object, "")
    Private ReadOnly lviLastDate As New OLVListItem(New Object, "最終更新")
    Private ReadOnly lviLastTime As New OLVListItem(New Object, "")
    Private ReadOnly lviUpdateTimes As New OLVListItem(New Object, "検出回数")
    Private ReadOnly lviProcessTime As New OLVListItem(New Object, "経過時間")
    Private ReadOnly lviSumRapTime As New OLVListItem(New Object, "検出時間")
    Private ReadOnly lviAvgRapTime As New OLVListItem(New Object, "　　平均")
    Private ReadOnly lviMinRapTime As New OLVListItem(New Object, "　　最短")
    Private ReadOnly lviMaxRapTime As New OLVListItem(New Object, "　　最長")
    Private ReadOnly lviDitectMax As New OLVListItem(New Object, "最多検出数")

    Private ReadOnly lviUpdateTime As New OLVListItem(New Object, "検出時間")
    Private ReadOnly lviRapTime1 As New OLVListItem(New Object, "├ タグ検出")
    Private ReadOnly lviRapTime2 As New OLVListItem(New Object, "├ UID取得")
    Private ReadOnly lviRapTime3 As New OLVListItem(New Object, "└ 補正処理")
    Private ReadOnly lviLastUIDs As New OLVListItem(New Object, "UID検出数")
    Private ReadOnly lviViewUIDs As New OLVListItem(New Object, "UID表示数")
    Private ReadOnly lviLastStat As New OLVListItem(New Object, "ステータス")

    Private ReadOnly lviSumReadTime As New OLVListItem(New Object, "読込時間")
    Private ReadOnly lviAvgReadTime As New OLVListItem(New Object, "　　平均")
    Private ReadOnly lviMinReadTime As New OLVListItem(New Object, "　　最短")
    Private ReadOnly lviMaxReadTime As New OLVListItem(New Object, "　　最長")

    Private ReadOnly lviSumWriteTime As New OLVListItem(New Object, "書込時間")
    Private ReadOnly lviAvgWriteTime As New OLVListItem(New Object, "　　平均")
    Private ReadOnly lviMinWriteTime As New OLVListItem(New Object, "　　最短")
    Private ReadOnly lviMaxWriteTime As New OLVListItem(New Object, "　　最長")

    ''' <summary>
    ''' Index of the grid column last selected, or -1 for none; ClearErrUids reads it to detect a
    ''' column that was just deselected.
    ''' </summary>
    Private m_SelectedColumn As Integer = -1
    ''' <summary>
    ''' Highest channel number in use, 4 or 16, set by ctrlMUX.
    ''' </summary>
    Private m_MaxCH As Integer = 4

    ''' <summary>
    ''' Channel control arrays sized 0..16; index 0 is never filled, so channel n is at index n.
    ''' </summary>
    Private m_chkCH() As CheckBox = New CheckBox(16) {}
    Private m_optCH() As RadioButton = New RadioButton(16) {}
    Private m_lblCNT() As System.Windows.Forms.Label = New System.Windows.Forms.Label(16) {}
    ''' <summary>
    ''' Count of right clicks on the total-count label, used by the hidden toggle in
    ''' lblTotalCount_DoubleClick.
    ''' </summary>
    Private m_UidRejectFlg As Integer = 0
    Private m_bDemoAntiCollisionStart As Boolean = False
    Private m_bInventory2WG As Boolean = False
    Private m_nBorder As Integer = 0
    Private m_UidTimer() As Long = New Long(2048) {}

    ''' <summary>
    ''' ProcessEnabled tells the running cycle to continue; it is cleared by Stop and by form
    ''' closing.
    ''' </summary>
    Private ProcessEnabled As Boolean = False, ProcessRestart As Boolean = False
    Private CBuff As New Collection
    Private Loaded As Boolean = False

    Private avgTimeList As New PointPairList,
        errTimeList As New PointPairList,
        sumTimeList As New PointPairList,
        getCountList As New PointPairList

    Private ReadOnly UPDATE_BACKCOLOR As Color = Color.LightBlue
    Private ReadOnly DITECTED_BACKCOLOR As Color = Color.LimeGreen
    Private ReadOnly DITECTED_ERR_BACKCOLOR As Color = Color.Pink
    Private ReadOnly UPDATE_ERR_BACKCOLOR As Color = Color.Red

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' chkCH,optCH,lblCNTコントロール配列を初期化します
        For i As Integer = 1 To 16
            ' Controls.Find searches nested containers; each of chkCH1..chkCH16, optCH1..optCH16
            ' and lblCNT1..lblCNT16 must exist, or taking element 0 of an empty result throws.
            m_chkCH(i) = Controls.Find(String.Format("chkCH{0}", i), True)(0)
        Next
        For i As Integer = 1 To 16
            m_optCH(i) = Controls.Find(String.Format("optCH{0}", i), True)(0)
        Next

        For i As Integer = 1 To 16
            m_lblCNT(i) = Controls.Find(String.Format("lblCNT{0}", i), True)(0)
        Next

    End Sub

    ''' <summary>
    ''' Applies the 4/16 channel choice; it does nothing while chkMUX_Enable is disabled, which is
    ''' the case while scanning runs.
    ''' </summary>
    Private Sub ctrlMUX()
        If chkMUX_Enable.Enabled Then
            If optMUX_T4.Checked Then
                For i As Integer = 1 To 4
                Next
                ' In 4-channel mode channels 5..16 are unchecked and locked, and a selected radio
                ' among them moves to channel 1 so a valid channel stays selected.
                For i As Integer = 5 To 16
                    m_chkCH(i).Checked = False
                    m_chkCH(i).Enabled = False
                    If m_optCH(i).Checked = True Then m_optCH(1).Checked = True
                    m_optCH(i).Enabled = False
                Next
                m_MaxCH = 4
            Else
                For i As Integer = 1 To 16
                    m_chkCH(i).Enabled = True
                    m_optCH(i).Enabled = True
                Next
                m_MaxCH = 16
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both mode options call ctrlMUX and empty the grid, so m_MaxCH and the column layout change
    ''' together.
    ''' </summary>
    Private Sub optMUX_T4_Click(sender As Object, e As EventArgs) Handles optMUX_T4.Click
        ctrlMUX()
        ClearHoldUids(True, -1, -1)
    End Sub

    Private Sub optMUX_T16_Click(sender As Object, e As EventArgs) Handles optMUX_T16.Click
        ctrlMUX()
        ClearHoldUids(True, -1, -1)
    End Sub

    ''' <summary>
    ''' These two handlers mirror each other; setting Checked to the value it already has raises no
    ''' CheckedChanged, so the exchange stops after one round.
    ''' </summary>
    Private Sub chkFlowMode_CheckedChanged(sender As Object, e As EventArgs) Handles chkFlowMode.CheckedChanged
        tsmFlowMode.Checked = chkFlowMode.Checked
    End Sub

    Private Sub tsmFlowMode_CheckedChanged(sender As Object, e As EventArgs) Handles tsmFlowMode.CheckedChanged
        chkFlowMode.Checked = tsmFlowMode.Checked
    End Sub

    Private Sub tsmDisplayTrendOnHold_CheckedChanged(sender As Object, e As EventArgs) Handles tsmDisplayTrendOnHold.CheckedChanged
        Countrol_lblCount()
    End Sub

    Private Sub Countrol_lblCount()
        If tsmDisplayTrendOnHold.Checked Then
            SplitContainer3.Panel1Collapsed = False
        Else
            SplitContainer3.Panel1Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' Start does nothing when the reader is not ready, and in one multiplexer mode it refuses to
    ''' start unless a channel is checked.
    ''' </summary>
    Private Sub btnStartAntiCollision_Click(sender As Object, e As EventArgs) Handles btnStartAntiCollision.Click

        If Not MainForm.IsAsiRwReady Then Return

        If optMUX_A.Checked Then
            Dim usech As Integer = m_MaxCH
            ' Scans downward from m_MaxCH and stops at the first checked channel; for example,
            ' with m_MaxCH 4 and only channel 2 checked, usech goes 4, 3, 2 and exits at 2; it
            ' reaches 0 only when none is checked.
            Do While usech >= 1
                If m_chkCH(usech).Checked Then Exit Do
                usech -= 1
            Loop
            If usech < 1 Then
                MsgBox("マルチプレクサを使用する場合は" & vbCr _
                    & "チャンネルは１つ以上選択して下さい。", MsgBoxStyle.Exclamation)
                Return
            End If
        End If

        chkMUX_Enable.Enabled = False
        optMUX_A.Enabled = False
        optMUX_M.Enabled = False
        chkInventory.Enabled = False
        chkTrigUID.Enabled = False
        ' Without the multiplexer the reader is fixed on antenna 1; with it, the checked channels
        ' are locked and their counters cleared for the new run.
        If Not chkMUX_Enable.Checked Then
            AsiRw.SelectAntenna(AntennaCh.Ch1)
            m_SelectCH = 1
        Else
            For i As Integer = 1 To m_MaxCH
                m_chkCH(i).Enabled = False
                m_lblCNT(i).Text = ""
            Next
        End If
        btnStartAntiCollision.Enabled = False
        btnStopAntiCollision.Enabled = True
        grpKeepUID.Enabled = False

        m_InventoryMode = True
        m_TrigUID = 0

        ' RF is switched off and given 500 ms before the mode is read and rewritten.
        AsiRw.SetRFPower(False, 0)
        Sleep(500)

        chkFlowMode.Enabled = False
        cbWG.Enabled = False

        ' GetMode fills m_Mode and m_PowerMode; m_Mode is kept as read, while the power mode is
        ' replaced by the flow-mode choice before SetMode writes both back.
        AsiRw.GetMode(m_Mode, m_PowerMode, 0)

        If tsmFlowMode.Checked Then
            MainForm.rbtnCmdSDMRFControlContinue.Checked = True
            m_PowerMode = ModeFlag.RF_CONTINUE
        Else
            MainForm.rbtnCmdSDMRFControlNormal.Checked = True
            m_PowerMode = ModeFlag.NORMAL_POWER
        End If

        AsiRw.SetMode(m_Mode, m_PowerMode, 0, &HFFFF, 0, 0, False)

        m_bInventory2WG = cbWG.Checked

        lblUsedFlowMode.Visible = tsmFlowMode.Checked

        ' ProcessRestart is set on every start, but AsyncRunCommand is called only when the cycle
        ' is not already enabled, so a second loop is never started.
        ProcessRestart = True
        If Not ProcessEnabled Then
            ProcessEnabled = True
            AsyncRunCommand()
        End If

        btnStartAntiCollision.Select()

        ' In WG mode the hold timer runs only between Start and Stop.
        If m_bInventory2WG = True Then
            m_bDemoAntiCollisionStart = True
            timHold.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Stop only clears ProcessEnabled; the pass in progress ends on its own, and both buttons stay
    ''' disabled here.
    ''' </summary>
    Private Sub btnStopAntiCollision_Click(sender As Object, e As EventArgs) Handles btnStopAntiCollision.Click

        If m_bInventory2WG = True Then
            m_bDemoAntiCollisionStart = False
            timHold.Enabled = False
        End If
        ProcessEnabled = False

        btnStartAntiCollision.Enabled = False
        btnStopAntiCollision.Enabled = False
        ToolStrip1.Refresh()

        lblUsedFlowMode.Visible = False

        chkMUX_Enable.Enabled = True
        optMUX_A.Enabled = True
        optMUX_M.Enabled = True
        chkFlowMode.Enabled = True
        cbWG.Enabled = True
        chkInventory.Enabled = True
        chkTrigUID.Enabled = chkInventory.Checked
        grpKeepUID.Enabled = True

        ' Unlocks only channels up to m_MaxCH, matching what Start locked.
        For i As Integer = 1 To m_MaxCH
            m_chkCH(i).Enabled = True
        Next

        btnStartAntiCollision.Select()

    End Sub

    ''' <summary>
    ''' The trend menu items are shown only while the held UID tab is on top, and the list-load item
    ''' is always hidden.
    ''' </summary>
    Private Sub tsmSetup_DropDownOpening(sender As Object, e As EventArgs) Handles tsmSetup.DropDownOpening
        tsmFlowMode.Visible = MainForm.UseFlowMode
        tsmTrendStrip.Visible = tcMain.SelectedTab Is tpHoldUIDs
        tsmDisplayTrendOnHold.Visible = tcMain.SelectedTab Is tpHoldUIDs
        tsmUIDListLoad.Visible = False
    End Sub

#Region "Class内PropertyGrid"

    Private Sub cmbCBuff_SelectedIndexChanged(sender As Object, e As EventArgs)
        Stat.AntiChattalingLevel = 0
    End Sub

    Private Sub tsmCBuffLevel_DropDownOpening(sender As Object, e As EventArgs) Handles tsmCBuffLevel.DropDownOpening
        With DirectCast(sender, ToolStripMenuItem)
            For Each tsmi As ToolStripMenuItem In .DropDownItems
                ' Checks only the item whose Tag equals the current level, so the menu works like
                ' a radio group.
                tsmi.Checked = Stat.AntiChattalingLevel = CType(tsmi.Tag, Integer)
            Next
        End With
    End Sub

    Private Sub tsmCBuffLevel_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsmCBuffLevel.DropDownItemClicked
        Dim nLevel As Integer = CInt(e.ClickedItem.Tag)
        ' The buffer is cleared only on a real level change, so entries kept under one level are
        ' never used under another.
        If Stat.AntiChattalingLevel <> nLevel Then
            CBuff.Clear()
            Stat.AntiChattalingLevel = nLevel
        End If
    End Sub

    ''' <summary>
    ''' Also resets the shared tagSerial counter, so tags added after a clear are numbered from zero
    ''' again.
    ''' </summary>
    Private Sub ClearTagList()
        TagList.Clear()
        TagItem.tagSerial = 0
        CBuff.Clear()
    End Sub

    Private Sub tsmUIDClear_Click(sender As Object, e As EventArgs) Handles tsmUIDClear.Click
        ClearTagList()
    End Sub

    Private Sub tsmUIDListLoad_Click(sender As Object, e As EventArgs) Handles tsmUIDListLoad.Click
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Using srs As New StreamReader(OpenFileDialog1.OpenFile)
                ClearTagList()

                Do
                    srs.ReadLine()
                Loop Until srs.EndOfStream
            End Using
        End If
    End Sub

    Private Sub tsmUIDClearOnLost_CheckedChanged(sender As Object, e As EventArgs) Handles tsmUIDClearOnLost.CheckedChanged
        TagList.AutoRemove = DirectCast(sender, ToolStripMenuItem).Checked
    End Sub

    Private Sub tsmUIDTileFont_Click(sender As Object, e As EventArgs) Handles tsmUIDTileFont.Click
        TileFontDialog.ShowDialog()
    End Sub

#End Region

#Region "保留UID"

    ''' <summary>
    ''' Returns the character repeated 16 times; repString("0"c) gives "0000000000000000".
    ''' </summary>
    Private Function repString(ch As Char) As String
        Dim rst As String = ""
        For i As Integer = 1 To 16
            rst &= ch
        Next
        Return rst
    End Function

    Private Sub tsmDisplayTrendOnHold_Click(sender As Object, e As EventArgs) Handles tsmDisplayTrendOnHold.Click

    End Sub

    ''' <summary>
    ''' Writes a tab-separated file: a line "MPX" with 0, 4 or 16, then "ROW" and "COL" lines with
    ''' the grid size, then one line per UID giving its column index and text.
    ''' </summary>
    Private Sub btnSaveUID_Click(sender As Object, e As EventArgs) Handles btnSaveUID.Click
        Dim fpath As String = ""
        Try
            SaveFileDialog2.FileName = ""
            SaveFileDialog2.Title = "保存するファイルのファイル名を入力して下さい"
            SaveFileDialog2.Filter = "UID保存ファイル (*.lst)|*.lst|テキストファイル (*.txt)|*.txt|すべてのファイル|*.*"
            SaveFileDialog2.OverwritePrompt = True
            If SaveFileDialog2.ShowDialog = DialogResult.OK Then
                fpath = SaveFileDialog2.FileName
            End If
            If fpath = "" Then Return
            Dim fno As Integer = FreeFile()
            ' OpenShare.LockReadWrite keeps other processes from reading or writing the file while
            ' it is open.
            FileOpen(fno, fpath, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
            Dim cms As String
            If chkMUX_Enable.Checked Then
                If optMUX_T4.Checked Then
                    cms = "MPX" & vbTab & "4"
                Else
                    cms = "MPX" & vbTab & "16"
                End If
            Else
                cms = "MPX" & vbTab & "0"
            End If
            PrintLine(fno, cms)

            cms = "ROW" & vbTab & gridUID.RowCount.ToString()
            PrintLine(fno, cms)

            cms = "COL" & vbTab & gridUID.ColumnCount.ToString()
            PrintLine(fno, cms)

            With gridUID
                Dim chNo As Integer
                Dim rwNo As Integer
                Dim tagUID As String

                ' Goes column by column and stops each column at the first empty or blank cell, so
                ' UIDs below a gap are not written.
                For chNo = 0 To .ColumnCount - 1
                    For rwNo = 0 To .RowCount - 1
                        If .Rows(rwNo).Cells(chNo).Value Is Nothing Then Exit For
                        tagUID = If(.Rows(rwNo).Cells(chNo).Value.ToString(), "")
                        If tagUID.Trim = "" Then Exit For
                        cms = chNo.ToString & vbTab & tagUID
                        PrintLine(fno, cms)
                    Next
                Next
            End With
            FileClose(fno)
        Catch ex As Exception
            MsgBox("ファイルの保存に失敗しました" & vbCr & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the format btnSaveUID_Click writes; the three header lines must all be valid before
    ''' the grid is touched, otherwise the file is rejected and the grid is left as it was.
    ''' </summary>
    Private Sub btnLoadUID_Click(sender As Object, e As EventArgs) Handles btnLoadUID.Click
        Dim fpath As String = ""
        Dim tabs() As String
        Dim fno As Integer = -1
        Dim chNo As Integer = 0
        Dim rwNo As Integer = 0
        Dim condSqz As Boolean = False
        Dim iRowCnt As Integer = -1
        Dim iColCnt As Integer = -1
        Try
            OpenFileDialog2.FileName = ""
            OpenFileDialog2.Title = "UID保存ファイルを選択して下さい"
            OpenFileDialog2.Filter = "UID保存ファイル (*.lst)|*.lst|テキストファイル (*.txt)|*.txt|すべてのファイル|*.*"
            OpenFileDialog2.CheckFileExists = True
            If OpenFileDialog2.ShowDialog = DialogResult.OK Then
                fpath = OpenFileDialog2.FileName
            End If
            If fpath = "" Then Return
            fno = FreeFile()
            FileOpen(fno, fpath, OpenMode.Input)
            tabs = LineInput(fno).Split(vbTab)
            ' And binds tighter than OrElse, so the last part is true only when the value is none
            ' of 0, 4 or 16.
            If tabs.Length < 2 OrElse tabs(0) <> "MPX" OrElse tabs(1) <> "0" And tabs(1) <> "4" And tabs(1) <> "16" Then
                condSqz = True
            Else
                ' Setting Checked in code raises CheckedChanged but not Click, so ctrlMUX is
                ' called directly here.
                If tabs(1) = "0" Then
                    ' Setting chkMUX_Enable.Checked raises its CheckedChanged handler, which also
                    ' empties the grid.
                    chkMUX_Enable.Checked = False
                Else
                    chkMUX_Enable.Checked = True
                    If tabs(1) = "4" Then
                        optMUX_T4.Checked = True
                    Else
                        optMUX_T16.Checked = True
                    End If
                    ctrlMUX()
                End If
                tabs = LineInput(fno).Split(vbTab)
                If tabs.Length < 2 OrElse tabs(0) <> "ROW" OrElse Not IsNumeric(tabs(1)) Then
                    condSqz = True
                Else
                    ' Val returns a Double that is converted to Integer; a header such as
                    ' "ROW<tab>20" gives 20.
                    iRowCnt = Val(tabs(1))
                    tabs = LineInput(fno).Split(vbTab)
                    If tabs.Length < 2 OrElse tabs(0) <> "COL" OrElse Not IsNumeric(tabs(1)) Then
                        condSqz = True
                    Else
                        iColCnt = Val(tabs(1))
                    End If
                End If
            End If
            If condSqz Then
                MsgBox("ファイルフォーマットが不正なため、読み込めません", MsgBoxStyle.Exclamation)
                FileClose(fno)
                Return
            End If
            ' The grid is rebuilt from the file's row and column counts before any UID is placed.
            ClearHoldUids(True, iRowCnt, iColCnt)

            With gridUID
                .SuspendLayout()
                While EOF(fno) = False And condSqz = False
                    tabs = LineInput(fno).Split(vbTab)
                    If tabs.Length >= 2 AndAlso IsNumeric(tabs(0)) Then
                        ' A new column index restarts rows at 0; the first lines for column 0 skip
                        ' this block because chNo starts at 0.
                        If chNo <> Val(tabs(0)) Then
                            chNo = CInt(Val(tabs(0)))
                            rwNo = 0
                            ' A column beyond the grid stops the load in multiplexer mode, since
                            ' channels are fixed; otherwise the column is added and headed with
                            ' its first row number, for example chNo 2 with m_HoldUidRows 20 gives
                            ' "40".
                            If chNo >= .ColumnCount Then
                                If chkMUX_Enable.Checked Then
                                    MsgBox("マルチプレクサのCH数を超えています", MsgBoxStyle.Exclamation)
                                    condSqz = True
                                    ' condSqz is now True, so the While test fails and the loop
                                    ' ends.
                                    Continue While
                                Else
                                    .Columns.Add("Column" & (chNo + 1).ToString, "")
                                    .Columns(chNo).HeaderText = (chNo * m_HoldUidRows).ToString
                                End If
                            End If
                            If chkMUX_Enable.Checked Then
                                .Columns(chNo).HeaderText = "CH" & (chNo + 1).ToString
                            Else
                                .Columns(chNo).HeaderText = (chNo * m_HoldUidRows).ToString
                            End If
                        End If
                        ' Rows are added five at a time; the last new row is headed with the row
                        ' count when that count is a multiple of 10, else "+". For example,
                        ' RowCount 25 and rwNo 25 insert rows 25..29, giving 30 rows, so row 29 is
                        ' headed "30".
                        If rwNo >= .RowCount Then
                            .RowsDefaultCellStyle.BackColor = Color.Gray
                            .RowsDefaultCellStyle.ForeColor = Color.Black
                            .Rows.Insert(rwNo, 5)
                            If .RowCount Mod 10 = 0 Then
                                .Rows(rwNo + 4).HeaderCell.Value = (rwNo + 5).ToString
                            Else
                                .Rows(rwNo + 4).HeaderCell.Value = "+"
                            End If
                        End If
                        .Rows(rwNo).Cells(chNo).Style.ForeColor = Color.Black
                        .Rows(rwNo).Cells(chNo).Style.BackColor = Color.Gray
                        .Rows(rwNo).Cells(chNo).Value = tabs(1)
                        ' Loaded UIDs are shown in gray and tagged "1", which marks them apart
                        ' from UIDs found by scanning.
                        .Rows(rwNo).Cells(chNo).Tag = "1"
                        rwNo += 1
                    End If
                End While
                .ResumeLayout()
                ' Switches to holding so the loaded list is kept rather than replaced.
                optKeepUID.Checked = True
            End With
            FileClose(fno)
        Catch ex As Exception
            ' Undoes SuspendLayout and closes the file if it was opened, so a failed load leaves
            ' neither behind.
            gridUID.ResumeLayout()
            If fno <> -1 Then FileClose(fno)
            MsgBox("ファイルの読み込みに失敗しました" & vbCr & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub lblTotalCount_DoubleClick(sender As Object, e As EventArgs) Handles lblTotalCount.DoubleClick
        ' Hidden toggle: double-clicking shows the reject option only after exactly three right
        ' clicks since the last reset; every double-click that does not hide it resets the count
        ' to zero.
        If chkRejectErrUID.Visible Then
            chkRejectErrUID.Visible = False
        Else
            If m_UidRejectFlg = 3 Then
                chkRejectErrUID.Visible = True
            End If
            m_UidRejectFlg = 0
        End If
    End Sub

    Private Sub lblTotalCount_MouseClick(sender As Object, e As MouseEventArgs) Handles lblTotalCount.MouseClick
        If e.Button = MouseButtons.Right Then
            m_UidRejectFlg += 1
        End If
    End Sub

    Private Sub chkInventory_CheckedChanged(sender As Object, e As EventArgs) Handles chkInventory.CheckedChanged
        ' The trigger UID and wait options apply only in inventory mode.
        chkTrigUID.Enabled = chkInventory.Checked
        numWait3.Enabled = chkInventory.Checked
    End Sub

    Private Sub optKeepUID_CheckedChanged(sender As Object, e As EventArgs) Handles optKeepUID.CheckedChanged
        chkUnknown.Enabled = optKeepUID.Checked
    End Sub

    Private Sub gridUID_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridUID.CellContentClick

    End Sub

    ''' <summary>
    ''' On selecting a column, the error marks are redrawn for it and its index is stored; on
    ''' deselecting, they are cleared and the index returns to -1.
    ''' </summary>
    Private Sub gridUID_SelectionChanged(sender As Object, e As EventArgs) Handles gridUID.SelectionChanged
        If gridUID.SelectedColumns.Count > 0 Then
            ClearErrUids(True)
            CheckErrUids(True)
            m_SelectedColumn = gridUID.SelectedColumns(0).Index
        Else
            If m_SelectedColumn <> -1 Then
                ' m_SelectedColumn still holds the old index here, which lets ClearErrUids get
                ' past its guard after the grid has lost its column selection.
                ClearErrUids(True)
                m_SelectedColumn = -1
            End If
        End If
    End Sub

    Private Sub ClearErrUids(bCtlSuspend As Boolean)
        ' This returns unless a column is selected or was just deselected, chkUnknown is checked
        ' and the list is being held.
        If (gridUID.SelectedColumns.Count < 1 And m_SelectedColumn = -1) OrElse Not chkUnknown.Checked Or Not optKeepUID.Checked Then Return
        Dim i As Integer, j As Integer
        With gridUID
            If bCtlSuspend Then .SuspendLayout()
            ' Resets each filled cell's back color to its selection color; each column stops at
            ' its first empty cell, as in the save format.
            For i = 0 To .Columns.Count - 1
                For j = 0 To .Rows.Count - 1
                    If .Rows(j).Cells(i).Value Is Nothing Then Exit For
                    .Rows(j).Cells(i).Style.BackColor = .Rows(j).Cells(i).Style.SelectionBackColor
                Next
            Next
            If bCtlSuspend Then .ResumeLayout()
        End With
    End Sub

#End Region

End Class
