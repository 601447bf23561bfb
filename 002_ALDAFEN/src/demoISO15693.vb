' Drives ISO 15693 tags through the shared reader object MainForm.AsiRw: it runs continuous
' inventory with an optional read of each detected tag, does one-shot reads and writes, and edits
' tag data as hex text. The hex data lives in the child controls of flp15693DataHex, which hold 16
' bytes each; SetHexEditValue fills them and GetHexEditByteArray reads them back. The text of
' btn15693Inventory acts as the run flag, and AsiRw.InventoryResponse being non-Nothing tells the
' callback path that inventory is still active. Each tag operation first calls ModeReset, then
' Inventory, then SetCurrentUID, and only then the block read or write.
Imports AlnoNex.Asi.ASI4API

Public Class demoISO15693

#Region "ステータスメッセージの設定"
    ''' <summary>
    ''' ステータスメッセージの設定
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Private Sub SetStatusMessage(ByVal msg As String, ByVal color As System.Drawing.Color)

        ' Every message gets a millisecond timestamp prefix, so a message at 14:03:07.125 shows as
        ' "14:03:07.125 " followed by the text.
        lblStatusMessage.ForeColor = color
        lblStatusMessage.Text = Now.ToString("HH:mm:ss.fff ") + msg

	End Sub

	''' <summary>
    ''' ステータスメッセージの設定
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <remarks></remarks>
    Private Sub SetStatusMessage(Optional ByVal msg As String = "")

        ' When called with no argument, the label is cleared down to just the timestamp, in black.
        Call SetStatusMessage(msg, System.Drawing.Color.Black)

    End Sub

	''' <summary>
	''' ステータスメッセージの設定
	''' </summary>
	''' <param name="Status"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function SetStatusMessage(ByVal Status As Integer) As Boolean

		Dim Color As Color = Color.Black

		' Any status other than STS_OK is shown in red. The message text comes from the library's
		' GetStatusMessage.
		If Not (Status = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK) Then Color = Color.Red

		Call SetStatusMessage(AlnoNex.Asi.ASI4API.GetStatusMessage(Status, 0), Color)

		' Returns True only for STS_OK, so callers can show the status and test it in one call.
		Return (Status = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK)

	End Function
#End Region

