' Reads the files of an IC driver's license card over a Type B contactless reader and shows them
' on this form. Polling finds the card and reads two files under the MF, which unlocks PIN1 entry.
' A successful PIN1 verify reads the PIN1 files and unlocks PIN2 entry, whose verify reads the
' rest and can save the face image. Every card exchange is a hand-built ISO 7816-4 command sent
' through the shared reader object m_Asi. SelectMF, SelectDF and SelectEF make a file current
' before ReadData fetches it in chunks, and each Read_ function reselects its own DF and EF rather
' than relying on what the previous call left selected.
Imports System.Text
Imports AlnoNex.Asi
Imports System.Drawing

Public Class demoTypeB
    ''' <summary>
    ''' Reader object taken from MainForm.AsiRw when the form is built; every card command in this
    ''' class goes through it, so this form shares MainForm's reader rather than owning one.
    ''' </summary>
    Private m_Asi As AlnoNex.Asi.ASI4API
    Public Sub New()
        InitializeComponent()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        m_Asi = MainForm.AsiRw

    End Sub

    ''' <summary>
    ''' Tag, length and value of one record, the same layout Read_DF1_EF01 walks through in the card
    ''' data.
    ''' </summary>
    Public Structure FileData
        Public cTag As Byte
        Public cLen As Byte
        Public Data() As Byte
    End Structure
    ''' <summary>
    ''' Starts a new read: clears the previous card's results, polls for a card, shows its
    ''' identifier and reads the two MF files; PIN1 entry is enabled only when both reads succeed.
    ''' </summary>
    Private Sub btnTypeBPolling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTypeBPolling.Click
        Dim PUPI(12) As Byte
        Dim recvData(128) As Byte
        Dim CommandSize As Byte
        Dim i, ret As Integer
        Dim log As String
        Dim recdata(16) As Byte
        If True Then
            Dim dummy1 As Short
            Dim dummy2 As Short
            Dim dummy3 As Short
            Dim slotnumber As Byte
            slotnumber = 0
            Dim MaxSlot As Byte
            MaxSlot = 1
            Dim ll As Byte
            ll = 0
            Dim reclenbiff(16) As Byte
            Dim aidbufferbiff(16) As Byte

            ' Clearing results and disabling both PIN groups first means a failed poll leaves
            ' nothing stale on screen, and PIN entry stays locked until this card has been read.
            txtPUPI.Text = ""
            txtPUPI.Update()
            gridData.Rows.Clear()
            txtVerifyP1Result.Text = ""
            txtVerifyP2Result.Text = ""
            txtHonseki.Text = ""
            grpPIN1.Enabled = False

            grpPIN2.Enabled = False
            ' Only a zero return continues; any other value reports failure and leaves the
            ' handler.
            ret = m_Asi.Multi_Polling(4, MaxSlot, ll, recdata, dummy1, aidbufferbiff, dummy2, reclenbiff, dummy3, 65535, 0, 0, 0, False, Nothing, Nothing, Nothing, Nothing)
            If (ret = 0) Then
                DispMethodResult("TypeB Polling", "正常終了 検出カードあり")
            ElseIf ret = 0 Then
                DispMethodResult("TypeB Polling", "正常終了 検出カードなし")
                Exit Sub
            Else
                DispMethodResult("TypeB Polling", "異常終了")
                Exit Sub

            End If
        End If

        ' The first 12 bytes that polling wrote into recdata are shown as uppercase hex with no
        ' separators.
        txtPUPI.Text = " " & Byte2Hex(recdata, 12)

        log = ""
        For i = 0 To CommandSize - 1
            log = log & " " & recvData(i).ToString("X2")
            If ((i Mod 16) = 15) Then log = log & vbCrLf
        Next

        ' If either MF read fails the handler stops with a message, and grpPIN1 stays disabled.
        If (Read_MF_EF01() = False) Then
            MsgBox("データを読み取れません。" & vbCr & "ICカード運転免許証ではない可能性があります。", MsgBoxStyle.Information)
            Exit Sub
        End If
        If (Read_MF_EF02() = False) Then
            MsgBox("データを読み取れません。" & vbCr & "ICカード運転免許証ではない可能性があります。", MsgBoxStyle.Information)
            Exit Sub
        End If

        grpPIN1.Enabled = True

    End Sub
    ''' <summary>
    ''' Selects the MF and its EF 2F01, reads 17 bytes and splits them for display: bytes 2-4 as
    ''' characters, bytes 5-8 and 9-12 as hex dates, and bytes 15-16 as hex. Returns False only when
    ''' a select or the read fails.
    ''' </summary>
    Private Function Read_MF_EF01() As Boolean
        Dim ret As Integer
        Dim ProfileBuff(11) As Byte
        Dim wkbyte(2) As Byte
        Dim SendBuff(256) As Byte
        Dim out_size As UShort
        Dim loopc As Integer

        ' ReadData refuses to write at or past this size, so it must hold the buffer length before
        ' the call.
        out_size = SendBuff.Length

        If (SelectMF() = False) Then
            Return False
        End If
        If (SelectEF("2F01") = False) Then
            Return False
        End If
        If ReadData(SendBuff, out_size, 17) = False Then
            Return False
        End If

        If (ret = 0) Then

            ' Copies bytes 2 through 12 of the read data, 11 bytes, so ProfileBuff indexes 0-10
            ' match the offsets used just below.
            For loopc = 0 To 10
                ProfileBuff(loopc) = SendBuff(loopc + 2)
            Next
            txtSpecVer.Text = Byte2String(ProfileBuff, 0, 3)
            txtCreateDate.Text = Byte2HexString(ProfileBuff, 3, 4)
            txtLimitDate.Text = Byte2HexString(ProfileBuff, 7, 4)
            ' Bytes 15 and 16 are taken straight from SendBuff because they lie past the 11 bytes
            ' copied into ProfileBuff.
            For loopc = 0 To 1
                wkbyte(loopc) = SendBuff(loopc + 15)
            Next
            txtBeforeCreate.Text = Byte2HexString(wkbyte, 0, 2)
        Else
            txtSpecVer.Text = ""
            txtCreateDate.Text = ""
            txtLimitDate.Text = ""
            txtBeforeCreate.Text = ""
        End If

        Return (True)
    End Function
    ''' <summary>
    ''' Builds a string by taking each byte as a character code through Chr, reading Siz bytes from
    ''' StrPos; bytes 30h, 35h give "05". StrPos+Siz must stay within the array.
    ''' </summary>
    Private Function Byte2String(ByVal szByte() As Byte, ByVal StrPos As Integer, ByVal Siz As Integer) As String
        Dim Str01 As String
        Dim loopc As Integer

        Str01 = ""
        For loopc = 0 To Siz - 1
            Str01 = Str01 & Chr(szByte(loopc + StrPos))
        Next
        Byte2String = Str01
    End Function
    ''' <summary>
    ''' Turns Siz bytes from StrPos into uppercase two-digit hex with no separators; bytes 20h, 14h
    ''' give "2014", and Siz 0 gives an empty string.
    ''' </summary>
    Private Function Byte2HexString(ByVal szByte() As Byte, ByVal StrPos As Integer, ByVal Siz As Integer) As String
        Dim Str01 As String
        Dim loopc As Integer

        Str01 = ""
        For loopc = 0 To Siz - 1
            Str01 = Str01 & szByte(loopc + StrPos).ToString("X2")
        Next
        Byte2HexString = Str01

    End Function
    ''' <summary>
    ''' Verifies PIN1 on the card; on success reads the files PIN1 opens and enables PIN2 entry, on
    ''' failure queries the card's retry counter and shows the attempts left.
    ''' </summary>
    Private Sub btnVerifyPin1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerifyPin1.Click
        Dim SendBuff(32) As Byte
        Dim wkBuff(256) As Byte
        Dim out_size As UShort
        Dim ret As Integer
        Dim cur As Integer

        out_size = wkBuff.Length
        cur = 0
        Dim pin() As Byte
        ' The length check counts bytes after Shift_JIS (code page 932) encoding, so four ASCII
        ' digits give exactly four bytes.
        pin = System.Text.Encoding.GetEncoding(932).GetBytes(txtPIN1.Text)
        If pin.Length <> 4 Then
            MsgBox("暗唱番号は半角数字４桁です", MsgBoxStyle.OkOnly)
            Exit Sub

        End If
        ' PIN1 is verified with the MF's EF 0001 current; SelectDF(0) selects only the MF.
        If (SelectDF(0) = False OrElse SelectEF("0001") = False) Then
            Exit Sub

        End If

        ' Keeping the button disabled while the card is busy also stops a second click from being
        ' dispatched by Application.DoEvents below.
        btnVerifyPin1.Enabled = False

        cur = 0
        ' VERIFY command: leading byte 2, then CLA 00, INS 20h, P1 00, P2 80h, Lc 4 and the four
        ' PIN bytes, 10 bytes in all, which is the count passed as cur.
        SendBuff(cur) = 2 : cur = cur + 1
        SendBuff(cur) = 0 : cur = cur + 1
        SendBuff(cur) = 32 : cur = cur + 1
        SendBuff(cur) = 0 : cur = cur + 1
        SendBuff(cur) = &H80 : cur = cur + 1
        SendBuff(cur) = 4 : cur = cur + 1
        SendBuff(cur) = pin(0) : cur = cur + 1
        SendBuff(cur) = pin(1) : cur = cur + 1
        SendBuff(cur) = pin(2) : cur = cur + 1
        SendBuff(cur) = pin(3) : cur = cur + 1

        ret = m_Asi.TypeB_Command(&H1F4S, SendBuff, cur, wkBuff, 0, 0)

        DispMethodResult("TypeB Command  Verify Pin 1", "OK")

        ' Success needs a zero return and status word 90 00 at wkBuff(1) and wkBuff(2); the
        ' response data begins at index 1, so with no data the status sits there.
        If (ret <> 0 Or wkBuff(1) <> 144 Or wkBuff(2) <> 0) Then
            cur = 0
            ' The same VERIFY header without Lc or PIN asks for the retry counter without using an
            ' attempt; the low nibble of SW2 is shown as tries left, so SW 63 C2 shows 2.
            SendBuff(cur) = 2 : cur = cur + 1
            SendBuff(cur) = 0 : cur = cur + 1
            SendBuff(cur) = 32 : cur = cur + 1
            SendBuff(cur) = 0 : cur = cur + 1
            SendBuff(cur) = &H80 : cur = cur + 1
            ret = m_Asi.TypeB_Command(&H1F4S, SendBuff, cur, wkBuff, 0, 0)
            DispMethodResult("TypeB Command Verify Pin 1 GetCount", ret.ToString())

            txtVerifyP1Result.Text = "照合に失敗しました　あと" + (wkBuff(2) And &HFs).ToString() + "回連続で失敗した場合、運転免許センターまたは警察署でリセットしてください"

        Else


            txtVerifyP1Result.Text = "照合に成功しました。PIN1照合で読み取り可能なデータを読み取ります。"
            txtVerifyP1Result.Update()
            Application.DoEvents()

            ' The reads run in this order and each starts only if the previous one returned True;
            ' the first failure skips the rest silently.
            If (Read_DF1_EF01() = True) Then
                If (Read_DF1_EF03() = True) Then
                    If (Read_DF1_EF04() = True) Then
                        If (Read_DF1_EF05() = True) Then
                            If (Read_DF1_EF07() = True) Then
                                If (Read_DF3_EF01() = True) Then
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' PIN2 entry opens after any successful PIN1 verify, whatever the chained reads
            ' returned.
            grpPIN2.Enabled = True

        End If
        btnVerifyPin1.Enabled = True

    End Sub
    ''' <summary>
    ''' Same flow as PIN1 for PIN2, with the MF's EF 0002 selected; success reads the files needing
    ''' both PINs and, when chkPicture is ticked, the face image.
    ''' </summary>
    Private Sub btnVerifyPin2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerifyPin2.Click
        Dim SendBuff(10) As Byte
        Dim wkBuff(256) As Byte
        Dim out_size As UShort
        Dim ret As Integer
        Dim cur As Integer

        out_size = wkBuff.Length
        cur = 0
        Dim pin() As Byte
        pin = System.Text.Encoding.GetEncoding(932).GetBytes(txtPIN2.Text)
        If pin.Length <> 4 Then
            MsgBox("暗唱番号は半角数字４桁です", MsgBoxStyle.OkOnly)
            Exit Sub

        End If
        If (SelectMF() = False OrElse SelectEF("0002") = False) Then
            Exit Sub

        End If
        btnVerifyPin2.Enabled = False



        cur = 0
        ' The command bytes match the PIN1 VERIFY; only the EF selected beforehand differs.
        SendBuff(cur) = 2 : cur = cur + 1
        SendBuff(cur) = 0 : cur = cur + 1
        SendBuff(cur) = 32 : cur = cur + 1
        SendBuff(cur) = 0 : cur = cur + 1
        SendBuff(cur) = &H80 : cur = cur + 1
        SendBuff(cur) = 4 : cur = cur + 1
        SendBuff(cur) = pin(0) : cur = cur + 1
        SendBuff(cur) = pin(1) : cur = cur + 1
        SendBuff(cur) = pin(2) : cur = cur + 1
        SendBuff(cur) = pin(3) : cur = cur + 1
        ret = m_Asi.TypeB_Command(&H1F4S, SendBuff, cur, wkBuff, 0, 0)


        DispMethodResult("TypeB Command  Verify Pin 2", "OK")

        If (ret <> 0 Or wkBuff(1) <> 144 Or wkBuff(2) <> 0) Then
            cur = 0
            ' Retry counter query, built and read exactly as in the PIN1 handler.
            SendBuff(cur) = 2 : cur = cur + 1
            SendBuff(cur) = 0 : cur = cur + 1
            SendBuff(cur) = 32 : cur = cur + 1
            SendBuff(cur) = 0 : cur = cur + 1
            SendBuff(cur) = &H80 : cur = cur + 1
            ret = m_Asi.TypeB_Command(&H1F4S, SendBuff, cur, wkBuff, 0, 0)
            DispMethodResult("TypeB Command  Verify Pin 2 GetCount", "OK")

            txtVerifyP2Result.Text = "照合に失敗しました　あと" + (wkBuff(2) And &HFs).ToString() + "回連続で失敗した場合、運転免許センターまたは警察署でリセットしてください"
        Else


            txtVerifyP2Result.Text = "照合に成功しました。PIN1+PIN2照合で読み取り可能なデータを読み取ります。"
            txtVerifyP2Result.Update()
            Application.DoEvents()

            ' Chained reads as for PIN1; the picture read also depends on chkPicture and ends in a
            ' save dialog.
            If (Read_DF1_EF02() = True) Then
                If (Read_DF1_EF06() = True) Then
                    If chkPicture.Checked = True Then
                        If (Read_DF2_EF01() = True) Then
                        End If
                    End If
                End If
            End If

        End If
        btnVerifyPin2.Enabled = True


    End Sub

    ''' <summary>
    ''' Selects the MF with SELECT (leading 2, CLA 00, INS A4h, P1 00, P2 00, no data field).
    ''' Returns True only for a zero return with status word 90 00.
    ''' </summary>
    Private Function SelectMF() As Boolean
        Dim loopc As Integer
        Dim ret As Integer
        Dim SendBuff(8) As Byte
        Dim wkBuff(256) As Byte
        Dim out_size As UInt16
        Dim cur As Integer

        out_size = wkBuff.Length
        cur = 0
        SendBuff(cur) = 2 : cur = cur + 1
        SendBuff(cur) = 0 : cur = cur + 1
        SendBuff(cur) = &HA4 : cur = cur + 1
        SendBuff(cur) = 0 : cur = cur + 1
        SendBuff(cur) = 0 : cur = cur + 1

        ret = m_Asi.TypeB_Command(&H1F4S, SendBuff, cur, wkBuff, 0, 0)

        If (ret <> 0 Or wkBuff(1) <> &H90 Or wkBuff(2) <> 0) Then
            DispMethodResult("TypeB Command  Select File MF", "NG")
            Return (False)
        Else
            DispMethodResult("TypeB Command  Select File MF", "OK")
            Return (True)
        End If

    End Function
    ''' <summary>
    ''' Selects the MF, then for DF_Number 1 to 3 selects that DF by name. DF_Number 0 stops after
    ''' the MF and returns True; any other number returns False after the MF select.
    ''' </summary>
    Private Function SelectDF(ByVal DF_Number As Integer) As Boolean
        Dim loopc As Integer
        Dim ret As Boolean
        Dim DFNumer As Boolean
        Dim ProFileBuff(16) As Byte
        Dim SendBuff(32) As Byte
        Dim wkBuff(256) As Byte
        Dim out_size As UInt16
        Dim cur As Integer

        ret = False
        out_size = wkBuff.Length
        If (SelectMF() = False) Then Return False

        If DF_Number = 0 Then
            Return True
        End If
        ' The DF name is 16 bytes: A0h, two zeros, 02h, then a pair of bytes that differs per DF,
        ' the rest zero.
        For loopc = 0 To 15
            ProFileBuff(loopc) = 0
        Next

        Select Case (DF_Number)
            Case 1
                ProFileBuff(0) = &HA0
                ProFileBuff(3) = 2
                ProFileBuff(4) = &H31
                ProFileBuff(5) = &H1
            Case 2
                ProFileBuff(0) = &HA0S
                ProFileBuff(3) = 2
                ProFileBuff(4) = &H31
                ProFileBuff(5) = &H2
            Case 3
                ProFileBuff(0) = &HA0S
                ProFileBuff(3) = 2
                ProFileBuff(4) = Asc("H")
                ProFileBuff(5) = 3
            Case Else
                Return (ret)
        End Select

        ' SELECT by DF name: INS A4h (164), P1 04, P2 0Ch asking for no response data, Lc 16, then
        ' the name; 22 bytes sent.
        cur = 0
        SendBuff(cur) = 2 : cur = cur + 1
        SendBuff(cur) = 0 : cur = cur + 1
        SendBuff(cur) = 164 : cur = cur + 1
        SendBuff(cur) = 4 : cur = cur + 1
        SendBuff(cur) = 12 : cur = cur + 1
        SendBuff(cur) = 16 : cur = cur + 1
        For loopc = 0 To 15
            SendBuff(cur) = ProFileBuff(loopc) : cur = cur + 1
        Next

        If (m_Asi.TypeB_Command(&H1F4S, SendBuff, cur, wkBuff, 0, 0) = 0 And wkBuff(1) = &H90 And wkBuff(2) = &H0) Then
            DispMethodResult("TypeB Command  Select File DF" & DF_Number.ToString(), "OK")
            ret = True
        Else

            ' On failure the two status bytes are appended as four hex digits in brackets.
            DispMethodResult("TypeB Command  Select File DF" & DF_Number.ToString(), "NG  " & "[" & Byte2HexString(wkBuff, 1, 2) & "]")
            ret = False
        End If
        Return (ret)
    End Function
    ''' <summary>
    ''' Decodes size bytes of JIS X 0208 codes at pos by prefixing the ISO-2022-JP escape ESC $ B
    ''' (27, 36, 66), which puts the decoder into JIS X 0208, then converting to UTF-16. The array
    ''' holds size+3 bytes, the escape plus the data: size 4 gives 7 bytes. Any exception, such as
    ''' pos+size running past FileData, yields an empty string.
    ''' </summary>
    Private Function Jis2Uni(ByVal FileData As Byte(), ByVal pos As Integer, ByVal size As Integer) As String
        Dim jisdata(size + 2) As Byte
        Dim ret_jisdata() As Byte
        Dim ret As String

        ret = ""
        Try
            Dim uni As System.Text.Encoding = System.Text.Encoding.Unicode
            Dim iso As System.Text.Encoding = System.Text.Encoding.GetEncoding("iso-2022-jp")

            jisdata(0) = 27
            jisdata(1) = 36
            jisdata(2) = 66

            For i As Integer = 0 To size - 1
                jisdata(i + 3) = FileData(i + pos)
            Next

            ret_jisdata = System.Text.Encoding.Convert(iso, uni, jisdata)
            ret = uni.GetString(ret_jisdata)


        Catch ex As Exception

        End Try
        Return (ret)
    End Function
    ''' <summary>
    ''' Selects an EF under the current DF from a four-hex-digit ID such as "0001", split into two
    ''' bytes. Any other length shows a message and returns False without touching the card.
    ''' </summary>
    Private Function SelectEF(ByVal strEFID As String) As Boolean
        Dim ret As Integer
        Dim SendBuff(8) As Byte
        Dim wkBuff(256) As Byte
        Dim out_size As UInt16
        Dim cur As Integer
        Dim EFID(2) As Byte

        out_size = wkBuff.Length
        cur = 0
        If strEFID.Length <> 4 Then
            MsgBox("引数エラー")
            Return (False)
        Else

            EFID(0) = Convert.ToByte(Mid(strEFID, 1, 2), 16)
            EFID(1) = Convert.ToByte(Mid(strEFID, 3, 2), 16)

            cur = 0
            ' SELECT by file ID: INS A4h, P1 02, P2 0Ch for no response data, Lc 2 and the two ID
            ' bytes; 8 bytes sent, filling SendBuff indexes 0-7.
            SendBuff(cur) = 2 : cur = cur + 1
            SendBuff(cur) = 0 : cur = cur + 1
            SendBuff(cur) = 164 : cur = cur + 1
            SendBuff(cur) = 2 : cur = cur + 1
            SendBuff(cur) = 12 : cur = cur + 1

            SendBuff(cur) = 2 : cur = cur + 1
            SendBuff(cur) = EFID(0) : cur = cur + 1
            SendBuff(cur) = EFID(1) : cur = cur + 1

            ret = m_Asi.TypeB_Command(&H1F4S, SendBuff, cur, wkBuff, 0, 0)

            If (ret = 0 And wkBuff(1) = 144 And wkBuff(2) = 0) Then
                DispMethodResult("TypeB Command  Select File EF :" & strEFID, "OK")
                Return (True)
            Else
                DispMethodResult("TypeB Command  Select File EF :" & strEFID, "NG  " & "[" & Byte2HexString(wkBuff, 1, 2) & "]")
                Return (False)
            End If
        End If
    End Function
    ''' <summary>
    ''' Reads ReadSize bytes of the current EF into szBuff with READ BINARY, at most 240 per
    ''' command. BuffSize is the writable limit on entry and the total read on return; ReadSize 880
    ''' goes as 240, 240, 240 and 160 at offsets 0, 240, 480 and 720. ReadSize 0 or less sends
    ''' nothing and returns True with BuffSize 0.
    ''' </summary>
    Private Function ReadData(ByVal szBuff As Byte(), ByRef BuffSize As UShort, ByVal ReadSize As Integer) As Boolean
        Dim ret As Integer
        Dim RetSW1 As Byte, RetSW2 As Byte
        Dim SendBuf(8) As Byte
        Dim RecvBuf(262) As Byte
        Dim cur As Integer
        Dim wkbuffer(11) As Byte
        Dim wkbyte(2) As Byte

        Dim readed As UShort
        Dim readsize2 As UShort

        readed = 0
        While ReadSize > 0

            If (ReadSize > 240) Then
                readsize2 = 240
            Else
                readsize2 = ReadSize
            End If
            cur = 0
            SendBuf(cur) = 2 : cur = cur + 1
            SendBuf(cur) = 0 : cur = cur + 1
            SendBuf(cur) = 176 : cur = cur + 1

            ' P1 and P2 carry the offset's high and low byte; offset 720 is sent as 02h, D0h.
            SendBuf(cur) = ((readed And &HFF00S) >> 8) : cur = cur + 1
            SendBuf(cur) = (readed And &HFFS) : cur = cur + 1
            ' readsize2 is at most 240, so the one-byte Le form is the one sent.
            If (readsize2 < 256) Then
                SendBuf(cur) = (readsize2) : cur = cur + 1
            Else
                SendBuf(cur) = (0) : cur = cur + 1
                SendBuf(cur) = ((readsize2 And &HFF00S) >> 8) : cur = cur + 1
                SendBuf(cur) = (readsize2 And &HFFS) : cur = cur + 1
            End If
            Dim out_size As UShort
            out_size = RecvBuf.Length
            ret = m_Asi.TypeB_Command(&H1F4S, SendBuf, cur, RecvBuf, 0, 0)
            ' Data starts at RecvBuf(1), so the status word follows it at readsize2+1 and
            ' readsize2+2; for a 240-byte chunk that is indexes 241 and 242.
            RetSW1 = RecvBuf(readsize2 + 1)
            RetSW2 = RecvBuf(readsize2 + 2)

            If (ret = 0 And RetSW1 = 144 And RetSW2 = 0) Then
                For cur = 0 To readsize2 - 1
                    ' The limit is checked per byte, so an overflowing chunk has already copied
                    ' its earlier bytes when False is returned.
                    If (cur + readed) >= BuffSize Then
                        MsgBox("Buffer Over")
                        Return (False)
                    End If
                    szBuff(cur + readed) = RecvBuf(cur + 1)
                Next
                ReadSize = ReadSize - readsize2
                readed = readed + readsize2
            Else
                DispMethodResult("TypeB Command  Read Binary", "NG  " & "[" & Byte2HexString(szBuff, 1, 3) & "]")
                Return (False)
            End If

        End While
        BuffSize = readed
        DispMethodResult("TypeB Command  Read Binary", "OK")
        Return (True)
    End Function

    ''' <summary>
    ''' Reads 880 bytes of DF1's EF 0001 and lists them as tag-length-value items in gridData: tag
    ''' hex, length, field name, decoded value and raw hex. wk walks the buffer: one tag byte, one
    ''' length byte, then chLen value bytes.
    ''' </summary>
    Private Function Read_DF1_EF01() As Boolean
        Dim readed As String
        Dim ret As Integer
        Dim ReadBuffer(1024) As Byte
        Dim buffersize As UInt16
        Dim wk As Integer
        Dim temp As Integer
        Dim gridrow As Integer
        Dim dataname As String
        Dim i As Integer

        buffersize = ReadBuffer.Length

        With gridData
            wk = 0


            If (SelectDF(1) = False) Then
                Return (False)
            End If
            If (SelectEF("0001") = False) Then
                Return (False)
            End If
            If (ReadData(ReadBuffer, buffersize, 880) = False) Then
                Return (False)

            End If

            .Rows.Clear()
            ' Exactly 34 items are parsed. EditItemData decodes the value at wk without moving it;
            ' the hex loop below is what advances wk to the next tag.
            For gridrow = 1 To 34

                Dim chTag As Byte
                Dim chLen As Integer

                .Rows.Add()
                chTag = ReadBuffer(wk)
                wk = wk + 1
                .Rows(gridrow - 1).Cells(0).Value = chTag.ToString("X2")
                chLen = CType(ReadBuffer(wk), Integer)
                wk = wk + 1
                .Rows(gridrow - 1).Cells(1).Value = chLen.ToString()
                dataname = ""


                readed = EditItemData(chTag, dataname, ReadBuffer, wk, chLen)
                .Rows(gridrow - 1).Cells(2).Value = dataname
                .Rows(gridrow - 1).Cells(3).Value = readed
                readed = ""
                For i = 1 To chLen
                    readed = readed & ReadBuffer(wk).ToString("X2") & " "
                    wk = wk + 1
                Next
                .Rows(gridrow - 1).Cells(4).Value = readed
            Next
        End With

        Return (True)
    End Function
    ''' <summary>
    ''' Reads 82 bytes of DF1's EF 0002; byte 1 gives the text length and the JIS codes start at
    ''' byte 2, so byte 1 = 20 decodes bytes 2-21.
    ''' </summary>
    Private Function Read_DF1_EF02() As Boolean
        Dim ReadBuffer(256) As Byte
        Dim buffersize As UInt16
        Dim HonsekiSize As Integer
        buffersize = ReadBuffer.Length
        txtHonseki.Text = ""
        If (SelectDF(1) = False) Then
            Return (False)
        End If
        If (SelectEF("0002") = False) Then
            Return (False)
        End If
        If (ReadData(ReadBuffer, buffersize, 82) = False) Then
            Return (False)
        End If
        HonsekiSize = ReadBuffer(1)
        txtHonseki.Text = Jis2Uni(ReadBuffer, 2, HonsekiSize)
        Return (True)
    End Function

    ''' <summary>
    ''' Reads the 3 bytes of the MF's EF 000A and shows them as six hex digits; SelectDF(0) selects
    ''' the MF alone.
    ''' </summary>
    Private Function Read_MF_EF02() As Boolean
        Dim ReadBuffer(32) As Byte
        Dim buffersize As UInt16
        Dim loopc As Integer
        Dim ans_ok As Boolean

        buffersize = ReadBuffer.Length
        txtEF02.Text = ""
        If (SelectDF(0) = False) Then
            Return (False)
        End If
        If (SelectEF("000A") = False) Then
            Return (False)
        End If
        If (ReadData(ReadBuffer, buffersize, 3) = False) Then
            Return (False)

        End If

        txtEF02.Text = Byte2HexString(ReadBuffer, 0, 3)
        Return (True)
    End Function
    ''' <summary>
    ''' Reads 256 bytes of DF1's EF 0006 into a local buffer; in the PIN2 chain its result only
    ''' decides whether the picture read runs.
    ''' </summary>
    Private Function Read_DF1_EF06() As Boolean
        Dim ReadBuffer(256) As Byte
        Dim buffersize As UInt16

        buffersize = ReadBuffer.Length
        If (SelectDF(1) = False) Then
            Return (False)
        End If
        If (SelectEF("0006") = False) Then
            Return (False)
        End If
        If (ReadData(ReadBuffer, buffersize, 256) = False) Then
            Return (False)
        End If
        Return (True)
    End Function
    ''' <summary>
    ''' Reads 2005 bytes of DF2's EF 0001, enough for the 5 header bytes plus the 2000-byte maximum
    ''' SavePicture accepts.
    ''' </summary>
    Private Function Read_DF2_EF01() As Boolean
        Dim ReadBuffer(2048) As Byte
        Dim buffersize As UInt16

        buffersize = ReadBuffer.Length
        If (SelectDF(2) = False) Then
            Return (False)
        End If
        If (SelectEF("0001") = False) Then
            Return (False)
        End If
        If (ReadData(ReadBuffer, buffersize, 2005) = False) Then
            Return (False)
        End If
        SavePicture(ReadBuffer)

        Return (True)
    End Function
    ''' <summary>
    ''' DF1 EF 0003, 640 bytes into a 769-byte buffer; in the PIN1 chain only its success matters.
    ''' </summary>
    Private Function Read_DF1_EF03() As Boolean
        Dim ReadBuffer(768) As Byte
        Dim buffersize As UInt16
        buffersize = ReadBuffer.Length

        If (SelectDF(1) = False) Then
            Return (False)
        End If
        If (SelectEF("0003") = False) Then
            Return (False)
        End If
        If (ReadData(ReadBuffer, buffersize, 640) = False) Then
            Return (False)
        End If
        Return (True)
    End Function
    ''' <summary>
    ''' DF1 EF 0004, 640 bytes, read and checked the same way as EF 0003.
    ''' </summary>
    Private Function Read_DF1_EF04() As Boolean
        Dim ReadBuffer(768) As Byte
        Dim buffersize As UInt16
        buffersize = ReadBuffer.Length

        If (SelectDF(1) = False) Then
            Return (False)
        End If
        If (SelectEF("0004") = False) Then
            Return (False)
        End If
        If (ReadData(ReadBuffer, buffersize, 640) = False) Then
            Return (False)
        End If
        Return (True)
    End Function
    ''' <summary>
    ''' DF1 EF 0005, 663 bytes, still within the 769-byte buffer.
    ''' </summary>
    Private Function Read_DF1_EF05() As Boolean
        Dim ReadBuffer(768) As Byte
        Dim buffersize As UInt16
        buffersize = ReadBuffer.Length

        If (SelectDF(1) = False) Then
            Return (False)
        End If
        If (SelectEF("0005") = False) Then
            Return (False)
        End If
        If (ReadData(ReadBuffer, buffersize, 663) = False) Then
            Return (False)
        End If
        Return (True)
    End Function
    ''' <summary>
    ''' DF1 EF 0007, 578 bytes, the last DF1 read of the PIN1 chain.
    ''' </summary>
    Private Function Read_DF1_EF07() As Boolean
        Dim ReadBuffer(768) As Byte
        Dim buffersize As UInt16
        buffersize = ReadBuffer.Length

        If (SelectDF(1) = False) Then
            Return (False)
        End If
        If (SelectEF("0007") = False) Then
            Return (False)
        End If
        If (ReadData(ReadBuffer, buffersize, 578) = False) Then
            Return (False)
        End If
        Return (True)
    End Function
    ''' <summary>
    ''' DF3 EF 0001, 512 bytes into a 513-byte buffer, ending the PIN1 chain.
    ''' </summary>
    Private Function Read_DF3_EF01() As Boolean
        Dim ReadBuffer(512) As Byte
        Dim buffersize As UInt16
        buffersize = ReadBuffer.Length

        If (SelectDF(3) = False) Then
            Return (False)
        End If
        If (SelectEF("0001") = False) Then
            Return (False)
        End If
        If (ReadData(ReadBuffer, buffersize, 512) = False) Then
            Return (False)
        End If
        Return (True)
    End Function
    ''' <summary>
    ''' Maps a tag to its Japanese field label, returned through Name, and decodes Size bytes at
    ''' Pos. Text fields go through Jis2Uni, dates through EditDate, numbers as characters through
    ''' Byte2String, and tag 11h as hex. Tags outside 11h-32h leave both name and value empty.
    ''' </summary>
    Private Function EditItemData(ByVal Tag As Byte, ByRef Name As String, ByVal FileData() As Byte, ByVal Pos As Integer, ByVal Size As Integer) As String
        Dim wkName As String
        Dim wkVal As String

        wkName = ""
        wkVal = ""
        Select Case Tag
            Case &H11
                wkName = "JIS X 0208 制定年番号"
                wkVal = Byte2HexString(FileData, Pos, Size)
            Case &H12
                wkName = "氏名"
                wkVal = Jis2Uni(FileData, Pos, Size)
            Case &H13
                wkName = "呼び名（カナ）"
                wkVal = Jis2Uni(FileData, Pos, Size)
            Case &H14
                wkName = "通称名"
                wkVal = Jis2Uni(FileData, Pos, Size)
            Case &H15
                wkName = "統一氏名（カナ）"
                wkVal = Jis2Uni(FileData, Pos, Size)
            Case &H16
                ' EditDate reads the era byte and, for a known era, the six digits after it,
                ' ignoring Size.
                wkName = "生年月日"
                wkVal = EditDate(FileData, Pos)
            Case &H17
                wkName = "住所"
                wkVal = Jis2Uni(FileData, Pos, Size)
            Case &H18
                wkName = "交付月日"
                wkVal = EditDate(FileData, Pos)
            Case &H19
                wkName = "照会番号"
                wkVal = Byte2String(FileData, Pos, Size)
            Case &H1A
                wkName = "免許証の色区分"
                wkVal = Jis2Uni(FileData, Pos, Size)
            Case &H1B
                wkName = "有効期間の末日"
                wkVal = EditDate(FileData, Pos)
            Case &H1C
                wkName = "免許の条件１"
                wkVal = Jis2Uni(FileData, Pos, Size)
            Case &H1D
                wkName = "免許の条件２"
                wkVal = Jis2Uni(FileData, Pos, Size)
            Case &H1E
                wkName = "免許の条件３"
                wkVal = Jis2Uni(FileData, Pos, Size)
            Case &H1FS
                wkName = "免許の条件４"
                wkVal = Jis2Uni(FileData, Pos, Size)

            Case &H20S
                wkName = "公安委員会名"
                wkVal = Jis2Uni(FileData, Pos, Size)

            Case &H21S
                wkName = "免許証の番号"
                wkVal = Byte2String(FileData, Pos, Size)

            Case &H22S
                wkName = "免許の年月日(二・小・原)"
                wkVal = EditDate(FileData, Pos)

            Case &H23S
                wkName = "免許の年月日(他)"
                wkVal = EditDate(FileData, Pos)

            Case &H24S
                wkName = "免許の年月日(二種)"
                wkVal = EditDate(FileData, Pos)

            Case &H25S
                wkName = "免許の年月日(大型)"
                wkVal = EditDate(FileData, Pos)

            Case &H26S
                wkName = "免許の年月日(普通)"
                wkVal = EditDate(FileData, Pos)

            Case &H27S
                wkName = "免許の年月日(大特)"
                wkVal = EditDate(FileData, Pos)

            Case &H28S
                wkName = "免許の年月日(大自二)"
                wkVal = EditDate(FileData, Pos)

            Case &H29S
                wkName = "免許の年月日(普自二)"
                wkVal = EditDate(FileData, Pos)

            Case &H2AS
                wkName = "免許の年月日(小特)"
                wkVal = EditDate(FileData, Pos)

            Case &H2BS
                wkName = "免許の年月日(原付)"
                wkVal = EditDate(FileData, Pos)

            Case &H2CS
                wkName = "免許の年月日(け引)"
                wkVal = EditDate(FileData, Pos)

            Case &H2DS
                wkName = "免許の年月日(大二)"
                wkVal = EditDate(FileData, Pos)

            Case &H2ES
                wkName = "免許の年月日(普二)"
                wkVal = EditDate(FileData, Pos)

            Case &H2FS
                wkName = "免許の年月日(大特二)"
                wkVal = EditDate(FileData, Pos)

            Case &H30S
                wkName = "免許の年月日(け引二)"
                wkVal = EditDate(FileData, Pos)

            Case &H31S
                wkVal = EditDate(FileData, Pos)
                wkName = "免許の年月日(中型)"

            Case &H32S
                wkVal = EditDate(FileData, Pos)
                wkName = "免許の年月日(中二)"

            Case Else
        End Select
        Name = wkName
        Return (wkVal)
    End Function
    ''' <summary>
    ''' Formats a date stored as an era character 31h-34h selecting 明治, 大正, 昭和 or 平成, then
    ''' two-character year, month and day. Bytes "3630512" give 昭和63年05月12日; any other first byte
    ''' gives "******".
    ''' </summary>
    Private Function EditDate(ByVal FileData() As Byte, ByVal pos As Integer) As String
        Dim dateStr As String
        Dim yearStr As String
        Dim monthStr As String
        Dim dayStr As String

        dateStr = ""
        Select Case (FileData(pos))
            Case &H31S
                dateStr = "明治"
            Case &H32S
                dateStr = "大正"
            Case &H33S
                dateStr = "昭和"
            Case &H34S
                dateStr = "平成"
            Case Else
                Return ("******")
        End Select
        yearStr = Byte2String(FileData, pos + 1, 2)
        monthStr = Byte2String(FileData, pos + 3, 2)
        dayStr = Byte2String(FileData, pos + 5, 2)

        dateStr = dateStr & yearStr & "年"
        dateStr = dateStr & monthStr & "月"
        dateStr = dateStr & dayStr & "日"

        Return (dateStr)
    End Function
    ''' <summary>
    ''' Asks for a file name and writes the image to it; the length is the big-endian value in bytes
    ''' 3-4 and the data starts at byte 5. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub SavePicture(ByVal FileData() As Byte)
        Dim FilePath As String
        Dim fsw As IO.Stream = Nothing
        Dim bw As IO.BinaryWriter = Nothing


        Try
            Dim Select_size As Integer
            Dim loopc As Integer
            Dim data As Byte

            FilePath = ""

            SaveFileDialog.FileName = ""
            SaveFileDialog.Title = "顔写真データを保存します。保存しない場合はキャンセルして下さい。"

            SaveFileDialog.Filter = "JPEG2000形式ファイル (*.j2k)|*.j2k|すべてのファイル|*.*"
            SaveFileDialog.OverwritePrompt = True
            If (SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                FilePath = SaveFileDialog.FileName
            End If
            If (FilePath = "") Then Exit Sub

            ' Bytes 07h, D0h give 7*256+208 = 2000, so indexes 5-2004 are written; anything over
            ' 2000 shows a message and writes nothing.
            Select_size = (FileData(3) * 256 + FileData(4))

            If (Select_size > 2000) Then
                MsgBox("Size Error")
                Exit Sub
            End If
            ' FileMode.Create truncates an existing file; OverwritePrompt has already asked the
            ' user first.
            fsw = IO.File.Open(FilePath, IO.FileMode.Create, IO.FileAccess.Write)
            bw = New IO.BinaryWriter(fsw)

            For loopc = 0 To Select_size - 1
                data = FileData(loopc + 5)
                bw.Write(data)
            Next

        Catch ex As Exception
        Finally
            ' Errors while opening or writing are dropped; whichever of writer and stream were
            ' opened are closed here.
            If (bw Is Nothing) Then
            Else
                bw.Close()
            End If
            If (fsw Is Nothing) Then
            Else
                fsw.Close()
            End If
        End Try
        Exit Sub

    End Sub

    Private Sub frmTypeBDEMO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Shows the latest step with an HH:mm:ss timestamp; each call replaces the text, so only the
    ''' last command's outcome stays visible.
    ''' </summary>
    Public Sub DispMethodResult(ByVal MethdName As String, ByVal Message As String)
        lblStatusMessage.Text = Format(Now(), "HH:mm:ss") + " " + MethdName + " : " + Message
    End Sub

    ''' <summary>
    ''' Ticking chkSecure1 shows PIN1 in clear text; unticking masks it again.
    ''' </summary>
    Private Sub chkSecure1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecure1.CheckedChanged
        If (chkSecure1.Checked = True) Then
            txtPIN1.UseSystemPasswordChar = False
        Else
            txtPIN1.UseSystemPasswordChar = True
        End If

    End Sub

    ''' <summary>
    ''' Same toggle for PIN2 through chkSecure2.
    ''' </summary>
    Private Sub chkSecure2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecure2.CheckedChanged
        If (chkSecure2.Checked = True) Then
            txtPIN2.UseSystemPasswordChar = False
        Else
            txtPIN2.UseSystemPasswordChar = True
        End If

    End Sub
    ''' <summary>
    ''' Hex for the first nLength bytes of arrData from index 0; nLength 12 gives 24 characters.
    ''' </summary>
    Public Function Byte2Hex(ByVal arrData() As Byte, ByVal nLength As Integer) As String
        Dim nByte As Integer
        Dim strHexString As String
        strHexString = ""
        For nByte = 1 To nLength
            strHexString = strHexString + arrData(nByte - 1).ToString("X2")
        Next
        Byte2Hex = strHexString
    End Function
End Class
