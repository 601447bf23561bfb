Imports AlnoNex.Asi

''' <summary>
''' The main window: connects the reader (serial port or TCP), shows its model, version and the packet
''' log, and opens the demo screens. The state and helpers that the screens use from their worker
''' threads are Shared, so those threads never make a hidden second MainForm.
''' </summary>
Public Class MainForm

    ''' <summary>The reader that every demo screen uses. Never Nothing; open after Connect.</summary>
    Public Shared AsiRw As New ASI4API()
    ''' <summary>Firmware version of the connected reader ("3.18"), "" when not connected.</summary>
    Public Shared RwVersion As String = ""
    ''' <summary>Whether the screens offer their flow-mode menu item.</summary>
    Public Shared UseFlowMode As Boolean = False
    ''' <summary>Beeper the screens play on detection.</summary>
    Public Shared m_MIDI As New MidiBeep

    Private Const LOG_MAX_LINES As Integer = 1000

    ''' <summary>The demo screen that is open, Nothing when none.</summary>
    Private m_Demo As Form

    ''' <summary>Log lines from the receive thread, shown by tmrLog on the window's thread.</summary>
    Private ReadOnly m_LogQueue As New System.Collections.Concurrent.ConcurrentQueue(Of String)
    ''' <summary>Name of the last command sent, which the next reply answers.</summary>
    Private m_LastCommandName As String = ""

#Region "Form"
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbComPort.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        If cmbComPort.Items.Count > 0 Then cmbComPort.SelectedIndex = 0
        cmbLogType.SelectedIndex = 1
        AsiRw.OnIOPacket = AddressOf PacketHandler
        SetConnected(False)
    End Sub

    Private Sub MainForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        AsiRw.OnIOPacket = Nothing
        AsiRw.Close()
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFlowMode_CheckedChanged(sender As Object, e As EventArgs) Handles mnuFlowMode.CheckedChanged
        UseFlowMode = mnuFlowMode.Checked
    End Sub
#End Region

