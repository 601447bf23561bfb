Imports System.Windows.Forms
Imports Xunit

''' <summary>demoMPX2 and demoMPX, opened from MainForm's menu, against the stand-in (program.txt).</summary>
<Collection("Program")>
Public Class MultiplexerTests

    Inherits ProgramTest

    ''' <summary>
    ''' All three tests share one ProgramFixture through the "Program" collection, so they drive the
    ''' same running MainForm and its StandIn. ProgramTest's Dispose closes whatever screens and
    ''' messages a test leaves open.
    ''' </summary>
    Public Sub New(fixture As ProgramFixture)
        MyBase.New(fixture)
    End Sub

    ''' <summary>
    ''' Sets each of chkCH1 to chkCH4, found by name anywhere under the screen, to whether its
    ''' number is in channels. For example, passing only 2 ticks chkCH2 and clears the other three.
    ''' Find(...)(0) throws if a box of that name is absent.
    ''' </summary>
    Private Sub TickChannels(demo As Form, ParamArray channels As Integer())
        P.UI(Sub()
                 For ch As Integer = 1 To 4
                     CType(demo.Controls.Find("chkCH" & ch, True)(0), CheckBox).Checked = channels.Contains(ch)
                 Next
             End Sub)
    End Sub

    ''' <summary>
    ''' Reads one column of gridUID on the window's thread. Empty cells are skipped and repeats are
    ''' merged, so a column that shows the same UID many times yields one entry, and a column with
    ''' no UIDs yields an empty array.
    ''' </summary>
    Private Function HeldUids(demo As ALDAFEN.demoMPX2, column As Integer) As String()
        Return P.UI(Function() demo.gridUID.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(column).Value).
                                   Where(Function(v) v IsNot Nothing).Select(Function(v) v.ToString()).Distinct().ToArray())
    End Function

    <Fact>
    Public Sub Mpx2PassShowsEachTagOnItsChannelAndTheHoldListLoadsBack()
        P.Connect()
        Dim demo = P.OpenDemo(Of ALDAFEN.demoMPX2)("mnuDemoMPX2")
        P.UI(Sub()
                 demo.chkMUX_Enable.Checked = True
                 demo.optMUX_T4.Checked = True
                 ' Setting Checked does not raise Click. RaiseClick calls Control.OnClick by
                 ' reflection, so the option's Click handler runs even while the screen keeps it
                 ' hidden.
                 ProgramFixture.RaiseClick(demo.optMUX_T4)
             End Sub)
        TickChannels(demo, 1, 2, 3)
        P.UI(Sub() demo.btnStartAntiCollision.PerformClick())
        ' Polls every 50 ms for up to 10 s until columns 0, 1 and 2 each hold a UID. The result is
        ' asserted only after Stop, so a timeout still ends the run before the test fails.
        Dim met As Boolean = P.WaitFor(Function() Enumerable.Range(0, 3).All(Function(c) demo.gridUID.Rows.Cast(Of DataGridViewRow)().Any(Function(r) r.Cells(c).Value IsNot Nothing)))
        P.UI(Sub() demo.btnStopAntiCollision.PerformClick())
        ' Start is enabled again once the run has ended. Waiting for it keeps the hold-list steps
        ' from racing the worker.
        Assert.True(P.WaitFor(Function() demo.btnStartAntiCollision.Enabled))
        Assert.True(met)
        ' The test expects one distinct tag per ticked channel: A1 on channel 1, 22 on 2 and 33 on
        ' 3.
        Assert.Equal({"E0040100000000A1"}, HeldUids(demo, 0))
        Assert.Equal({"E004010000000022"}, HeldUids(demo, 1))
        Assert.Equal({"E004010000000033"}, HeldUids(demo, 2))

        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "mpx2-" & P.StandIn.Port & ".lst")
        P.UI(Sub() demo.tcMain.SelectedTab = demo.tpHoldUIDs)
        ' The click is posted with BeginInvoke because the save dialog blocks its handler.
        ' AnswerFileDialog then finds the dialog, types the path and presses Save; with Invoke the
        ' test thread would wait on a dialog nobody answers.
        P.ClickLater(Sub() demo.btnSaveUID.PerformClick())
        P.AnswerFileDialog(file)
        ' The file may appear only after the dialog closes, so its existence and content are
        ' polled.
        Assert.True(P.WaitFor(Function() IO.File.Exists(file) AndAlso IO.File.ReadAllText(file).Contains("E004010000000033")))
        P.UI(Sub() demo.btnClearUID.PerformClick())
        Assert.Empty(HeldUids(demo, 2))
        P.ClickLater(Sub() demo.btnLoadUID.PerformClick())
        P.AnswerFileDialog(file)
        ' Loading a list switches the screen to optKeepUID. Waiting for that shows the load has
        ' finished before the grid is read.
        Assert.True(P.WaitFor(Function() demo.optKeepUID.Checked))
        Assert.Equal({"E004010000000022"}, HeldUids(demo, 1))
        Assert.Equal({"E004010000000033"}, HeldUids(demo, 2))
        IO.File.Delete(file)

        ' the antenna chart tab goes with the multiplexer and comes back with it; turned on with 16
        ' channels, the grid keeps the held UIDs
        P.UI(Sub() demo.chkMUX_Enable.Checked = False)
        ' Clearing the enable box removes the antenna chart tab from tcMain.
        Assert.False(P.UI(Function() demo.tcMain.TabPages.Contains(demo.tpAntChart)))
        P.UI(Sub()
                 demo.optMUX_T16.Checked = True
                 demo.chkMUX_Enable.Checked = True
             End Sub)
        Assert.True(P.UI(Function() demo.tcMain.TabPages.Contains(demo.tpAntChart)))
        ' With 16 channels the grid widens to 16 columns, while column 2 keeps the UID loaded from
        ' the file.
        Assert.Equal(16, P.UI(Function() demo.gridUID.ColumnCount))
        Assert.Equal({"E004010000000033"}, HeldUids(demo, 2))
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub Mpx2WriteThatFailsInTheWorkerStopsTheRunAndSaysWhy()
        P.Connect()
        Dim demo = P.OpenDemo(Of ALDAFEN.demoMPX2)("mnuDemoMPX2")
        P.UI(Sub()
                 demo.chkMUX_Enable.Checked = True
                 demo.optMUX_T4.Checked = True
                 ProgramFixture.RaiseClick(demo.optMUX_T4)
                 demo.optWrite.Checked = True
                 demo.optWriteData.Checked = True
                 demo.txtData01.Text = "100" ' more than a byte: the worker's conversion throws
             End Sub)
        ' Only channel 2 is ticked; the other three are cleared.
        TickChannels(demo, 2)
        P.UI(Sub() demo.btnStartAntiCollision.PerformClick())
        ' TakeMessage waits up to 10 s for a message box, closes it and returns its text, or
        ' Nothing if none appears.
        Dim message As String = P.TakeMessage()
        ' Stop is clicked before any assert, so a missing message still leaves the screen stopped.
        P.UI(Sub() demo.btnStopAntiCollision.PerformClick())
        Assert.NotNull(message)
        ' Start enabled and Stop disabled together show the whole run has ended, not only that a
        ' message was shown.
        Assert.True(P.WaitFor(Function() demo.btnStartAntiCollision.Enabled AndAlso Not demo.btnStopAntiCollision.Enabled))
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    <Fact>
    Public Sub MpxRunListsTheTagPerAntenna()
        P.Connect()
        Dim demo = P.OpenDemo(Of ALDAFEN.demoMPX)("mnuDemoMPX")
        TickChannels(demo, 1, 2, 3)
        ' Puts the reader in command mode with only LOW_POWER set, so the final assert can tell
        ' which flag Start adds.
        P.UI(Sub() ALDAFEN.MainForm.AsiRw.SetMode(AlnoNex.Asi.ASI4API.ModeType.COMMAND, AlnoNex.Asi.ASI4API.ModeFlag.LOW_POWER))
        P.UI(Sub() demo.btnStart.PerformClick())
        ' Takes the UID cell, column 1, of the first three gridCH rows, one row per antenna. Cells
        ' not yet filled make SequenceEqual fail until the run fills them.
        Dim uids As Func(Of String()) = Function() demo.gridCH.Rows.Cast(Of DataGridViewRow)().Take(3).Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
        Dim met As Boolean = P.WaitFor(Function() uids().SequenceEqual({"E0040100000000A1", "E004010000000022", "E004010000000033"}))
        P.UI(Sub() demo.btnStop.PerformClick())
        ' On failure, the message lists the grid's current UIDs joined by commas.
        Assert.True(met, String.Join(",", P.UI(uids)))
        ' txtUidNum counts the tags found: three, one per ticked antenna.
        Assert.Equal("3", P.UI(Function() demo.txtUidNum.Text))
        ' Start adds the RF output flag to the flags the reader had
        Assert.True(P.WaitFor(Function() demo.btnStart.Enabled))
        ' GetMode returns mode and flag through ByRef arguments on the window's thread. The
        ' expected value LOW_POWER Or RF_CONTINUE shows Start added RF_CONTINUE without dropping
        ' the flag set before.
        Assert.Equal(AlnoNex.Asi.ASI4API.ModeFlag.LOW_POWER Or AlnoNex.Asi.ASI4API.ModeFlag.RF_CONTINUE,
                     P.UI(Function()
                              Dim mode As AlnoNex.Asi.ASI4API.ModeType, flag As AlnoNex.Asi.ASI4API.ModeFlag
                              ALDAFEN.MainForm.AsiRw.GetMode(mode, flag)
                              Return flag
                          End Function))
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

End Class
