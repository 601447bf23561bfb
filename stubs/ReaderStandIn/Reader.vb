' Part of the reader stand-in: the reader's state and its answer to each command.
Imports System.Threading

Partial Public Class Reader
    Private Const ACK As Byte = &H30
    Private Const NAK As Byte = &H31
    ' NAK error codes, as the library's GetStatusMessage names them
    Private Const ERR_EXEC As Byte = 7
    Private Const ERR_DETECT As Byte = 8
    Private Const ERR_PARAM As Byte = 65
    Private Const ERR_CMD As Byte = 68
    Private Const ERR_BLOCKS As Byte = 76
    Private Const ERR_NO_UID As Byte = 77
    Private Const ERR_UID_NUM As Byte = 79
    Private Const ERR_AUTH As Byte = 81
    Private Const ERR_KEY_NOT_FOUND As Byte = 162
    Private Const ERR_KEY_EXIST As Byte = 163

    Public ReadOnly Tags As List(Of Tag)
    Private ReadOnly m_File As TagFile
    Private ReadOnly m_Lock As New Object
    Private m_Link As Link

    Private m_Mode As Byte
    Private m_ModeData As Byte() = New Byte(6) {}
    Private m_ReportAdr As Byte
    Private m_TagMode As Byte
    Private m_CurrentUid As Long
    Private m_Interval As Integer = 100
    Private m_PollInterval As Integer
    Private m_FeliCaPoll As Integer
    Private m_IoDir As Byte
    Private m_IoValue As Byte = &HC
    Private m_Antenna As Integer = 1
    Private m_UidList As New List(Of Long)
    Private m_DoorStatus As Byte
    Private m_RfType As Byte
    Private m_BaudRate As String = "38400"
    Private m_Gain As Byte
    Private ReadOnly m_Memory(&HFFFF) As Byte
    Private ReadOnly m_ProtocolParams As New Dictionary(Of Integer, Byte)

    Public Sub New(file As TagFile)
        m_File = file
        Tags = file.Tags
    End Sub

    ''' <summary>A client connected: replies and reports go to it.</summary>
    Public Sub Attach(link As Link)
        m_Link = link
        Dim t As New Thread(Sub() ReportLoop(link))
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub Detach()
        m_Link = Nothing
    End Sub

    Private Sub Reply(adr As Byte, ParamArray data As Byte())
        m_Link.Send(adr, ACK, data)
    End Sub

    Private Sub Refuse(adr As Byte, err As Byte)
        m_Link.Send(adr, NAK, {err})
    End Sub

    ''' <summary>Answers one request frame.</summary>
    Public Sub Handle(adr As Byte, cmd As Byte, d As Byte())
        SyncLock m_Lock
            Dim s As Byte = If(d.Length > 0, d(0), CByte(0))
            Select Case cmd
                Case &H4E : SetControl(adr, s, d)
                Case &H4F : GetControl(adr, s, d)
                Case &H4D : Reply(adr, 0, CByte(Convert.ToInt32(m_File.Setting("sig", "C0"), 16)))
                Case &H42 : Reply(adr)
                Case &H7B
                    m_BaudRate = Text.Encoding.ASCII.GetString(d)
                    Reply(adr)
                Case &HA0
                    If s = 5 Then m_Gain = d(1)
                    Reply(adr)
                Case &H6F
                    m_Interval = d(0) * 256 + d(1)
                    Reply(adr)
                Case &H70
                    m_TagMode = s
                    Reply(adr, s)
                Case &H71
                    m_PollInterval = d(0) * 256 + d(1)
                    m_ReportAdr = adr
                    Reply(adr)
                Case &H72
                    m_FeliCaPoll = d(0) * 256 + d(1)
                    m_ReportAdr = adr
                    Reply(adr)
                Case &H75 : IOControl(adr, s, d)
                Case &H91
                    If s = &H21 Then
                        ' the external channel switch (IOL2100): the channel is the antenna
                        m_Antenna = d(2)
                        Reply(adr)
                    Else
                        Iso7816Command(adr, s, d)
                    End If
                Case &H78 : Iso15693(adr, s, d)
                Case &HF0 : SetDoorLock(adr, d)
                Case &HF1 : Reply(adr, 0, m_DoorStatus)
                Case &H73 : FeliCaCommand(adr, d)
                Case &H74 : MobileCommand(adr, d)
                Case &H81 : MultiCommand(adr, s, d)
                Case &H82 : SamCommand(adr, s, d)
                Case &H84 : TypeBCommand(adr, s, d)
                Case &H83 : TypeACommand(adr, s, d)
                Case &H85 : SriCommand(adr, s, d)
                Case &H86 : M3Command(adr, s, d)
                Case Else : Refuse(adr, ERR_CMD)
            End Select
        End SyncLock
    End Sub

    Private Sub SetControl(adr As Byte, s As Byte, d As Byte())
        Select Case s
            Case &H0
                ' Leaving continuous inventory, the tags of the last round are reported before
                ' the ACK, so a host that waits for this reply sees them.
                If m_Mode = &H50 AndAlso d(1) <> &H50 Then
                    For Each l As Tag15693 In InField()
                        m_Link.Send(m_ReportAdr, &H64, l.UidBytes())
                    Next
                End If
                m_Mode = d(1)
                m_ModeData = d.Clone()
                m_ModeData(3) = CByte(d(3) And &H7F)
                m_ReportAdr = adr
                Reply(adr)
            Case &H50
                m_CurrentUid = BitConverter.ToInt64(d, 1)
                Reply(adr)
            Case &H9E
                ' The carrier goes off: the labels lose power and forget their quiet state. The
                ' next command to the tags turns it on again.
                If d(1) = 0 Then Tags.OfType(Of Tag15693)().ToList().ForEach(Sub(l) l.Quiet = False)
                Reply(adr, &H9E, d(1))
            Case &H9F
                m_Mode = 0
                Reply(adr, &H9F)
            Case &HA0
                m_RfType = d(1)
                Reply(adr, &HA0, d(1))
            Case &HE0, &HE4
                ' save the parameters (kept while running)
                Reply(adr, s)
            Case &HE1
                If d(1) <> 0 Then
                    Array.Clear(m_Memory, 0, m_Memory.Length)
                    m_ProtocolParams.Clear()
                End If
                Reply(adr, s)
            Case &HE2
                If d(1) = &H80 AndAlso d.Length = 5 Then
                    m_ProtocolParams(d(2) * 256 + d(3)) = d(4)
                Else
                    Array.Copy(d, 4, m_Memory, d(1) + d(2) * 256, d(3))
                End If
                Reply(adr, s, 0)
            Case &HE3
                m_ProtocolParams(d(1) * 256 + d(2)) = d(3)
                Reply(adr, s)
            Case Else
                Refuse(adr, ERR_CMD)
        End Select
    End Sub

    Private Sub GetControl(adr As Byte, s As Byte, d As Byte())
        Select Case s
            Case &H0
                Reply(adr, 0, m_Mode, m_ModeData(2), m_ModeData(3), m_ModeData(4), m_ModeData(5), m_ModeData(6), 0, 0)
            Case &H50
                Reply(adr, Concat({&H50}, BitConverter.GetBytes(m_CurrentUid)))
            Case &H54
                Dim start As Integer = d(1), count As Integer = d(2)
                If start + count > m_UidList.Count Then
                    Refuse(adr, ERR_UID_NUM)
                    Return
                End If
                Dim r As New List(Of Byte) From {&H54}
                For i As Integer = start To start + count - 1
                    r.AddRange(BitConverter.GetBytes(m_UidList(i)))
                Next
                Reply(adr, r.ToArray())
            Case &H90
                Dim v As String = m_File.Setting("version", "318").PadRight(3, "0"c).Substring(0, 3) &
                                  m_File.Setting("date", "240101").PadRight(6, "0"c).Substring(0, 6)
                Reply(adr, Concat({&H90}, System.Text.Encoding.ASCII.GetBytes(v)))
            Case &H92
                Dim m As Integer = Convert.ToInt32(m_File.Setting("module", "4001"), 16)
                Reply(adr, &H92, CByte(m >> 8), CByte(m And &HFF))
            Case &HA0
                Reply(adr, &HA0, m_RfType)
            Case &HE2
                Reply(adr, Concat({s}, m_Memory.Skip(d(1) + d(2) * 256).Take(d(3)).ToArray()))
            Case &HE3
                Dim v As Byte = 0
                m_ProtocolParams.TryGetValue(d(1) * 256 + d(2), v)
                Reply(adr, s, d(1), d(2), v)
            Case Else
                Refuse(adr, ERR_CMD)
        End Select
    End Sub

    Private Sub IOControl(adr As Byte, mode As Byte, d As Byte())
        Select Case mode
            Case 0
                m_IoDir = d(1)
                Reply(adr, m_IoDir)
            Case 1
                Reply(adr, m_IoDir)
            Case 2
                m_IoValue = d(1)
                m_Antenna = AntennaOf(m_IoValue)
                Reply(adr, m_IoValue)
            Case 3
                Reply(adr, m_IoValue)
            Case &H11
                Reply(adr)
            Case Else
                Refuse(adr, ERR_PARAM)
        End Select
    End Sub

    ''' <summary>
    ''' The door unit: 1 locks, 2 unlocks (locks again after the door closes), 3 opens for good, 0 is
    ''' "authentication NG" (buzzer only). Each change is reported before the ACK as the unit's
    ''' custom frame F1 {event, status}: 4 locked, 5 unlocked. Status bit 0 unlocked, bit 1
    ''' solenoid on, bit 3 lock when closed.
    ''' </summary>
    Private Sub SetDoorLock(adr As Byte, d As Byte())
        Dim status As Byte = m_DoorStatus
        Select Case d(0)
            Case 1 : status = 0
            Case 2 : status = &HB
            Case 3 : status = &H3
        End Select
        If status <> m_DoorStatus Then
            m_DoorStatus = status
            m_Link.Send(adr, &HF1, {If(status = 0, CByte(4), CByte(5)), status})
        End If
        Reply(adr)
    End Sub

    ''' <summary>The antenna that an output value selects, for the multiplexer the tags file names.</summary>
    Private Function AntennaOf(v As Byte) As Integer
        Select Case m_File.Setting("mux", "4").ToLowerInvariant()
            Case "16"
                Return (v And 3) * 4 + ((v >> 3) And 3) + 1
            Case "ami2010"
                Return {1, 3, 2, 4}((v >> 2) And 3)
            Case Else
                Return {1, 3, 2, 4}(v And 3)
        End Select
    End Function

    ''' <summary>The ISO15693 labels that answer now: those in front of the selected antenna.</summary>
    Private Function InField() As List(Of Tag15693)
        Dim r As New List(Of Tag15693)
        For Each t As Tag In Tags
            Dim l As Tag15693 = TryCast(t, Tag15693)
            If l IsNot Nothing AndAlso (l.AntennaNow() = 0 OrElse l.AntennaNow() = m_Antenna) Then r.Add(l)
        Next
        Return r
    End Function

    Private Sub Iso15693(adr As Byte, s As Byte, d As Byte())
        ' the air time of a command to the tags
        Thread.Sleep(CInt(m_File.Setting("airtime", "5")))
        Select Case s
            Case &H1
                Dim found As Tag15693 = InField().FirstOrDefault(Function(l) Not l.Quiet AndAlso (d(1) = 0 OrElse l.Afi = d(1)))
                If found Is Nothing Then
                    Refuse(adr, ERR_DETECT)
                Else
                    Reply(adr, Concat({1, found.Dsfid}, found.UidBytes()))
                End If
                Return
            Case &H0
                ' raw ISO15693 frame: sof(2) option, flags, command, [UID when addressed], parameters
                Dim f As Byte() = d.Skip(4).ToArray()
                Dim target As Tag15693 = If((f(0) And &H20) <> 0, InField().FirstOrDefault(Function(l) l.Uid = BitConverter.ToInt64(f, 2)), InField().FirstOrDefault())
                Dim at As Integer = If((f(0) And &H20) <> 0, 10, 2)
                If target Is Nothing Then
                    Refuse(adr, ERR_DETECT)
                ElseIf f(1) = &H1 Then
                    Reply(adr, Concat({0, 0, target.Dsfid}, target.UidBytes()))
                ElseIf f(1) = &H20 AndAlso f(at) < target.BlockCount Then
                    Reply(adr, Concat({0, 0}, target.Memory.Skip(f(at) * target.BlockSize).Take(target.BlockSize).ToArray()))
                Else
                    Reply(adr, 0, 1, &HF)
                End If
                Return
            Case &HF0, &HF1
                Dim limit As Integer = If(d.Length > 1 AndAlso d(1) > 0, d(1), 255)
                m_UidList = InField().Where(Function(l) Not l.Quiet).Take(limit).Select(Function(l) l.Uid).ToList()
                If s = &HF1 Then
                    For Each u As Long In m_UidList
                        m_Link.Send(adr, &H64, BitConverter.GetBytes(u))
                    Next
                End If
                Reply(adr, s, CByte(m_UidList.Count))
                Return
        End Select

        ' Addressed commands: parameters, then the address mode byte, then the UID (LSB first)
        ' when the mode's bit 0 is set. A UID ends in E0, so a last byte with bit 1 alone set is
        ' the mode byte of a current-UID command.
        Dim addrMode As Byte, uid As Long, p As Byte()
        If (d(d.Length - 1) And 3) = 2 Then
            addrMode = d(d.Length - 1)
            uid = m_CurrentUid
            p = d.Skip(1).Take(d.Length - 2).ToArray()
            If uid = 0 Then
                Refuse(adr, ERR_NO_UID)
                Return
            End If
        ElseIf d.Length >= 10 Then
            addrMode = d(d.Length - 9)
            uid = BitConverter.ToInt64(d, d.Length - 8)
            p = d.Skip(1).Take(d.Length - 10).ToArray()
        Else
            Refuse(adr, ERR_PARAM)
            Return
        End If
        Dim tag As Tag15693 = InField().FirstOrDefault(Function(l) l.Uid = uid)
        If tag Is Nothing Then
            Refuse(adr, ERR_DETECT)
            Return
        End If
        Dim security As Boolean = (addrMode And &H10) <> 0
        Dim size As Integer = tag.BlockSize

        Select Case s
            Case &H2
                tag.Quiet = True
                Reply(adr, s)
            Case &H20, &H23
                Dim first As Integer = p(0)
                Dim count As Integer = If(s = &H20, 1, p(1))
                If first + count > tag.BlockCount Then
                    Refuse(adr, ERR_BLOCKS)
                    Return
                End If
                Dim r As New List(Of Byte) From {s}
                For b As Integer = first To first + count - 1
                    If security Then r.Add(If(tag.Locked(b), CByte(1), CByte(0)))
                    r.AddRange(tag.Memory.Skip(b * size).Take(size))
                Next
                Reply(adr, r.ToArray())
            Case &H21, &HA1
                Dim first As Integer = p(0)
                Dim data As Byte() = If(s = &H21, p.Skip(1).ToArray(), p.Skip(2).Take(p(1)).ToArray())
                If first * size + data.Length > tag.Memory.Length OrElse data.Length = 0 Then
                    Refuse(adr, ERR_PARAM)
                    Return
                End If
                For b As Integer = first To (first * size + data.Length - 1) \ size
                    If tag.Locked(b) Then
                        Refuse(adr, ERR_EXEC)
                        Return
                    End If
                Next
                Array.Copy(data, 0, tag.Memory, first * size, data.Length)
                Reply(adr, s)
            Case &H22
                If p(0) >= tag.BlockCount Then
                    Refuse(adr, ERR_BLOCKS)
                    Return
                End If
                tag.Locked(p(0)) = True
                Reply(adr, s)
            Case &H27, &H29
                If (s = &H27 AndAlso tag.AfiLocked) OrElse (s = &H29 AndAlso tag.DsfidLocked) Then
                    Refuse(adr, ERR_EXEC)
                    Return
                End If
                If s = &H27 Then tag.Afi = p(0) Else tag.Dsfid = p(0)
                Reply(adr, s)
            Case &H28
                tag.AfiLocked = True
                Reply(adr, s)
            Case &H2A
                tag.DsfidLocked = True
                Reply(adr, s)
            Case &H2B
                ' The ISO15693 Get System Information reply always carries 0 as its IC reference
                ' byte here, whereas a real label reports the value its maker set.
                Reply(adr, Concat({s, &HF}, tag.UidBytes(), {tag.Dsfid, tag.Afi, CByte(tag.BlockCount - 1), CByte((size - 1) And &H1F), 0}))
            Case &H2C
                Dim first As Integer = p(0), count As Integer = p(1)
                If first + count > tag.BlockCount Then
                    Refuse(adr, ERR_BLOCKS)
                    Return
                End If
                Reply(adr, Concat({s}, tag.Locked.Skip(first).Take(count).Select(Function(x) If(x, CByte(1), CByte(0))).ToArray()))
            Case Else
                Refuse(adr, ERR_CMD)
        End Select
    End Sub

    ''' <summary>Sends the reports of the continuous modes while the client stays connected.</summary>
    Private Sub ReportLoop(link As Link)
        Try
            While m_Link Is link
                Dim reports As New List(Of Byte())
                Dim wait As Integer
                SyncLock m_Lock
                    wait = Math.Max(m_Interval, 20)
                    If m_Mode = &H50 OrElse m_PollInterval > 0 Then
                        If m_Mode <> &H50 Then wait = Math.Max(m_PollInterval * 10, 20)
                        For Each l As Tag15693 In InField()
                            reports.Add(Concat({&H64}, l.UidBytes()))
                        Next
                        If m_PollInterval > 0 Then
                            For Each c As TagFeliCa In FeliCaInField()
                                reports.Add(Concat({&H66}, c.IDm, c.PMm))
                            Next
                        End If
                    ElseIf m_FeliCaPoll > 0 Then
                        wait = Math.Max(m_FeliCaPoll, 20)
                        For Each c As TagFeliCa In FeliCaInField()
                            reports.Add(Concat({&H66}, c.IDm, c.PMm))
                        Next
                    ElseIf m_MultiPoll IsNot Nothing Then
                        wait = Math.Max(m_MultiPoll(5) * 256 + m_MultiPoll(6), 20)
                        Dim r As Byte() = PollCard(m_MultiPoll)
                        If r IsNot Nothing Then reports.Add(Concat({&H66}, r))
                    ElseIf m_Mode = &H60 Then
                        Dim first As Integer = m_ModeData(4), count As Integer = m_ModeData(5)
                        For Each l As Tag15693 In InField()
                            Dim r As New List(Of Byte) From {&H67}
                            If (m_ModeData(3) And 4) = 0 Then r.AddRange(l.UidBytes())
                            r.AddRange(l.Memory.Skip(first * l.BlockSize).Take(count * l.BlockSize))
                            reports.Add(r.ToArray())
                        Next
                    End If
                End SyncLock
                For Each r As Byte() In reports
                    link.Send(m_ReportAdr, r(0), r.Skip(1).ToArray())
                Next
                Thread.Sleep(wait)
            End While
        Catch ex As Exception
        End Try
    End Sub

    Friend Shared Function Concat(ParamArray parts As Byte()()) As Byte()
        Return parts.SelectMany(Function(x) x).ToArray()
    End Function
End Class
