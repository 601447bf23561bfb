Imports System.Windows.Forms
Imports Xunit

<Collection("Program")>
Public Class UnitSearchTests

    Inherits ProgramTest

    Public Sub New(fixture As ProgramFixture)
        MyBase.New(fixture)
    End Sub

    <Fact>
    Public Sub SearchListsTheUnitAndChoosingItFillsTheAddress()
        P.UI(Sub() P.Form.txtIPAddress.Text = "")
        ' The click is posted without waiting, because the dialog it opens is shown with
        ' ShowDialog, and a blocking call would not return until the dialog closed.
        P.Form.BeginInvoke(New Action(Sub() P.Form.btnUnitSearch.PerformClick()))
        Assert.True(P.WaitFor(Function() Application.OpenForms.OfType(Of ALDAFEN.frmUnitSearch)().Any()))
        Dim search As ALDAFEN.frmUnitSearch = P.UI(Function() Application.OpenForms.OfType(Of ALDAFEN.frmUnitSearch)().First())
        Assert.True(P.WaitFor(Function() search.gridUnitList.Rows.Count = 1))
        Dim row As DataGridViewRow = P.UI(Function() search.gridUnitList.Rows(0))
        Assert.Equal("T12345", P.UI(Function() row.Cells("SerialNo").Value))
        Assert.Equal("00:80:C8:A1:B2:C3", P.UI(Function() row.Cells("Mac").Value))
        Assert.Equal("02.05.301", P.UI(Function() row.Cells("Version").Value))
        Assert.Equal("127.0.0.1", P.UI(Function() row.Cells("Ip").Value))

        P.UI(Sub()
                 row.Selected = True
                 search.btnSelect.PerformClick()
             End Sub)
        Assert.True(P.WaitFor(Function() Not Application.OpenForms.OfType(Of ALDAFEN.frmUnitSearch)().Any()))
        ' the dialog leaves OpenForms before ShowDialog returns and MainForm takes its address
        P.WaitFor(Function() P.Form.txtIPAddress.Text <> "")
        Assert.Equal("127.0.0.1", P.UI(Function() P.Form.txtIPAddress.Text))
        Assert.True(P.UI(Function() P.Form.rbtnTCP.Checked))

        P.UI(Sub()
                 P.Form.numPort.Value = P.StandIn.Port
                 P.Form.btnOpen.PerformClick()
             End Sub)
        Assert.Equal("HXP100", P.UI(Function() P.Form.tstModel.Text))
        P.UI(Sub() P.Form.btnClose.PerformClick())
    End Sub

End Class
