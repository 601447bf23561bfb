' Part of the reader stand-in: ISO18000-3 Mode 3 (86): inventory (a 68 report per tag before the ACK),
' activate, read, write, lock, kill, set EPC and set passwords. A tag is named by its EPC (id type 1), its
' TID (2), its handle (4) or, with id type 0, as the activated target.
Partial Public Class Reader
    Private m_M3Target As TagM3

    Private Sub M3Command(adr As Byte, s As Byte, d As Byte())
        Dim found As List(Of TagM3) = Tags.OfType(Of TagM3)().Where(Function(t) Not t.Killed AndAlso (t.Antenna = 0 OrElse t.Antenna = m_Antenna)).ToList()
        If s = &H1 Then
            For Each t As TagM3 In found
                ' the optional read of the longer inventory: membank, pointer length, pointer, words
                Dim extra As Byte() = If(d.Length > 4 AndAlso d(7 + d(5)) > 0, t.Read(d(4), WordAddress(d, 5), d(7 + d(5))), New Byte() {})
                m_Link.Send(adr, &H68, Concat(t.Id(d(3)), If(extra, New Byte() {})))
            Next
            Reply(adr, s, CByte(found.Count >> 8), CByte(found.Count And &HFF))
            Return
        End If
        Dim p As Integer = If(s = &H2, 3, 7)
        Dim idType As Byte = d(p)
        Dim idLen As Integer = If(idType = 1, 1 + d(p + 1), If(idType = 2, 12, If(idType = 4, 2, 0)))
        Dim id As Byte() = d.Skip(p + 1).Take(idLen).ToArray()
        Dim tag As TagM3 = If(idType = 0, m_M3Target, found.FirstOrDefault(Function(t) t.Id(idType).SequenceEqual(id)))
        If tag Is Nothing OrElse Not found.Contains(tag) Then
            Refuse(adr, ERR_DETECT)
            Return
        End If
        Dim q As Integer = p + 1 + idLen
        Dim password As Byte() = d.Skip(3).Take(4).ToArray()
        If s = &H2 Then
            m_M3Target = tag
        ElseIf If(s = &H23, Not password.SequenceEqual(tag.Password(0)) OrElse password.All(Function(b) b = 0),
                  tag.Password(4).Any(Function(b) b <> 0) AndAlso Not password.SequenceEqual(tag.Password(4))) Then
            Refuse(adr, ERR_AUTH)
            Return
        ElseIf tag.Locked AndAlso (s = &H21 OrElse s = &H30 OrElse s = &H31) Then
            Refuse(adr, ERR_EXEC)
            Return
        End If
        Select Case s
            Case &H2
                Reply(adr, s)
            Case &H20, &H21
                Dim words As Integer = d(q + 3 + d(q + 1))
                Dim data As Byte() = tag.Read(d(q), WordAddress(d, q + 1), words)
                If data Is Nothing Then
                    Refuse(adr, ERR_PARAM)
                ElseIf s = &H20 Then
                    Reply(adr, Concat({s}, data))
                Else
                    Array.Copy(d, q + 4 + d(q + 1), tag.Banks(d(q)), WordAddress(d, q + 1) * 2, words * 2)
                    Reply(adr, s)
                End If
            Case &H22
                tag.Locked = True
                Reply(adr, s)
            Case &H23
                tag.Killed = True
                Reply(adr, s)
            Case &H30
                tag.Banks(1) = d.Skip(q + 1).Take(d(q) * 2).ToArray()
                Reply(adr, s)
            Case &H31
                tag.Banks(0) = d.Skip(q).Take(8).ToArray()
                Reply(adr, s)
            Case Else
                Refuse(adr, ERR_CMD)
        End Select
    End Sub

    ''' <summary>The word address that follows its length byte (length + 1 bytes, high first).</summary>
    Private Shared Function WordAddress(d As Byte(), i As Integer) As Integer
        Dim a As Integer = 0
        For k As Integer = 0 To d(i)
            a = a * 256 + d(i + 1 + k)
        Next
        Return a
    End Function
End Class
