' Part of the reader stand-in: the Type B raw command (84 00): an I-block (PCB + APDU) to the card's
' ISO7816 file system, answered with PCB, data and SW1 SW2.
Partial Public Class Reader

    Private Shared ReadOnly DFs As New Dictionary(Of String, String) From {
        {"A00000023101", "DF1"}, {"A00000023102", "DF2"}, {"A00000024803", "DF3"}}

    Private Sub TypeBCommand(adr As Byte, s As Byte, d As Byte())
        Dim card As TagTypeB = InFieldOf(Of TagTypeB)()
        If card Is Nothing Then
            Refuse(adr, ERR_DETECT)
            Return
        End If
        Select Case s
            Case &H20
                Reply(adr, Concat({s, d(4)}, card.Memory.Skip((d(2) * 256 + d(3)) * 4).Take(d(4)).ToArray()))
                Return
            Case &H21
                Array.Copy(d, 4, card.Memory, (d(1) * 256 + d(2)) * 4, d(3))
                Reply(adr, s)
                Return
            Case &HEE
                card.Params = d.Skip(1).Take(4).ToArray()
                Reply(adr, s)
                Return
            Case &HEF
                Reply(adr, Concat({s}, card.Params))
                Return
            Case Is <> 0
                Refuse(adr, ERR_CMD)
                Return
        End Select
        Dim pcb As Byte = d(4)
        Dim command As Byte() = d.Skip(5).ToArray()
        Dim r As Byte() = Apdu(card, command)
        Reply(adr, Concat({0, pcb}, r))
    End Sub

    ''' <summary>Type A (83): raw READ (30), read, write, write 4 bytes, and key A/B authentication of a sector.</summary>
    Private Sub TypeACommand(adr As Byte, s As Byte, d As Byte())
        Dim card As TagTypeA = InFieldOf(Of TagTypeA)()
        If card Is Nothing Then
            Refuse(adr, ERR_DETECT)
            Return
        End If
        Dim block As Integer = If(s = &H20, d(2), d(1))
        Select Case s
            Case &H0
                If d(4) <> &H30 Then
                    Refuse(adr, ERR_CMD)
                Else
                    Reply(adr, Concat({s}, card.Memory.Skip(d(5) * 16).Take(16).ToArray()))
                End If
            Case &H23
                Dim key As Byte() = d.Skip(3).Take(6).ToArray()
                If key.SequenceEqual(If(d(1) = &H60, card.KeyA, card.KeyB)) Then
                    card.AuthSector = d(2) \ 4
                    Reply(adr, s)
                Else
                    card.AuthSector = -1
                    Refuse(adr, ERR_AUTH)
                End If
            Case &H20, &H21, &H22
                If block \ 4 <> card.AuthSector Then
                    Refuse(adr, ERR_AUTH)
                ElseIf s = &H20 Then
                    Reply(adr, Concat({s, 16}, card.Memory.Skip(block * 16).Take(16).ToArray()))
                Else
                    Array.Copy(d, 2, card.Memory, block * 16, If(s = &H21, 16, 4))
                    Reply(adr, s)
                End If
            Case Else
                Refuse(adr, ERR_CMD)
        End Select
    End Sub

    ''' <summary>ST SRI (85): polling, read a 4-byte block, write one (answered with the block read back).</summary>
    Private Sub SriCommand(adr As Byte, s As Byte, d As Byte())
        Dim card As TagSri = InFieldOf(Of TagSri)()
        If card Is Nothing Then
            Refuse(adr, ERR_DETECT)
            Return
        End If
        Select Case s
            Case &H1
                Reply(adr, Concat({s, 0}, BitConverter.GetBytes(card.Uid)))
            Case &H20
                Reply(adr, Concat({s}, card.Memory.Skip(d(2) * 4).Take(4).ToArray()))
            Case &H21
                Array.Copy(d, 2, card.Memory, d(1) * 4, 4)
                Reply(adr, Concat({s}, card.Memory.Skip(d(1) * 4).Take(4).ToArray()))
            Case Else
                Refuse(adr, ERR_CMD)
        End Select
    End Sub

    ''' <summary>ISO7816 slot (91): APDU (00), activate with the ATR (01), deactivate (02); data as length (2, BE) and bytes.</summary>
    Private Sub Iso7816Command(adr As Byte, s As Byte, d As Byte())
        Dim card As TagIso7816 = Tags.OfType(Of TagIso7816)().FirstOrDefault()
        If card Is Nothing Then
            Refuse(adr, ERR_DETECT)
            Return
        End If
        Dim r As Byte()
        Select Case s
            Case &H0
                Dim apdu As String = BitConverter.ToString(d, 5, d(3) * 256 + d(4)).Replace("-", "")
                r = If(card.Answers.ContainsKey(apdu), card.Answers(apdu), New Byte() {&H6D, 0})
            Case &H1
                r = card.Atr
            Case &H2
                Reply(adr, s)
                Return
            Case Else
                Refuse(adr, ERR_CMD)
                Return
        End Select
        Reply(adr, Concat({s, CByte(r.Length >> 8), CByte(r.Length And &HFF)}, r))
    End Sub

    ''' <summary>SELECT (MF, EF by id, DF by name), VERIFY (with or without the PIN), READ BINARY.</summary>
    Private Shared Function Apdu(card As TagTypeB, a As Byte()) As Byte()
        Dim notFound As Byte() = {&H6A, &H82}
        Select Case a(1)
            Case &HA4
                If a(2) = 0 Then
                    card.CurrentDF = "MF"
                    card.CurrentEF = Nothing
                ElseIf a(2) = 4 Then
                    Dim aid As String = BitConverter.ToString(a, 5, 6).Replace("-", "")
                    If Not DFs.ContainsKey(aid) Then Return notFound
                    card.CurrentDF = DFs(aid)
                    card.CurrentEF = Nothing
                Else
                    Dim ef As String = BitConverter.ToString(a, 5, 2).Replace("-", "")
                    If Not card.Files.ContainsKey(card.CurrentDF & "." & ef) AndAlso Not (card.CurrentDF = "MF" AndAlso card.Pins.ContainsKey(ef)) Then Return notFound
                    card.CurrentEF = ef
                End If
                Return {&H90, 0}
            Case &H20
                If card.CurrentDF <> "MF" OrElse card.CurrentEF Is Nothing OrElse Not card.Pins.ContainsKey(card.CurrentEF) Then Return {&H69, &H86}
                Dim pin As String = card.CurrentEF
                If card.Tries(pin) = 0 Then Return {&H69, &H83}
                If a.Length > 4 Then
                    If Text.Encoding.ASCII.GetString(a, 5, a(4)) = card.Pins(pin) Then
                        card.Tries(pin) = 3
                        card.Verified.Add(pin)
                        Return {&H90, 0}
                    End If
                    card.Tries(pin) -= 1
                End If
                Return {&H63, CByte(&HC0 Or card.Tries(pin))}
            Case &HB0
                Dim key As String = card.CurrentDF & "." & card.CurrentEF
                If card.CurrentEF Is Nothing OrElse Not card.Files.ContainsKey(key) Then Return {&H69, &H86}
                Dim needs As String = If(card.CurrentDF = "DF2" OrElse key = "DF1.0002" OrElse key = "DF1.0006", "0002", If(card.CurrentDF = "DF1", "0001", Nothing))
                If needs IsNot Nothing AndAlso Not card.Verified.Contains(needs) Then Return {&H69, &H82}
                Dim data As Byte() = card.Files(key)
                Dim offset As Integer = a(2) * 256 + a(3)
                Dim count As Integer = If(a(4) = 0, a(5) * 256 + a(6), a(4))
                If offset + count > data.Length Then Return {&H6B, 0}
                Return Concat(data.Skip(offset).Take(count).ToArray(), {&H90, 0})
            Case Else
                Return {&H6D, 0}
        End Select
    End Function
End Class
