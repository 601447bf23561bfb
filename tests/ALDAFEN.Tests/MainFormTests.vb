Imports System.Diagnostics
Imports Xunit

<Collection("Program")>
Public Class MainFormTests

    Inherits ProgramTest

    Public Sub New(fixture As ProgramFixture)
        MyBase.New(fixture)
    End Sub

    ''' <summary>
    ''' Drives MainForm's own connection controls to connect over TCP to the loopback address on the
    ''' given port.
    ''' </summary>
    Private Sub ConnectTcp(port As Integer)
        P.UI(Sub()
                 P.Form.rbtnTCP.Checked = True
                 P.Form.txtIPAddress.Text = "127.0.0.1"
                 P.Form.numPort.Value = port
                 P.Form.btnOpen.PerformClick()
             End Sub)
    End Sub

    Private Sub Disconnect()
        P.UI(Sub() P.Form.btnClose.PerformClick())
    End Sub

    <Fact>
    Public Sub ConnectOverTcpShowsModelVersionAndLogsTheFrames()
        P.UI(Sub()
                 ' Log type 1 logs frames. The list is cleared so that only this connection's
                 ' lines are searched.
                 P.Form.cmbLogType.SelectedIndex = 1
                 P.Form.lstLog.Items.Clear()
             End Sub)
        ConnectTcp(P.StandIn.Port)
        Assert.Equal("HXP100", P.UI(Function() P.Form.tstModel.Text))
        Assert.Equal("3.18", ALDAFEN.MainForm.RwVersion)
        Assert.True(ALDAFEN.MainForm.IsAsiRwReady())
        ' Log lines are searched with WaitFor since they can arrive after the connect returns. A
        ' sent line gives the frame bytes, then the command name.
        Assert.True(P.WaitFor(Function() P.Form.lstLog.Items.Cast(Of String)().Any(Function(l) l.Contains(" TX 02 00 4F 02 90 00 03 E6 0D  4F(90):ROMバージョン取得"))))
        ' the reply is named by the command it answers
        Assert.True(P.WaitFor(Function() P.Form.lstLog.Items.Cast(Of String)().Any(Function(l) l.Contains(" RX 02 00 30 0A 90 33 31 38") AndAlso l.EndsWith("  4F(90):ROMバージョン取得"))))
        Disconnect()
        Assert.False(ALDAFEN.MainForm.IsAsiRwReady())
        ' Disconnecting clears both the ready state and the stored version.
        Assert.Equal("", ALDAFEN.MainForm.RwVersion)
    End Sub

    <Fact>
    Public Sub LogTypeNoneLogsNothing()
        P.UI(Sub()
                 P.Form.cmbLogType.SelectedIndex = 0
                 P.Form.lstLog.Items.Clear()
             End Sub)
        ConnectTcp(P.StandIn.Port)
        ' The pause gives any frames time to reach the log before the count must be zero.
        Threading.Thread.Sleep(300)
        Assert.Equal(0, P.UI(Function() P.Form.lstLog.Items.Count))
        Disconnect()
        ' Log type 1 is restored for the other tests in the collection.
        P.UI(Sub() P.Form.cmbLogType.SelectedIndex = 1)
    End Sub

    <Fact>
    Public Sub ConnectToAClosedPortReportsTheError()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        ' The port comes from a listener that is stopped at once, so the connect is refused.
        Dim closedPort As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        ConnectTcp(closedPort)
        ' The model label shows the library's message for -11, the code a refused connection
        ' returns.
        Assert.Equal("接続エラー: " & AlnoNex.Asi.ASI4API.GetStatusMessage(-11), P.UI(Function() P.Form.tstModel.Text))
        Assert.False(ALDAFEN.MainForm.IsAsiRwReady())
        Assert.True(P.UI(Function() P.Form.btnOpen.Enabled))
    End Sub

    <Fact>
    Public Sub ConnectOverSerialThroughSocat()
        Dim tty As String = IO.Path.Combine(IO.Path.GetTempPath(), "ttyMain" & P.StandIn.Port)
        Dim socat As Process = P.StandIn.StartPty(tty)
        Try
            P.UI(Sub()
                     P.Form.rbtnSerial.Checked = True
                     P.Form.cmbComPort.Text = tty
                     P.Form.cmbBaudRate.Text = "38400"
                     P.Form.btnOpen.PerformClick()
                 End Sub)
            Assert.Equal("HXP100", P.UI(Function() P.Form.tstModel.Text))
            Assert.Equal(AlnoNex.Asi.ASI4API.ConnectionDevice.SERIAL, ALDAFEN.MainForm.AsiRw.DeviceType)
            Disconnect()
        Finally
            ' Killing the pty process in Finally stops it even when an assertion fails.
            socat.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub DemoMenuOpensEveryScreen()
        Dim items As String() = P.UI(Function() P.Form.mnuDemo.DropDownItems.Cast(Of Windows.Forms.ToolStripItem)().Select(Function(i) i.Name).ToArray())
        Assert.NotEmpty(items)
        For Each name As String In items
            ' Each item is clicked through BeginInvoke, so the test thread can go on to wait for a
            ' second open form.
            P.Form.BeginInvoke(New Action(Sub() P.Form.mnuDemo.DropDownItems(name).PerformClick()))
            Assert.True(P.WaitFor(Function() Windows.Forms.Application.OpenForms.Count > 1), name & " did not open")
            Dim shown As Windows.Forms.Form = P.UI(Function() Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().First(Function(f) f IsNot P.Form))
            ' The screen must be owned by MainForm, and the demo menu must be disabled while the
            ' screen is open.
            Assert.True(P.UI(Function() shown.Visible AndAlso shown.Owner Is P.Form AndAlso Not P.Form.mnuDemo.Enabled), name)
            P.UI(Sub() shown.Close())
            ' Waiting until only MainForm remains keeps one screen from being counted as the next.
            Assert.True(P.WaitFor(Function() Windows.Forms.Application.OpenForms.Count = 1), name & " did not close")
        Next
    End Sub

End Class
