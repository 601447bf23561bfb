' Builds encrypted read/write block lists and write data, runs FeliCa Lite-S authentication, read
' and write, and registers or deletes SAM keys, all through AsiRw calls from form event handlers.
' The list handlers validate text input, fill list boxes, and share removal through remove buttons
' or the Delete key. Lite-S authentication needs an IDm that an earlier polling step leaves in
' FeliCaInfo. On success it stores the returned IDt there, and Lite-S read and write refuse to run
' without it. Key registration and deletion map the key-type combo index to a numeric key type,
' read that type's fields, then call the matching AsiRw routine.
Option Strict On
Option Explicit On
Option Infer Off

Imports AlnoNex.Asi

Partial Public Class demoFeliCaSAM
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Encodes one block-list element as a hex string and appends it to a list capped at 15
	''' entries. The byte layout depends on the block number: a two-byte element when the block fits
	''' in one byte, otherwise a three-byte element.
	''' </summary>
	Private Sub btn5000SRwWithEncBlockListAdd_Click(sender As Object, e As EventArgs) _
			Handles btn5000SRwWithEncBlockListAdd.Click
		Dim tmpAccessMode As Byte
		Dim data As String

		' The cap is checked before any input is parsed, so a full list rejects the click whatever
		' the fields contain.
		If (lst5000SRwWithEncBlockList.Items.Count >= 15) Then
			MsgBox("リストが満杯です")
			Exit Sub
		End If

		' The access mode must be exactly three characters, each '0' or '1', before Convert.ToByte
		' parses it as base 2.
		If (txt5000SRwWithEncAccessMode.Text.Length <> 3) Then
			MsgBox("アクセスモードは2進数3桁で入力してください")
			Exit Sub
		End If
		For i As Integer = 0 To txt5000SRwWithEncAccessMode.Text.Length - 1
			If (txt5000SRwWithEncAccessMode.Text(i) <> "0"c) _
					AndAlso (txt5000SRwWithEncAccessMode.Text(i) <> "1"c) Then
				MsgBox("アクセスモードは2進数3桁で入力してください")
				Exit Sub
			End If
		Next
		tmpAccessMode = Convert.ToByte(txt5000SRwWithEncAccessMode.Text, 2)

		' The three access-mode bits move to bits 4-6 and the service code order is added into the
		' low nibble. Example: mode "001" with order 2 gives 0x10 + 2 = 0x12.
		tmpAccessMode <<= 4
		tmpAccessMode += Convert.ToByte(num5000SRwWithEncServiceCodeOrder.Value)

		' Block numbers up to 255 get bit 0x80 set on the first byte and a single block-number
		' byte. Example: 0x12 with block 5 becomes "9205".
		If (num5000SRwWithEncBlockNum.Value <= 255) Then
			data = (&H80 Or tmpAccessMode).ToString("X2")
			data += Convert.ToByte(num5000SRwWithEncBlockNum.Value).ToString("X2")
		Else
			' Larger block numbers leave bit 0x80 clear and write the number low byte first.
			' Example: 0x12 with block 300 (0x012C) becomes "122C01".
			data = tmpAccessMode.ToString("X2")
			data += (Convert.ToUInt16(num5000SRwWithEncBlockNum.Value) And &HFF).ToString("X2")
			data += (Convert.ToUInt16(num5000SRwWithEncBlockNum.Value) >> 8).ToString("X2")
		End If

		lst5000SRwWithEncBlockList.Items.Add(data)
	End Sub

	Private Sub btn5000SReadWithEncBlockDataCopyToWrite_Click(sender As Object, e As EventArgs) _
			Handles btn5000SReadWithEncBlockDataCopyToWrite.Click
		' The whole selection is refused if the result would exceed 13 items, so nothing is ever
		' copied partially.
		If ((lst5000SWriteWithEncBlockData.Items.Count + lst5000SReadWithEncBlockData.SelectedItems.Count) > 13) Then
			MsgBox("Writeブロックデータリストの空きが足りません")
			Exit Sub
		End If
		' Selected items are appended in selection order after the existing write entries.
		For i As Integer = 0 To lst5000SReadWithEncBlockData.SelectedItems.Count - 1
			lst5000SWriteWithEncBlockData.Items.Add(lst5000SReadWithEncBlockData.SelectedItems(i))
		Next
	End Sub

	''' <summary>
	''' Adds one block of write data to a list capped at 13 entries. The text must hold 32 hex
	''' digits once spaces are removed.
	''' </summary>
	Private Sub btn5000SWriteWithEncBlockDataAdd_Click(sender As Object, e As EventArgs) _
			Handles btn5000SWriteWithEncBlockDataAdd.Click
		If (lst5000SWriteWithEncBlockData.Items.Count >= 13) Then
			MsgBox("リストが満杯です")
			Exit Sub
		End If
		If (txt5000SWriteWithEncBlockData.Text.Replace(" ", "").Length <> 32) Then
			MsgBox(String.Format("テキストは{0}桁で入力してください", 32))
			Exit Sub
		End If
		If (IsHexString(txt5000SWriteWithEncBlockData.Text.Replace(" ", "")) = False) Then
			MsgBox("16進文字を入力してください")
			Exit Sub
		End If
		' The text is stored as typed, spaces included, even though validation ignored them.
		lst5000SWriteWithEncBlockData.Items.Add(txt5000SWriteWithEncBlockData.Text)
		' Focus returns to the text box so the next block can be typed straight away.
		txt5000SWriteWithEncBlockData.Select()
	End Sub

	''' <summary>
	''' Pressing Enter in the write-data box runs the same cap, length and hex checks as the Add
	''' button. Any other key is ignored here.
	''' </summary>
	Private Sub txt5000SWriteWithEncBlockData_KeyDown(sender As Object, e As KeyEventArgs) _
			Handles txt5000SWriteWithEncBlockData.KeyDown
		If (e.KeyCode = Keys.Enter) Then
			If (lst5000SWriteWithEncBlockData.Items.Count >= 13) Then
				MsgBox("リストが満杯です")
				Exit Sub
			End If
			If (txt5000SWriteWithEncBlockData.Text.Replace(" ", "").Length <> 32) Then
				MsgBox(String.Format("テキストは{0}桁で入力してください", 32))
				Exit Sub
			End If
			If (IsHexString(txt5000SWriteWithEncBlockData.Text.Replace(" ", "")) = False) Then
				MsgBox("16進文字を入力してください")
				Exit Sub
			End If
			lst5000SWriteWithEncBlockData.Items.Add(txt5000SWriteWithEncBlockData.Text)
			txt5000SWriteWithEncBlockData.Select()
		End If
	End Sub

	''' <summary>
	''' One handler serves both remove buttons. The sender's identity picks the list, and an unknown
	''' sender does nothing.
	''' </summary>
	Private Sub btn5000SRwWithEncRemove_Click(sender As Object, e As EventArgs) _
			Handles btn5000SWriteWithEncBlockDataRemove.Click, btn5000SRwWithEncBlockListRemove.Click
		Dim target As ListBox
		If (sender Is btn5000SRwWithEncBlockListRemove) Then
			target = lst5000SRwWithEncBlockList
		ElseIf (sender Is btn5000SWriteWithEncBlockDataRemove) Then
			target = lst5000SWriteWithEncBlockData
		Else
			Exit Sub
		End If
		RemoveListBoxSelectedItem(target)
	End Sub

	''' <summary>
	''' The Delete key removes the selection from whichever of the two lists raised the event.
	''' </summary>
	Private Sub lstRwWithEncListBox_KeyDown(sender As Object, e As KeyEventArgs) _
			Handles lst5000SWriteWithEncBlockData.KeyDown, lst5000SRwWithEncBlockList.KeyDown
		If (e.KeyCode = Keys.Delete) Then
			RemoveListBoxSelectedItem(CType(sender, ListBox))
		End If
	End Sub

	''' <summary>
	''' Authenticates to a Lite-S card using a card key typed as hex. The result goes to
	''' DisplayLiteSAuthResult, which stores the IDt for later read and write.
	''' </summary>
	Private Sub btn5000SLiteSAuth_Click(sender As Object, e As EventArgs) _
			Handles btn5000SLiteSAuth.Click
		Dim asiSts As Integer
		Dim authMode As Byte
		Dim svcCode As UInt16
		Dim cardKey As New List(Of Byte)
		Dim idt(2) As Byte

		' The IDm comes from FeliCaInfo, set by polling elsewhere. Anything missing or shorter
		' than 8 bytes stops the call.
		If ((FeliCaInfo.IDm Is Nothing) OrElse (FeliCaInfo.IDm.Length < 8)) Then
			MsgBox("Pollingを実行してIDmを取得してください")
			Exit Sub
		End If
		' Auth mode is 0 for internal and 1 for external authentication. Leaving both radios
		' unchecked is rejected.
		If (rad5000SLiteSInternalAuth.Checked = True) Then
			authMode = &H0
		ElseIf (rad5000SLiteSExternalAuth.Checked = True) Then
			authMode = &H1
		Else
			MsgBox("認証方式が指定されていません")
			Exit Sub
		End If
		If (ConvertHexStr2Uint16(txt5000SLiteSServiceCode.Text, 4, svcCode, "サービスコード") = False) Then
			txt5000SLiteSServiceCode.Select()
			Exit Sub
		End If
		' The card key is parsed with a length argument of 16. On failure the helper has already
		' reported, so focus just returns to the field.
		If (AddHexStrToByteList(txt5000SLiteSAuthCardKey.Text, 16, cardKey, 0, "Lite-Sカード鍵") = False) Then
			txt5000SLiteSAuthCardKey.Select()
			Exit Sub
		End If
		' The idt array is passed in to receive the IDt returned by the card.
		asiSts = AsiRw.FeliCa_LiteSAuth(0, Convert.ToUInt16(num5000STimeout.Value), FeliCaInfo.IDm,
			authMode, svcCode, cardKey.ToArray(), idt, 0)
		DisplayLiteSAuthResult(asiSts, idt)
	End Sub

	''' <summary>
	''' Authenticates to a Lite-S card with a key already registered in storage, chosen by key ID
	''' and version, rather than a key typed in.
	''' </summary>
	Private Sub btn5000SLiteSAuthRegKey_Click(sender As Object, e As EventArgs) _
			Handles btn5000SLiteSAuthRegKey.Click
		Dim asiSts As Integer
		Dim authMode As Byte
		Dim keyStroage As Byte
		Dim keyType As Byte
		Dim keyId As UInt16
		Dim keyVer As UInt16
		Dim idt(2) As Byte

		If ((FeliCaInfo.IDm Is Nothing) OrElse (FeliCaInfo.IDm.Length < 8)) Then
			MsgBox("Pollingを実行してIDmを取得してください")
			Exit Sub
		End If
		' Storage selection is 0 for the RW-SAM radio and 1 for the RAM radio. Key type is 1 for
		' card key and 2 for master key.
		If (rad5000SLiteSRegKeyStorageSelRwsam.Checked = True) Then
			keyStroage = &H0
		ElseIf (rad5000SLiteSRegKeyStorageSelRam.Checked = True) Then
			keyStroage = &H1
		Else
			MsgBox("保存先が指定されていません")
			Exit Sub
		End If
		If (rad5000SLiteSRegKeyInternalAuth.Checked = True) Then
			authMode = &H0
		ElseIf (rad5000SLiteSRegKeyExternalAuth.Checked = True) Then
			authMode = &H1
		Else
			MsgBox("認証方式が指定されていません")
			Exit Sub
		End If
		If (rad5000SLiteSRegKeySelCardKey.Checked = True) Then
			keyType = &H1
		ElseIf (rad5000SLiteSRegKeySelMasterKey.Checked = True) Then
			keyType = &H2
		Else
			MsgBox("鍵タイプが指定されていません")
			Exit Sub
		End If
		If (ConvertHexStr2Uint16(txt5000SLiteSRegKeyId.Text, 4, keyId, "鍵ID") = False) Then
			txt5000SLiteSRegKeyId.Select()
			Exit Sub
		End If
		If (ConvertHexStr2Uint16(txt5000SLiteSRegKeyVer.Text, 4, keyVer, "鍵バージョン") = False) Then
			txt5000SLiteSRegKeyVer.Select()
			Exit Sub
		End If
		asiSts = AsiRw.FeliCa_LiteSAuthWithRegKey(0, Convert.ToUInt16(num5000STimeout.Value),
			FeliCaInfo.IDm, keyStroage, authMode, keyType,
			keyId, keyVer, idt, 0)
		DisplayLiteSAuthResult(asiSts, idt)
	End Sub

	''' <summary>
	''' On a zero status, stores the IDt in FeliCaInfo and clears IDi and PMi along with their text
	''' boxes. Only the IDt from this authentication is kept for later use.
	''' </summary>
	Private Sub DisplayLiteSAuthResult(asiSts As Integer, idt() As Byte)
		If (asiSts = 0) Then
			FeliCaInfo.IDi = Nothing
			FeliCaInfo.PMi = Nothing
			FeliCaInfo.IDt = idt
			txt5000SIDi.Text = ""
			txt5000SPMi.Text = ""
			' The first 2 bytes of idt, from offset 0, are shown as hex. That matches the 2-byte
			' minimum that read and write check for.
			MainForm.Byte2HexStr(txt5000SIDt.Text, idt, 2, 0)
		Else
			MsgBox("FeliCa Lite-S認証に失敗しました")
		End If
	End Sub

	''' <summary>
	''' Reads up to four Lite-S blocks, authenticated by the stored IDt. Each returned 16-byte block
	''' becomes one hex line in the result list.
	''' </summary>
	Private Sub btn5000SLiteSRead_Click(sender As Object, e As EventArgs) _
			Handles btn5000SLiteSRead.Click
		Dim macMode As Byte
		Dim blockNoList(4) As Byte
		Dim bnlIdx As Integer
		Dim statFlags(2) As Byte
		Dim blockCnt As Byte
		Dim blockData(64) As Byte
		Dim bdIdx As Integer
		Dim bdStr As String
		Dim blockNums As NumericUpDown()

		' Read and write both need a prior successful authentication, shown by an IDt of at least
		' 2 bytes in FeliCaInfo.
		If ((FeliCaInfo.IDt Is Nothing) OrElse (FeliCaInfo.IDt.Length < 2)) Then
			MsgBox("Authenticationを実行してIDtを取得してください")
			Exit Sub
		End If

		If (rad5000SLiteSReadMacDisable.Checked = True) Then
			macMode = &H0
		ElseIf (rad5000SLiteSReadMacEnable.Checked = True) Then
			macMode = &H1
		Else
			MsgBox("MACの有無が指定されていません")
			Exit Sub
		End If

		blockNums = GetBlockNumArray()
		' Only the first block-count controls are copied into blockNoList. Later slots keep their
		' default 0. The count's maximum is 4, or 3 with MAC on, as set by the MAC radio handler.
		For bnlIdx = 0 To Convert.ToInt32(num5000SLiteSReadBlockCnt.Value) - 1
			blockNoList(bnlIdx) = Convert.ToByte(blockNums(bnlIdx).Value)
		Next

		If (AsiRw.FeliCa_LiteSRead(0, Convert.ToUInt16(num5000STimeout.Value), FeliCaInfo.IDt,
				macMode, Convert.ToByte(num5000SLiteSReadBlockCnt.Value), blockNoList,
				statFlags, blockCnt, blockData, 0) <> 0) Then
			MsgBox("Readに失敗しました")
			Exit Sub
		End If

		' The result list is cleared only when blocks come back, so a zero count leaves the
		' previous results on screen.
		If (blockCnt > 0) Then
			bdStr = Nothing
			lst5000SLiteSReadBlockData.Items.Clear()
			For bdIdx = 0 To blockCnt - 1
				' Block bdIdx starts at byte bdIdx*16. With three blocks, the offsets are 0, 16
				' and 32.
				MainForm.Byte2HexStr(bdStr, blockData, 16, bdIdx * 16)
				lst5000SLiteSReadBlockData.Items.Add(bdStr)
			Next
		End If

		' Non-zero status flags are reported after any data has been shown. The read itself is not
		' treated as failed.
		If ((statFlags(0) <> 0) OrElse (statFlags(1) <> 0)) Then
			MsgBox("ステータスフラグが正常ではありません" & vbCrLf &
				String.Format("ステータスフラグ1,2 = {0:X2},{1:X2}", statFlags(0), statFlags(1)))
		End If
	End Sub

	''' <summary>
	''' Writes one block to a Lite-S card. The block number comes from its numeric control and the
	''' data comes from the text box with spaces removed.
	''' </summary>
	Private Sub btn5000SLiteSWrite_Click(sender As Object, e As EventArgs) _
			Handles btn5000SLiteSWrite.Click
		Dim macMode As Byte
		Dim blockData As New List(Of Byte)
		Dim statFlags(2) As Byte

		If ((FeliCaInfo.IDt Is Nothing) OrElse (FeliCaInfo.IDt.Length < 2)) Then
			MsgBox("Authenticationを実行してIDtを取得してください")
			Exit Sub
		End If

		If (rad5000SLiteSWriteMacDisable.Checked = True) Then
			macMode = &H0
		ElseIf (rad5000SLiteSWriteMacEnable.Checked = True) Then
			macMode = &H1
		Else
			MsgBox("MACの有無が指定されていません")
			Exit Sub
		End If

		If (AddHexStrToByteList(txt5000SLiteSWriteBlockData.Text.Replace(" ", ""), 16, blockData,
				0, "書き込みブロックデータ") = False) Then
			txt5000SLiteSWriteBlockData.Select()
			Exit Sub
		End If

		' The count argument is fixed at 1 and the block list is a one-element array, so each
		' click writes exactly one block.
		If (AsiRw.FeliCa_LiteSWrite(0, Convert.ToUInt16(num5000STimeout.Value), FeliCaInfo.IDt,
				macMode, 1, {Convert.ToByte(num5000SLiteSWriteBlockNo.Value)},
				blockData.ToArray(), statFlags, 0) <> 0) Then
			MsgBox("Writeに失敗しました")
			Exit Sub
		End If

		If ((statFlags(0) <> 0) OrElse (statFlags(1) <> 0)) Then
			MsgBox("ステータスフラグが正常ではありません" & vbCrLf &
				String.Format("ステータスフラグ1,2 = {0:X2},{1:X2}", statFlags(0), statFlags(1)))
		End If
	End Sub

	''' <summary>
	''' Calls radKeyRegStorageEnDis with 2 for card key or 0 for master key on the registered-key
	''' storage radios. It fires for both radios as one turns off and the other turns on.
	''' </summary>
	Private Sub rad5000SLiteSRegKeySel_CheckedChanged(sender As Object, e As EventArgs) _
			Handles rad5000SLiteSRegKeySelCardKey.CheckedChanged, rad5000SLiteSRegKeySelMasterKey.CheckedChanged
		If (rad5000SLiteSRegKeySelCardKey.Checked = True) Then
			radKeyRegStorageEnDis(2, rad5000SLiteSRegKeyStorageSelRwsam, rad5000SLiteSRegKeyStorageSelRam)
		ElseIf (rad5000SLiteSRegKeySelMasterKey.Checked = True) Then
			radKeyRegStorageEnDis(0, rad5000SLiteSRegKeyStorageSelRwsam, rad5000SLiteSRegKeyStorageSelRam)
		End If
	End Sub

	''' <summary>
	''' MAC mode limits the read block count to 4 without MAC or 3 with MAC. A current value above 3
	''' is pulled down when MAC is turned on.
	''' </summary>
	Private Sub rad5000SLiteSReadMac_CheckedChanged(sender As Object, e As EventArgs) _
			Handles rad5000SLiteSReadMacDisable.CheckedChanged, rad5000SLiteSReadMacEnable.CheckedChanged
		If (rad5000SLiteSReadMacDisable.Checked = True) Then
			num5000SLiteSReadBlockCnt.Maximum = 4
		ElseIf (rad5000SLiteSReadMacEnable.Checked = True) Then
			num5000SLiteSReadBlockCnt.Maximum = 3
			If (num5000SLiteSReadBlockCnt.Value > 3) Then
				num5000SLiteSReadBlockCnt.Value = 3
			End If
		End If
	End Sub

	''' <summary>
	''' Enables the first block-count controls and disables the rest. Example: a count of 2 enables
	''' controls 1 and 2 and disables 3 and 4.
	''' </summary>
	Private Sub num5000SLiteSReadBlockCnt_ValueChanged(sender As Object, e As EventArgs) _
			Handles num5000SLiteSReadBlockCnt.ValueChanged
		Dim blockNums As NumericUpDown() = GetBlockNumArray()
		For iCnt As Integer = 1 To 4
			If (iCnt <= Convert.ToInt32(num5000SLiteSReadBlockCnt.Value)) Then
				blockNums(iCnt - 1).Enabled = True
			Else
				blockNums(iCnt - 1).Enabled = False
			End If
		Next
	End Sub

	''' <summary>
	''' Returns a new array each call in fixed order, so index i always maps to block-number control
	''' i+1. Both the read handler and the count handler rely on this order.
	''' </summary>
	Private Function GetBlockNumArray() As NumericUpDown()
		Return New NumericUpDown() {
			num5000SLiteSReadBlockNo1,
			num5000SLiteSReadBlockNo2,
			num5000SLiteSReadBlockNo3,
			num5000SLiteSReadBlockNo4
		}
	End Function

	''' <summary>
	''' Registers a key in the SAM. Storage is 0 for RW-SAM and 1 for RAM. The combo index picks
	''' which fields are read and which AsiRw registration routine runs.
	''' </summary>
	Private Sub btn5000SKeyRegister_Click(sender As Object, e As EventArgs) _
			Handles btn5000SKeyRegister.Click
		Dim asiSts As Integer
		Dim idx As Integer
		Dim keyStroage As Byte
		Dim keyType As Byte

		If (rad5000SKeyRegRwsam.Checked = True) Then
			keyStroage = &H0
		ElseIf (rad5000SKeyRegRam.Checked = True) Then
			keyStroage = &H1
		Else
			MsgBox("保存先が指定されていません")
			Exit Sub
		End If

		With cmb5000SKeyRegKeyType
			Select Case .SelectedIndex
				Case 0, 2	'0:Node/DES、2:Node/AES
					Dim key As New List(Of Byte)
					Dim sysCode As UInt16
					Dim sysCodeVal As UInt16
					Dim nodeCode As UInt16
					Dim nodeCodeVal As UInt16
					Dim keyVer As UInt16

					' For the node keys, the key length argument is 8 for type 1 and 16 for type
					' 3.
					keyType = CByte(.SelectedIndex + 1)		'Index->KeyType変換(Index:0→KeyType:1, Index:2→KeyType:3)
					If (ConvertHexStr2Uint16(txt5000SKeyRegNodeKeySysCode.Text, 4,
							sysCodeVal, "システムコード") = False) Then
						txt5000SKeyRegNodeKeySysCode.Select()
						Exit Sub
					End If
					sysCode = sysCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegNodeKeyNodeCode.Text, 4,
							nodeCodeVal, "ノードコード") = False) Then
						txt5000SKeyRegNodeKeyNodeCode.Select()
						Exit Sub
					End If
					nodeCode = nodeCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegNodeKeyKeyVer.Text, 4,
							keyVer, "鍵バージョン") = False) Then
						txt5000SKeyRegNodeKeyKeyVer.Select()
						Exit Sub
					End If
					If (AddHexStrToByteList(txt5000SKeyRegKey.Text, If(keyType = 1, 8, 16), key, 0,
							If(keyType = 1, "DESノード鍵", "AESノード鍵")) = False) Then
						txt5000SKeyRegKey.Select()
						Exit Sub
					End If
					asiSts = AsiRw.FeliCa_RegFeliCaKey(0, keyStroage, keyType,
						sysCode, nodeCode, keyVer, key.ToArray(),
						0, Nothing, 0)

				Case 1, 3	'1:Degenerate/DES/USK、3:Degenerate/AES
					Dim key As New List(Of Byte)
					Dim sysCode As UInt16
					Dim sysCodeVal As UInt16
					Dim keyCode As UInt16
					Dim keyCodeVal As UInt16
					Dim keyVer As UInt16
					Dim nodeCode As New List(Of UInt16)

					' For degenerated keys, the key length argument is 8 for type 2 and 16 for
					' type 4. Each node code is read from the list box.
					keyType = CByte(.SelectedIndex + 1)		'Index->KeyType変換(Index:1→KeyType:2, Index:3→KeyType:4)
					If (ConvertHexStr2Uint16(txt5000SKeyRegDegenerateKeySysCode.Text, 4,
							sysCodeVal, "システムコード") = False) Then
						txt5000SKeyRegDegenerateKeySysCode.Select()
						Exit Sub
					End If
					sysCode = sysCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegDegenerateKeyKeyCode.Text, 4,
							keyCodeVal, "鍵コード") = False) Then
						txt5000SKeyRegDegenerateKeyKeyCode.Select()
						Exit Sub
					End If
					keyCode = keyCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegDegenerateKeyKeyVer.Text, 4,
							keyVer, "鍵バージョン") = False) Then
						txt5000SKeyRegDegenerateKeyKeyVer.Select()
						Exit Sub
					End If
					If (AddHexStrToByteList(txt5000SKeyRegKey.Text, If(keyType = 2, 8, 16), key, 0,
							If(keyType = 2, "GSK/USK", "GK")) = False) Then
						txt5000SKeyRegKey.Select()
						Exit Sub
					End If

					' The node-code list must hold at least as many entries as the node count.
					' Only the first node-count entries are parsed, and any extra ones are
					' ignored.
					If (lst5000SKeyRegDegenerateKeyNodeCode.Items.Count < num5000SKeyRegDegenerateKeyNodeCnt.Value) Then
						MsgBox("ノードコードのアイテム数がサービスコード数未満です")
						Exit Sub
					End If
					For idx = 0 To Convert.ToInt32(num5000SKeyRegDegenerateKeyNodeCnt.Value) - 1
						' A 0 entry is appended first so that index idx exists when it is passed
						' to ConvertHexStr2Uint16 to receive the parsed code.
						nodeCode.Add(0)
						If (ConvertHexStr2Uint16(lst5000SKeyRegDegenerateKeyNodeCode.Items(idx).ToString(), 4,
								nodeCode(idx), "ノードコード") = False) Then
							Exit Sub
						End If
					Next
					asiSts = AsiRw.FeliCa_RegFeliCaKey(0, keyStroage, keyType,
						sysCode, keyCode, keyVer, key.ToArray(),
						Convert.ToByte(num5000SKeyRegDegenerateKeyNodeCnt.Value),
						nodeCode.ToArray, 0)

				Case 4		'4:Div Code Source
					Dim keyList As New List(Of Byte)
					Dim sysCode As UInt16
					Dim sysCodeVal As UInt16
					Dim cdId As UInt16
					Dim cdIdVal As UInt16

					' Division code source data is parsed with a length argument of 32 and
					' registered by system code and code ID.
					keyType = CByte(.SelectedIndex + 1)		'Index->KeyType変換(Index:4→KeyType:5)
					If (ConvertHexStr2Uint16(txt5000SKeyRegDivCodeSysCode.Text, 4,
							sysCodeVal, "システムコード") = False) Then
						txt5000SKeyRegDivCodeSysCode.Select()
						Exit Sub
					End If
					sysCode = sysCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegDivCodeCodeId.Text, 4,
							cdIdVal, "コードID") = False) Then
						txt5000SKeyRegDivCodeCodeId.Select()
						Exit Sub
					End If
					cdId = cdIdVal
					If (AddHexStrToByteList(txt5000SKeyRegKey.Text, 32, keyList, 0,
							"個別化コード元データ") = False) Then
						txt5000SKeyRegKey.Select()
						Exit Sub
					End If
					asiSts = AsiRw.FeliCa_RegDivCodeSource(0, sysCode, cdId,
						keyList.ToArray, 0, 0)

				Case 5, 6	'5:Lite-S/128/Key、6:Lite-S/192/DivMaster
					Dim keyList As New List(Of Byte)
					Dim keyId As UInt16
					Dim keyIdVal As UInt16
					Dim keyVer As UInt16
					Dim keyVerVal As UInt16
					Dim svcCode As UInt16
					Dim svcCodeVal As UInt16

					' For Lite-S keys, the length argument is 16 for type 6 and 24 for type 7. A
					' service code is also registered with the key.
					keyType = CByte(.SelectedIndex + 1)		'Index->KeyType変換(Index:5→KeyType:6, Index:6→KeyType:7)
					If (ConvertHexStr2Uint16(txt5000SKeyRegLiteSKeyKeyId.Text, 4, keyIdVal, "鍵ID") = False) Then
						txt5000SKeyRegLiteSKeyKeyId.Select()
						Exit Sub
					End If
					keyId = keyIdVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegLiteSKeyKeyVer.Text, 4, keyVerVal, "鍵バージョン") = False) Then
						txt5000SKeyRegLiteSKeyKeyVer.Select()
						Exit Sub
					End If
					keyVer = keyVerVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegLiteSKeySvcCode.Text, 4, svcCodeVal, "サービスコード") = False) Then
						txt5000SKeyRegLiteSKeySvcCode.Select()
						Exit Sub
					End If
					svcCode = svcCodeVal
					If (AddHexStrToByteList(txt5000SKeyRegKey.Text, If(keyType = 6, 16, 24), keyList, 0,
							If(keyType = 6, "Lite-S鍵", "Lite-S個別化マスター鍵")) = False) Then
						txt5000SKeyRegKey.Select()
						Exit Sub
					End If
					asiSts = AsiRw.FeliCa_RegLiteSKey(0, keyStroage, keyType,
						keyId, keyVer, keyList.ToArray, svcCode, 0)

				Case 7		'7:Div Code
					Dim keyList As New List(Of Byte)
					Dim sysCode As UInt16
					Dim sysCodeVal As UInt16
					Dim cdId As UInt16
					Dim cdIdVal As UInt16

					' Index 7 breaks the index+1 pattern and maps to key type 133.
					keyType = CByte(133)			'Index->KeyType変換(Index:7→KeyType:133)
					If (ConvertHexStr2Uint16(txt5000SKeyRegDivCodeSysCode.Text, 4,
							sysCodeVal, "システムコード") = False) Then
						txt5000SKeyRegDivCodeSysCode.Select()
						Exit Sub
					End If
					sysCode = sysCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegDivCodeCodeId.Text, 4,
							cdIdVal, "コードID") = False) Then
						txt5000SKeyRegDivCodeCodeId.Select()
						Exit Sub
					End If
					cdId = cdIdVal
					If (AddHexStrToByteList(txt5000SKeyRegKey.Text, 16, keyList, 0,
							"個別化コード") = False) Then
						txt5000SKeyRegKey.Select()
						Exit Sub
					End If
					asiSts = AsiRw.FeliCa_RegDivCode(0, sysCode, cdId, keyList.ToArray(),
						CByte(1), 0)

				' An invalid or missing selection exits before the status check, so the failure
				' message below only follows a real AsiRw call.
				Case Else
					MsgBox("鍵タイプが選択されていないもしくは無効な値です")
					Exit Sub
			End Select
			If (asiSts <> 0) Then
				MsgBox("鍵の登録に失敗しました")
			End If
		End With
	End Sub

	''' <summary>
	''' Deletes a key using the same storage radios, combo index mapping and identifying fields as
	''' registration. No key material is read, so a key can be removed with the same field values
	''' used to register it.
	''' </summary>
	Private Sub btn5000SKeyDelete_Click(sender As Object, e As EventArgs) _
			Handles btn5000SKeyDelete.Click
		Dim asiSts As Integer
		Dim keyStroage As Byte
		Dim keyType As Byte

		If (rad5000SKeyRegRwsam.Checked = True) Then
			keyStroage = &H0
		ElseIf (rad5000SKeyRegRam.Checked = True) Then
			keyStroage = &H1
		Else
			MsgBox("保存先が指定されていません")
			Exit Sub
		End If

		With cmb5000SKeyRegKeyType
			Select Case .SelectedIndex
				Case 0, 2	'0:Node/DES、2:Node/AES

					Dim sysCode As UInt16
					Dim sysCodeVal As UInt16
					Dim nodeCode As UInt16
					Dim nodeCodeVal As UInt16
					Dim keyVer As UInt16

					keyType = CByte(.SelectedIndex + 1)		'Index->KeyType変換(Index:0→KeyType:1, Index:2→KeyType:3)
					If (ConvertHexStr2Uint16(txt5000SKeyRegNodeKeySysCode.Text, 4, sysCodeVal, "システムコード") = False) Then
						txt5000SKeyRegNodeKeySysCode.Select()
						Exit Sub
					End If
					sysCode = sysCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegNodeKeyNodeCode.Text, 4, nodeCodeVal, "ノードコード") = False) Then
						txt5000SKeyRegNodeKeyNodeCode.Select()
						Exit Sub
					End If
					nodeCode = nodeCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegNodeKeyKeyVer.Text, 4, keyVer, "鍵バージョン") = False) Then
						txt5000SKeyRegNodeKeyKeyVer.Select()
						Exit Sub
					End If
					' Node keys are deleted by system code, node code and key version.
					asiSts = AsiRw.FeliCa_DelFeliCaKey(0, keyStroage, keyType,
						sysCode, nodeCode, keyVer, 0)

				Case 1, 3	'1:Degenerate/DES/USK、3:Degenerate/AES

					Dim sysCode As UInt16
					Dim sysCodeVal As UInt16
					Dim keyCode As UInt16
					Dim keyCodeVal As UInt16
					Dim keyVer As UInt16

					keyType = CByte(.SelectedIndex + 1)		'Index->KeyType変換(Index:1→KeyType:2, Index:3→KeyType:4)
					If (ConvertHexStr2Uint16(txt5000SKeyRegDegenerateKeySysCode.Text, 4, sysCodeVal, "システムコード") = False) Then
						txt5000SKeyRegDegenerateKeySysCode.Select()
						Exit Sub
					End If
					sysCode = sysCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegDegenerateKeyKeyCode.Text, 4, keyCodeVal, "鍵コード") = False) Then
						txt5000SKeyRegDegenerateKeyKeyCode.Select()
						Exit Sub
					End If
					keyCode = keyCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegDegenerateKeyKeyVer.Text, 4, keyVer, "鍵バージョン") = False) Then
						txt5000SKeyRegDegenerateKeyKeyVer.Select()
						Exit Sub
					End If
					' Degenerated keys are deleted by system code, key code and key version. The
					' node-code list is not read.
					asiSts = AsiRw.FeliCa_DelFeliCaKey(0, keyStroage, keyType,
						sysCode, keyCode, keyVer, 0)

				Case 4		'4:Div Code Source

					Dim sysCode As UInt16
					Dim sysCodeVal As UInt16
					Dim cdId As UInt16
					Dim cdIdVal As UInt16

					keyType = CByte(.SelectedIndex + 1)		'Index->KeyType変換(Index:4→KeyType:5)
					If (ConvertHexStr2Uint16(txt5000SKeyRegDivCodeSysCode.Text, 4, sysCodeVal, "システムコード") = False) Then
						txt5000SKeyRegDivCodeSysCode.Select()
						Exit Sub
					End If
					sysCode = sysCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegDivCodeCodeId.Text, 4, cdIdVal, "コードID") = False) Then
						txt5000SKeyRegDivCodeCodeId.Select()
						Exit Sub
					End If
					cdId = cdIdVal
					' Division code source entries are deleted by system code and code ID alone.
					asiSts = AsiRw.FeliCa_DelDivCodeSource(0, sysCode, cdId, 0, 0)

				Case 5, 6	'5:Lite-S/128/Key、6:Lite-S/192/DivMaster

					Dim keyId As UInt16
					Dim keyIdVal As UInt16
					Dim keyVer As UInt16
					Dim keyVerVal As UInt16

					keyType = CByte(.SelectedIndex + 1)		'Index->KeyType変換(Index:5→KeyType:6, Index:6→KeyType:7)
					If (ConvertHexStr2Uint16(txt5000SKeyRegLiteSKeyKeyId.Text, 4, keyIdVal, "鍵ID") = False) Then
						txt5000SKeyRegLiteSKeyKeyId.Select()
						Exit Sub
					End If
					keyId = keyIdVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegLiteSKeyKeyVer.Text, 4, keyVerVal, "鍵バージョン") = False) Then
						txt5000SKeyRegLiteSKeyKeyVer.Select()
						Exit Sub
					End If
					keyVer = keyVerVal
					' Lite-S keys are deleted by key ID and version. The service code field is not
					' read.
					asiSts = AsiRw.FeliCa_DelLiteSKey(0, keyStroage, keyType,
						keyId, keyVer, 0)
				Case 7		'7:Div Code

					Dim sysCode As UInt16
					Dim sysCodeVal As UInt16
					Dim cdId As UInt16
					Dim cdIdVal As UInt16

					keyType = CByte(133)			'Index->KeyType変換(Index:7→KeyType:133)
					If (ConvertHexStr2Uint16(txt5000SKeyRegDivCodeSysCode.Text, 4, sysCodeVal, "システムコード") = False) Then
						txt5000SKeyRegDivCodeSysCode.Select()
						Exit Sub
					End If
					sysCode = sysCodeVal
					If (ConvertHexStr2Uint16(txt5000SKeyRegDivCodeCodeId.Text, 4, cdIdVal, "コードID") = False) Then
						txt5000SKeyRegDivCodeCodeId.Select()
						Exit Sub
					End If
					cdId = cdIdVal
					asiSts = AsiRw.FeliCa_DelDivCode(0, sysCode, cdId, CByte(1), 0)

				Case Else
					MsgBox("鍵タイプが選択されていないもしくは無効な値です")
					Exit Sub
			End Select
			If (asiSts <> 0) Then
				MsgBox("鍵の削除に失敗しました")
			End If
		End With
	End Sub

End Class
