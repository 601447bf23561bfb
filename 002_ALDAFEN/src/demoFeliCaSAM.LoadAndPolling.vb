' Gets the reader from the main form when the form loads and starts an empty card record. Polling
' clears the old IDm and PMm, polls for the chosen system code and, only on success, stores both
' and shows them as hex. Release resets the record, clears every field and releases the card.
Imports AlnoNex.Asi

Partial Public Class demoFeliCaSAM
    Inherits System.Windows.Forms.Form

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsiRw = MainForm.AsiRw
        FeliCaInfo = New FeliCaInformation
    End Sub

    Private Sub btn5000SMultiPolling_Click(sender As Object, e As EventArgs) Handles btn5000SMultiPolling.Click
        Dim tgNum As Byte = 0
        ' These buffers hold nine bytes, and the reader reports how many are filled, so only that
        ' many are shown.
        Dim idm(8) As Byte
        Dim idmRealLen As Short
        Dim pmm(8) As Byte
        Dim pmmRealLen As Short
        Dim reqData(1) As Byte

        FeliCaInfo.IDm = Nothing
        FeliCaInfo.PMm = Nothing
        txt5000SIDm.Text = ""
        txt5000SPMm.Text = ""

        ' A zero return means success; otherwise the fields stay cleared from above.
        If AsiRw.Multi_Polling(1, 1, tgNum, idm, idmRealLen, pmm, pmmRealLen, reqData, 0, Convert.ToUInt16(num5000SSystemCode.Value), 0, 0, 0, False, Nothing, Nothing, Nothing, Nothing) = 0 Then
            ' The whole buffers are kept here, not cut to the reported lengths.
            FeliCaInfo.IDm = idm
            FeliCaInfo.PMm = pmm
            MainForm.Byte2HexStr(txt5000SIDm.Text, idm, idmRealLen, 0)
            MainForm.Byte2HexStr(txt5000SPMm.Text, pmm, pmmRealLen, 0)
        End If
    End Sub

    Private Sub btn5000SRelease_Click(sender As Object, e As EventArgs) Handles btn5000SRelease.Click
        FeliCaInfo = New FeliCaInformation

        txt5000SIDm.Text = ""
        txt5000SPMm.Text = ""
        txt5000SIDi.Text = ""
        txt5000SPMi.Text = ""
        txt5000SIDt.Text = ""
        AsiRw.Multi_InRelease(0)
    End Sub
End Class
