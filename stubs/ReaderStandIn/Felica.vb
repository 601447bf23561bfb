' Part of the reader stand-in: FeliCa and FeliCa Lite-S cards behind the raw FeliCa command (0x73)
' and multi-polling (0x81), and the reader's RW-SAM (0x82).
' The Lite-S card does its own MACs (2-key 3DES, .NET's TripleDES): a session key from its card key
' CK and the host's random RC, MAC_A on a read that includes MAC_A, and the check of a write with
' MAC_A. The SAM is a plain stand-in: it keeps the keys registered and listed, authenticates a
' card that is present (a Lite-S card only with its own card key) and derives GSK/USK/GK by XOR.
Imports System.Security.Cryptography

Partial Public Class Reader
    Private Const ST_OK As Integer = 0
    Private Const MAC_A As Integer = &H91

    Private Class SamKey
        Public Storage, KeyType As Byte
        Public SystemCode, Code, Version As Integer
        Public Key As Byte()
        Public NodeCodes As Integer()
    End Class

    Private ReadOnly m_SamKeys As New List(Of SamKey)
    Private m_Session As TagFeliCa
    Private m_IDt As Byte() = {0, 0}
    Private ReadOnly m_Random As New Random()

    Private Function FeliCaInField() As List(Of TagFeliCa)
        Return Tags.OfType(Of TagFeliCa)().Where(Function(c) c.Antenna = 0 OrElse c.Antenna = m_Antenna).ToList()
    End Function

    Private Function CardAt(d As Byte(), offset As Integer) As TagFeliCa
        Dim idm As Byte() = d.Skip(offset).Take(8).ToArray()
        Return FeliCaInField().FirstOrDefault(Function(c) c.IDm.SequenceEqual(idm))
    End Function

    ''' <summary>Block numbers of a FeliCa block list (2-byte elements 8x nn, 3-byte 0x lo hi); p moves past it.</summary>
    Private Shared Function BlockList(d As Byte(), ByRef p As Integer, count As Integer) As List(Of Integer)
        Dim r As New List(Of Integer)
        For i As Integer = 1 To count
            If (d(p) And &H80) <> 0 Then
                r.Add(d(p + 1))
                p += 2
            Else
                r.Add(d(p + 1) + d(p + 2) * 256)
                p += 3
            End If
        Next
        Return r
    End Function

    ''' <summary>0x73: d = retry(2), the FeliCa LEN byte, the FeliCa command; the reply is the card's frame with its LEN byte.</summary>
    Private Sub FeliCaCommand(adr As Byte, d As Byte())
        Dim r As Byte() = CardAnswer(d.Skip(3).ToArray())
        If r Is Nothing Then
            Refuse(adr, ERR_DETECT)
        Else
            Reply(adr, Concat({CByte(r.Length + 1)}, r))
        End If
    End Sub

    ''' <summary>The card's answer (without its LEN byte) to a FeliCa command: polling, read and write without encryption.</summary>
    Private Function CardAnswer(f As Byte()) As Byte()
        Dim r As Byte() = Nothing
        Select Case f(0)
            Case &H0
                Dim sc As Integer = f(1) * 256 + f(2)
                Dim card = FeliCaInField().FirstOrDefault(Function(c) sc = &HFFFF OrElse c.SystemCode = sc)
                If card IsNot Nothing Then
                    Dim l As TagLiteS = TryCast(card, TagLiteS)
                    If l IsNot Nothing Then l.Authenticated = False
                    r = Concat({1}, card.IDm, card.PMm)
                End If
            Case &H6, &H8
                Dim card = CardAt(f, 1)
                If card IsNot Nothing Then
                    Dim p As Integer = 11 + f(9) * 2
                    Dim blocks = BlockList(f, p, f(p - 1))
                    If f(0) = &H6 Then
                        Dim data As Byte() = Nothing
                        Dim st = ReadCard(card, blocks, data)
                        r = Concat({7}, card.IDm, st, If(st(0) = 0, Concat({CByte(blocks.Count)}, data), New Byte() {}))
                    Else
                        r = Concat({9}, card.IDm, WriteCard(card, blocks, f.Skip(p).ToArray(), False))
                    End If
                End If
        End Select
        Return r
    End Function

    ''' <summary>0x74: the mobile FeliCa commands Push (B0; its data checked against the checksum) and Activate2 (A4),
    ''' answered with the next code, the IDm and 00.</summary>
    Private Sub MobileCommand(adr As Byte, d As Byte())
        Dim card = CardAt(d, 4)
        If card Is Nothing Then
            Refuse(adr, ERR_DETECT)
            Return
        End If
        If d(3) = &HB0 Then
            Dim data As Byte() = d.Skip(13).Take(d(12) - 2).ToArray()
            Dim sum As Integer = -data.Sum(Function(b) CInt(b))
            If d(13 + data.Length) <> ((sum >> 8) And &HFF) OrElse d(14 + data.Length) <> (sum And &HFF) Then
                Refuse(adr, ERR_PARAM)
                Return
            End If
        ElseIf d(3) <> &HA4 Then
            Refuse(adr, ERR_CMD)
            Return
        End If
        Reply(adr, Concat({CByte(d(3) + 1)}, card.IDm, {0}))
    End Sub

    ''' <summary>0x82 20/21, read and write without encryption, in either layout: IDm, first block (2, high first), count,
    ''' service (answered with the length and data, or refused), or option, timeout, IDm, services, block list (answered
    ''' with the status flags).</summary>
    Private Sub FeliCaBlocks(adr As Byte, s As Byte, d As Byte())
        Dim old As Boolean = CardAt(d, 1) IsNot Nothing
        Dim card = If(old, CardAt(d, 1), CardAt(d, 4))
        If card Is Nothing Then
            Refuse(adr, ERR_DETECT)
            Return
        End If
        Dim p As Integer = 14
        Dim blocks As List(Of Integer)
        If old Then
            blocks = Enumerable.Range(d(9) * 256 + d(10), d(11)).ToList()
        Else
            p = 14 + d(12) * 2
            blocks = BlockList(d, p, d(p - 1))
        End If
        Dim data As Byte() = Nothing
        Dim st As Byte() = If(s = &H20, ReadCard(card, blocks, data), WriteCard(card, blocks, d.Skip(p).ToArray(), False))
        If old AndAlso st(0) <> 0 Then
            Refuse(adr, ERR_EXEC)
        ElseIf old Then
            Reply(adr, If(s = &H20, Concat({s, CByte(data.Length)}, data), {s}))
        Else
            Reply(adr, Concat({s}, st, If(s = &H20 AndAlso st(0) = 0, Concat({CByte(blocks.Count)}, data), New Byte() {})))
        End If
    End Sub

    ''' <summary>0x82 24-26, 2C, 61, 62: search service code, product information, system status, change parameter,
    ''' the mobile block information and container issuer, from the card's fields.</summary>
    Private Sub FeliCaInfo(adr As Byte, s As Byte, d As Byte())
        Dim card = CardAt(d, If(s = &H2C, 5, 4))
        If card Is Nothing Then
            Refuse(adr, ERR_DETECT)
            Return
        End If
        Select Case s
            Case &H24
                Dim index As Integer = d(12) + d(13) * 256
                Dim code As Integer = If(index < card.Services.Length, card.Services(index), &HFFFF)
                Reply(adr, s, 2, CByte(code And &HFF), CByte(code >> 8))
            Case &H25
                Reply(adr, Concat({s, 0, 0, CByte(card.Product.Length)}, card.Product))
            Case &H26
                Reply(adr, Concat({s, 0, 0, 1, CByte(card.Status.Length)}, card.Status))
            Case &H61
                ' assigned and free blocks of each node (FFFF for a node the card does not have)
                Dim r As New List(Of Byte) From {s, 0, 0, d(12)}
                For i As Integer = 0 To d(12) - 1
                    Dim known As Boolean = card.Services.Contains(d(13 + i * 2) + d(14 + i * 2) * 256)
                    r.AddRange(If(known, New Byte() {CByte(card.Blocks.Count And &HFF), CByte(card.Blocks.Count >> 8), 0, 0}, New Byte() {&HFF, &HFF, &HFF, &HFF}))
                Next
                Reply(adr, r.ToArray())
            Case &H62
                Reply(adr, Concat({s}, card.Container))
            Case Else
                Reply(adr, s)
        End Select
    End Sub

    Private Function InFieldOf(Of T As Tag)() As T
        Return Tags.OfType(Of T)().FirstOrDefault(Function(c) c.Antenna = 0 OrElse c.Antenna = m_Antenna)
    End Function

    ''' <summary>0x81: multi-polling (01; IC set bit 0 FeliCa, bit 1 Type A, bit 2 Type B; option 2 polls on, reporting
    ''' each card found as a 66 frame, 0 stops), release (02), LPCD level, thresholds, start, stop (10-14), pass-through (F0).</summary>
    Private Sub MultiCommand(adr As Byte, s As Byte, d As Byte())
        Select Case s
            Case &H1
                If d(1) <> 1 Then
                    m_MultiPoll = If(d(1) = 2, d, Nothing)
                    m_ReportAdr = adr
                    Reply(adr, s)
                    Return
                End If
                Dim r As Byte() = PollCard(d)
                If r Is Nothing Then
                    Refuse(adr, ERR_DETECT)
                Else
                    Reply(adr, r)
                End If
            Case &H10
                ' the analog level falls while a card stands in the field
                Dim present As Boolean = FeliCaInField().Any() OrElse InFieldOf(Of TagTypeA)() IsNot Nothing OrElse InFieldOf(Of TagTypeB)() IsNot Nothing
                Dim level As Byte = If(present, CByte(&H50), CByte(&H80))
                Reply(adr, s, level, level)
            Case &H11
                Reply(adr, Concat({s}, m_LpcdThresholds))
            Case &H12
                m_LpcdThresholds = d.Skip(2).Take(4).ToArray()
                Reply(adr, s)
            Case &H13, &H14
                Reply(adr, s)
            Case &HF0
                ' the front end's ECHO (55) answers 55; other commands are not known to it
                If d(4) = &H55 Then
                    Reply(adr, s, 0, 1, &H55)
                Else
                    Reply(adr, s, &H82, 0)
                End If
            Case &H2
                m_Session = Nothing
                Reply(adr, s)
            Case Else
                Refuse(adr, ERR_CMD)
        End Select
    End Sub

    Private m_MultiPoll As Byte()
    Private m_LpcdThresholds As Byte() = {&H60, &HA0, &H60, &HA0}

    ''' <summary>The multi-polling answer for the first card of the IC set in the field: 01, option, system ID, card data.</summary>
    Private Function PollCard(d As Byte()) As Byte()
        Dim sc As Integer = d(3) * 256 + d(4)
        Dim card = FeliCaInField().FirstOrDefault(Function(c) sc = &HFFFF OrElse c.SystemCode = sc)
        Dim a As TagTypeA = InFieldOf(Of TagTypeA)()
        Dim b As TagTypeB = InFieldOf(Of TagTypeB)()
        If (d(2) And 1) <> 0 AndAlso card IsNot Nothing Then
            Return Concat({1, d(1), 1}, card.IDm, card.PMm)
        ElseIf (d(2) And 2) <> 0 AndAlso a IsNot Nothing Then
            Return Concat({1, d(1), 2}, a.Atqa, {a.Sak, CByte(a.Uid.Length)}, a.Uid)
        ElseIf (d(2) And 4) <> 0 AndAlso b IsNot Nothing Then
            b.Reset()
            Return Concat({1, d(1), 3}, b.Pupi.Take(12).ToArray(), {1, 0})
        End If
        Return Nothing
    End Function

#Region "Card memory"
    Private Shared ReadOnly Failed As Byte() = {&HFF, &HA8}

    Private Function ReadCard(card As TagFeliCa, blocks As List(Of Integer), ByRef data As Byte()) As Byte()
        Dim l As TagLiteS = TryCast(card, TagLiteS)
        Dim r As New List(Of Byte)
        For i As Integer = 0 To blocks.Count - 1
            Dim b As Integer = blocks(i)
            Dim block(15) As Byte
            If l IsNot Nothing AndAlso b = MAC_A Then
                block = ReadMac(l, blocks.Take(i + 1).ToList(), r.ToArray())
            ElseIf l IsNot Nothing AndAlso b = &H90 Then
                BitConverter.GetBytes(l.WCNT).Take(3).ToArray().CopyTo(block, 0)
            ElseIf l IsNot Nothing AndAlso b = &H92 Then
                block(0) = If(l.Authenticated, CByte(1), CByte(0))
            ElseIf l IsNot Nothing AndAlso (b = &H80 OrElse b = &H87) Then
                ' RC and CK are never read back
            ElseIf card.Blocks.ContainsKey(b) AndAlso Not (l IsNot Nothing AndAlso b < 14 AndAlso Bit(l, 6, b) AndAlso Not l.Authenticated) Then
                block = card.Blocks(b)
            Else
                Return Failed
            End If
            r.AddRange(block)
        Next
        data = r.ToArray()
        Return {0, 0}
    End Function

    Private Function WriteCard(card As TagFeliCa, blocks As List(Of Integer), data As Byte(), viaSam As Boolean) As Byte()
        Dim l As TagLiteS = TryCast(card, TagLiteS)
        If l Is Nothing Then
            If blocks.Any(Function(b) Not card.Blocks.ContainsKey(b)) OrElse data.Length < blocks.Count * 16 Then Return Failed
            For i As Integer = 0 To blocks.Count - 1
                card.Blocks(blocks(i)) = data.Skip(i * 16).Take(16).ToArray()
            Next
            Return {0, 0}
        End If

        Dim block As Integer = blocks(0)
        Dim value As Byte() = data.Take(16).ToArray()
        If blocks.Count = 2 AndAlso blocks(1) = MAC_A Then
            ' a write with MAC: the MAC_A block carries MAC(8) and WCNT(3)
            Dim wcnt As Byte() = data.Skip(24).Take(3).ToArray()
            If Not wcnt.SequenceEqual(BitConverter.GetBytes(l.WCNT).Take(3)) OrElse
               Not data.Skip(16).Take(8).SequenceEqual(WriteMac(l, block, value)) Then Return Failed
        ElseIf Not viaSam Then
            Dim sysWritable As Boolean = l.Blocks(&H88)(2) = &HFF
            Select Case block
                Case &H80
                    l.RC = value
                    l.SK = SessionKey(l.CK, l.RC)
                    l.Authenticated = False
                    Return {0, 0}
                Case &H86, &H87
                    If Not sysWritable Then Return Failed
                Case &H88
                    If (l.Blocks(&H88)(1) And &H80) = 0 Then Return Failed
                Case 0 To 14
                    If block < 14 AndAlso (Bit(l, 10, block) OrElse (Bit(l, 8, block) AndAlso Not l.Authenticated)) Then Return Failed
                Case Else
                    Return Failed
            End Select
        End If
        If block = &H87 Then
            l.CK = value
        ElseIf block = &H92 Then
            l.Authenticated = (value(0) And 1) = 1
        Else
            l.Blocks(block) = value
        End If
        l.WCNT += 1
        Return {0, 0}
    End Function

    ''' <summary>Bit n of the 16-bit little-endian MC field at offset (S_PAD access bits).</summary>
    Private Shared Function Bit(l As TagLiteS, offset As Integer, n As Integer) As Boolean
        Return ((l.Blocks(&H88)(offset) Or (CInt(l.Blocks(&H88)(offset + 1)) << 8)) And (1 << n)) <> 0
    End Function
