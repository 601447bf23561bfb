Imports System.Windows.Forms
Imports AlnoNex.Asi
Imports Xunit

''' <summary>demoDoorLock, demoIOL2100 and demoAntTuner, opened from MainForm's menu, against the stand-in (program.txt).</summary>
<Collection("Program")>
Public Class NetworkUnitTests

    Inherits ProgramTest

    ''' <summary>
    ''' Shares the collection's ProgramFixture, like the other screen tests.
    ''' </summary>
    Public Sub New(fixture As ProgramFixture)
        MyBase.New(fixture)
    End Sub

    ''' <summary>
    ''' Returns the second-column text of each lvDoorEvent row, the screen's event log, read on the
    ''' window's thread.
    ''' </summary>
    Private Function Events(demo As ALDAFEN.demoDoorLock) As String()
        Return P.UI(Function() demo.lvDoorEvent.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
    End Function

    <Fact>
    Public Sub DoorLockUnlocksShowsStatusAndUnlocksForATickedTag()
        P.Connect()
        ' Selects antenna channel 3 on MainForm's shared AsiRw before the screen opens.
        ALDAFEN.MainForm.AsiRw.SelectAntenna(ASI4API.AntennaCh.Ch3)
        Dim demo = P.OpenDemo(Of ALDAFEN.demoDoorLock)("mnuDemoDoorLock")
        P.UI(Sub() demo.btnSetDoorLock1.PerformClick())
        P.UI(Sub() demo.btnSetDoorLock2.PerformClick())
        P.UI(Sub() demo.btnGetDoorInfo.PerformClick())
        ' After both set-lock buttons, the info read shows bit 0 set, and the log then reports an
        ' automatic unlock ("ドアが解錠されました(自動解錠)"). Pressing btnSetDoorLock1 once more clears bit 0.
        Assert.True(P.UI(Function() demo.cbDoorInfoBit0.Checked))
        Assert.True(P.WaitFor(Function() Events(demo).Any(Function(t) t.Contains("ドアが解錠されました(自動解錠)"))))
        P.UI(Sub() demo.btnSetDoorLock1.PerformClick())
        P.UI(Sub() demo.btnGetDoorInfo.PerformClick())
        Assert.False(P.UI(Function() demo.cbDoorInfoBit0.Checked))

        ' the tag demo: an unticked tag is refused, the same tag ticked unlocks the door
        P.UI(Sub()
                 demo.num15693InventoryCycle.Value = 10
                 demo.numUnlockInterval.Value = 1
                 demo.btnDLDemoStart.PerformClick()
             End Sub)
        ' UIDListView keys each item as "15693 :" followed by the UID.
        Assert.True(P.WaitFor(Function() demo.UIDListView.Items.ContainsKey("15693 :E004010000000033")))
        ' While the tag's item is unticked, the result reads NG.
        Assert.True(P.WaitFor(Function() demo.tbResult.Text = "NG"))
        ' The first eight hex digits of the first data box are read from that tag.
        Assert.Equal("33343536", P.UI(Function() demo.flp15693DataHex.Controls(0).Text.Substring(0, 8)))
        P.UI(Sub() demo.UIDListView.Items("15693 :E004010000000033").Checked = True)
        ' Ticking the same item turns the result to OK. The log must then hold at least two unlock
        ' events: the automatic one and the tag's.
        Assert.True(P.WaitFor(Function() demo.tbResult.Text = "OK"))
        Assert.True(P.WaitFor(Function() Events(demo).Count(Function(t) t.Contains("ドアが解錠されました")) >= 2))
        P.UI(Sub() demo.btnDLDemoStop.PerformClick())
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub DoorLockAnswersAfterATagItCannotRead()
        ' A second StandIn serving smalltag.txt is disposed by Using even when an assert fails.
        ' Connect takes its port instead of the shared one.
        Using small As StandIn = StandIn.WithTags("smalltag.txt")
            P.Connect(small.Port)
            Dim demo = P.OpenDemo(Of ALDAFEN.demoDoorLock)("mnuDemoDoorLock")
            P.UI(Sub() demo.btnDLDemoStart.PerformClick())
            ' Waits up to 15 s for two read-failure events ("読み取りに失敗"), which shows the tag was
            ' retried.
            Assert.True(P.WaitFor(Function() Events(demo).Count(Function(t) t.Contains("読み取りに失敗")) >= 2, 15))
            Assert.Equal("ERR", P.UI(Function() demo.tbResult.Text))
            ' the screen retries the tag at each detection, and between them its thread is free again
            Dim idle As New Threading.ManualResetEventSlim
            ' Application.Idle fires on the window's thread only when its message queue is empty.
            ' Wait returns True if that happens within 2 s. The handler is removed afterwards so
            ' it does not outlive the test.
            Dim onIdle As EventHandler = Sub(s, e) idle.Set()
            P.UI(Sub() AddHandler Application.Idle, onIdle)
            Dim answered As Boolean = idle.Wait(2000)
            P.UI(Sub() RemoveHandler Application.Idle, onIdle)
            Assert.True(answered)
            P.UI(Sub() demo.btnDLDemoStop.PerformClick())
            ' Start is checked at once after Stop, without polling.
            Assert.True(P.UI(Function() demo.btnDLDemoStart.Enabled))
            P.CloseDemo(demo)
            P.Disconnect()
        End Using
    End Sub

    <Fact>
    Public Sub Iol2100SwitchesTheExternalChannel()
        P.Connect()
        Dim demo = P.OpenDemo(Of ALDAFEN.demoIOL2100)("mnuDemoIOL2100")
        P.UI(Sub()
                 demo.rbSetCh_2.Checked = True
                 demo.btnSetCh.PerformClick()
             End Sub)
        ' Choosing CH2 and pressing Set shows "CH2に切り替えました。".
        Assert.Equal("CH2に切り替えました。", P.UI(Function() demo.lblMsg.Text))
        Dim uid As Long
        ' An inventory called from the test thread then returns status 0 and the tag the test
        ' expects on channel 2.
        Assert.Equal(0, ALDAFEN.MainForm.AsiRw.Inventory(uid))
        Assert.Equal(&HE004010000000022, uid)
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub AntTunerShowsTheSignalLevel()
        P.Connect()
        Dim demo = P.OpenDemo(Of ALDAFEN.demoAntTuner)("mnuDemoAntTuner")
        P.UI(Sub() demo.btnStartAntiCollision.PerformClick())
        ' The signal level box must come to read "64" within 10 s of Start.
        Assert.True(P.WaitFor(Function() demo.txtSig.Text = "64"))
        P.UI(Sub() demo.btnStopAntiCollision.PerformClick())
        Assert.True(P.WaitFor(Function() demo.btnStartAntiCollision.Enabled))
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

End Class
