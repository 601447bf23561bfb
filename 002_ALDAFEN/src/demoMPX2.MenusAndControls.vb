' Runs a multi-channel tag-reader demo form: menu and button handlers that pick a multiplexer
' layout, start and stop a background read process, choose how the tag list is shown, and save
' lists to files. ctrlMUX sets the layout, and m_MaxCH then bounds every per-channel loop in the
' start, stop and selection code. The start handler locks the settings controls, configures the
' reader through AsiRw, and launches AsyncRunCommand once per ProcessEnabled cycle. The stop
' handler clears ProcessEnabled and unlocks the same controls. The tile size of the tag list view
' is measured from the chosen font in SetTileBounds, both when the font is applied and when the
' view style changes.
Imports AlnoNex.Asi
Imports AlnoNex.Asi.ASI4API
Imports ZedGraph
Imports System.Collections.Generic
Imports AlnoNex.Math
Imports AlnoNex.Common
Imports AlnoNex.Common.Logging
Imports BrightIdeasSoftware

Partial Public Class demoMPX2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backing store for lvTagList; ClearTagList and the "clear on lost" menu item act on it
    ''' through Clear and AutoRemove.
    ''' </summary>
    Private ReadOnly Property TagList As TagItemList = New TagItemList

    ''' <summary>
    ''' Two list view groups for the statistics list, each captioned with its Japanese title text.
    ''' </summary>
    Dim lvgGeneral As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("基本統計情報")
    Dim lvgLastUpdate As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("最終更新情報")

    ''' <summary>
    ''' Fixed rows for the statistics list, each created with a placeholder model object and a
    ''' Japanese caption; rows with an empty caption hold the time part that goes with the date row
    ''' above them.
    ''' </summary>
    Dim lviStartDate As OLVListItem = New OLVListItem(New Object, "処理開始", Nothing)
    Dim lviStartTime As OLVListItem = New OLVListItem(New Object, "", Nothing)
    Dim lviLastDate As OLVListItem = New OLVListItem(New Object, "最終更新", Nothing)
    Dim lviLastTime As OLVListItem = New OLVListItem(New Object, "", Nothing)
    Dim lviUpdateTimes As OLVListItem = New OLVListItem(New Object, "検出回数", Nothing)
    Dim lviProcessTime As OLVListItem = New OLVListItem(New Object, "経過時間", Nothing)
    Dim lviSumRapTime As OLVListItem = New OLVListItem(New Object, "検出時間", Nothing)
    Dim lviAvgRapTime As OLVListItem = New OLVListItem(New Object, "　　平均", Nothing)
    Dim lviMinRapTime As OLVListItem = New OLVListItem(New Object, "　　最短", Nothing)
    Dim lviMaxRapTime As OLVListItem = New OLVListItem(New Object, "　　最長", Nothing)
    Dim lviDitectMax As OLVListItem = New OLVListItem(New Object, "最多検出数", Nothing)
    Dim lviUpdateTime As OLVListItem = New OLVListItem(New Object, "検出時間", Nothing)
    Dim lviRapTime1 As OLVListItem = New OLVListItem(New Object, "  タグ検出", Nothing)
    Dim lviLastUIDs As OLVListItem = New OLVListItem(New Object, "UID検出数", Nothing)
    Dim lviViewUIDs As OLVListItem = New OLVListItem(New Object, "UID表示数", Nothing)

    ''' <summary>
    ''' Status and read/write timing rows, each with its own average, shortest and longest row.
    ''' </summary>
    Dim lviLastStat As OLVListItem = New OLVListItem(New Object, "ステータス", Nothing)
    Dim lviSumReadTime As OLVListItem = New OLVListItem(New Object, "読込時間", Nothing)
    Dim lviAvgReadTime As OLVListItem = New OLVListItem(New Object, "　　平均", Nothing)
    Dim lviMinReadTime As OLVListItem = New OLVListItem(New Object, "　　最短", Nothing)
    Dim lviMaxReadTime As OLVListItem = New OLVListItem(New Object, "　　最長", Nothing)
    Dim lviSumWriteTime As OLVListItem = New OLVListItem(New Object, "書込時間", Nothing)
    Dim lviAvgWriteTime As OLVListItem = New OLVListItem(New Object, "　　平均", Nothing)
    Dim lviMinWriteTime As OLVListItem = New OLVListItem(New Object, "　　最短", Nothing)
    Dim lviMaxWriteTime As OLVListItem = New OLVListItem(New Object, "　　最長", Nothing)

    ''' <summary>
    ''' Starts at -1.
    ''' </summary>
    Dim m_SelectedColumn As Integer = -1

    ''' <summary>
    ''' Highest channel number in use, either 4 or 16, set by ctrlMUX; loops over channels run from
    ''' 1 to this value.
    ''' </summary>
    Dim m_MaxCH As Integer = 4
    ''' <summary>
    ''' Upper bound 16 gives indices 0..16; channels are 1-based, so index 0 is never filled by the
    ''' constructor.
    ''' </summary>
    Dim m_chkCH() As CheckBox = New CheckBox(16) {}
    Dim m_optCH() As RadioButton = New RadioButton(16) {}
    Dim m_lblCNT() As System.Windows.Forms.Label = New System.Windows.Forms.Label(16) {}
    ''' <summary>
    ''' Declared bounds of 256 give 257 elements per dimension in VB.
    ''' </summary>
    Dim m_BlockMemory(256, 256) As Byte
    Dim m_BlockStatus(256) As Byte
    Dim m_UidRejectFlg As Integer = 0
    Dim m_gridCH() As DataGridView = New DataGridView(16) {}
    ''' <summary>
    ''' ProcessEnabled is True while the background process should keep running; ProcessRestart is
    ''' raised on every Start click.
    ''' </summary>
    Dim ProcessEnabled As Boolean = False
    Dim ProcessRestart As Boolean = False
    Dim CBuff As Collection = New Collection
    Dim Loaded As Boolean = False
    ''' <summary>
    ''' ZedGraph point lists used as chart series for the timing data.
    ''' </summary>
    Dim TimeOfUIDs As List(Of TimeStat) = New List(Of TimeStat)
    Dim avgTimeList As PointPairList = New PointPairList
    Dim errTimeList As PointPairList = New PointPairList
    Dim sumTimeList As PointPairList = New PointPairList
    Dim getCountList As PointPairList = New PointPairList

    ''' <summary>
    ''' Applies the chosen multiplexer layout to the channel controls and sets m_MaxCH; a disabled
    ''' chkMUX_Enable, as during a run, makes this a no-op.
    ''' </summary>
    Private Sub ctrlMUX()
        If Not chkMUX_Enable.Enabled Then Exit Sub

        Dim ch As Integer
        If optMUX_T4.Checked Then
            '''''' 4 マルチプレクサ使用
            For ch = 1 To 4
            Next
            ' Channels 5 to 16 are unchecked and disabled; if the selected channel radio is among
            ' them, the selection moves to channel 1 so a usable channel stays selected.
            For ch = 5 To 16
                m_chkCH(ch).Checked = False
                m_chkCH(ch).Enabled = False
                If m_optCH(ch).Checked Then
                    m_optCH(1).Checked = True
                End If
                m_optCH(ch).Enabled = False
            Next
            ' With 4 channels in use, loops that run up to m_MaxCH skip the controls disabled
            ' above.
            m_MaxCH = 4
        ElseIf optMUX_T16.Checked Then
            '''''' 16 マルチプレクサ使用
            For ch = 1 To 16
                ' The 16-channel layout enables every channel control but leaves its checked state
                ' unchanged.
                m_chkCH(ch).Enabled = True
                m_optCH(ch).Enabled = True
            Next
            m_MaxCH = 16
        Else
            '''''' 4 マルチプレクサ使用
            For ch = 1 To 4
            Next
            ' Reached by the AMI2010 and IOL2100 options, which get the same 4-channel limits as
            ' optMUX_T4.
            For ch = 5 To 16
                m_chkCH(ch).Checked = False
                m_chkCH(ch).Enabled = False
                If m_optCH(ch).Checked Then
                    m_optCH(1).Checked = True
                End If
                m_optCH(ch).Enabled = False
            Next
            m_MaxCH = 4
        End If
    End Sub
    ''' <summary>
    ''' Each layout change resets the channel controls and then clears the held UIDs with the same
    ''' arguments the Clear button uses.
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
    ''' One handler serves both 4-channel device options.
    ''' </summary>
    Private Sub optMUX_AMI2010_T4_Click(sender As Object, e As EventArgs) Handles optMUX_AMI2010_T4.Click, optMUX_IOL2100_T4.Click
        ctrlMUX()
        ClearHoldUids(True, -1, -1)
    End Sub

    ''' <summary>
    ''' Background colours for cells that were updated, were detected, or were in error.
    ''' </summary>
    Private UPDATE_BACKCOLOR As Color = Color.LightBlue
    Private DITECTED_BACKCOLOR As Color = Color.LimeGreen
    Private DITECTED_ERR_BACKCOLOR As Color = Color.Pink
    Private UPDATE_ERR_BACKCOLOR As Color = Color.Red

    ''' <summary>
    ''' Collects the designer controls into the 1-based channel arrays so code can reach channel n
    ''' as m_chkCH(n), m_optCH(n) and m_lblCNT(n).
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        m_chkCH(1) = Me.chkCH1
        m_chkCH(2) = Me.chkCH2
        m_chkCH(3) = Me.chkCH3
        m_chkCH(4) = Me.chkCH4

        m_chkCH(5) = Me.chkCH5
        m_chkCH(6) = Me.chkCH6
        m_chkCH(7) = Me.chkCH7
        m_chkCH(8) = Me.chkCH8

        m_chkCH(9) = Me.chkCH9
        m_chkCH(10) = Me.chkCH10
        m_chkCH(11) = Me.chkCH11
        m_chkCH(12) = Me.chkCH12

        m_chkCH(13) = Me.chkCH13
        m_chkCH(14) = Me.chkCH14
        m_chkCH(15) = Me.chkCH15
        m_chkCH(16) = Me.chkCH16

        m_optCH(1) = Me.optCH1
        m_optCH(2) = Me.optCH2
        m_optCH(3) = Me.optCH3
        m_optCH(4) = Me.optCH4

        m_optCH(5) = Me.optCH5
        m_optCH(6) = Me.optCH6
        m_optCH(7) = Me.optCH7
        m_optCH(8) = Me.optCH8

        m_optCH(9) = Me.optCH9
        m_optCH(10) = Me.optCH10
        m_optCH(11) = Me.optCH11
        m_optCH(12) = Me.optCH12

        m_optCH(13) = Me.optCH13
        m_optCH(14) = Me.optCH14
        m_optCH(15) = Me.optCH15
        m_optCH(16) = Me.optCH16

        m_lblCNT(1) = Me.lblCNT1
        m_lblCNT(2) = Me.lblCNT2
        m_lblCNT(3) = Me.lblCNT3
        m_lblCNT(4) = Me.lblCNT4

        m_lblCNT(5) = Me.lblCNT5
        m_lblCNT(6) = Me.lblCNT6
        m_lblCNT(7) = Me.lblCNT7
        m_lblCNT(8) = Me.lblCNT8

        m_lblCNT(9) = Me.lblCNT9
        m_lblCNT(10) = Me.lblCNT10
        m_lblCNT(11) = Me.lblCNT11
        m_lblCNT(12) = Me.lblCNT12

        m_lblCNT(13) = Me.lblCNT13
        m_lblCNT(14) = Me.lblCNT14
        m_lblCNT(15) = Me.lblCNT15
        m_lblCNT(16) = Me.lblCNT16

    End Sub
    ''' <summary>
    ''' Keeps the checkbox and the menu item in step; assigning the other control raises this
    ''' handler once more, but that pass writes an equal value, so the change event does not fire
    ''' again.
    ''' </summary>
    Private Sub chkFlowMode_CheckedChanged(sender As Object, e As EventArgs) Handles chkFlowMode.CheckedChanged, tsmFlowMode.CheckedChanged
        If sender Is tsmFlowMode Then chkFlowMode.Checked = tsmFlowMode.Checked Else tsmFlowMode.Checked = chkFlowMode.Checked
    End Sub
    Private Sub tsmBeepOnCompleted_Click(sender As Object, e As EventArgs) Handles tsmBeepOnCompleted.Click

    End Sub
    ''' <summary>
    ''' Shows or hides the trend panel as the menu check changes.
    ''' </summary>
    Private Sub tsmDisplayTrendOnHold_CheckedChanged(sender As Object, e As EventArgs) Handles tsmDisplayTrendOnHold.CheckedChanged
        Countrol_lblCount()

    End Sub
    ''' <summary>
    ''' Collapses the first panel of SplitContainer3 unless trend display on hold is checked.
    ''' </summary>
    Private Sub Countrol_lblCount()
        If tsmDisplayTrendOnHold.Checked Then
            SplitContainer3.Panel1Collapsed = False
        Else
            SplitContainer3.Panel1Collapsed = True
        End If
    End Sub
    ''' <summary>
    ''' Does nothing unless the main form reports the reader ready; it validates the channel choice,
    ''' locks settings, configures the reader, then starts the process.
    ''' </summary>
    Private Sub btnStartAntiCollision_Click(sender As Object, e As EventArgs) Handles btnStartAntiCollision.Click
        If Not MainForm.IsAsiRwReady() Then Exit Sub

        Dim MaxOfChs As Integer
        Dim ch As Integer

        ' In this mode at least one channel must be checked; the loop finds the highest checked
        ' one.
        If optMUX_A.Checked Then

            '''''' Process count
            For ch = m_MaxCH To 1 Step -1
                If m_chkCH(ch).Checked Then
                    Exit For
                End If
            Next
            MaxOfChs = ch
            If MaxOfChs < 1 Then
                MsgBox("マルチプレクサを使用する場合は" & vbCr &
                        "チャンネルは１つ以上選択して下さい。",
                       MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
        End If

        '''''' Enable SDM Process
        numWait.Enabled = False
        numWait2.Enabled = False
        chkMUX_Enable.Enabled = False
        optMUX_A.Enabled = False
        optMUX_M.Enabled = False
        chkInventory.Enabled = False
        chkTrigUID.Enabled = False

        ' Without the multiplexer, antenna CH1 is selected directly; with it, the channel boxes
        ' are locked and their count labels blanked for the new run.
        If chkMUX_Enable.Checked = False Then
            AsiRw.SelectAntenna(AntennaCh.CH1)
            m_SelectCH = 1
        Else
            For ch = 1 To m_MaxCH
                m_chkCH(ch).Enabled = False
                m_lblCNT(ch).Text = ""
            Next
        End If

        ' Read-modify-write of the reader's IO value: the current byte is read, OR-ed with 12 so
        ' the 4 and 8 bits are set and other bits kept, then written back.
        If optMUX_AMI2010_T4.Checked Then
            Dim h As Byte = 0
            AsiRw.IOControl(IOMode.GetIOValue, h, 0)
            h = h Or CByte(12)
            AsiRw.IOControl(IOMode.SetIOValue, h, 0)
        End If

        '''''' Enable process buttons
        btnStartAntiCollision.Enabled = False
        ' The button is disabled here, and its caption changes to "Restart" for later use.
        btnStartAntiCollision.Text = "Restart"
        btnStopAntiCollision.Enabled = True

        '''''' Disable Mdmory Group
        grpMemoryBlock1.Enabled = False
        numBlock.Enabled = False
        grpMemoryBlock2.Enabled = False
        numWriteBlock.Enabled = False
        grpMemoryBlock3.Enabled = False

        '''''' Disable Keep UID Group
        grpKeepUID.Enabled = False

        '''''' Ready to Inventory
        m_InventoryMode = True
        m_TrigUID = 0

        '''''' Set RF Power, Get Mode.

        AsiRw.SetRFPower(False, 0)
        System.Threading.Thread.Sleep(500)

        chkFlowMode.Enabled = False
        ' Reads the current mode, then keeps m_Mode and replaces only the power mode: continuous
        ' RF in flow mode, normal power otherwise, mirrored into the main form's radio buttons
        ' before SetMode writes both back.
        AsiRw.GetMode(m_Mode, m_PowerMode, 0)
        If tsmFlowMode.Checked = True Then
            MainForm.rbtnCmdSDMRFControlContinue.Checked = True
            m_PowerMode = ModeFlag.RF_CONTINUE
        Else
            MainForm.rbtnCmdSDMRFControlNormal.Checked = True
            m_PowerMode = ModeFlag.NORMAL_POWER
        End If
        AsiRw.SetMode(m_Mode, m_PowerMode, 0, 65535, 0, 0, False)

        '''''' Start Process Thread

        ProcessRestart = True
        If ProcessEnabled = False Then
            ProcessEnabled = True
            Call AsyncRunCommand()
        End If

        btnStartAntiCollision.Select()
    End Sub

    ''' <summary>
    ''' Clearing ProcessEnabled is the only stop signal sent here; the rest undoes the control
    ''' locking done in the Start handler.
    ''' </summary>
    Private Sub btnStopAntiCollision_Click(sender As Object, e As EventArgs) Handles btnStopAntiCollision.Click
        ProcessEnabled = False

        '''''' Disable process buttuns
        btnStartAntiCollision.Enabled = False
        btnStopAntiCollision.Enabled = False
        ' Repaints the tool strip now so the disabled buttons show before the handler returns.
        ToolStrip1.Refresh()

        '''''' Disable SDM Process
        numWait.Enabled = True
        numWait2.Enabled = True
        chkMUX_Enable.Enabled = True
        optMUX_A.Enabled = True
        optMUX_M.Enabled = True
        chkFlowMode.Enabled = True

        chkInventory.Enabled = True
        ' Trigger-UID mode stays usable only while inventory mode is checked.
        chkTrigUID.Enabled = chkInventory.Checked

        '''''' Enable Mdmory Group
        grpMemoryBlock1.Enabled = True
        numBlock.Enabled = True
        grpMemoryBlock2.Enabled = True
        numWriteBlock.Enabled = True
        grpMemoryBlock3.Enabled = True

        '''''' Enable Keep UID Group
        grpKeepUID.Enabled = True

        '''''' Enable CH selection
        Dim ch As Integer
        ' Only the channel checkboxes up to m_MaxCH are unlocked; the channel radio buttons and
        ' count labels are not changed here.
        For ch = 1 To m_MaxCH
            m_chkCH(ch).Enabled = True
        Next

        btnStartAntiCollision.Select()
    End Sub

    ''' <summary>
    ''' Refreshes which setup menu items show for the active tab just before the menu opens; the
    ''' load item is always hidden, and the clear-on-lost check reflects TagList.AutoRemove.
    ''' </summary>
    Private Sub tsmSetup_DropDownOpening(sender As Object, e As EventArgs) Handles tsmSetup.DropDownOpening
        tsmFlowMode.Visible = MainForm.UseFlowMode
        tsmTrendStrip.Visible = tcMain.SelectedTab Is tpHoldUIDs
        tsmDisplayTrendOnHold.Visible = tcMain.SelectedTab Is tpHoldUIDs
        tsmUIDSplit1.Visible = tcMain.SelectedTab Is tpListingUIDs
        tsmUIDListStyle.Visible = tcMain.SelectedTab Is tpListingUIDs
        tsmUIDTileFont.Visible = tcMain.SelectedTab Is tpListingUIDs
        tsmUIDTileFont.Enabled = lvTagList.View = View.Tile
        tsmUIDClearOnStart.Visible = tcMain.SelectedTab Is tpListingUIDs
        tsmUIDClearOnLost.Visible = tcMain.SelectedTab Is tpListingUIDs
        tsmUIDClearOnLost.Checked = TagList.AutoRemove
        tsmUIDSplit2.Visible = tcMain.SelectedTab Is tpListingUIDs
        tsmUIDClear.Visible = tcMain.SelectedTab Is tpListingUIDs
        tsmUIDListSave.Visible = tcMain.SelectedTab Is tpListingUIDs
        tsmUIDListLoad.Visible = False
    End Sub

    Private Sub cmbCBuff_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Resets the anti-chattering level to 0.
        Stat.AntiChattalingLevel = 0
    End Sub

    ''' <summary>
    ''' Each level item's Tag holds its integer level; only the item matching the current level gets
    ''' a check mark.
    ''' </summary>
    Private Sub tsmCBuffLevel_DropDownOpening(sender As Object, e As EventArgs) Handles tsmCBuffLevel.DropDownOpening
        Dim dropdown As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        For Each item As ToolStripMenuItem In dropdown.DropDownItems
            item.Checked = Stat.AntiChattalingLevel = CInt(item.Tag)
        Next
    End Sub

    Private Sub tsmCBuffLevel_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsmCBuffLevel.DropDownItemClicked
        Dim Level As Integer = CInt(e.ClickedItem.Tag)
        ' Choosing the level already in force does nothing; any other level empties CBuff before
        ' the new level takes effect.
        If Stat.AntiChattalingLevel = Level Then Exit Sub

        CBuff.Clear()
        Stat.AntiChattalingLevel = Level
    End Sub

    ''' <summary>
    ''' Each style item's Tag holds a View enum value as an integer, compared with the list view's
    ''' current View.
    ''' </summary>
    Private Sub tsmUIDListStyle_DropDownOpening(sender As Object, e As EventArgs) Handles tsmUIDListStyle.DropDownOpening
        Dim dropdown As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        For Each item As ToolStripMenuItem In dropdown.DropDownItems
            item.Checked = lvTagList.View = CInt(item.Tag)
        Next
    End Sub

    Private Sub tsmUIDListStyle_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsmUIDListStyle.DropDownItemClicked
        ' Tile size is recomputed from the current font before the view switches.
        SetTileBounds()
        lvTagList.View = CInt(e.ClickedItem.Tag)
    End Sub

    ''' <summary>
    ''' Empties the tag list, resets the shared TagItem serial counter to 0, shrinks the virtual
    ''' list to the new count and rebuilds it, and clears CBuff.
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

    ''' <summary>
    ''' Writes a UTF-16 text file: one line of column header texts, then one line per list item with
    ''' its subitem texts; every field is followed by a tab, including the last.
    ''' </summary>
    Private Sub tsmUIDListSave_Click(sender As Object, e As EventArgs) Handles tsmUIDListSave.Click
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        Using sw As New System.IO.StreamWriter(SaveFileDialog1.OpenFile, System.Text.Encoding.Unicode)
            For Each lvch As ColumnHeader In lvTagList.Columns
                sw.Write(lvch.Text + vbTab)
            Next
            sw.WriteLine("")
            For Each lvItem As ListViewItem In lvTagList.Items
                For Each lvsItem As ListViewItem.ListViewSubItem In lvItem.SubItems
                    sw.Write(lvsItem.Text + vbTab)
                Next
                sw.WriteLine("")
            Next
        End Using
    End Sub

    Private Sub tsmUIDListLoad_Click(sender As Object, e As EventArgs) Handles tsmUIDListLoad.Click
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If
        ' The stream reader is opened and the tag list is cleared before the read loop.
        Using sr As New System.IO.StreamReader(OpenFileDialog1.OpenFile)
            ClearTagList()
            Do
            Loop Until sr.EndOfStream
        End Using
    End Sub

    ''' <summary>
    ''' The menu check drives TagList.AutoRemove directly.
    ''' </summary>
    Private Sub tsmUIDClearOnLost_CheckedChanged(sender As Object, e As EventArgs) Handles tsmUIDClearOnLost.CheckedChanged
        TagList.AutoRemove = DirectCast(sender, ToolStripMenuItem).Checked
    End Sub

    Private Sub tsmUIDTileFont_Click(sender As Object, e As EventArgs) Handles tsmUIDTileFont.Click
        TileFontDialog.ShowDialog()
    End Sub

#Region "Tile Bounds"
    ''' <summary>
    ''' Recomputes tile size each time a font is applied from the font dialog.
    ''' </summary>
    Private Sub TileFontDialog_Apply(sender As Object, e As EventArgs) Handles TileFontDialog.Apply
        SetTileBounds()
    End Sub
    ''' <summary>
    ''' Returns the given character repeated 16 times, for example "0000000000000000".
    ''' </summary>
    Private Function repString(ch As Char) As String
        Dim keyString As String = ""
        Dim i As Integer
        For i = 1 To 16
            keyString = keyString & ch
        Next i
        Return keyString
    End Function
    ''' <summary>
    ''' Copies the dialog's font and colour to the tile renderer, then sizes tiles to fit 16 copies
    ''' of the widest hex digit.
    ''' </summary>
    Private Sub SetTileBounds()
        TagTileRenderer.TileFont = TileFontDialog.Font
        TagTileRenderer.FontColor = TileFontDialog.Color
        Using gfx As Graphics = lvTagList.CreateGraphics()
            Dim maxchar As Integer = 0
            Dim SzVal As SizeF
            Dim KeySize As SizeF
            Dim w As Integer

            ' Measures each of the 16 hex digits repeated 16 times without wrapping and keeps the
            ' widest plus 1. Example: if "8888888888888888" measures 120.4, then 121.4 is rounded
            ' to 121 for the Integer.
            For w = 0 To 16 - 1
                SzVal = gfx.MeasureString(repString("0123456789ABCDEF".Chars(w)), TagTileRenderer.TileFont, New PointF(0, 0), New StringFormat(StringFormatFlags.NoWrap))
                If maxchar < SzVal.Width Then
                    maxchar = SzVal.Width + 1
                End If
            Next w

            ' Tile height comes from one line of the digit string, plus 1, then 4 more; width is
            ' the widest measure plus 4.
            KeySize = gfx.MeasureString("0123456789ABCDEF", TagTileRenderer.TileFont, New PointF(0, 0), New StringFormat(StringFormatFlags.NoWrap))

            lvTagList.TileSize = New Size(maxchar + 4, CInt(KeySize.Height + 1) + 4)

        End Using
    End Sub

#End Region

    Private Sub tsmDisplayTrendOnHold_Click(sender As Object, e As EventArgs) Handles tsmDisplayTrendOnHold.Click
    End Sub

    ''' <summary>
    ''' Saves the hold-UID grid as tab-separated lines: an MPX line with the layout (0 when the
    ''' multiplexer is off), ROW and COL lines with the grid size, then one line per UID as "column
    ''' index&lt;TAB&gt;UID".
    ''' </summary>
    Private Sub btnSaveUID_Click(sender As Object, e As EventArgs) Handles btnSaveUID.Click
        Dim FNum As Integer
        Dim ch As Integer
        Dim row As Integer
        Dim cmdString As String = ""
        Dim keyString As String = ""
        Dim FileName As String = ""

        '''''' save to file.
        Try
            SaveFileDialog2.FileName = ""
            SaveFileDialog2.Title = "保存するファイルのファイル名を入力して下さい"
            SaveFileDialog2.Filter = "UID保存ファイル (*.lst)|*.lst|テキストファイル (*.txt)|*.txt|すべてのファイル|*.*"
            SaveFileDialog2.OverwritePrompt = True
            If SaveFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileName = SaveFileDialog2.FileName
            End If
            ' A cancelled dialog leaves FileName empty and ends the handler before any file is
            ' opened.
            If FileName = "" Then Exit Sub

            ' FNum stays 0 until FreeFile succeeds, so the Catch block closes a file only if a
            ' number was taken.
            FNum = FreeFile()
            FileOpen(FNum, FileName, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)

            '''''' output ch.
            If chkMUX_Enable.Checked Then
                If optMUX_T4.Checked Then
                    cmdString = "MPX" & vbTab & "4"
                ElseIf optMUX_T16.Checked Then
                    cmdString = "MPX" & vbTab & "16"
                Else
                    cmdString = "MPX" & vbTab & "2010_4"
                End If
            Else
                cmdString = "MPX" & vbTab & "0"
            End If
            PrintLine(FNum, cmdString)

            '''''' output row x col
            cmdString = "ROW" & vbTab & gridUID.RowCount.ToString
            PrintLine(FNum, cmdString)
            cmdString = "COL" & vbTab & gridUID.ColumnCount.ToString
            PrintLine(FNum, cmdString)

            '''''' output UID
            With gridUID
                For ch = 0 To .ColumnCount - 1
                    For row = 0 To .RowCount - 1
                        ' Within a column, the first empty or blank cell ends that column, and any
                        ' cells below it are not written.
                        If .Rows(row).Cells(ch).Value Is Nothing Then Exit For
                        keyString = .Rows(row).Cells(ch).Value.ToString
                        If keyString.Trim = "" Then Exit For
                        cmdString = ch.ToString & vbTab & keyString
                        PrintLine(FNum, cmdString)
                    Next row
                Next ch
            End With
            FileClose(FNum)
        Catch ex As Exception
            If FNum <> 0 Then FileClose(FNum)
            MsgBox("ファイルの保存に失敗しました。" & vbCr & ex.Message,
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    ''' <summary>
    ''' Clears all held UIDs with the same True, -1, -1 arguments used by the multiplexer option
    ''' handlers.
    ''' </summary>
    Private Sub btnClearUID_Click(sender As Object, e As EventArgs) Handles btnClearUID.Click
        Dim Clear As Boolean = True
        Dim ch As Integer = -1
        Dim Row As Integer = -1
        Call ClearHoldUids(Clear, ch, Row)
    End Sub

    ''' <summary>
    ''' The counter panel is visible only while the checkbox is checked, and its three counters
    ''' reset to "0" each time it is shown.
    ''' </summary>
    Private Sub chkUnknown_CheckedChanged(sender As Object, e As EventArgs) Handles chkUnknown.CheckedChanged
        With CType(sender, CheckBox)
            tlpCounter.Visible = .Checked
        End With
        If tlpCounter.Visible Then
            lblReg.Text = "0"
            lblNrm.Text = "0"
            lblErr.Text = "0"
        End If

    End Sub

End Class
