' Dialog that finds units on the network by sending one UDP search request and listing each reply
' in a grid; it hands the chosen row's IP back through IPAddress with DialogResult OK. Load
' creates the socket wrapper and calls SearchUnitUDP, which binds, sends and starts a receive
' loop. In that loop a BackgroundWorker waits for one packet, the completion handler moves to the
' UI thread, RecvSearch parses any reply, and AsyncRunCommand either starts the worker again or
' closes the socket. Several fields are shared between the worker and the UI thread, and m_Udp
' becoming Nothing is the signal that the loop has ended.
Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Net
Public Class frmUnitSearch

    ''' <summary>
    ''' Entries with this MAC are skipped by SearchUnitXPort.
    ''' </summary>
    Private Const INVALID_MAC_ADDRESS As String = "00:00:00:00:00:00"

    ''' <summary>
    ''' Nothing means the receive loop has stopped or never started; FormClosed waits for this.
    ''' </summary>
    Private m_Udp As clsUdp

    Private m_strIPAddress As String

    ''' <summary>
    ''' Set on close; AsyncRunCommand sees it before the next receive and shuts the socket.
    ''' </summary>
    Private m_End As Boolean = False
    Private m_EnabledProcess As Boolean = False
    ''' <summary>
    ''' Consecutive empty receives; reset by every packet, and reaching five ends the search.
    ''' </summary>
    Private m_TimeoutCount As Integer = 0
    Private m_SearchCount As Integer
    ''' <summary>
    ''' Outcome of the last worker run: 0 empty receive, 1 packet received, -1 exception.
    ''' </summary>
    Private m_bwResult As Integer

    ''' <summary>
    ''' Written by the worker and read by RecvSearch on the UI thread only after the worker has
    ''' completed, so the two never touch them at the same time.
    ''' </summary>
    Private m_RecvPacket() As Byte
    Private m_remoteEP As System.Net.IPEndPoint = Nothing

    Public ReadOnly Property IPAddress() As String
        Get
            Return m_strIPAddress
        End Get
    End Property

    ''' <summary>
    ''' Constants whose values match the grid column names used as literals below.
    ''' </summary>
    Private Class Column_Name
        Public Const Product As String = "Product"
        Public Const SerialNo As String = "SerialNo"
        Public Const MAC As String = "Mac"
        Public Const IP As String = "Ip"
        Public Const Version As String = "Version"
    End Class

    Public Delegate Sub SimpleDelegate()
    Private Sub frmUnitSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            gridUnitList.Rows.Clear()

            m_Udp = New clsUdp

            ' UDPサーチ開始
            SearchUnitUDP()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmUnitSearch_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        m_End = True
        ' DoEvents keeps messages flowing so a pending completion can reach AsyncRunCommand, see
        ' m_End and release the socket. If binding failed, m_Udp is already Nothing and this
        ' returns at once.
        While Not m_Udp Is Nothing
            Application.DoEvents()
        End While
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Try
            If gridUnitList.SelectedRows.Count > 0 Then
                ' The selection is returned as the Ip cell's text; setting DialogResult closes the
                ' modal dialog. With no selected row, nothing happens.
                m_strIPAddress = gridUnitList.SelectedRows(0).Cells("Ip").Value.ToString
                Me.DialogResult = DialogResult.OK
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub gridUnitList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridUnitList.CellDoubleClick
        Try
            If gridUnitList.SelectedRows.Count > 0 Then
                m_strIPAddress = gridUnitList.SelectedRows(0).Cells("Ip").Value.ToString
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SearchUnitUDP()
        Dim sIPAddress As String

        ' UDP初期処理 (the search address is a setting of ALDAFEN.ini)
        sIPAddress = READ_INI_FILE("UNIT_SEARCH", "ADDRESS", "255.255.255.255")
        Try
            ' On a bind failure, m_Udp is cleared so the close handler does not wait for a loop
            ' that never ran.
            If Not m_Udp.Bind(50001) Then
                m_Udp = Nothing
                Exit Sub
            End If

            ' UDP送信
            If Not m_Udp.SendData(1, 1, 1, _
                                  0, _
                                  Nothing, _
                                  sIPAddress, _
                                  &H4154) Then
                m_Udp.Close()
                m_Udp = Nothing
                Exit Sub
            End If

            ' The counters are reset before the first receive, so an earlier search leaves nothing
            ' behind.
            m_EnabledProcess = True
            m_TimeoutCount = 0
            m_SearchCount = 0
            AsyncRunCommand()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub AsyncRunCommand()
        Try
            ' Closing takes priority: once m_End is set, the socket is closed, whatever the
            ' timeout count.
            If m_End Then
                m_EnabledProcess = False
            End If

            ' With a count of five, the search ends after five receives in a row return nothing.
            If m_TimeoutCount >= 5 AndAlso m_End = False Then
                m_EnabledProcess = False
            End If

            If m_EnabledProcess Then
                bwUDP.RunWorkerAsync()
            Else
                ' Closing and clearing m_Udp is the only way out of the loop, and it is what
                ' FormClosed waits for.
                m_Udp.Close()
                m_Udp = Nothing
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub bwUDP_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwUDP.DoWork

        Try
            ' Cleared first so a timeout or exception cannot leave a previous packet and sender to
            ' be parsed again.
            m_bwResult = 0
            m_RecvPacket = Nothing
            m_remoteEP = Nothing
            ' A false return counts as a timeout and leaves m_bwResult at 0.
            If Not m_Udp.RecvPacket(m_remoteEP, m_RecvPacket, 50) Then
                m_TimeoutCount += 1      ' タイムアウト  
                Exit Sub
            End If

            m_TimeoutCount = 0
            m_bwResult = 1      ' 受信可

        Catch ex As Exception

            ' An exception does not raise the timeout count, so failing receives alone never end
            ' the search; only timeouts or closing do.
            m_bwResult = -1            ' エラー 

        End Try
    End Sub

    Private Sub bwUDP_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwUDP.RunWorkerCompleted
        ' Invoke runs the follow-up synchronously on the form's thread, where the grid and the
        ' next RunWorkerAsync can be used.
        Me.Invoke(New SimpleDelegate(AddressOf UpdateOnCompleted))
    End Sub

    Private Sub UpdateOnCompleted()
        Try
            ' Only a received packet is parsed; empty and failed rounds just go on to
            ' AsyncRunCommand.
            If m_bwResult = 1 Then
                RecvSearch()
                m_SearchCount += 1
            End If

            AsyncRunCommand()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub RecvSearch()
        Try
            Dim sz_Mac() As Byte = New Byte(5) {}
            Dim sz_Serial() As Byte = New Byte(5) {}
            Dim sz_FirmVer() As Byte = New Byte(3) {}
            Dim i As Integer
            Dim nLine As Integer = -1
            Dim sMac As String = ""
            Dim sSerial As String = ""
            Dim sVersion As String = "---"
            Dim nPacketLength As Integer ' パケット長

            With gridUnitList
                .SuspendLayout()

                ' パケット解析
                If Not m_remoteEP Is Nothing Then
                    ' The length reported for the packet decides which fields are read: 12 or more
                    ' gives the MAC address and serial number, 16 or more adds the version.
                    nPacketLength = m_Udp.AnalizePacket(m_RecvPacket)
                    If nPacketLength >= 12 Then
                        ' MACアドレス
                        Buffer.BlockCopy(m_RecvPacket, 7, sz_Mac, 0, 6)
                        For i = 0 To 5
                            If sMac <> "" Then sMac += ":"
                            ' Each byte becomes two upper-case hex digits joined by colons; bytes
                            ' 0x0A and 0x1B give "0A:1B".
                            sMac += sz_Mac(i).ToString("X2")
                        Next

                        ' シリアルNo取得
                        Buffer.BlockCopy(m_RecvPacket, 13, sz_Serial, 0, 6)
                        For i = 0 To 5
                            ' Each byte becomes one character, giving a six-character serial
                            ' number.
                            sSerial += Chr(sz_Serial(i))
                        Next

                        If nPacketLength >= 16 Then
                            ' バージョン取得
                            Buffer.BlockCopy(m_RecvPacket, 19, sz_FirmVer, 0, 4)
                            ' Two-digit major, two-digit minor and a three-digit 16-bit build
                            ' number: bytes 1, 2, 0x2C, 0x01 give "01.02.300".
                            sVersion = sz_FirmVer(0).ToString("00") + "."
                            sVersion = sVersion + sz_FirmVer(1).ToString("00") + "."
                            sVersion = sVersion + Byte2UShort(sz_FirmVer, 2).ToString("000")
                        End If

                        ' 重複するシリアルNoを排除して一覧に追加
                        With gridUnitList
                            ' Rows are matched by serial number, so a unit that answers twice
                            ' keeps one row, updated with its latest MAC address, version and IP.
                            For i = 0 To .Rows.Count - 1
                                If .Rows(i).Cells("SerialNo").Value.ToString = sSerial Then
                                    nLine = i
                                    Exit For
                                End If
                            Next

                            If nLine = -1 Then
                                nLine = .Rows.Add()
                            End If
                            .Rows(nLine).Cells("Product").Value = "IOL2100"
                            .Rows(nLine).Cells("SerialNo").Value = sSerial
                            .Rows(nLine).Cells("Mac").Value = sMac
                            .Rows(nLine).Cells("Version").Value = sVersion
                            .Rows(nLine).Cells("Ip").Value = m_remoteEP.Address.ToString
                        End With

                    End If
                End If
                .ResumeLayout()
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads a little-endian 16-bit value: the low byte at a_offset and the high byte after it, so
    ''' {0x2C, 0x01} gives 1*256+44 = 300.
    ''' </summary>
    Private Function Byte2UShort(a_szByte() As Byte, ByVal a_offset As Integer) As UShort
        Dim nValue As Integer

        nValue = a_szByte(a_offset + 1) * 256 + a_szByte(a_offset)
        Return CType(nValue, UShort)

    End Function

    ''' <summary>
    ''' Alternative listing built from clsXPort results; the three arrays are indexed up to the
    ''' returned count and must hold at least that many entries.
    ''' </summary>
    Private Sub SearchUnitXPort()
        Dim i As Integer
        Dim nCount As Integer
        Dim nLine As Integer

        Dim szIPAddress() As String = Nothing
        Dim szMacAddress() As String = Nothing
        Dim szVersion() As String = Nothing

        Try
            ' The wait cursor is reset in Finally, which also runs on the early exit when no
            ' entries are found.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim XPort As New clsXPort


            nCount = XPort.SearchXPort(szIPAddress, szMacAddress, szVersion)
            If nCount = 0 Then Exit Sub

            For i = 0 To nCount - 1
                If szMacAddress(i) <> INVALID_MAC_ADDRESS Then
                    nLine = gridUnitList.Rows.Add()
                    With gridUnitList.Rows(nLine)
                        .Cells("Product").Value = "ASINET"
                        .Cells("SerialNo").Value = "---"
                        .Cells("Ip").Value = szIPAddress(i)
                        .Cells("Mac").Value = szMacAddress(i)
                        .Cells("Version").Value = szVersion(i)
                    End With
                End If

            Next

        Catch ex As Exception

        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Sub
End Class