#Region "Connection"
    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Dim model As ASI4API.AsiModel
        Dim link As CommunicationType = If(rbtnTCP.Checked, CommunicationType.TCP, CommunicationType.Serial)

        Me.Cursor = Cursors.WaitCursor
        Try
            If link = CommunicationType.TCP Then
                model = AsiRw.Connect(txtIPAddress.Text.Trim(), CInt(numPort.Value))
            Else
                model = AsiRw.Open(cmbComPort.Text.Trim(), CInt(Val(cmbBaudRate.Text)))
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

        ' Connect and Open give a negative status code on failure, and UNKOWN when the port opened
        ' but the reader did not answer the mode reset.
        If model <= ASI4API.AsiModel.UNKOWN Then
            Dim status As Integer = CInt(model)
            If status = 0 Then status = CInt(ASI4API.AsiStatus.STS_TIME_OUT)
            AsiRw.Close()
            tstModel.Text = "接続エラー: " & ASI4API.GetStatusMessage(status)
            Return
        End If

        Dim version As String = "", versionDate As String = ""
        If AsiRw.GetVersion(version, versionDate) = 0 Then RwVersion = version
        tstModel.Text = model.ToString()
        tstVersion.Text = "Ver " & RwVersion & " (" & versionDate & ")"
        SetConnected(True)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        AsiRw.Close()
        RwVersion = ""
        tstModel.Text = "未接続"
        tstVersion.Text = ""
        SetConnected(False)
    End Sub

    Private Sub btnUnitSearch_Click(sender As Object, e As EventArgs) Handles btnUnitSearch.Click
        Using search As New frmUnitSearch
            If search.ShowDialog(Me) = DialogResult.OK Then
                txtIPAddress.Text = search.IPAddress
                rbtnTCP.Checked = True
            End If
        End Using
    End Sub

    Private Sub SetConnected(ByVal connected As Boolean)
        btnOpen.Enabled = Not connected
        btnClose.Enabled = connected
        rbtnSerial.Enabled = Not connected
        rbtnTCP.Enabled = Not connected
        btnUnitSearch.Enabled = Not connected
    End Sub

    ''' <summary>True when the reader link is open.</summary>
    Public Shared Function IsAsiRwReady() As Boolean
        Return AsiRw IsNot Nothing AndAlso AsiRw.IsOpen
    End Function
#End Region

#Region "Packet log"
    ''' <summary>
    ''' The reader's packet callback (ASI4API.IOPacketHandler). It runs on the library's receive
    ''' thread, so the line is queued for the window's thread; log type 0 logs nothing.
    ''' </summary>
    Public Sub PacketHandler(type As ASI4API.PacketType, baPacket As Byte(), byPacketSize As Integer, status As Integer, pTime As DateTime)
        ' demoAntiCollision2's immediate notification: the tag reports (0x64) go to its WG_AddUid.
        Dim ac2 As demoAntiCollision2 = TryCast(m_Demo, demoAntiCollision2)
        If ac2 IsNot Nothing AndAlso type = ASI4API.PacketType.RX_PACKET AndAlso byPacketSize > 4 AndAlso baPacket(2) = &H64 Then
            ac2.BeginInvoke(New Action(Of Byte())(AddressOf ac2.WG_AddUid), baPacket)
        End If
        If cmbLogType.SelectedIndex = 0 Then Return

        Dim line As String = pTime.ToString("HH:mm:ss.fff") & IIf(type = ASI4API.PacketType.TX_PACKET, " TX ", " RX ") &
                             strByte2HexStr(baPacket.Take(byPacketSize).ToArray(), " ")
        If byPacketSize > 4 Then
            If type = ASI4API.PacketType.TX_PACKET Then m_LastCommandName = ASI4API.GetCommandName(baPacket(2), baPacket(4))
            ' A reply (ACK/NAK) is named by the command it answers; reports get no name.
            If type = ASI4API.PacketType.TX_PACKET OrElse baPacket(2) = &H30 OrElse baPacket(2) = &H31 Then line &= "  " & m_LastCommandName
        End If
        If status <> 0 Then
            line &= "  " & ASI4API.GetStatusMessage(status, If(byPacketSize > 4, baPacket(4), CByte(0)))
        End If
        m_LogQueue.Enqueue(line)
    End Sub

    Private Sub tmrLog_Tick(sender As Object, e As EventArgs) Handles tmrLog.Tick
        If m_LogQueue.IsEmpty Then Return
        Dim line As String = Nothing
        lstLog.BeginUpdate()
        While m_LogQueue.TryDequeue(line)
            lstLog.Items.Add(line)
        End While
        While lstLog.Items.Count > LOG_MAX_LINES
            lstLog.Items.RemoveAt(0)
        End While
        lstLog.EndUpdate()
        lstLog.TopIndex = lstLog.Items.Count - 1
    End Sub

    Private Sub btnLogClear_Click(sender As Object, e As EventArgs) Handles btnLogClear.Click
        lstLog.Items.Clear()
    End Sub
#End Region

#Region "Demo menu"
    ''' <summary>
    ''' Shows a screen beside the main window (their Stop buttons carry DialogResult Cancel, which
    ''' would close a modal dialog). One screen at a time: they share the reader.
    ''' </summary>
    Private Sub ShowDemo(ByVal demo As Form)
        mnuDemo.Enabled = False
        m_Demo = demo
        AddHandler demo.FormClosed, Sub(sender, e)
                                        ' Some screens leave the packet callback empty when they close.
                                        AsiRw.OnIOPacket = AddressOf PacketHandler
                                        m_Demo = Nothing
                                        mnuDemo.Enabled = True
                                    End Sub
        demo.Show(Me)
    End Sub

    Private Sub mnuDemoAntTuner_Click(sender As Object, e As EventArgs) Handles mnuDemoAntTuner.Click
        ShowDemo(New demoAntTuner())
    End Sub

    Private Sub mnuDemoIOL2100_Click(sender As Object, e As EventArgs) Handles mnuDemoIOL2100.Click
        ShowDemo(New demoIOL2100())
    End Sub

    Private Sub mnuDemoTypeB_Click(sender As Object, e As EventArgs) Handles mnuDemoTypeB.Click
        ShowDemo(New demoTypeB())
    End Sub

    Private Sub mnuDemoScanWay_Click(sender As Object, e As EventArgs) Handles mnuDemoScanWay.Click
        ShowDemo(New demoScanWay())
    End Sub

    Private Sub mnuDemoFeliCaSAM_Click(sender As Object, e As EventArgs) Handles mnuDemoFeliCaSAM.Click
        ShowDemo(New demoFeliCaSAM())
    End Sub

    Private Sub mnuDemoISO15693_Click(sender As Object, e As EventArgs) Handles mnuDemoISO15693.Click
        ShowDemo(New demoISO15693())
    End Sub

    Private Sub mnuDemoInventoryRead_Click(sender As Object, e As EventArgs) Handles mnuDemoInventoryRead.Click
        ShowDemo(New demoInventoryRead())
    End Sub

    Private Sub mnuDemo15693ReadWriteTest_Click(sender As Object, e As EventArgs) Handles mnuDemo15693ReadWriteTest.Click
        ShowDemo(New demo15693ReadWriteTest())
    End Sub

    Private Sub mnuDemoAntiCollision_Click(sender As Object, e As EventArgs) Handles mnuDemoAntiCollision.Click
        ShowDemo(New demoAntiCollision())
    End Sub

    Private Sub mnuDemoAntiCollision2_Click(sender As Object, e As EventArgs) Handles mnuDemoAntiCollision2.Click
        ShowDemo(New demoAntiCollision2())
    End Sub

    Private Sub mnuDemoMPX_Click(sender As Object, e As EventArgs) Handles mnuDemoMPX.Click
        ShowDemo(New demoMPX())
    End Sub

    Private Sub mnuDemoMPX2_Click(sender As Object, e As EventArgs) Handles mnuDemoMPX2.Click
        ShowDemo(New demoMPX2())
    End Sub

    Private Sub mnuDemoFeliCaLiteS_Click(sender As Object, e As EventArgs) Handles mnuDemoFeliCaLiteS.Click
        ShowDemo(New DemoFeliCaLiteS(AsiRw))
    End Sub

    Private Sub mnuDemoDoorLock_Click(sender As Object, e As EventArgs) Handles mnuDemoDoorLock.Click
        ShowDemo(New demoDoorLock())
    End Sub

    Private Sub mnuDemoKeyIF_Click(sender As Object, e As EventArgs) Handles mnuDemoKeyIF.Click
        ShowDemo(New demoKeyIF())
    End Sub
#End Region

#Region "Helpers for the screens"
    ''' <summary>UID as 16 upper-case hex digits, most significant byte first.</summary>
    Public Shared Function UID2Hex(ByVal uid As Long) As String
        Return ASI4API.UidToString(uid)
    End Function

    ''' <summary>UID from 8 bytes, least significant first, starting at start.</summary>
    Public Shared Function Byte2UID(ByVal data As Byte(), ByVal start As Integer) As Long
        Return ASI4API.GetUid(data, start)
    End Function

    ''' <summary>Overwrites dst with len bytes of src from offset, as hex separated by spaces.</summary>
    Public Shared Sub Byte2HexStr(ByRef dst As String, ByVal src As Byte(), ByVal len As Integer, ByVal offset As Integer)
        dst = strByte2HexStr(src.Skip(offset).Take(len).ToArray(), " ")
    End Sub

    ''' <summary>Every byte of data as two hex digits, joined by sep.</summary>
    Public Shared Function strByte2HexStr(ByVal data As Byte(), ByVal sep As String) As String
        Return String.Join(sep, data.Select(Function(b) ASI4API.ByteToHex(b)))
    End Function

    Public Shared Function IIF(ByVal cond As Boolean, ByVal truePart As String, ByVal falsePart As String) As String
        If cond Then Return truePart
        Return falsePart
    End Function

    ''' <summary>Clears every box in baseCtl.</summary>
    Public Shared Sub ClearHexEditBox(ByVal baseCtl As Control)
        For Each ctl As Control In baseCtl.Controls
            ctl.Text = ""
        Next
    End Sub

    ''' <summary>Fills the boxes in baseCtl with 16 bytes each, as hex; an incomplete row stays empty.</summary>
    Public Shared Sub SetHexEditValue(ByVal baseCtl As Control, ByRef data As Byte())
        ClearHexEditBox(baseCtl)
        Dim index As Integer = 0
        For Each ctl As Control In baseCtl.Controls
            If index + &H10 > data.Length Then Exit Sub
            ctl.Text = strByte2HexStr(data.Skip(index).Take(&H10).ToArray(), "")
            index += &H10
        Next
    End Sub
#End Region

End Class
