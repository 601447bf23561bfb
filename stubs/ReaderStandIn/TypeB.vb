' Part of the reader stand-in: the Type B raw command (84 00): an I-block (PCB + APDU) to the card's
' ISO7816 file system, answered with PCB, data and SW1 SW2.
Partial Public Class Reader

    Private Shared ReadOnly DFs As New Dictionary(Of String, String) From {
        {"A00000023101", "DF1"}, {"A00000023102", "DF2"}, {"A00000024803", "DF3"}}

    Private Sub TypeBCommand(adr As Byte, s As Byte, d As Byte())
        Dim card As TagTypeB = InFieldOf(Of TagTypeB)()
        If s <> 0 OrElse card Is Nothing Then
            Refuse(adr, If(s <> 0, ERR_CMD, ERR_DETECT))
            Return
        End If
        Dim pcb As Byte = d(4)
        Dim command As Byte() = d.Skip(5).ToArray()
        Dim r As Byte() = Apdu(card, command)
        Reply(adr, Concat({0, pcb}, r))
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
