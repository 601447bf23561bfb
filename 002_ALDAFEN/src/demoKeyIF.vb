' Turns RFID tag reads into keyboard input. While running, a background worker polls the reader
' shared with MainForm for an ISO 15693, FeliCa or TypeA tag. It formats the tag's ID, or a slice
' of its user memory, as text. The UI thread then types that text into whatever window has focus
' through SendKeys. Start configures the reader and sets ProcessEnabled; after each pass,
' RunWorkerCompleted either types the result, waits and starts the next pass, or, once the flag is
' cleared, restores the controls and MainForm's log type.
Imports System.ComponentModel
Imports System.Threading
Imports AlnoNex.Asi

Public Class demoKeyIF
    ''' <summary>
    ''' The reader instance owned by MainForm, taken in the constructor; this form never opens or
    ''' closes it and only checks IsOpen before starting.
    ''' </summary>
    Private AsiRw As ASI4API
    ''' <summary>
    ''' Run flag for the read loop, set by Start and cleared by Stop, End, Disposed or a worker
    ''' exception. It is checked after each worker pass, so clearing it stops the loop only once the
    ''' current read finishes.
    ''' </summary>
    Private ProcessEnabled As Boolean = False
    ''' <summary>
    ''' MainForm's log type index, saved at Start and put back when the loop stops; it is -1 until
    ''' the first Start.
    ''' </summary>
    Private m_LogSetting As Integer = -1
    ' iniファイル関連
    Private Const INI_FILE_NAME = "\ALDAFEN.ini"
    Private Const INI_ERROR_STRING As String = "エラー"
    ''' <summary>
    ''' Result handed from DoWork to UpdateOnCompleted. DoWork clears it first, so an empty string
    ''' means no tag or a failed read, and nothing is typed.
    ''' </summary>
    Private m_Data As String

    'セクション名
    Private Const INI_SECTION_NAME As String = "KEY_EMU"

    '最小化モード
    Private Const INI_KEY_AUTO_START As String = "AUTO_START"
    Private Const INI_KEY_AUTO_MIN As String = "AUTO_MIN"

    'comport
    Private Const INI_KEY_COM_PORT As String = "COMPORT"

    'ボーレート
    Private Const INI_KEY_MODE As String = "MODE"

    '読取間隔
    Private Const INI_KEY_WAIT As String = "WAIT"

    'ブザー
    Private Const INI_KEY_BUZZER As String = "BUZZER"

    'データ種別
    Private Const INI_KEY_DATA As String = "DATA"

    '末尾追加キー
    Private Const INI_KEY_ADD_CHAR As String = "ADD_CHAR"

    '開始位置
    Private Const INI_KEY_USER_POS As String = "USER_POS"
    'サイズ
    Private Const INI_KEY_USER_SIZE As String = "USER_SIZE"
    '編集方法
    Private Const INI_KEY_USER_EDIT As String = "USER_EDIT"

    ''' <summary>
    ''' Requires the shared port to be open and minimizes both forms if chosen. It forces MainForm's
    ''' log type to index 0 for the run and locks the option controls. It then puts the reader in
    ''' command mode, selects the tag protocol and launches the first worker pass.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Try
            Dim bRet As Boolean

            bRet = IsImeStateOn()
            If AsiRw.IsOpen = False Then
                MsgBox("ComPortがOpenされていません")
                MainForm.Focus()
                Exit Sub
            Else
                txtTest.Text = ""
                txtTest.Focus()
            End If

            If chkMin.Checked = True Then
                Me.WindowState = FormWindowState.Minimized
                MainForm.WindowState = FormWindowState.Minimized
            End If

            ' Remember the current log selection so AsyncRunCommand can restore it when the loop
            ' ends.
            m_LogSetting = MainForm.cmbLogType.SelectedIndex
            MainForm.cmbLogType.SelectedIndex = 0

            ProcessEnabled = True
            SetEnable()
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.None
            NotifyIcon1.BalloonTipTitle = "ALDAFEN - RFIDキーボードエミュレーター"
            NotifyIcon1.BalloonTipText = "読み取りを開始します"
            NotifyIcon1.ShowBalloonTip(100)
            AsiRw.SetMode(ASI4API.ModeType.COMMAND, ASI4API.ModeFlag.NORMAL_POWER, 0, &HFFFF, 0, 0, False)
            ' For ISO 15693 the tag mode is set here once, except on a model whose name starts
            ' with ASI4300. The FeliCa option sets FeliCa. The combined and TypeA options start in
            ' ISO 15693 mode, and DoWork switches modes on each pass for the combined option.
            If opt15693.Checked = True Then
                If Mid(MainForm.tstModel.Text, 1, 7) <> "ASI4300" Then
                    AsiRw.SetTagMode(ASI4API.TagMode.Iso15693, 0)
                End If
            ElseIf optFeliCa.Checked = True Then
                AsiRw.SetTagMode(ASI4API.TagMode.FeliCa, 0)
            Else
                AsiRw.SetTagMode(ASI4API.TagMode.Iso15693, 0)
            End If
            AsyncRunCommand()

        Catch excpt As System.Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Only clears the flag. A read in progress completes, and RunWorkerCompleted then takes the
    ''' stop branch that re-enables the controls.
    ''' </summary>
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        Try
            ProcessEnabled = False
        Catch excpt As System.Exception
            Exit Sub
        End Try

    End Sub

    Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        AsiRw = MainForm.AsiRw

    End Sub
    ''' <summary>
    ''' While running, only Stop is enabled and the option groups are locked, so the settings the
    ''' worker reads on each pass cannot change under it. The tag options are then gated by the
    ''' reader model.
    ''' </summary>
    Private Sub SetEnable()
     
        ToolStripMenu_Start.Enabled = Not (ProcessEnabled)
        ToolStripMenu_Stop.Enabled = ProcessEnabled

        btnStart.Enabled = Not (ProcessEnabled)
        btnStop.Enabled = ProcessEnabled

        grpMode.Enabled = Not (ProcessEnabled)
        grpOutput.Enabled = Not (ProcessEnabled)
        grp15693.Enabled = Not (ProcessEnabled)
        numWait.Enabled = Not (ProcessEnabled)

        ' Which tag options a reader supports depends on its model. The HXP100/200 and HXS100/200 models
        ' (module types 4001-4004) are the only ones that allow TypeA.
        If AsiRw.Model = ASI4API.AsiModel.ASI4100 Then
            optFeliCa.Enabled = False
            opt15693Felica.Enabled = False
            optTypeA.Enabled = False
        ElseIf (AsiRw.Model = ASI4API.AsiModel.HXP100) OrElse (AsiRw.Model = ASI4API.AsiModel.HXP200) OrElse (AsiRw.Model = ASI4API.AsiModel.HXS100) OrElse (AsiRw.Model = ASI4API.AsiModel.HXS200) Then
            optFeliCa.Enabled = True
            opt15693Felica.Enabled = True
            optTypeA.Enabled = True
        Else
            optFeliCa.Enabled = True
            opt15693Felica.Enabled = True
            optTypeA.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Single entry point of the loop. When running, it starts one worker pass; otherwise it ends
    ''' the loop by restoring the controls and the log type saved in btnStart_Click. It is called
    ''' again after every pass, so each read triggers the next.
    ''' </summary>
    Private Sub AsyncRunCommand()
        If (ProcessEnabled = True) Then

            BackgroundWorker1.RunWorkerAsync()

        Else
            SetEnable()
            MainForm.cmbLogType.SelectedIndex = m_LogSetting
        End If

    End Sub
    ''' <summary>
    ''' Queries the input method editor of the foreground window: it gets the window's input
    ''' context, reads whether the IME is open, then releases the context.
    ''' </summary>
    Public Function IsImeStateOn() As Boolean
        Dim bRet As Boolean
        Dim hWnd As IntPtr
        Dim imc As Integer
        Dim hIme As IntPtr
        Dim iRet As Integer

        hWnd = CommonModule.GetForegroundWindow ' ユーザーが開いているウィンドウをIME Windowとする
        imc = ImmGetContext(hWnd.ToInt32)       ' IMEへのハンドルを取得する。
        hIme = New IntPtr(imc)                  ' Int32形式からIntPtr形式に変換
        bRet = CBool(ImmGetOpenStatus(hIme.ToInt32)) ' Int32形式に変換してIME状態を取得
        iRet = ImmReleaseContext(hWnd.ToInt32, hIme.ToInt32)

        Return bRet

    End Function

    ''' <summary>
    ''' Types one tag's text into the focused window. Special characters are escaped, Enter or Tab
    ''' is appended per the checkboxes (Enter wins if both are set), and SendWait blocks until the
    ''' keys are processed.
    ''' </summary>
    Private Sub OutputData(ByVal strData As String)

        Dim StrSend As String
        Dim bRet As Boolean

        Try

            bRet = IsImeStateOn()
            If chkAutoEnter.Checked = True Then
                StrSend = EscapeSendKeys(strData) & "{ENTER}"
            ElseIf chkAutoTab.Checked = True Then
                StrSend = EscapeSendKeys(strData) & "{TAB}"
            Else
                StrSend = EscapeSendKeys(strData)
            End If
            ' With Caps Lock on, Shift+CapsLock is sent before and after the text, so the text
            ' goes out with the lock state switched and the original state is put back afterwards.
            If Control.IsKeyLocked(Keys.CapsLock) Then
                StrSend = "+{CapsLock}" & StrSend & "+{CapsLock}"
            End If
            SendKeys.SendWait(StrSend)

        Catch excpt As System.Exception
            MsgBox(excpt.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Braces every character that SendKeys treats as a modifier or grouping sign, so tag text is
    ''' typed literally; for example, "A+(1)" becomes "A{+}{(}1{)}".
    ''' </summary>
    Private Function EscapeSendKeys(ByVal strText As String) As String
        Dim sb As New System.Text.StringBuilder(strText.Length)
        For Each c As Char In strText
            If "+^%~(){}[]".IndexOf(c) >= 0 Then
                sb.Append("{"c).Append(c).Append("}"c)
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' One read pass on the worker thread: it finds a tag with the selected protocol, builds its
    ''' text and stores it in m_Data. An absent tag just exits with m_Data empty, so the loop keeps
    ''' polling; an exception shows a message and stops the loop.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim UID As Long = 0
        ' A 9-byte buffer, of which only the first 8 bytes (the FeliCa IDm) are formatted.
        Dim idm() As Byte = New Byte(8) {}
        Dim TypeA As Byte() = New Byte(8) {}
        Dim strDataBuf As String = ""
        Dim iStartBlock As Integer = 0
        Dim iBlocks As Integer = 0
        Dim iStartAddr As Integer
        Dim bReadBuf(64) As Byte
        ' Marks that TypeA bytes, rather than a UID or an IDm, are to be formatted below.
        Dim bIsTypeA = False
        Dim i As Integer

        Try
            m_Data = ""

            If opt15693.Checked = True Then
                If AsiRw.Inventory(UID, 0) <> 0 Then
                    Exit Sub
                End If
            ElseIf optFeliCa.Checked = True Then
                AsiRw.SetTagMode(ASI4API.TagMode.FeliCa, 0)
                If FeliCaPolling(idm) = False Then
                    Exit Sub
                End If
            ElseIf optTypeA.Checked = True Then
                If TypeAPolling(TypeA) = False Then
                    Exit Sub
                End If
                bIsTypeA = True
            Else
                AsiRw.SetTagMode(ASI4API.TagMode.Iso15693, 0)
                If AsiRw.Inventory(UID, 0) <> 0 Then
                    AsiRw.SetTagMode(ASI4API.TagMode.FeliCa, 0)
                    If FeliCaPolling(idm) = False Then
                        Exit Sub
                    End If
                End If
            End If

            ' A nonzero UID means an ISO 15693 tag was found; otherwise the FeliCa IDm or the
            ' TypeA bytes are used.
            If UID <> 0 Then
                If optID.Checked = True Then
                    ' The UID is written as 16 zero-padded hex digits; for example, &HE0040100
                    ' becomes "00000000E0040100".
                    strDataBuf = UID.ToString("X16")
                Else
                    ' Memory is read in 4-byte blocks, so the byte range numPos to
                    ' numPos+numSize-1 is mapped to whole blocks plus an offset into the first
                    ' one. For example, with pos 5 and size 6: the start block is 5\4=1 and the
                    ' last is 10\4=2, so 2 blocks (bytes 4-11) are read, and offset 5 Mod 4=1
                    ' picks out bytes 5-10.
                    iStartBlock = CInt(numPos.Value) \ 4
                    iBlocks = CInt(numPos.Value + numSize.Value - 1) \ 4 - iStartBlock + 1
                    iStartAddr = CInt(numPos.Value) Mod 4
                    If AsiRw.ReadMultiBlock(iStartBlock, iBlocks, bReadBuf, UID) <> 0 Then
                        ' On a read failure, a warning balloon shows the UID and, if enabled, a
                        ' long beep sounds; the 500 ms pause delays the next pass.
                        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Warning
                        NotifyIcon1.BalloonTipTitle = "ALDAFEN - RFIDキーボードエミュレーター"
                        NotifyIcon1.BalloonTipText = "ユーザーエリア読み取りに失敗しました" & vbCrLf &
                                                     "UID:" & UID.ToString("X16")
                        NotifyIcon1.ShowBalloonTip(100)
                        If chkBeep.Checked = True Then
                            Console.Beep(4000, 800)
                        End If
                        Thread.Sleep(500)
                        Exit Sub
                    End If

                    For i = 0 To CInt(numSize.Value) - 1
                        ' ASCII mode stops at the first byte below &H20, so a zero-padded field
                        ' yields only its text. Hex mode always outputs numSize bytes, two digits
                        ' each.
                        If optAscii.Checked = True Then
                            If bReadBuf(i + iStartAddr) < &H20 Then
                                Exit For
                            End If
                            strDataBuf = strDataBuf & Chr(bReadBuf(i + iStartAddr))
                        Else
                            strDataBuf = strDataBuf & bReadBuf(i + iStartAddr).ToString("X2")
                        End If
                    Next

                End If
            Else
                If bIsTypeA = True Then
                    ' The TypeA length comes from TypeAPolling, which resizes the array to the
                    ' byte count reported by the reader.
                    For i = 0 To TypeA.Length - 1
                        strDataBuf = strDataBuf & TypeA(i).ToString("X2")
                    Next
                Else
                    For i = 0 To 7
                        strDataBuf = strDataBuf & idm(i).ToString("X2")
                    Next
                End If

            End If

            m_Data = strDataBuf

        Catch excpt As System.Exception
            MsgBox(excpt.Message)
            ProcessEnabled = False
        End Try

    End Sub

    ''' <summary>
    ''' Runs after each pass. While the loop is running, the result is typed on the UI thread
    ''' through Invoke, since SendKeys and the controls belong to that thread.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        If (ProcessEnabled = True) Then
            Me.Invoke(New SimpleDelegate(AddressOf Me.UpdateOnCompleted))
        Else
            ' stopped (or failed): the buttons and MainForm's log type come back
            AsyncRunCommand()
        End If

    End Sub
    ''' <summary>
    ''' Types the result with an optional short beep, then blocks for numWait milliseconds before
    ''' starting the next pass. A pass with no data restarts the worker at once.
    ''' </summary>
    Private Sub UpdateOnCompleted()

            If (m_Data <> "") Then
                If chkBeep.Checked = True Then
                    Console.Beep(4000, 50)
                End If
                OutputData(m_Data)
                Thread.Sleep(CInt(numWait.Value))
            End If
        AsyncRunCommand()

    End Sub

    ''' <summary>
    ''' Clears the run flag so that a worker pass still in progress is not followed by another.
    ''' </summary>
    Private Sub demoKeyIF_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ProcessEnabled = False

    End Sub

    ''' <summary>
    ''' A reader whose model text starts with ASI4300 is limited to ISO 15693 here. Saved settings
    ''' are then loaded, and the controls are set up for the idle state.
    ''' </summary>
    Private Sub demoKeyIF_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Mid(MainForm.tstModel.Text, 1, 7) = "ASI4300" Then
            opt15693.Checked = True
            optFeliCa.Enabled = False
            opt15693Felica.Enabled = False
            optTypeA.Enabled = False
        End If

        LoadSetting()
        SetEnable()

    End Sub

    Delegate Sub SimpleDelegate()

    ''' <summary>
    ''' Sends a FeliCa Polling command through the reader and copies the 8-byte IDm, which starts at
    ''' offset 2 of the response, into the caller's array. That array must hold at least 8 bytes.
    ''' </summary>
    Public Function FeliCaPolling(ByVal idm() As Byte) As Boolean

        ' データ格納用配列
        Dim ReadData() As Byte = Nothing

        ' Six bytes are allocated, but only five are filled; iCnt ends at 5 and is passed as the
        ' command length.
        Dim data(5) As Byte
        Dim iCnt As Integer = 0

        ' Function Code・・・・・・・・（I/O  1Byte）
        ' System Code1・・・・・・・・・（I/O  1Byte）
        ' System Code2・・・・・・・・・（I/O  1Byte）
        ' Time Slot ・・・・・・・・・・（I/O  1Byte）
        ' Request Code ・・・・・・・・・（I/O  1Byte）

        ' コマンド情報設定
        data(iCnt) = &H0        ' Function Code
        iCnt += 1
        ' System code FFFF is the FeliCa wildcard, so a card of any system responds.
        data(iCnt) = &HFF       ' System Code1
        iCnt += 1
        data(iCnt) = &HFF       ' System Code2
        iCnt += 1
        data(iCnt) = &H1       ' Time Slot
        iCnt += 1
        data(iCnt) = &H0        ' Request Code
        iCnt += 1


        If AsiRw.FeliCaCommand(&H64, data, iCnt, ReadData) = 0 Then
            For i = 0 To 7
                idm(i) = CByte(ReadData(i + 2))
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs a multi-protocol poll with a slot count of 2. On success, it replaces id with a new
    ''' array of typeaStat bytes copied from idm_sys; id is ByRef, so the caller sees the resized
    ''' array.
    ''' </summary>
    Public Function TypeAPolling(ByRef id As Byte()) As Boolean

        Dim slotnum As Byte = 0
        Dim collisionNum As Byte = 0
        Dim collisionMask As Byte = 0
        Dim idm_sys As Byte() = New Byte(32) {}
        Dim typeaStat As Short
        Dim sak As Byte() = New Byte(255) {}
        Dim sak_len As Short
        Dim idm_user As Byte() = New Byte(255) {}
        Dim idmuser_len As Short

        slotnum = 2
        If AsiRw.Multi_Polling(slotnum, collisionNum, collisionMask, idm_sys, typeaStat, sak, sak_len, idm_user, idmuser_len, 65535, 0, 0, 0, True) = 0 Then
            ReDim id(typeaStat - 1)
            Buffer.BlockCopy(idm_sys, 0, id, 0, typeaStat)
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Memory output is offered only for the ISO 15693 and combined modes, because DoWork reads
    ''' user memory only from tags with a UID; any other protocol forces ID output.
    ''' </summary>
    Private Sub opt15693_CheckedChanged(sender As Object, e As EventArgs) Handles opt15693.CheckedChanged
        If opt15693.Checked = True Or opt15693Felica.Checked Then
            optMemory.Enabled = True
        Else
            optID.Checked = True
            optMemory.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enter and Tab are mutually exclusive; checking one clears the other.
    ''' </summary>
    Private Sub chkAutoEnter_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoEnter.CheckedChanged
        If chkAutoEnter.Checked = True Then
            chkAutoTab.Checked = False
        End If
    End Sub

    Private Sub chkAutoTab_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoTab.CheckedChanged
        If chkAutoTab.Checked = True Then
            chkAutoEnter.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule as opt15693_CheckedChanged, hooked to the other two protocol options,
    ''' so it runs whichever option changes.
    ''' </summary>
    Private Sub optBoth_CheckedChanged(sender As Object, e As EventArgs) Handles opt15693Felica.CheckedChanged, optTypeA.CheckedChanged
        If opt15693.Checked = True Or opt15693Felica.Checked Then
            optMemory.Enabled = True
        Else
            optID.Checked = True
            optMemory.Enabled = False
        End If
    End Sub

    Private Sub ToolStripMenu_Start_Click(sender As Object, e As EventArgs) Handles ToolStripMenu_Start.Click
        btnStart_Click(sender, e)
    End Sub

    Private Sub ToolStripMenu_Stop_Click(sender As Object, e As EventArgs) Handles ToolStripMenu_Stop.Click
        btnStop_Click(sender, e)
    End Sub

    Private Sub ToolStripMenu_Setting_Click(sender As Object, e As EventArgs) Handles ToolStripMenu_Setting.Click
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Clearing the flag first lets a pending worker pass end the loop rather than restart it.
    ''' </summary>
    Private Sub ToolStripMenu_End_Click(sender As Object, e As EventArgs) Handles ToolStripMenu_End.Click
        ProcessEnabled = False
        Me.Close()
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub ToolStripMenu_Min_Click(sender As Object, e As EventArgs) Handles ToolStripMenu_Min.Click
        Me.WindowState = FormWindowState.Minimized
        Me.Activate()

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveSetting()
    End Sub

    ''' <summary>
    ''' Maps stored codes to controls. MODE 1, 2 and 3 select ISO 15693, FeliCa and combined, and
    ''' any other value selects TypeA. ADD_CHAR 1 means Enter, 2 means Tab, and anything else
    ''' neither. A value outside a numeric control's range throws, and the Catch then skips all
    ''' remaining settings.
    ''' </summary>
    Private Sub LoadSetting()
        Dim iRet As Integer

        Try

            iRet = READ_INI_FILE_INT(INI_SECTION_NAME, INI_KEY_AUTO_MIN, 0)
            If iRet = 1 Then
                chkMin.Checked = True
            Else
                chkMin.Checked = False
            End If

            iRet = READ_INI_FILE_INT(INI_SECTION_NAME, INI_KEY_MODE, 1)
            If iRet = 1 Then
                opt15693.Checked = True
            ElseIf iRet = 2 Then
                optFeliCa.Checked = True
            ElseIf iRet = 3 Then
                opt15693Felica.Checked = True
            Else
                optTypeA.Checked = True
            End If

            iRet = READ_INI_FILE_INT(INI_SECTION_NAME, INI_KEY_WAIT, 1000)
            numWait.Value = iRet

            iRet = READ_INI_FILE_INT(INI_SECTION_NAME, INI_KEY_BUZZER, 0)
            If iRet = 1 Then
                chkBeep.Checked = True
            Else
                chkBeep.Checked = False
            End If

            iRet = READ_INI_FILE_INT(INI_SECTION_NAME, INI_KEY_DATA, 1)
            If iRet = 1 Then
                optID.Checked = True
            Else
                optMemory.Checked = True
            End If

            ' Both are cleared before reading, so a stored value other than 1 or 2 leaves neither
            ' set.
            chkAutoEnter.Checked = False
            chkAutoTab.Checked = False
            iRet = READ_INI_FILE_INT(INI_SECTION_NAME, INI_KEY_ADD_CHAR, 1)
            If iRet = 1 Then
                chkAutoEnter.Checked = True
            ElseIf iRet = 2 Then
                chkAutoTab.Checked = True
            End If

            iRet = READ_INI_FILE_INT(INI_SECTION_NAME, INI_KEY_USER_POS, 0)
            numPos.Value = iRet

            iRet = READ_INI_FILE_INT(INI_SECTION_NAME, INI_KEY_USER_SIZE, 8)
            numSize.Value = iRet

            iRet = READ_INI_FILE_INT(INI_SECTION_NAME, INI_KEY_USER_EDIT, 1)
            If iRet = 1 Then
                optAscii.Checked = True
            Else
                optHex.Checked = True
            End If

        Catch excpt As System.Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Writes the same codes that LoadSetting reads. TypeA is stored as 4 and no suffix as 0; both
    ''' read back through LoadSetting's fallback branches.
    ''' </summary>
    Private Sub SaveSetting()
        Dim strBuf As String

        Try

            If chkMin.Checked = True Then
                strBuf = "1"
            Else
                strBuf = "0"
            End If
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_AUTO_MIN, strBuf)

            If chkMin.Checked = True Then
                strBuf = "1"
            Else
                strBuf = "0"
            End If
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_AUTO_MIN, strBuf)

            If opt15693.Checked = True Then
                strBuf = "1"
            ElseIf optFeliCa.Checked = True Then
                strBuf = "2"
            ElseIf opt15693Felica.Checked = True Then
                strBuf = "3"
            Else
                strBuf = "4"
            End If
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_MODE, strBuf)

            strBuf = numWait.Value.ToString
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_WAIT, strBuf)

            If chkBeep.Checked = True Then
                strBuf = "1"
            Else
                strBuf = "0"
            End If
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_BUZZER, strBuf)

            If optID.Checked = True Then
                strBuf = "1"
            Else
                strBuf = "2"
            End If
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_DATA, strBuf)

            If chkAutoEnter.Checked = True Then
                strBuf = "1"
            ElseIf chkAutoTab.Checked = True Then
                strBuf = "2"
            Else
                strBuf = "0"
            End If
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_ADD_CHAR, strBuf)

            strBuf = numPos.Value.ToString
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_USER_POS, strBuf)

            strBuf = numSize.Value.ToString
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_USER_SIZE, strBuf)

            If optAscii.Checked = True Then
                strBuf = "1"
            Else
                strBuf = "2"
            End If
            WRITE_INI_FILE(INI_SECTION_NAME, INI_KEY_USER_EDIT, strBuf)

        Catch excpt As System.Exception
            Exit Sub
        End Try

    End Sub


End Class