#End Region

#Region "Lite-S MACs"
    Private Shared Function Rev8(b As Byte(), offset As Integer) As Byte()
        Return b.Skip(offset).Take(8).Reverse().ToArray()
    End Function

    ''' <summary>2-key 3DES-EDE encryption of one 8-byte block.</summary>
    Private Shared Function E(key As Byte(), block As Byte()) As Byte()
        Using des As TripleDES = TripleDES.Create()
            des.Mode = CipherMode.ECB
            des.Padding = PaddingMode.None
            Using enc = des.CreateEncryptor(key, New Byte(7) {})
                Return enc.TransformFinalBlock(block, 0, 8)
            End Using
        End Using
    End Function

    Private Shared Function XorBlock(a As Byte(), b As Byte()) As Byte()
        Return a.Select(Function(x, i) CByte(x Xor b(i))).ToArray()
    End Function

    ''' <summary>SK = rev8(T1) + rev8(T2), T1 = E(rev8(RC1)), T2 = E(rev8(RC2) xor T1), key rev8(CK1) + rev8(CK2).</summary>
    Private Shared Function SessionKey(ck As Byte(), rc As Byte()) As Byte()
        Dim k As Byte() = Concat(Rev8(ck, 0), Rev8(ck, 8))
        Dim t1 As Byte() = E(k, Rev8(rc, 0))
        Dim t2 As Byte() = E(k, XorBlock(Rev8(rc, 8), t1))
        Return Concat(t1.Reverse().ToArray(), t2.Reverse().ToArray())
    End Function

    ''' <summary>CBC MAC over head and the 8-byte halves of the blocks, IV rev8(RC1); the result reversed.</summary>
    Private Shared Function Mac(key As Byte(), l As TagLiteS, head As Byte(), blocks As Byte()) As Byte()
        Dim c As Byte() = E(key, XorBlock(head.Reverse().ToArray(), Rev8(l.RC, 0)))
        For i As Integer = 0 To blocks.Length - 8 Step 8
            c = E(key, XorBlock(Rev8(blocks, i), c))
        Next
        Return c.Reverse().ToArray()
    End Function

    ''' <summary>MAC_A of a read: over the block numbers read (each with 00) and the blocks before MAC_A.</summary>
    Private Shared Function ReadMac(l As TagLiteS, blocks As List(Of Integer), data As Byte()) As Byte()
        Dim head(7) As Byte
        For i As Integer = 0 To 3
            head(i * 2) = If(i < blocks.Count, CByte(blocks(i)), CByte(&HFF))
            head(i * 2 + 1) = If(i < blocks.Count, CByte(0), CByte(&HFF))
        Next
        Dim key As Byte() = Concat(Rev8(l.SK, 0), Rev8(l.SK, 8))
        Return Concat(Mac(key, l, head, data), New Byte(7) {})
    End Function

    ''' <summary>MAC of a write: over WCNT, the block number and MAC_A's, then the block's data; key halves swapped.</summary>
    Private Shared Function WriteMac(l As TagLiteS, block As Integer, value As Byte()) As Byte()
        Dim head As Byte() = Concat(BitConverter.GetBytes(l.WCNT).Take(3).ToArray(), {0, CByte(block), 0, MAC_A, 0})
        Dim key As Byte() = Concat(Rev8(l.SK, 8), Rev8(l.SK, 0))
        Return Mac(key, l, head, value)
    End Function
#End Region

#Region "RW-SAM"
    ''' <summary>0x82: d = sub, option, [timeout(2) for card commands], parameters.</summary>
    Private Sub SamCommand(adr As Byte, s As Byte, d As Byte())
        Select Case s
            Case &HA2
                Reply(adr, s)
            Case &HA0
                Dim cmd As Byte() = d.Skip(5).Take(d(3) * 256 + d(4)).ToArray()
                Dim keys As Byte()
                If cmd.Length > 13 AndAlso cmd(4) = &HB2 Then
                    ' GSK from the system and area keys, USK from the service keys
                    Dim p As Integer = 21
                    Dim gsk As Byte() = XorKeys(cmd.Skip(13).Take(8).ToArray(), cmd, p, 8)
                    keys = Concat(gsk, XorKeys(New Byte(7) {}, cmd, p, 8))
                ElseIf cmd.Length > 13 AndAlso cmd(4) = &HB4 Then
                    keys = XorKeys(New Byte(15) {}, cmd, 13, 16)
                Else
                    Refuse(adr, ERR_CMD)
                    Return
                End If
                Dim resp As Byte() = Concat(cmd.Take(13).ToArray(), {0}, keys)
                Reply(adr, Concat({s, CByte(resp.Length >> 8), CByte(resp.Length And &HFF)}, resp))
            Case &H28, &H29, &H2A, &H2B, &H41, &H42
                Dim card = CardAt(d, 4)
                If card Is Nothing Then
                    Refuse(adr, ERR_DETECT)
                    Return
                End If
                If s = &H41 OrElse s = &H42 Then
                    Dim l As TagLiteS = TryCast(card, TagLiteS)
                    Dim key As Byte() = Nothing
                    If s = &H41 Then
                        key = d.Skip(15).Take(16).ToArray()
                    Else
                        ' the authentication's key type 1 (card key) or 2 (master key) asks for the registered
                        ' Lite-S key (type 6) or DivMaster key (type 7)
                        Dim k As SamKey = m_SamKeys.FirstOrDefault(Function(x) x.Storage = d(12) AndAlso x.KeyType = If(d(14) = 2, 7, 6) AndAlso
                                                                        x.Code = d(15) + d(16) * 256 AndAlso x.Version = d(17) + d(18) * 256)
                        If k Is Nothing Then
                            Refuse(adr, ERR_KEY_NOT_FOUND)
                            Return
                        End If
                        key = k.Key.Take(16).ToArray()
                    End If
                    If l Is Nothing OrElse Not key.SequenceEqual(l.CK) Then
                        Refuse(adr, ERR_AUTH)
                        Return
                    End If
                    l.Authenticated = True
                End If
                m_Session = card
                m_Random.NextBytes(m_IDt)
                If s = &H41 OrElse s = &H42 Then
                    Reply(adr, Concat({s}, m_IDt))
                Else
                    Reply(adr, Concat({s}, card.IDm, card.PMm, m_IDt))
                End If
            Case &H22, &H23, &H43, &H44
                If m_Session Is Nothing OrElse Not FeliCaInField().Contains(m_Session) OrElse d(4) <> m_IDt(0) OrElse d(5) <> m_IDt(1) Then
                    Refuse(adr, ERR_AUTH)
                    Return
                End If
                Dim p As Integer
                Dim blocks As List(Of Integer)
                If s = &H22 OrElse s = &H23 Then
                    p = 7
                    blocks = BlockList(d, p, d(6))
                Else
                    p = 8 + d(7)
                    blocks = d.Skip(8).Take(d(7)).Select(Function(b) CInt(b)).ToList()
                End If
                If s = &H22 OrElse s = &H43 Then
                    Dim data As Byte() = Nothing
                    Dim st = ReadCard(m_Session, blocks, data)
                    Reply(adr, Concat({s}, st, If(st(0) = 0, Concat({CByte(blocks.Count)}, data), {0})))
                Else
                    Reply(adr, Concat({s}, WriteCard(m_Session, blocks, d.Skip(p).ToArray(), True)))
                End If
            Case &HB1 To &HB8, &HBA, &HBB
                RegisterKey(adr, s, d)
            Case &H0
                ' two layouts: 00 timeout(2) len cmd (answered with the length and the card's answer) or
                ' 00 option timeout(2) cmd (the answer alone)
                Dim sized As Boolean = d(3) = d.Length - 4
                Dim r As Byte() = CardAnswer(d.Skip(4).ToArray())
                If r Is Nothing Then
                    Refuse(adr, ERR_DETECT)
                Else
                    Reply(adr, If(sized, Concat({s, CByte(r.Length)}, r), Concat({s}, r)))
                End If
            Case &H20, &H21
                FeliCaBlocks(adr, s, d)
            Case &H24, &H25, &H26, &H2C, &H61, &H62
                FeliCaInfo(adr, s, d)
            Case &H27
                ' a new random IDm for the card of the session
                If m_Session Is Nothing OrElse d(4) <> m_IDt(0) OrElse d(5) <> m_IDt(1) Then
                    Refuse(adr, ERR_AUTH)
                    Return
                End If
                m_Random.NextBytes(m_Session.IDm)
                Reply(adr, Concat({s, 0, 0}, m_Session.IDm))
            Case &HB9
                Dim list = m_SamKeys.Where(Function(x) x.Storage = d(2) AndAlso x.KeyType = d(3)).ToList()
                Dim index As Integer = d(5) + d(6) * 256
                If index >= list.Count Then
                    Refuse(adr, ERR_KEY_NOT_FOUND)
                    Return
                End If
                Dim k As SamKey = list(index)
                Dim r As New List(Of Byte) From {s, CByte(k.SystemCode >> 8), CByte(k.SystemCode And &HFF),
                                                 CByte(k.Code And &HFF), CByte(k.Code >> 8), CByte(k.Version And &HFF), CByte(k.Version >> 8)}
                If k.NodeCodes.Length > 0 Then
                    r.Add(CByte(k.NodeCodes.Length))
                    For Each c As Integer In k.NodeCodes
                        r.Add(CByte(c And &HFF))
                        r.Add(CByte(c >> 8))
                    Next
                End If
                Reply(adr, r.ToArray())
            Case Else
                Refuse(adr, ERR_CMD)
        End Select
    End Sub

    ''' <summary>start XORed with the count-prefixed keys at p (size bytes each); p moves past them.</summary>
    Private Shared Function XorKeys(start As Byte(), cmd As Byte(), ByRef p As Integer, size As Integer) As Byte()
        Dim r As Byte() = start
        Dim n As Integer = cmd(p)
        For i As Integer = 0 To n - 1
            r = XorBlock(r, cmd.Skip(p + 1 + i * size).Take(size).ToArray())
        Next
        p += 1 + n * size
        Return r
    End Function

    ''' <summary>B1/B2 FeliCa keys, B3/B4 Lite-S keys, B5/B6 diversification code sources (type 5), B7/B8 codes (type 85).</summary>
    Private Sub RegisterKey(adr As Byte, s As Byte, d As Byte())
        Dim k As New SamKey With {.Storage = d(2), .KeyType = d(3), .NodeCodes = New Integer() {}}
        Dim keyAt As Integer, keySize As Integer
        Select Case s
            Case &HB1, &HB2
                k.SystemCode = d(4) * 256 + d(5) : k.Code = d(6) + d(7) * 256 : k.Version = d(8) + d(9) * 256
                keyAt = 10 : keySize = If(k.KeyType = 1 OrElse k.KeyType = 2, 8, 16)
            Case &HB3, &HB4
                k.Code = d(4) + d(5) * 256 : k.Version = d(6) + d(7) * 256
                keyAt = 8 : keySize = If(k.KeyType = 6, 16, 24)
            Case &HBA, &HBB
                ' the RW-SAM's own utility keys: 16 bytes for type 0A, else 32, then the version
                keySize = If(k.KeyType = &HA, 16, 32)
                keyAt = 4
                k.Version = If(s = &HBA, d(4 + keySize) + d(5 + keySize) * 256, d(4) + d(5) * 256)
            Case Else
                k.KeyType = If(s <= &HB6, CByte(5), CByte(&H85))
                k.SystemCode = d(4) * 256 + d(5) : k.Code = d(6) + d(7) * 256
                keyAt = 8 : keySize = If(s <= &HB6, 32, 16)
        End Select
        Dim same As SamKey = m_SamKeys.FirstOrDefault(Function(x) x.Storage = k.Storage AndAlso x.KeyType = k.KeyType AndAlso
                                                            x.SystemCode = k.SystemCode AndAlso x.Code = k.Code AndAlso x.Version = k.Version)
        If If(s >= &HBA, s = &HBB, s Mod 2 = 0) Then
            ' delete
            If same Is Nothing Then
                Refuse(adr, ERR_KEY_NOT_FOUND)
                Return
            End If
            m_SamKeys.Remove(same)
        Else
            If same IsNot Nothing Then
                Refuse(adr, ERR_KEY_EXIST)
                Return
            End If
            k.Key = d.Skip(keyAt).Take(keySize).ToArray()
            Dim p As Integer = keyAt + keySize
            If s = &HB3 AndAlso d.Length >= p + 2 Then
                k.SystemCode = d(p) + d(p + 1) * 256
            ElseIf s = &HB1 AndAlso d.Length > p Then
                k.NodeCodes = Enumerable.Range(0, d(p)).Select(Function(i) d(p + 1 + i * 2) + d(p + 2 + i * 2) * 256).ToArray()
            End If
            m_SamKeys.Add(k)
        End If
        Reply(adr, s)
    End Sub
#End Region

End Class
