Imports System.Windows.Forms
Imports Xunit

''' <summary>demoAntiCollision2, opened from MainForm's menu, against the stand-in.</summary>
<Collection("Program")>
Public Class AntiCollision2Tests

    Inherits ProgramTest
    ''' <summary>
    ''' Sorted ascending, like the output of HeldUids, so Assert.Equal can compare the arrays
    ''' directly.
    ''' </summary>
    Private Shared ReadOnly Antenna1 As String() = {"E0040100000000A1", "E0040100000000A2", "E0040100000000A3"}

    Public Sub New(fixture As ProgramFixture)
        MyBase.New(fixture)
    End Sub

    Private Function Open(Optional port As Integer = 0) As ALDAFEN.demoAntiCollision2
        P.Connect(port)
        Return P.OpenDemo(Of ALDAFEN.demoAntiCollision2)("mnuDemoAntiCollision2")
    End Function

    Private Sub Close(demo As ALDAFEN.demoAntiCollision2)
        P.CloseDemo(demo)
        P.Disconnect()
    End Sub

    ''' <summary>
    ''' Stop is clicked even when the wait timed out, and the re-enabled Start button is awaited, so
    ''' the pass has ended before either assert can fail.
    ''' </summary>
    Private Sub RunUntil(demo As ALDAFEN.demoAntiCollision2, condition As Func(Of Boolean))
        P.UI(Sub() demo.btnStartAntiCollision.PerformClick())
        Dim met As Boolean = P.WaitFor(condition)
        P.UI(Sub() demo.btnStopAntiCollision.PerformClick())
        Assert.True(P.WaitFor(Function() demo.btnStartAntiCollision.Enabled))
        Assert.True(met)
    End Sub

    ''' <summary>
    ''' Gathers every non-empty cell of gridUID, or only the cells of one zero-based column, then
    ''' removes duplicates and sorts the values.
    ''' </summary>
    Private Function HeldUids(demo As ALDAFEN.demoAntiCollision2, Optional column As Integer = -1) As String()
        Return P.UI(Function() demo.gridUID.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).
                                   Where(Function(c) c.Value IsNot Nothing AndAlso (column < 0 OrElse c.ColumnIndex = column)).
                                   Select(Function(c) c.Value.ToString()).Distinct().OrderBy(Function(u) u).ToArray())
    End Function

    <Fact>
    Public Sub NormalPassAndImmediateNotificationListTheTags()
        Dim demo = Open()
        P.UI(Sub() demo.cbWG.Checked = False)
        ' With cbWG cleared, gridUID is filled; three non-empty cells stand for the three tags.
        RunUntil(demo, Function() demo.gridUID.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Count(Function(c) c.Value IsNot Nothing) = 3)
        Assert.Equal(Antenna1, HeldUids(demo))

        ' immediate notification: the reports of Inventory2Async reach the screen's list
        P.UI(Sub() demo.cbWG.Checked = True)
        RunUntil(demo, Function() demo.grdUidList.Rows.Count >= 3)
        Dim listed = P.UI(Function() demo.grdUidList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("UID").Value)).Distinct().OrderBy(Function(u) u).ToArray())
        Assert.Equal(Antenna1, listed)
        Close(demo)
    End Sub

    <Fact>
    Public Sub HoldListSavesAndLoadsBack()
        Dim demo = Open()
        P.UI(Sub() demo.cbWG.Checked = False)
        RunUntil(demo, Function() demo.gridUID.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Count(Function(c) c.Value IsNot Nothing) = 3)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "hold2-" & P.StandIn.Port & ".lst")
        ' The click is queued before AnswerFileDialog is called, because the click is what opens
        ' the dialog that the next call fills in.
        P.ClickLater(Sub() ProgramFixture.RaiseClick(demo.btnSaveUID))
        P.AnswerFileDialog(file)
        Assert.True(P.WaitFor(Function() IO.File.Exists(file) AndAlso IO.File.ReadAllText(file).Contains("E0040100000000A3")))
        ' Clearing the hold option first means the check below can only pass if loading the list
        ' sets optKeepUID again.
        P.UI(Sub() demo.optKeepUID_NON.Checked = True)
        P.ClickLater(Sub() ProgramFixture.RaiseClick(demo.btnLoadUID))
        P.AnswerFileDialog(file)
        Assert.True(P.WaitFor(Function() demo.optKeepUID.Checked))
        Assert.Equal(Antenna1, HeldUids(demo))
        IO.File.Delete(file)
        Close(demo)
    End Sub

    <Fact>
    Public Sub SixteenChannelPassFindsEachTagOnItsChannel()
        Using mux As StandIn = StandIn.WithTags("mux16.txt")
            Dim demo = Open(mux.Port)
            P.UI(Sub()
                     demo.cbWG.Checked = False
                     demo.chkMUX_Enable.Checked = True
                     demo.optMUX_T16.Checked = True
                     ' The click event is raised as well, so the form's own handling of the
                     ' 16-channel choice runs and not just the change of the checked state.
                     ProgramFixture.RaiseClick(demo.optMUX_T16)
                     For ch As Integer = 1 To 16
                         ' Only channels 5, 9 and 14 are enabled.
                         CType(demo.Controls.Find("chkCH" & ch, True)(0), CheckBox).Checked = (ch = 5 OrElse ch = 9 OrElse ch = 14)
                     Next
                 End Sub)
            RunUntil(demo, Function() demo.gridUID.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Count(Function(c) c.Value IsNot Nothing) >= 3)
            ' Column index is the channel minus one: channel 5 is column 4, channel 9 is column 8
            ' and channel 14 is column 13.
            Assert.Equal({"E004010000000105"}, HeldUids(demo, 4))
            Assert.Equal({"E004010000000109"}, HeldUids(demo, 8))
            Assert.Equal({"E004010000000114"}, HeldUids(demo, 13))
            Close(demo)
        End Using
    End Sub

End Class
