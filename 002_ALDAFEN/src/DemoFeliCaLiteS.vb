' Form that drives a contactless card through the ASI4API object. Polling finds the card and
' stores its IDm and PMm. Reading block MC then decodes the memory configuration into fourteen
' ScratchPadInfo entries, which dgvBlock lists by row index. Buttons then read, write or
' reconfigure the selected entry. All card traffic goes through Polling, ReadWithoutEncryption and
' WriteWithoutEncryption, which build command bytes, send them with FeliCaCommand and log both
' request and reply in dgvTrace. Authenticated steps always start with InternalAuthentication,
' which writes a fresh mRC, derives mSK and loads mWCNT, because ExternalAuthentication and the
' MAC checks depend on all three.
Option Strict On
Imports AlnoNex.Asi
Imports AlnoNex.Asi.ASI4API

Public Class DemoFeliCaLiteS
    ''' <summary>
    ''' Command codes sent as the first command byte and expected at index 1 of a reply; each reply
    ''' code is its request code plus one, which AddTraceLog uses to label traffic.
    ''' </summary>
    Private Enum FeliCaCommand As Byte
        Polling = &H0
        PollingRes = &H1
        ReadWoEnc = &H6
        ReadWoEncRes = &H7
        WriteWoEnc = &H8
        WriteWoEncRes = &H9
    End Enum
    ''' <summary>
    ''' Block numbers sent as the second byte of each two-byte block element (&amp;H80, number) in
    ''' read and write commands.
    ''' </summary>
    Private Enum BlockAddress As Byte
        RC = &H80
        MAC = &H81
        ID = &H82
        D_ID = &H83
        SER_C = &H84
        SYS_C = &H85
        CKV = &H86
        CK = &H87
        MC = &H88
        WCNT = &H90
        MAC_A = &H91
        STATE = &H92
        CRC_CHECK = &HA0
    End Enum
    ''' <summary>
    ''' Decoded access flags for one S_PAD block. SetMemoryConfig reuses existing instances, so a
    ''' reference held in selectedSPI still sees refreshed flags after a reconfiguration.
    ''' </summary>
    Private Class ScratchPadInfo
        Public BlockNo As Byte
        Public BlockName As String
        Public ReadWrite As Boolean = True
        Public ReadAfterAuth As Boolean = False
        Public WriteAfterAuth As Boolean = False
        Public WriteWithMAC As Boolean = False
        ''' <summary>
        ''' Last 16 bytes read from or written to the block; Nothing until one succeeds, which the
        ''' grid shows as an empty cell.
        ''' </summary>
        Public BlockData As Byte() = Nothing
    End Class
    Private Const APP_TITLE As String = "FeliCa Lite-S アクセスデモ"
    ' サービスコード
    'ユーザーブロックのREAD/WRITE権限を持つサービスコード
    Private Const SERVICE_READ_WRITE As UShort = &H9
    'ユーザーブロックのREAD権限を持つサービスコード
    Private Const SERVICE_READ_ONLY As UShort = &HB


    ''' <summary>
    ''' Reader object supplied by the constructor; every card command and RF or mode change goes
    ''' through it.
    ''' </summary>
    Private mASI As ASI4API
    ''' <summary>
    ''' Filled by Polling from reply offsets 2 to 9; every read and write addresses the card with
    ''' these eight bytes.
    ''' </summary>
    Private mIDm As Byte() = New Byte(7) {}
    Private mPMm As Byte() = New Byte(7) {}
    ''' <summary>
    ''' Replaced by the array that ReadWithoutEncryption builds, so its initial size only matters
    ''' before the first read.
    ''' </summary>
    Private mMC As Byte() = New Byte(15) {}
    ''' <summary>
    ''' Three bytes copied from the WCNT block during InternalAuthentication and put into the MAC
    ''' header and the write packet in ExternalAuthentication.
    ''' </summary>
    Private mWCNT As Byte() = New Byte(2) {}
    ''' <summary>
    ''' Random bytes written to the card by InternalAuthentication; its first half, byte-reversed,
    ''' is the starting IV for every MAC chain.
    ''' </summary>
    Private mRC As Byte() = New Byte(15) {}
    ''' <summary>
    ''' Session key derived from the typed card key and mRC; valid only for the mRC written in the
    ''' same InternalAuthentication call.
    ''' </summary>
    Private mSK As Byte() = New Byte(15) {}
    ''' <summary>
    ''' The five flags below are decoded from the MC block by SetMemoryConfig and stay False until a
    ''' configuration has been read.
    ''' </summary>
    Private mSPadSecurity As Boolean = False
    Private mSysWrite As Boolean = False
    Private mNdefUse As Boolean = False
    Private mCK_V_Write As Boolean = False
    Private mStateMac As Boolean = False
    ''' <summary>
    ''' Fourteen entries, one per S_PAD block; reset to Nothing on each poll so a new card gets
    ''' fresh objects.
    ''' </summary>
    Private sPad As ScratchPadInfo() = Nothing
    Private selectedSPI As ScratchPadInfo = Nothing
    ''' <summary>
    ''' System code used by the two-argument Polling overload; the button handler polls with
    ''' &amp;HFFFF instead.
    ''' </summary>
    Private Const SERVICE_FLS As UShort = &H88B4
    ''' <summary>
    ''' Compared with PMm byte 1 to decide whether the detected card is the supported type.
    ''' </summary>
    Private Const IC_TYPE_FLS As Byte = &HF1
    Private Const TIME_OUT As Integer = 500

    ''' <summary>
    ''' Decodes a 16-byte MC block. Four little-endian words at offsets 0, 6, 8 and 10 hold one bit
    ''' per S_PAD block (bit i for block i). For example, mc(0)=&amp;H05 and mc(1)=&amp;HC0 give
    ''' sRW=&amp;HC005, so blocks 0 and 2 are read/write and the rest read-only.
    ''' </summary>
    Private Sub SetMemoryConfig(mc As Byte())
        Dim sRW As UShort = BitConverter.ToUInt16(mc, &H0)
        Dim sRA As UShort = BitConverter.ToUInt16(mc, &H6)
        Dim sWA As UShort = BitConverter.ToUInt16(mc, &H8)
        Dim sWM As UShort = BitConverter.ToUInt16(mc, &HA)
        ' Allocated only once per card, so existing entries keep their identity across re-reads.
        If sPad Is Nothing Then sPad = New ScratchPadInfo(13) {}
        For i As Integer = 0 To sPad.Length - 1
            Dim b As UShort = Convert.ToUInt16(1 << i)
            Dim si As ScratchPadInfo
            If sPad(i) Is Nothing Then
                si = New ScratchPadInfo()
            Else
                si = sPad(i)
            End If
            sPad(i) = si
            si.BlockNo = Convert.ToByte(i)
            si.BlockName = String.Format("S_PAD{0}", i)
            si.ReadWrite = ((sRW And b) = b)
            si.ReadAfterAuth = ((sRA And b) = b)
            si.WriteAfterAuth = ((sWA And b) = b)
            si.WriteWithMAC = ((sWM And b) = b)
        Next
        ' Single-byte flags: mc(1) bit 7 allows MC writes, mc(2) must be exactly &HFF for
        ' mSysWrite, and bit 0 of mc(3), mc(5) and mc(12) gives the other three.
        mSPadSecurity = ((mc(1) And &H80) = &H80)
        mSysWrite = ((mc(2) And &HFF) = &HFF)
        mNdefUse = ((mc(3) And &H1) = &H1)
        mCK_V_Write = ((mc(5) And &H1) = &H1)
        mStateMac = ((mc(12) And &H1) = &H1)
    End Sub
    ''' <summary>
    ''' Rebuilds one row per sPad entry with only the name set; the other columns are produced by
    ''' DgvBlock_CellFormatting, so row order must match sPad order.
    ''' </summary>
    Private Sub SetMCList(clear As Boolean)
        With dgvBlock
            .Rows.Clear()
            If Not sPad Is Nothing AndAlso sPad.Length > 0 Then
                Dim lst As New List(Of DataGridViewRow)(13)
                For Each si As ScratchPadInfo In sPad
                    Dim r As New DataGridViewRow()
                    r.CreateCells(dgvBlock)
                    r.SetValues(New Object() {si.BlockName})
                    lst.Add(r)
                Next
                .Rows.AddRange(lst.ToArray())
                ' When clear is False the selection and selectedSPI survive, which
                ' BtnWriteMC_Click relies on after rewriting MC.
                If clear Then
                    .ClearSelection()
                    selectedSPI = Nothing
                End If
            End If
        End With
    End Sub
    Public Sub New(asi As ASI4API)
        ' この呼び出しは、Windows フォーム デザイナに必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.mASI = asi
    End Sub

    ''' <summary>
    ''' Starts with all card buttons disabled and IDm empty; the other handlers check the empty IDm
    ''' text to tell that no card has been found.
    ''' </summary>
    Private Sub DemoFeliCaLiteS_Load(sender As Object, e As System.EventArgs) _
     Handles Me.Load
        Try
            Me.Text = APP_TITLE
            Me.Icon = My.Resources.ALDAFEN
            SetAsiEnabled(False)
            txtIDm.Text = String.Empty
        Catch ex As Exception
            ExceptionProcedure(ex)
        End Try
    End Sub
    Private Sub DemoFeliCaLiteS_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) _
     Handles Me.FormClosing
    End Sub
    ''' <summary>
    ''' Turns RF on in continuous mode and polls. On no reply it switches back to normal power with
    ''' RF off. A reply is accepted as the target only when PMm byte 1 equals IC_TYPE_FLS. Either
    ''' way the grid and sPad are cleared first.
    ''' </summary>
    Private Sub BtnPolling_Click(sender As System.Object, e As System.EventArgs) _
     Handles btnPolling.Click
        Dim b As Button = DirectCast(sender, Button)

        Try
            b.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            txtIDm.Text = String.Empty
            dgvBlock.Rows.Clear()
            sPad = Nothing

            ' RF_CONTINUE keeps the field up after this call so the later read, write and
            ' authentication commands reach the same card.
            mASI.SetMode(ModeType.COMMAND, ModeFlag.RF_CONTINUE, 0, &HFFFF, 0, 0, False)
            mASI.SetRFPower(True, 0)
            If Not Polling(mIDm, mPMm, &HFFFF) Then
                lblPollMsg.Text = "カードを検出できませんでした。"
                SetAsiEnabled(False)
                btnGetStatus.Enabled = False
                mASI.SetMode(ModeType.COMMAND, ModeFlag.NORMAL_POWER, 0, &HFFFF, 0, 0, False)
                mASI.SetRFPower(False, 0)
                Return
            End If
            txtIDm.Text = BytesToHexString(mIDm)
            ' Only the GetStatus button is enabled here; the read, write and authentication
            ' buttons wait until the configuration has been read.
            If mPMm(1) = IC_TYPE_FLS Then
                lblPollMsg.Text = "FeliCa Lite-Sを検出しました。"
                btnGetStatus.Enabled = True
            Else
                lblPollMsg.Text = "対象のカードではありません。"
                SetAsiEnabled(False)
                btnGetStatus.Enabled = False
            End If

        Catch ex As Exception
            ExceptionProcedure(ex)
        Finally
            b.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Reads block MC and decodes it, which fills sPad and the grid and enables the card buttons.
    ''' The key and configuration buttons follow the decoded flags, and their tooltips explain when
    ''' writing is impossible.
    ''' </summary>
    Private Sub BtnGetStatus_Click(sender As System.Object, e As System.EventArgs) _
     Handles btnGetStatus.Click
        Dim b As Button = DirectCast(sender, Button)

        Try
            If String.IsNullOrEmpty(txtIDm.Text) Then
                MessageBox.Show("カードを検出してから実行してください。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            b.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            dgvBlock.Rows.Clear()
            dgvBlock.SuspendLayout()

            If Not ReadWithoutEncryption(CByte(BlockAddress.MC), mMC) Then
                SetAsiEnabled(False)
                Return
            End If
            SetMemoryConfig(mMC)
            SetMCList(True)
            SetAsiEnabled(True)
            ' The card key can be written plainly when mSysWrite is set, or with a MAC when only
            ' mCK_V_Write is set; the same rule decides btnWriteCK.Enabled in SetAsiEnabled.
            If Not (mSysWrite OrElse mCK_V_Write) Then
                ttpDescription.SetToolTip(btnWriteCK, "カード鍵ブロックが書き込み不可のため書き込めません。")
            Else
                ttpDescription.SetToolTip(btnWriteCK, "カード鍵およびバージョンをカードに書き込みます。")
            End If
            If Not mSPadSecurity Then
                ttpDescription.SetToolTip(btnWriteMC, "メモリコンフィグレーションブロックが書き込み不可のため書き込めません。")
            Else
                ttpDescription.SetToolTip(btnWriteMC, "選択中のブロックのアクセス設定を行います。")
            End If

            dgvBlock.ResumeLayout()
            dgvBlock.Refresh()

        Catch ex As Exception
            ExceptionProcedure(ex)
        Finally
            b.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns the reader to normal power and turns RF off; button states are left as they are.
    ''' </summary>
    Private Sub BtnRfOFF_Click(sender As System.Object, e As System.EventArgs) _
     Handles btnRfOFF.Click
        Dim b As Button = DirectCast(sender, Button)

        Try
            Me.Cursor = Cursors.WaitCursor
            mASI.SetMode(ModeType.COMMAND, ModeFlag.NORMAL_POWER, 0, &HFFFF, 0, 0, False)
            mASI.SetRFPower(False, 0)

        Catch ex As Exception
            ExceptionProcedure(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Header clicks report -1 and are ignored. The row index is used directly as the sPad index,
    ''' and the checkboxes and data box are loaded from that entry. A block never read shows 32 zero
    ''' digits.
    ''' </summary>
    Private Sub DgvBlock_CellMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
     Handles dgvBlock.CellMouseClick
        Try
            If (e.RowIndex < 0) Then Return
            If (e.ColumnIndex < 0) Then Return

            selectedSPI = sPad(e.RowIndex)
            chkReadWrite.Checked = selectedSPI.ReadWrite
            chkReadAuth.Checked = selectedSPI.ReadAfterAuth
            chkWriteAuth.Checked = selectedSPI.WriteAfterAuth
            chkWriteMAC.Checked = selectedSPI.WriteWithMAC
            If selectedSPI.BlockData Is Nothing Then
                txtWriteData.Text = BytesToHexString(New Byte(15) {})
            Else
                txtWriteData.Text = BytesToHexString(selectedSPI.BlockData)
            End If

        Catch ex As Exception
            ExceptionProcedure(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Columns 1 to 5 are computed from sPad on every paint. Invalidate or Refresh therefore shows
    ''' new flags or data without rebuilding the rows. Column 0 keeps the name set in SetMCList.
    ''' </summary>
    Private Sub DgvBlock_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
     Handles dgvBlock.CellFormatting
        Try
            If sPad Is Nothing Then Return
            If (e.RowIndex < 0) Then Return
            If (e.ColumnIndex < 0) Then Return

            Dim si As ScratchPadInfo = sPad(e.RowIndex)
            Select Case e.ColumnIndex
                Case 1
                    e.Value = If(si.ReadWrite, "読／書", "読")
                Case 2
                    e.Value = If(si.ReadAfterAuth, "要", "不要")
                Case 3
                    e.Value = If(si.WriteAfterAuth, "要", "不要")
                Case 4
                    e.Value = If(si.WriteWithMAC, "要", "不要")
                Case 5
                    If Not si.BlockData Is Nothing Then
                        e.Value = BytesToHexString(si.BlockData, Space(1))
                    Else
                        e.Value = String.Empty
                    End If
            End Select

        Catch ex As Exception
            ExceptionProcedure(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the key box with 16 random bytes (32 hex digits), which fills the mask that
    ''' BtnWriteCK_Click checks.
    ''' </summary>
    Private Sub BtnRandomKey_Click(sender As Object, e As System.EventArgs) _
     Handles btnRandomKey.Click
        Dim b As Button = DirectCast(sender, Button)

        Try
            b.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            Dim key As Byte() = GetRandomCode(16)
            txtWriteCK.Text = BytesToHexString(key)

        Catch ex As Exception
            ExceptionProcedure(ex)
        Finally
            b.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Writes the 16-byte key from txtWriteCK to CK and the version to CKV, in that order. If CKV
    ''' fails, CK stays written.
    ''' </summary>
    Private Sub BtnWriteCK_Click(sender As System.Object, e As System.EventArgs) _
     Handles btnWriteCK.Click
        Dim b As Button = DirectCast(sender, Button)

        Try
            b.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            If (Not txtWriteCK.MaskFull) Then
                MessageBox.Show("カード鍵の入力を確認して下さい。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If (Not txtWriteCKV.MaskFull) Then
                MessageBox.Show("カード鍵バージョンの入力を確認して下さい。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            ' ckv is a whole 16-byte block; only the first two bytes come from the version box and
            ' the rest stay zero.
            Dim ck As Byte() = New Byte(15) {}
            Dim ckv As Byte() = New Byte(15) {}
            Buffer.BlockCopy(HexStringToBytes(txtWriteCK.Text), 0, ck, 0, 16)
            Buffer.BlockCopy(HexStringToBytes(txtWriteCKV.Text), 0, ckv, 0, 2)

            ' With mSysWrite both blocks are written plainly. Otherwise each goes through
            ' WriteWithMacA, whose InternalAuthentication derives the session key from the same
            ' txtWriteCK text being written.
            If mSysWrite Then
                If Not WriteWithoutEncryption(CByte(BlockAddress.CK), ck) Then
                    MessageBox.Show("カード鍵が書き込めませんでした。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
                If Not WriteWithoutEncryption(CByte(BlockAddress.CKV), ckv) Then
                    MessageBox.Show("カード鍵バージョンが書き込めませんでした。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            Else
                If Not mCK_V_Write Then
                    MessageBox.Show("カード鍵ブロックが書き込み不可のため書き込めません。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
                If Not WriteWithMacA(CByte(BlockAddress.CK), ck) Then
                    MessageBox.Show("カード鍵が書き込めませんでした。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
                If Not WriteWithMacA(CByte(BlockAddress.CKV), ckv) Then
                    MessageBox.Show("カード鍵バージョンが書き込めませんでした。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If
            MessageBox.Show("カード鍵を更新しました。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ExceptionProcedure(ex)
        Finally
            b.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Applies the checkbox flags to the selected entry. After confirmation it rebuilds the whole
    ''' MC block from all fourteen entries and writes it, then reads MC back and decodes it so the
    ''' grid shows what the card now holds.
    ''' </summary>
    Private Sub BtnWriteMC_Click(sender As System.Object, e As System.EventArgs) _
     Handles btnWriteMC.Click
        Dim b As Button = DirectCast(sender, Button)

        Try
            b.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            Dim changed As Boolean = False
            If Not mSPadSecurity Then
                MessageBox.Show("メモリコンフィグレーションが書き込み不可のため書き込めません。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            If selectedSPI Is Nothing Then
                MessageBox.Show("変更対象のブロックが選択されていません。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            ' Saved so that cancelling the dialog restores the entry and the grid does not show
            ' flags that were never written.
            Dim o_rw As Boolean = selectedSPI.ReadWrite
            Dim o_ra As Boolean = selectedSPI.ReadAfterAuth
            Dim o_wa As Boolean = selectedSPI.WriteAfterAuth
            Dim o_wm As Boolean = selectedSPI.WriteWithMAC
            If selectedSPI.ReadWrite <> chkReadWrite.Checked Then selectedSPI.ReadWrite = chkReadWrite.Checked : changed = True
            If selectedSPI.ReadAfterAuth <> chkReadAuth.Checked Then selectedSPI.ReadAfterAuth = chkReadAuth.Checked : changed = True
            If selectedSPI.WriteAfterAuth <> chkWriteAuth.Checked Then selectedSPI.WriteAfterAuth = chkWriteAuth.Checked : changed = True
            If selectedSPI.WriteWithMAC <> chkWriteMAC.Checked Then selectedSPI.WriteWithMAC = chkWriteMAC.Checked : changed = True

            If changed Then
                If MessageBox.Show(String.Format("メモリコンフィグレーションの変更を行うと元に戻せません。{0}{1}" &
                                                 "変更しますか？", vbNewLine, vbNewLine), Me.Text,
                                                 MessageBoxButtons.OKCancel, MessageBoxIcon.Question,
                                                 MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                    selectedSPI.ReadWrite = o_rw
                    selectedSPI.ReadAfterAuth = o_ra
                    selectedSPI.WriteAfterAuth = o_wa
                    selectedSPI.WriteWithMAC = o_wm
                    Return
                End If

                ' Bits 14 and 15 start set and the loop adds bits 0 to 13, so the sum stays within
                ' &HFFFF. The high byte, &HC0 or more, sets bit 7 of mc(1), which keeps
                ' mSPadSecurity True after the write.
                Dim sRW As UShort = &HC000
                Dim sRA As UShort = &H0
                Dim sWA As UShort = &H0
                Dim sWM As UShort = &H0
                ' Adding a bit equals Or here because each bit is added at most once per word. For
                ' example, ReadWrite on blocks 0 and 2 gives &HC000+1+4 = &HC005.
                For i As Integer = 0 To sPad.Length - 1
                    Dim bit As UShort = Convert.ToUInt16(1 << i)
                    With sPad(i)
                        If .ReadWrite Then sRW += bit
                        If .ReadAfterAuth Then sRA += bit
                        If .WriteAfterAuth Then sWA += bit
                        If .WriteWithMAC Then sWM += bit
                    End With
                Next
                ' Layout: sRW (0-1), &HFF (2), &H00 (3), &H07 (4), &H00 (5), sRA (6-7), sWA (8-9),
                ' sWM (10-11), &H00 (12), three zeros (13-15), which is 16 bytes at the offsets
                ' SetMemoryConfig decodes. After decoding, mSysWrite reads True and the mc(3),
                ' mc(5) and mc(12) flags read False.
                Dim bary As New List(Of Byte)(15)
                bary.AddRange(BitConverter.GetBytes(sRW))
                bary.Add(&HFF)
                bary.Add(&H0)
                bary.Add(&H7)
                bary.Add(&H0)
                bary.AddRange(BitConverter.GetBytes(sRA))
                bary.AddRange(BitConverter.GetBytes(sWA))
                bary.AddRange(BitConverter.GetBytes(sWM))
                bary.Add(&H0)
                bary.AddRange(New Byte(2) {})

                If Not WriteWithoutEncryption(CByte(BlockAddress.MC), bary.ToArray()) Then
                    MessageBox.Show("メモリコンフィグレーションブロックに書き込めませんでした。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
                If Not ReadWithoutEncryption(CByte(BlockAddress.MC), mMC) Then
                    Return
                End If
                ' selectedSPI is one of the reused sPad objects, so after decoding it already
                ' holds the card's values for the checkboxes.
                SetMemoryConfig(mMC)
                SetMCList(False)
                chkReadAuth.Checked = selectedSPI.ReadAfterAuth
                chkWriteAuth.Checked = selectedSPI.WriteAfterAuth
                chkWriteMAC.Checked = selectedSPI.WriteWithMAC

                dgvBlock.ResumeLayout()
                dgvBlock.Refresh()

                MessageBox.Show("メモリコンフィグレーションブロックを更新しました。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("メモリコンフィグレーションの変更が無かったため書き込みません。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ExceptionProcedure(ex)
        Finally
            b.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Changes only the tooltip; its Checked state decides elsewhere whether reads and writes
    ''' authenticate or use a MAC first.
    ''' </summary>
    Private Sub ChkAutoAuth_CheckedChanged(sender As System.Object, e As System.EventArgs) _
     Handles chkAutoAuth.CheckedChanged
        Dim tgt As CheckBox = DirectCast(sender, CheckBox)
        Dim tip As String = String.Empty
        If tgt.Checked Then
            tip = "常にMAC付でRead/Write実施"
        Else
            tip = "通常のRead/Write実施"
        End If
        ttpDescription.SetToolTip(tgt, tip)
    End Sub
    ''' <summary>
    ''' Authenticates first only when the block needs it and auto-auth is on, then reads the block
    ''' plainly. Because BlockData is a field, passing it ByRef lets the read replace it directly.
    ''' </summary>
    Private Sub BtnReadData_Click(sender As System.Object, e As System.EventArgs) _
     Handles btnReadData.Click
        Dim b As Button = DirectCast(sender, Button)

        Try
            If String.IsNullOrEmpty(txtIDm.Text) Then
                MessageBox.Show("カードを検出してから実行してください。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            b.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            If selectedSPI Is Nothing Then
                MessageBox.Show("読み出し対象のブロックを選択して下さい。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            If selectedSPI.ReadAfterAuth AndAlso chkAutoAuth.Checked Then
                If Not MutualAuthentication() Then
                    MessageBox.Show("相互認証できませんでした。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If

            If Not ReadWithoutEncryption(selectedSPI.BlockNo, selectedSPI.BlockData) Then
                MessageBox.Show("読み出しに失敗しました。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            txtWriteData.Text = BytesToHexString(selectedSPI.BlockData)
            dgvBlock.Invalidate()

        Catch ex As Exception
            ExceptionProcedure(ex)
        Finally
            b.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Sends 16 hex-decoded bytes to the selected block. It authenticates when the block's flag and
    ''' auto-auth are both set, and writes with a MAC under the same rule for WriteWithMAC.
    ''' BlockData is updated only after the write succeeds.
    ''' </summary>
    Private Sub BtnWriteData_Click(sender As System.Object, e As System.EventArgs) _
     Handles btnWriteData.Click
        Dim b As Button = DirectCast(sender, Button)

        Try
            If String.IsNullOrEmpty(txtIDm.Text) Then
                MessageBox.Show("カードを検出してから実行してください。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If Not (txtWriteData.MaskFull) Then
                MessageBox.Show("ブロックデータの入力を確認して下さい。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            b.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            If selectedSPI Is Nothing Then
                MessageBox.Show("書き込み対象のブロックを選択して下さい。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            If selectedSPI.WriteAfterAuth AndAlso chkAutoAuth.Checked Then
                If Not MutualAuthentication() Then
                    MessageBox.Show("相互認証できませんでした。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If

            Dim data As Byte() = HexStringToBytes(txtWriteData.Text)
            ' A full mask gives 32 digits, that is 16 bytes; the check also blocks shorter input,
            ' because plain and MAC writes assume a whole block.
            If data.Length < 16 Then
                MessageBox.Show("書き込みデータサイズが不正です。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            'write
            If selectedSPI.WriteWithMAC AndAlso chkAutoAuth.Checked Then
                If Not WriteWithMacA(selectedSPI.BlockNo, data) Then
                    MessageBox.Show("MACつき書き込みに失敗しました。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            Else
                If Not WriteWithoutEncryption(selectedSPI.BlockNo, data) Then
                    MessageBox.Show("書き込みに失敗しました。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If
            selectedSPI.BlockData = data
            dgvBlock.Invalidate()

        Catch ex As Exception
            ExceptionProcedure(ex)
        Finally
            b.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Runs MutualAuthentication on demand, which returns at once if STATE already shows
    ''' authentication.
    ''' </summary>
    Private Sub BtnAuthentication_Click(sender As System.Object, e As System.EventArgs) _
     Handles btnAuthentication.Click
        Dim b As Button = DirectCast(sender, Button)

        Try
            If String.IsNullOrEmpty(txtIDm.Text) Then
                MessageBox.Show("カードを検出してから実行してください。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            b.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            If Not MutualAuthentication() Then
                MessageBox.Show("相互認証できませんでした。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            ExceptionProcedure(ex)
        Finally
            b.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Clears only the on-screen trace log.
    ''' </summary>
    Private Sub BtnTraceClear_Click(sender As System.Object, e As System.EventArgs) _
     Handles btnTraceClear.Click
        Try
            dgvTrace.Rows.Clear()
        Catch ex As Exception
            ExceptionProcedure(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Lets through only 0-9, A-F, a-f and backspace; setting Handled drops every other key before
    ''' it reaches the masked box.
    ''' </summary>
    Private Sub MaskText_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) _
     Handles txtWriteCK.KeyPress, txtWriteCKV.KeyPress, txtWriteData.KeyPress
        If e.KeyChar < "0"c OrElse e.KeyChar > "9"c Then
            If e.KeyChar < "A"c OrElse e.KeyChar > "F"c Then
                If e.KeyChar < "a"c OrElse e.KeyChar > "f"c Then
                    If e.KeyChar <> ControlChars.Back Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' ena controls the RF-off and data buttons; the key and configuration buttons ignore it and
    ''' follow the last decoded configuration flags.
    ''' </summary>
    Private Sub SetAsiEnabled(ByVal ena As Boolean)
        btnRfOFF.Enabled = ena
        btnWriteCK.Enabled = (mSysWrite Or mCK_V_Write)
        btnWriteMC.Enabled = mSPadSecurity
        btnReadData.Enabled = ena
        btnWriteData.Enabled = ena
        btnAuthentication.Enabled = ena
    End Sub
    ''' <summary>
    ''' Removes spaces and converts each pair of hex digits to a byte. A trailing odd digit is
    ''' dropped ("0A 1" gives {&amp;H0A}), and a non-hex pair makes Convert.ToByte throw.
    ''' </summary>
    Private Function HexStringToBytes(ByVal src As String) As Byte()
        Dim s As String = src.Replace(Space(1), String.Empty)
        Dim lst As New List(Of Byte)()
        For i As Integer = 0 To s.Length - 1 Step 2
            If i + 2 > s.Length Then Exit For
            lst.Add(Convert.ToByte(s.Substring(i, 2), 16))
        Next
        Return lst.ToArray()
    End Function
    ''' <summary>
    ''' Converts the whole array, for example {&amp;H0A, &amp;HFF} with sep " " gives "0A FF".
    ''' </summary>
    Private Function BytesToHexString(ByVal src As Byte(), Optional ByVal sep As String = "") As String
        Return BytesToHexString(src, 0, src.Length, sep)
    End Function
    Private Function BytesToHexString(ByVal src As Byte(), ByVal idx As Integer, Optional ByVal sep As String = "") As String
        Return BytesToHexString(src, idx, src.Length - idx, sep)
    End Function
    ''' <summary>
    ''' Puts sep before every byte except the first; when size reaches past the end of src, the loop
    ''' stops at the last byte.
    ''' </summary>
    Private Function BytesToHexString(ByVal src As Byte(), ByVal idx As Integer, ByVal size As Integer, Optional ByVal sep As String = "") As String
        Dim sb As New System.Text.StringBuilder()
        Dim cat As String = String.Empty
        For i As Integer = idx To src.Length - 1
            sb.Append(cat)
            sb.Append(src(i).ToString("X2"))
            If i - idx >= size Then Exit For
            cat = sep
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Shows the message to the user and writes a timestamped full exception text to the console.
    ''' </summary>
    Private Sub ExceptionProcedure(ByVal ex As Exception)
        MessageBox.Show(String.Format("エラーが発生しました。:{0}", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Console.WriteLine(String.Format("{0:yyyy/MM/dd HH:mm:ss.fff}{1}{2}", DateTime.Now, vbTab, ex.ToString()))
    End Sub

    Private Function Polling(IDm As Byte(), PMm As Byte()) As Boolean
        Return Polling(IDm, PMm, SERVICE_FLS)
    End Function
    ''' <summary>
    ''' Sends code &amp;H00, the system code high byte first, then two zero bytes; for &amp;H88B4
    ''' that is 00 88 B4 00 00. The reply's code sits at index 1, so IDm is copied from offset 2 and
    ''' PMm from offset 10.
    ''' </summary>
    Private Function Polling(ByVal IDm As Byte(), ByVal PMm As Byte(), ByVal SystemCode As UShort) As Boolean
        Dim cmd As New List(Of Byte)()
        Dim rcv As Byte() = New Byte() {}
        cmd.Add(CType(FeliCaCommand.Polling, Byte))
        cmd.Add(Convert.ToByte((SystemCode >> 8) And &HFF))
        cmd.Add(Convert.ToByte(SystemCode And &HFF))
        cmd.Add(&H0)
        cmd.Add(&H0)
        AddTraceLog(cmd.ToArray(), 0)
        ' A zero return is treated as success, and rcv is then read as the reply.
        If (mASI.FeliCaCommand(TIME_OUT, cmd.ToArray(), cmd.Count, rcv, 0) = 0) Then
            AddTraceLog(rcv, 1)
            Buffer.BlockCopy(rcv, 2, IDm, 0, 8)
            Buffer.BlockCopy(rcv, 10, PMm, 0, 8)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The block-number overloads refuse to send until an eight-byte IDm exists, then address the
    ''' card with mIDm.
    ''' </summary>
    Private Function ReadWithoutEncryption(block As Byte, ByRef data As Byte()) As Boolean
        If mIDm Is Nothing OrElse mIDm.Length < 8 Then Return False
        Return ReadWithoutEncryption(mIDm, New Byte() {block}, data)
    End Function
    Private Function ReadWithoutEncryption(block As Byte(), ByRef data As Byte()) As Boolean
        If mIDm Is Nothing OrElse mIDm.Length < 8 Then Return False
        Return ReadWithoutEncryption(mIDm, block, data)
    End Function
    ''' <summary>
    ''' Builds: code &amp;H06, IDm, one service, SERVICE_READ_ONLY little-endian (0B 00), block
    ''' count, then &amp;H80 and the number for each block. Reading MC gives 06 &lt;IDm&gt; 01 0B 00
    ''' 01 80 88.
    ''' </summary>
    Private Function ReadWithoutEncryption(idm As Byte(), block As Byte(), ByRef data As Byte()) As Boolean
        Dim cmd As New List(Of Byte)()
        Dim rcv As Byte() = New Byte() {}
        cmd.Add(CType(FeliCaCommand.ReadWoEnc, Byte))
        cmd.AddRange(idm)
        cmd.Add(&H1)
        cmd.AddRange(BitConverter.GetBytes(SERVICE_READ_ONLY))
        cmd.Add(Convert.ToByte(block.Length))
        For Each bn As Integer In block
            cmd.Add(&H80)
            cmd.Add(Convert.ToByte(bn))
        Next
        AddTraceLog(cmd.ToArray(), 0)
        If (mASI.FeliCaCommand(TIME_OUT, cmd.ToArray(), cmd.Count, rcv, 0) = 0) Then
            AddTraceLog(rcv, 1)
            If Not IsStatusSuccess(rcv) Then
                Return False
            End If
            ' rcv(12) is the block count and the data starts at 13, so four blocks give 64 bytes
            ' from offsets 13 to 76. data is replaced by a new array, whatever the caller passed
            ' in.
            data = New Byte(rcv(12) * 16 - 1) {}
            Buffer.BlockCopy(rcv, 13, data, 0, rcv(12) * 16)
            Return True
        Else
            Return False
        End If
    End Function
    Private Function WriteWithoutEncryption(block As Integer, data As Byte()) As Boolean
        If mIDm Is Nothing OrElse mIDm.Length < 8 Then Return False
        Return WriteWithoutEncryption(mIDm, New Integer() {block}, data)
    End Function

    Private Function WriteWithoutEncryption(block As Integer(), data As Byte()) As Boolean
        If mIDm Is Nothing OrElse mIDm.Length < 8 Then Return False
        Return WriteWithoutEncryption(mIDm, block, data)
    End Function
    ''' <summary>
    ''' Same layout as the read with code &amp;H08 and SERVICE_READ_WRITE (09 00), followed by data
    ''' as given; the data must hold 16 bytes per listed block.
    ''' </summary>
    Private Function WriteWithoutEncryption(idm As Byte(), block As Integer(), data As Byte()) As Boolean
        Dim cmd As New List(Of Byte)()
        Dim rcv As Byte() = New Byte() {}
        cmd.Add(CType(FeliCaCommand.WriteWoEnc, Byte))
        cmd.AddRange(idm)
        cmd.Add(&H1)
        cmd.AddRange(BitConverter.GetBytes(SERVICE_READ_WRITE))
        cmd.Add(Convert.ToByte(block.Length))
        For Each bn As Integer In block
            cmd.Add(&H80)
            cmd.Add(Convert.ToByte(bn))
        Next
        cmd.AddRange(data)

        AddTraceLog(cmd.ToArray(), 0)
        If (mASI.FeliCaCommand(TIME_OUT, cmd.ToArray(), cmd.Count, rcv, 0) = 0) Then
            AddTraceLog(rcv, 1)
            If Not IsStatusSuccess(rcv) Then Return False
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Joins reply bytes 10 and 11 high byte first; any nonzero pair, for example 01 A6, fails.
    ''' </summary>
    Private Function IsStatusSuccess(src As Byte()) As Boolean
        Dim st As UInt16 = Convert.ToUInt16(((src(10) And &HFF) << 8) + (src(11) And &HFF))
        If (st = 0) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' idx is 0 for requests and 1 for replies, so cmd(idx) is the command code; unknown codes get
    ''' an empty label. The newest entry goes to row 0, and rows from index 10000 onward are
    ''' removed.
    ''' </summary>
    Private Sub AddTraceLog(cmd As Byte(), idx As Integer)
        Dim t As String = String.Empty
        Select Case cmd(idx)
            Case FeliCaCommand.Polling
                t = "ポーリング"
            Case FeliCaCommand.PollingRes
                t = "ポーリング応答"
            Case FeliCaCommand.ReadWoEnc
                t = "読み出し"
            Case FeliCaCommand.ReadWoEncRes
                t = "読み出し応答"
            Case FeliCaCommand.WriteWoEnc
                t = "書き込み"
            Case FeliCaCommand.WriteWoEncRes
                t = "書き込み応答"
        End Select
        dgvTrace.Rows.Insert(0, DateTime.Now.ToString("HH:mm:ss.fff"), t, BytesToHexString(cmd, idx, Space(1)))
        While dgvTrace.Rows.Count > 10000
            dgvTrace.Rows.RemoveAt(10000)
        End While
    End Sub
    ''' <summary>
    ''' Byte-reverses the input before the wrapper call: an 8-byte array is reversed in place, which
    ''' also changes the caller's array, and other lengths get each 8-byte half reversed into a new
    ''' array. The first 8 bytes of data, as the wrapper leaves them, are copied into iv whatever rc
    ''' is, so consecutive calls chain.
    ''' </summary>
    Private Function Encrypt3DES(key As Byte(), ByRef data As Byte(), ByRef iv As Byte()) As Boolean
        If data.Length = 8 Then
            Array.Reverse(data)
        Else
            data = BytesReverse(data)
        End If
        Dim bcw As New BouncyCastleWrapper()
        Dim rc As Boolean = bcw.Encrypt_3Des2KeyCbc(key, data, iv)
        Buffer.BlockCopy(data, 0, iv, 0, 8)
        Return rc
    End Function
    ''' <summary>
    ''' Fills size bytes from RNGCryptoServiceProvider; size 0 gives an empty array.
    ''' </summary>
    Private Function GetRandomCode(size As Integer) As Byte()
        Dim ret As Byte() = New Byte(size - 1) {}
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(ret)
        End Using
        Return ret
    End Function
    ''' <summary>
    ''' Runs the 16-byte rc through Encrypt3DES under the half-reversed key with a zero IV, then
    ''' half-reverses the result; returns Nothing if the wrapper reports failure.
    ''' </summary>
    Private Function CalculateSessionKey(ck As Byte(), rc As Byte()) As Byte()
        Dim revCk As Byte() = New Byte(15) {}
        Dim data As Byte() = New Byte(15) {}
        Dim revData As Byte() = New Byte(15) {}
        Dim iv As Byte() = New Byte(7) {}

        revCk = BytesReverse(ck)
        ' rc is copied into a 16-byte buffer, so a longer rc throws and a shorter one is
        ' zero-padded.
        Buffer.BlockCopy(rc, 0, data, 0, rc.Length)
        If Encrypt3DES(revCk, data, iv) Then
            revData = BytesReverse(data)
        Else
            revData = Nothing
        End If
        Return revData
    End Function
    ''' <summary>
    ''' Reverses each 8-byte half separately rather than the whole array: 00..07 08..0F becomes
    ''' 07..00 0F..08. src needs at least 16 bytes, and bytes past 16 are ignored.
    ''' </summary>
    Private Function BytesReverse(src As Byte()) As Byte()
        Dim dst As Byte() = New Byte(15) {}
        For i As Integer = 0 To 7
            dst(i) = src(7 - i)
            dst(i + 8) = src(15 - i)
        Next
        Return dst
    End Function
    ''' <summary>
    ''' Reverses only the first 8 bytes and drops the rest.
    ''' </summary>
    Private Function BytesReverseHalf(src As Byte()) As Byte()
        Dim dst As Byte() = New Byte(7) {}
        For i As Integer = 0 To 7
            dst(i) = src(7 - i)
        Next
        Return dst
    End Function
    ''' <summary>
    ''' Writes a new random mRC to RC and derives mSK from it and the typed key. It then reads ID,
    ''' CKV, WCNT and MAC_A in one command and recomputes the MAC over the first three blocks to
    ''' compare with the card's MAC_A. On success it keeps WCNT's first three bytes in mWCNT. Every
    ''' other authenticated operation must follow this call.
    ''' </summary>
    Private Function InternalAuthentication() As Boolean
        Dim ck As Byte() = HexStringToBytes(txtWriteCK.Text)
        If ck.Length < 16 Then
            MessageBox.Show("カード鍵のサイズが不正です。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        mRC = GetRandomCode(16)
        If Not WriteWithoutEncryption(CByte(BlockAddress.RC), mRC) Then
            Return False
        End If
        mSK = CalculateSessionKey(ck, mRC)

        'ID、CKV、WCNT、MAC_Aを取得
        Dim getTgt = New Byte() {CByte(BlockAddress.ID), CByte(BlockAddress.CKV), CByte(BlockAddress.WCNT), CByte(BlockAddress.MAC_A)}
        ' Only a placeholder; ReadWithoutEncryption replaces it with a 64-byte array for the four
        ' blocks.
        Dim data = New Byte(63) {}
        If Not ReadWithoutEncryption(getTgt, data) Then
            Return False
        End If

        Dim revSk = BytesReverse(mSK)
        ' The chain starts with the requested block numbers, each followed by &H00, in getTgt
        ' order; it must change whenever getTgt changes.
        Dim baseData = New Byte() {&H82, &H0, &H86, &H0, &H90, &H0, &H91, &H0}
        Dim baseIV = BytesReverseHalf(mRC)
        If Not Encrypt3DES(revSk, baseData, baseIV) Then
            Return False
        End If

        ' Runs over the first three blocks only (indexes 0 to 2), feeding both 8-byte halves of
        ' each through the chained IV; the fourth block is the MAC_A being checked.
        For i = 0 To getTgt.Length - 2
            Buffer.BlockCopy(data, i * 16, baseData, 0, 8)
            If Not Encrypt3DES(revSk, baseData, baseIV) Then
                Return False
            End If
            Buffer.BlockCopy(data, i * 16 + 8, baseData, 0, 8)
            If Not Encrypt3DES(revSk, baseData, baseIV) Then
                Return False
            End If
        Next

        'baseDataとbaseIVのXORが右にシフトされている
        Dim idx = 3 * 16

        ' The computed value is compared in reverse byte order against MAC_A at offset 48.
        For i = 0 To baseData.Length - 1
            If data(idx + i) <> baseIV(7 - i) Then Return False
        Next

        ' WCNT was the third block read, so its bytes start at offset 32.
        Buffer.BlockCopy(data, 2 * 16, mWCNT, 0, mWCNT.Length)
        Return True
    End Function
    ''' <summary>
    ''' Computes the MAC for a write of blockdata to block and sends both in one two-block write. It
    ''' reuses mSK, mRC and mWCNT from the preceding InternalAuthentication.
    ''' </summary>
    Private Function ExternalAuthentication(block As Byte, blockdata As Byte()) As Boolean
        'SKをReverse
        Dim modSK = New Byte(15) {}
        Buffer.BlockCopy(mSK, 0, modSK, 0, modSK.Length)
        ' Unlike BytesReverse, this reverses all 16 bytes as one array.
        Array.Reverse(modSK)

        'ベースデータ
        Dim baseData = New Byte(7) {}
        ' Header layout: WCNT in bytes 0 to 2, the target block at 4 and MAC_A's number at 6. For
        ' block STATE with WCNT 05 00 00 it is 05 00 00 00 92 00 91 00.
        Buffer.BlockCopy(mWCNT, 0, baseData, 0, mWCNT.Length)
        baseData(4) = block
        baseData(6) = CByte(BlockAddress.MAC_A)
        Dim baseIV = BytesReverseHalf(mRC)

        If Not Encrypt3DES(modSK, baseData, baseIV) Then
            Return False
        End If

        Dim modData = New Byte(7) {}
        'ブロックデータ前半
        Buffer.BlockCopy(blockdata, 0, baseData, 0, 8)
        If Not Encrypt3DES(modSK, baseData, baseIV) Then
            Return False
        End If

        'ブロックデータ後半
        Buffer.BlockCopy(blockdata, 8, baseData, 0, 8)
        If Not Encrypt3DES(modSK, baseData, baseIV) Then
            Return False
        End If

        ' The last chained output, byte-reversed, is the 8-byte MAC sent to the card.
        Buffer.BlockCopy(baseData, 0, modData, 0, 8)
        Array.Reverse(modData)

        ' 32 bytes for two blocks: 16 data bytes, then the MAC_A block holding the 8-byte MAC, 3
        ' WCNT bytes and 5 zeros. blockdata must be exactly 16 bytes for this layout.
        Dim lst As New List(Of Byte)(32)
        lst.AddRange(blockdata)
        lst.AddRange(modData)
        lst.AddRange(mWCNT)
        lst.AddRange(New Byte(4) {})
        Dim tgt = New Integer() {block, CByte(BlockAddress.MAC_A)}
        If Not WriteWithoutEncryption(tgt, lst.ToArray()) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Returns True at once if bit 0 of STATE's first byte is already set. Otherwise it runs
    ''' InternalAuthentication, writes 1 to STATE with a MAC and reads STATE back to confirm. A
    ''' failed first read returns False without authenticating.
    ''' </summary>
    Private Function MutualAuthentication() As Boolean
        Dim forAuth As Boolean = False
        Dim enable = New Byte(15) {}

        If ReadWithoutEncryption(CByte(BlockAddress.STATE), enable) Then
            If (enable(0) And &H1) = &H1 Then Return True
        Else
            Return False
        End If

        'stateが有効になっていない場合は認証を行う
        If InternalAuthentication() Then
            ' The rest of the STATE bytes read above are written back unchanged alongside the new
            ' first byte.
            enable(0) = &H1
            forAuth = ExternalAuthentication(CByte(BlockAddress.STATE), enable)
        End If

        If forAuth Then
            Dim st = New Byte(15) {}
            If ReadWithoutEncryption(CByte(BlockAddress.STATE), st) Then
                forAuth = (st(0) = &H1)
            End If
        End If
        Return forAuth
    End Function

    ''' <summary>
    ''' Accepts at most three data blocks so that, with MAC_A added, the list fits the four two-byte
    ''' slots of the MAC header.
    ''' </summary>
    Private Function ReadWithMacA(blocks As Byte(), ByRef blockdata As Byte()) As Boolean
        Dim forAuth As Boolean = False

        If blocks.Length > &H3 Then
            'ブロック数オーバー
            Return False
        End If

        If InternalAuthentication() Then

            Dim lst = New Integer(blocks.Length) {}
            Array.Copy(blocks, lst, blocks.Length)
            lst(blocks.Length) = CByte(BlockAddress.MAC_A)

            Dim getData = New Byte(lst.Length - 1) {}
            If Not ReadWithoutEncryption(blocks, getData) Then
                Return False
            End If

            Dim revSk = BytesReverse(mSK)

            Dim modData = New Byte(7) {}
            Dim baseIV As Byte()

            ' Block numbers each followed by &H00, unused slots &HFF &HFF; blocks {0, 1} give 00
            ' 00 01 00 91 00 FF FF before the array is reversed.
            For i = 0 To 3
                If i < lst.Length Then
                    modData(i * 2) = Convert.ToByte(lst(i))
                    modData(i * 2 + 1) = &H0
                Else
                    modData(i * 2) = &HFF
                    modData(i * 2 + 1) = &HFF
                End If
            Next

            baseIV = BytesReverseHalf(mRC)
            Array.Reverse(modData)

            If Not Encrypt3DES(revSk, modData, baseIV) Then
                Return False
            End If

            For i = 0 To lst.Length - 2
                Buffer.BlockCopy(getData, i * 16, modData, 0, 8)
                If Not Encrypt3DES(revSk, modData, baseIV) Then
                    Return False
                End If
                Buffer.BlockCopy(getData, i * 16 + 8, modData, 0, 8)
                If Not Encrypt3DES(revSk, modData, baseIV) Then
                    Return False
                End If
            Next

            Dim idx = blocks.Length * 16

            For i = 0 To 7
                If getData(idx + i) <> modData(i) Then Return False
            Next

            Buffer.BlockCopy(getData, 0, blockdata, 0, blocks.Length * 16)

            Return True
        Else
            Return forAuth
        End If

    End Function

    ''' <summary>
    ''' Authenticates and then writes blockdata to block with its MAC; returns False if either step
    ''' fails, leaving the block unwritten.
    ''' </summary>
    Private Function WriteWithMacA(block As Byte, blockdata As Byte()) As Boolean
        Dim result As Boolean = False

        If InternalAuthentication() Then
            result = ExternalAuthentication(block, blockdata)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Writes the packet time and spaced hex to the console; type, size and status are not used.
    ''' </summary>
    Private Sub OnIOPacket(ByVal type As PacketType, ByVal baPacket() As Byte, _
                   ByVal byPacketSize As Integer, ByVal status As Integer, ByVal pTime As DateTime)
        Console.WriteLine("{0}{1}{2}", pTime, vbTab, BytesToHexString(baPacket, Space(1)))
    End Sub
End Class