#Region "一覧コントロールにUIDを追加"
	''' <summary>
	''' 一覧コントロールにUIDを追加
	''' </summary>
	''' <param name="lbControl"></param>
	''' <param name="lbCount"></param>
	''' <param name="uid"></param>
	''' <param name="is15693"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function DetectUID(ByVal lbControl As ListBox, ByVal lbCount As Label, ByVal uid As Long, ByVal is15693 As Boolean) As Long

		' The UID is formatted by MainForm.UID2Hex, then prefixed with "15693 :" or "FeliCa:"
		' depending on is15693.
		Dim str As String = MainForm.UID2Hex(uid)

		str = MainForm.IIF(is15693, "15693 :", "FeliCa:") + str

		SetStatusMessage("TAGが検出されました (" + str + ")")

		' The running count is kept as an Integer in the label's Tag. An unset Tag converts to 0,
		' so the first detection shows 1.
		lbCount.Tag = CType(lbCount.Tag, Integer) + 1
		lbCount.Text = lbCount.Tag.ToString

		With lbControl
			' Items.Add returns the new index. Once that index passes 200 (the 202nd item), the
			' oldest entry is removed, so the list holds at most 201 UIDs. Selecting the last item
			' keeps the newest one in view.
			If .Items.Add(str) > 200 Then .Items.RemoveAt(0)
			.SelectedIndex = .Items.Count - 1
		End With

		Return uid

	End Function

	''' <summary>
	''' 一覧コントロールにUIDを追加
	''' </summary>
	''' <param name="lbControl"></param>
	''' <param name="lbCount"></param>
	''' <param name="by"></param>
	''' <param name="Start"></param>
	''' <param name="is15693"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function DetectUID(ByVal lbControl As ListBox, ByVal lbCount As Label, ByVal by As Byte(), ByVal Start As Integer, ByVal is15693 As Boolean) As Long

		' Converts the bytes starting at Start to a UID with MainForm.Byte2UID, then reuses the
		' Long overload.
		Return DetectUID(lbControl, lbCount, MainForm.Byte2UID(by, Start), is15693)

	End Function
#End Region

#Region "一覧コントロールからUIDを削除"
	''' <summary>
	''' 一覧コントロールからUIDを削除
	''' </summary>
	''' <param name="lbControl"></param>
	''' <param name="lbCount"></param>
	''' <remarks></remarks>
	Private Sub ClearUID(ByVal lbControl As ListBox, ByVal lbCount As Label)

		' Resets the visible count and the Tag counter together, so the next DetectUID starts
		' again from 1.
		lbControl.Items.Clear()
		lbCount.Tag = 0
		lbCount.Text = "0"

	End Sub
#End Region

#Region "Hex入力用マスク／白背景"
	Private Sub MaskedHexBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
		Handles MaskedTextBox1.KeyPress, MaskedTextBox34.KeyPress, MaskedTextBox35.KeyPress, MaskedTextBox36.KeyPress, MaskedTextBox37.KeyPress, MaskedTextBox38.KeyPress, MaskedTextBox39.KeyPress

		' Letters are upper-cased. Any letter outside A–F is replaced with "#". Digits and all
		' other keys pass through unchanged.
		If Char.IsLetter(e.KeyChar) Then
			e.KeyChar = Char.ToUpper(e.KeyChar)
			If "ABCDEF".IndexOf(e.KeyChar) < 0 Then e.KeyChar = "#"c
		End If

	End Sub
#End Region

#Region "全てのテキストボックスをクリア"
    Private Sub ClearHexEditBox(ByVal BaseControl As Control)

        ' Clears only the direct children of BaseControl; nested controls are not reached.
        For Each ctl As Control In BaseControl.Controls
            ctl.Text = ""
        Next

    End Sub
#End Region

#Region "全てのテキストボックス値をバイト配列で取得"
    Private Function GetHexEditByteArray(ByVal BaseControl As Control) As Byte()

        Dim ret() As Byte
        Dim ctl As Control
        Dim str As String = ""

        For Each ctl In BaseControl.Controls
            ' Joins the text of all child boxes in control order into one hex string.
            str &= ctl.Text
        Next

        ' A string of length n gives n \ 2 bytes, and an odd trailing character is ignored. An
        ' empty string gives ReDim ret(-1), which is an empty array.
        ReDim ret((str.Length \ 2) - 1)

        Dim idx As Integer = 0

        For idx = ret.GetLowerBound(0) To ret.GetUpperBound(0)
            ' Each pair of characters is parsed as base-16, so "0A1B" becomes &H0A, &H1B. Any
            ' character that is not hex makes Convert.ToByte throw a FormatException.
            ret(idx) = Convert.ToByte(str.Substring(idx * 2, 2), 16)
        Next

        Return ret

    End Function
#End Region

#Region "全てのテキストボックス値を設定"
    Private Sub SetHexEditValue(ByVal BaseControl As Control, ByRef baData As Byte())

        ' Clears every box first, so boxes beyond the end of the data stay blank.
        ClearHexEditBox(BaseControl)

        Dim baIndex As Integer = baData.GetLowerBound(0)

        For Each ctl As Control In BaseControl.Controls

            Dim str As String = ""

            For j As Integer = 0 To &HF

                ' Stops as soon as a row would run past the data. Only complete 16-byte rows are
                ' shown: with 20 bytes, the first box gets 16 and the second stays empty.
                If baIndex + j > baData.GetUpperBound(0) Then Exit Sub

                ' Hex gives no leading zero, so PadLeft turns 5 into "05" and keeps every box at
                ' 32 characters.
                str &= Hex(baData(baIndex + j)).PadLeft(2, "0"c)

            Next

            ctl.Text = str
            baIndex += &H10

        Next

    End Sub
#End Region

#Region "ISO15693 インベントリー"
    ''' <summary>
    ''' ISO15693 連続検出Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn15693Inventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15693Inventory.Click

        Dim myCursor As System.Windows.Forms.Cursor

        myCursor = Me.Cursor
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The button caption decides which branch runs, so it must match the "検出開始" literal set in
        ' ISO15693Demo_Load.
        Select Case btn15693Inventory.Text
            Case "検出開始"
                btn15693Inventory.Text = "検出停止"
                Call ClearUID(lb15693List, lb15693Count)
                MainForm.AsiRw.ModeReset(0)
                btn15693Inventory.Update()
                ' Lets the new caption repaint before the blocking reader calls that follow.
                System.Windows.Forms.Application.DoEvents()

                ' The callback is attached before the mode switch and the start of asynchronous
                ' receive.
                MainForm.AsiRw.InventoryResponse = New InventoryResponseHandler(AddressOf ISO15693Inventory_Handler)

                If MainForm.AsiRw.SetInventoryInterval(Convert.ToInt32(num15693InventoryCycle.Value), 0) = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then
                    ' Receiving starts only if both the interval and the INVENTORY mode are
                    ' accepted.
                    If MainForm.AsiRw.SetMode(ModeType.INVENTORY, CType(0, ModeFlag), 0, 65535, 0, 0, False) = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then
                        Call MainForm.AsiRw.StartAsyncRecieve()
                        Call SetStatusMessage("Inventory開始!!")
                    End If
                End If

            Case Else
                ' The handler is cleared first. Callbacks already queued by BeginInvoke then see
                ' Nothing in ISO15693Inventory_Process and do nothing.
                MainForm.AsiRw.InventoryResponse = Nothing
                ' The result of switching back to COMMAND is shown, in red if it failed.
                Call SetStatusMessage(MainForm.AsiRw.SetMode(ModeType.COMMAND, CType(0, ModeFlag), 0, 65535, 0, 0, False))
                Call MainForm.AsiRw.StopAsyncRecieve()
                btn15693Inventory.Text = "検出開始"
                Me.Update()
        End Select

        Me.Cursor = myCursor

    End Sub

    Private Sub ISO15693Inventory_Handler(ByVal UnitAddress As Byte, ByVal Type As TagType, ByVal Uid As Long)

        If Me.InvokeRequired Then
            ' When the callback arrives off the UI thread, it is queued to the UI thread with
            ' BeginInvoke and does not wait for it to run.
            Me.BeginInvoke(New InventoryResponseHandler(AddressOf ISO15693Inventory_Process), UnitAddress, Type, Uid)
        Else
            Call ISO15693Inventory_Process(UnitAddress, Type, Uid)
        End If

        ' Holds the calling thread for 100 ms after each report.
        Call Threading.Thread.Sleep(100)

    End Sub

    Private Sub ISO15693Inventory_Process(ByVal UnitAddress As Byte, ByVal Type As TagType, ByVal Uid As Long)

        ' A Static flag that lives across calls. Application.DoEvents further down can dispatch
        ' another queued callback inside this one. While the flag is set, such calls are dropped,
        ' not deferred.
        Static locked As Boolean = False

        If Not locked And MainForm.AsiRw.InventoryResponse IsNot Nothing Then

            locked = True

            Try

                Call DetectUID(lb15693List, lb15693Count, Uid, True)

                If chk15693AutoRead.Checked Then

                    ' Auto-read stops asynchronous receive and switches to COMMAND mode, because
                    ' the read needs command mode.
                    MainForm.AsiRw.StopAsyncRecieve()

                    If MainForm.AsiRw.SetMode(ModeType.COMMAND, CType(0, ModeFlag), 0, 65535, 0, 0, False) = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then

                        Call SetStatusMessage("読み出し中.....")

                        Dim baData As Byte() = Nothing

                        ' The detected UID is made current before ReadMultiBlock with arguments 0
                        ' and 28. Its result fills the hex boxes 16 bytes at a time.
                        If MainForm.AsiRw.SetCurrentUID(Uid, 0) = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then
                            If MainForm.AsiRw.ReadMultiBlock(0, 28, baData, 0, CType(0, OptionFlag), 0) = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then
                                Call SetHexEditValue(flp15693DataHex, baData)
                                SetStatusMessage("読み出し完了!!")
                            End If
                        End If

                    End If

                    ' Inventory resumes whether or not the read succeeded, unless the user stopped
                    ' it while DoEvents was running.
                    If Not (MainForm.AsiRw.InventoryResponse Is Nothing) Then
                        MainForm.AsiRw.SetMode(ModeType.INVENTORY, CType(0, ModeFlag), 0, 65535, 0, 0, False)
                        MainForm.AsiRw.StartAsyncRecieve()
                    End If

                End If

                System.Windows.Forms.Application.DoEvents()

            Finally
                ' Runs in Finally so that an exception from the reader calls cannot leave later
                ' callbacks ignored forever.
                locked = False
            End Try

        End If

    End Sub
#End Region

#Region "ISO15693 ブロック読書"
    ''' <summary>
    ''' ISO15693 ブロックを読み込む
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn15693Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15693Read.Click

        Dim AsiStatus As Integer
        Dim uid As Long

        Call ClearUID(lb15693List, lb15693Count)

        MainForm.AsiRw.ModeReset(0)

		' Detects a single tag. If no tag answers, nothing else happens and no message is shown.
		If MainForm.AsiRw.Inventory(uid, 0, 0) = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then

			Call DetectUID(lb15693List, lb15693Count, uid, True)

			SetStatusMessage("読み出し中.....")

			Dim baData As Byte() = Nothing

			' The result of SetCurrentUID is not checked. A failure shows up only through the
			' ReadMultiBlock status.
			MainForm.AsiRw.SetCurrentUID(uid, 0)

			AsiStatus = MainForm.AsiRw.ReadMultiBlock(0, 28, baData, 0, CType(0, OptionFlag), 0)

			' Shows the read status, in red on failure, before the message box.
			Call SetStatusMessage(AsiStatus)

			If AsiStatus = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then
				Call SetHexEditValue(flp15693DataHex, baData)
                Call MsgBox("タグからのデータ読み出しが終了しました")
            Else
                Call MsgBox("タグからのデータ読み出しに失敗しました")

            End If

        End If

        Exit Sub

    End Sub
#End Region

#Region "ISO15693 ブロック書込"
    ''' <summary>
    ''' ISO15693 ブロック書込
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn15693Write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15693Write.Click

        Dim AsiStatus As Integer
        Dim uid As Long

        Call ClearUID(lb15693List, lb15693Count)
        MainForm.AsiRw.ModeReset(0)

        If MainForm.AsiRw.Inventory(uid, 0, 0) = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then

            Call DetectUID(lb15693List, lb15693Count, uid, True)

            SetStatusMessage("書込み中......")

            MainForm.AsiRw.SetCurrentUID(uid, 0)

            ' Requires at least 112 bytes in the boxes. With fewer, Array.Copy throws an
            ' ArgumentException.
            Dim baData As Byte() = GetHexEditByteArray(flp15693DataHex)
            Dim baData2(56) As Byte

            ' Bytes 56–111 are copied into the second buffer. Its 57th element stays 0.
            Array.Copy(baData, 56, baData2, 0, 56)

            ' Writes the first 56 bytes starting at 0. The second write, starting at 14, runs only
            ' if this one succeeds.
            AsiStatus = MainForm.AsiRw.WriteBytes(0, baData, 56, 0, CType(0, OptionFlag), 0)

            If AsiStatus = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then

                AsiStatus = MainForm.AsiRw.WriteBytes(14, baData2, 56, 0, CType(0, OptionFlag), 0)

                If AsiStatus = AlnoNex.Asi.ASI4API.AsiStatus.STS_OK Then
                    Call SetStatusMessage(AsiStatus)
                    Call MsgBox("タグへのデータ書き込みが終了しました")
                    Exit Sub
                End If

            End If

            ' Reached when either write fails. It shows the status of the failing call.
            Call SetStatusMessage(AsiStatus)

            Call MsgBox("タグへのデータ書き込みに失敗しました")

        End If

        Exit Sub

    End Sub
#End Region

#Region "フォーム・クローズイベント"
    ''' <summary>
    ''' フォーム・クローズイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub demoISO15693_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Select Case btn15693Inventory.Text
            Case "検出停止"
                ' Closing is refused while inventory is running. The user has to press stop first,
                ' which detaches the handler and stops receiving.
                e.Cancel = True
        End Select

    End Sub
#End Region

    Private Sub ISO15693Demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        num15693InventoryCycle.Enabled = True
        btn15693Inventory.Enabled = True
        btn15693Read.Enabled = True
        btn15693Write.Enabled = True

        ' Sets the caption that btn15693Inventory_Click and demoISO15693_FormClosing test, so the
        ' first click starts inventory.
        btn15693Inventory.Text = "検出開始"

    End Sub

#Region "Work bufferのクリア"
    ''' <summary>
    ''' Data Clear
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn15693WorkClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15693WorkClear.Click
        ' Clears only the hex boxes. The UID list and the count are left alone.
        ClearHexEditBox(flp15693DataHex)
    End Sub
#End Region

#Region "値のセット AllFF"
    Private Sub btnWriteBytesAllFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteBytesAllFF.Click

        For Each ctl As Control In flp15693DataHex.Controls

            Dim str As String = ""

            For j As Integer = 0 To &HF
                ' Each box gets 16 "FF" pairs, 32 characters, a full 16-byte row.
                str &= "FF"
            Next

            ctl.Text = str

        Next

    End Sub
#End Region

#Region "値のセット SEQ"
    Private Sub btnWriteBytesSeq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteBytesSeq.Click

        Dim byt As Integer = -1

        For Each ctl As Control In flp15693DataHex.Controls

            ' The seed is the first byte of the first box, so that box must already start with two
            ' hex digits or Convert.ToByte throws. It is read only once.
            If byt < 0 Then byt = Convert.ToByte(ctl.Text.Substring(0, 2), 16)

            Dim str As String = ""

            For j As Integer = 0 To &HF
                str &= Hex(byt).PadLeft(2, "0"c)
                ' The counter carries across boxes and wraps at 255: FE, FF, 00, 01.
                byt = (byt + 1) And &HFF
            Next

            ctl.Text = str

        Next

    End Sub
#End Region

#Region "値のセット Random"
    Private Sub btnWriteBytesRandom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteBytesRandom.Click

        For Each ctl As Control In flp15693DataHex.Controls

            Dim str As String = ""

            For j As Integer = 0 To &HF
                ' Int(Rnd() * 256) gives a whole number from 0 to 255, written as two padded hex
                ' digits.
                str &= Hex(CInt(Int(Rnd() * 256))).PadLeft(2, "0"c)
            Next

            ctl.Text = str

        Next

    End Sub
#End Region

End Class
