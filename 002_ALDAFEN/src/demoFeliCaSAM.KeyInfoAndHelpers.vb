' Reads key information from the SAM through AsiRw calls and manages short lists of hex codes
' typed into the form. The key-lookup button turns the storage radio buttons and the key-type
' combo into a storage byte and a type byte. GetAnddisplayFeliCaKeyInfo passes those bytes on each
' call while it fills a ListView row by row. The key-type combo's change handler enables or
' disables the storage radio buttons that the lookup button reads later. The list and hex helpers
' check the text, show a message box and return False on bad input, so callers act only when True
' comes back.
Imports AlnoNex.Asi

Partial Public Class demoFeliCaSAM
    Inherits System.Windows.Forms.Form

#Region "機能実装"
#Region "Key Registration"

    ''' <summary>
    ''' Holds five byte arrays. The five-argument constructor assigns the arrays it is given, and
    ''' the parameterless one leaves every field Nothing.
    ''' </summary>
    Private Class FeliCaInformation
        Public IDm() As Byte
        Public PMm() As Byte
        Public IDi() As Byte
        Public PMi() As Byte
        Public IDt() As Byte

        Public Sub New(ByVal idmData() As Byte, ByVal pmmData() As Byte, ByVal idiData() As Byte, ByVal pmiData() As Byte, ByVal idtData() As Byte)
            IDm = idmData
            PMm = pmmData
            IDi = idiData
            PMi = pmiData
            IDt = idtData
        End Sub

        Public Sub New()
            IDm = Nothing
            PMm = Nothing
            IDi = Nothing
            PMi = Nothing
            IDt = Nothing
        End Sub
    End Class

    Private Sub btn5000SKeyGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5000SKeyGet.Click
        Dim KeyRegStorageSel As Byte
        ' The RW-SAM radio button gives storage 0 and the RAM radio button gives 1. If neither is
        ' checked, the handler shows a message and stops before any query.
        If rad5000SKeyRegRwsam.Checked = True Then
            KeyRegStorageSel = 0
        ElseIf rad5000SKeyRegRam.Checked = True Then
            KeyRegStorageSel = 1
        Else
            MsgBox("保存先が指定されていません")
            Exit Sub
        End If

        Dim ktmp As Integer = cmb5000SKeyRegKeyType.SelectedIndex
        Dim KeyRegKeyType As Byte
        ' Combo indexes 0 to 6 become key types 1 to 7, so index 3 gives 4, and index 7 becomes
        ' &H85. No selection (index -1) shows a message and reads nothing.
        If ktmp >= 0 AndAlso ktmp <= 6 Then
            KeyRegKeyType = CByte(cmb5000SKeyRegKeyType.SelectedIndex + 1)
        ElseIf ktmp = 7 Then
            KeyRegKeyType = &H85
        Else
            MsgBox("鍵タイプが指定されていません")
            Exit Sub
        End If

        GetAnddisplayFeliCaKeyInfo(KeyRegStorageSel, KeyRegKeyType, listv5000SRegisteredKeyInfo)

    End Sub

    Private Sub btn5000SKeyRegDegenerateKeyNodeCodeAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5000SKeyRegDegenerateKeyNodeCodeAdd.Click
        ' A node code must be exactly 4 hex digits, and the list holds at most 16. The text box is
        ' cleared only when the entry was accepted, and focus returns to it either way.
        If AddTextToListBox(lst5000SKeyRegDegenerateKeyNodeCode, txt5000SKeyRegDegenerateKeyNodeCode.Text, 4, 16, True) Then
            txt5000SKeyRegDegenerateKeyNodeCode.Clear()
        End If
        txt5000SKeyRegDegenerateKeyNodeCode.Select()
    End Sub

    Private Sub txt5000SKeyRegDegenerateKeyNodeCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt5000SKeyRegDegenerateKeyNodeCode.KeyDown
        ' Enter applies the same rules as the add button, so codes can be typed one after another.
        If e.KeyCode = Keys.Enter Then
            If AddTextToListBox(lst5000SKeyRegDegenerateKeyNodeCode, txt5000SKeyRegDegenerateKeyNodeCode.Text, 4, 16, True) Then
                txt5000SKeyRegDegenerateKeyNodeCode.Clear()
            End If
            txt5000SKeyRegDegenerateKeyNodeCode.Select()
        End If
    End Sub

    Private Sub btn5000SKeyRegDegenerateKeyNodeCodeRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5000SKeyRegDegenerateKeyNodeCodeRemove.Click
        RemoveListBoxSelectedItem(lst5000SKeyRegDegenerateKeyNodeCode)
    End Sub

    Private Sub lst5000SKeyRegDegenerateKeyNodeCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lst5000SKeyRegDegenerateKeyNodeCode.KeyDown
        ' Delete removes every selected entry, the same as the remove button.
        If e.KeyCode = Keys.Delete Then
            RemoveListBoxSelectedItem(lst5000SKeyRegDegenerateKeyNodeCode)
        End If
    End Sub

    Private Sub cmb5000SKeyRegKeyType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb5000SKeyRegKeyType.SelectedIndexChanged
        ' Indexes 4 and 6 force RW-SAM and lock out RAM. Index 7 forces RAM and locks out RW-SAM.
        ' Any other index enables both and keeps the current choice.
        If cmb5000SKeyRegKeyType.SelectedIndex = 4 OrElse cmb5000SKeyRegKeyType.SelectedIndex = 6 Then
            radKeyRegStorageEnDis(0, rad5000SKeyRegRwsam, rad5000SKeyRegRam)
        ElseIf cmb5000SKeyRegKeyType.SelectedIndex = 7 Then
            radKeyRegStorageEnDis(1, rad5000SKeyRegRwsam, rad5000SKeyRegRam)
        Else
            radKeyRegStorageEnDis(2, rad5000SKeyRegRwsam, rad5000SKeyRegRam)
        End If
    End Sub

    Private Sub btn5000SSetMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5000SSetAdmin.Click, btn5000SSetNormal.Click
        Dim aimModeSel As Byte

        ' One handler serves both buttons: the sender picks mode 0 for normal or 1 for admin. Any
        ' nonzero result from FeliCa_RwsamSetMode shows a failure message.
        If sender Is btn5000SSetNormal Then
            aimModeSel = 0
        ElseIf sender Is btn5000SSetAdmin Then
            aimModeSel = 1
        Else
            Exit Sub
        End If
        If AsiRw.FeliCa_RwsamSetMode(0, aimModeSel, 0) <> 0 Then
            MsgBox("RW-SAMのステート移行に失敗しました")
        End If
    End Sub

#End Region
#Region "Access to SAM"


    Private Sub GetAnddisplayFeliCaKeyInfo(ByVal storageSel As Byte, ByVal keyType As Byte, ByVal dispListView As ListView)
        Dim rc As Integer
        Dim keyID, ret1, ret2 As UInt16
        Dim ret3 As Byte
        Dim ret5(16) As UInt16
        ' Clears the ListView, then requests entries by index from 0 up to &H1FF, at most 512
        ' calls. It stops at the first nonzero return code.
        dispListView.Items.Clear()

        Dim KeyInfoIndex As UInt16 = 0
        Do
            rc = AsiRw.FeliCa_GetFeliCaKeyInfo(0, storageSel, keyType, KeyInfoIndex, keyID, ret1, ret2, ret3, ret5, 0)
            If rc <> 0 Then
                Exit Do
            End If
            ' The list starts empty and gets one row per successful index, so the row number
            ' equals KeyInfoIndex and Items(KeyInfoIndex) reaches the row just added.
            dispListView.Items.Add(keyID.ToString("X4"))
            dispListView.Items(KeyInfoIndex).SubItems.Add(ret1.ToString("X4"))
            dispListView.Items(KeyInfoIndex).SubItems.Add(ret2.ToString("X4"))
            ' ret3 gives how many ret5 entries are filled. For example, ret3 = 2 with ret5 holding
            ' 1 and &H20 gives "0001, 0020" in a fourth column. ret3 = 0 leaves the row with three
            ' columns.
            If ret3 > 0 Then
                Dim tmpString As String = ""
                For k As Integer = 0 To ret3 - 1
                    If k > 0 Then
                        tmpString += ", "
                    End If
                    tmpString += ret5(k).ToString("X4")
                Next
                dispListView.Items(KeyInfoIndex).SubItems.Add(tmpString)
            End If
            KeyInfoIndex += 1
        Loop Until (KeyInfoIndex > &H1FF)

        ' A return of -13 ends the loop without a message, the same as finishing all 512 indexes.
        ' Only other nonzero codes show a message.
        If rc <> 0 And rc <> -13 Then
            MsgBox("鍵の削除に失敗しました")
        End If

    End Sub
#End Region

#Region "Sublib"

    Private Sub radKeyRegStorageEnDis(ByVal sel As Byte, ByVal radRwsam As RadioButton, ByVal radRam As RadioButton)
        ' For sel 0 or 1, the one radio button left enabled is also checked, so the lookup button
        ' then finds a storage selected. Sel 2 enables both buttons without changing which one is
        ' checked.
        If sel = 0 Then
            'enable RW-SAM and disable RAM
            radRwsam.Checked = True
            radRwsam.Enabled = True
            radRam.Enabled = False
        ElseIf sel = 1 Then
            'enable RAM and disable RW-SAM
            radRam.Checked = True
            radRam.Enabled = True
            radRwsam.Enabled = False
        Else
            'enable RAM and enable RW-SAM
            radRwsam.Enabled = True
            radRam.Enabled = True
        End If
    End Sub


    Private Function ConvertHexStr2Uint16(ByVal srcStr As String, ByVal reqSrcStrLen As Integer, ByRef dstVal As UInt16, Optional ByVal srcStrName As String = "文字列") As Boolean
        ' The length check only requires at least reqSrcStrLen characters. On failure a message is
        ' shown and dstVal keeps its old value. For example, "1A2B" with length 4 gives &H1A2B.
        If CheckHexStrInputs(srcStr, reqSrcStrLen, srcStrName) = False Then
            Return False
        End If
        dstVal = Convert.ToUInt16(srcStr, 16)
        Return True
    End Function

#Region "Subs for ListBox, list are exist"

    Private Function AddTextToListBox(ByVal lstBox As ListBox, ByVal text As String, Optional ByVal reqTextLen As Integer = 0, Optional ByVal listMax As Integer = 0, Optional ByVal hexCheck As Boolean = False) As Boolean
        ' The checks run in this order: full list, exact length, hex digits. A limit or length of
        ' 0 skips its check, and the first failure shows a message and adds nothing.
        If listMax > 0 AndAlso lstBox.Items.Count >= listMax Then
            MsgBox("リストが満杯です")
            Return False
        End If

        If reqTextLen > 0 AndAlso text.Length <> reqTextLen Then
            MsgBox(String.Format("テキストは{0}桁で入力してください", reqTextLen))
            Return False
        End If

        If hexCheck = True AndAlso IsHexString(text) = False Then
            MsgBox("16進文字を入力してください")
            Return False
        End If

        lstBox.Items.Add(text)

        Return True
    End Function

    Private Sub RemoveListBoxSelectedItem(ByVal lstBox As ListBox)
        ' Removing an item shrinks SelectedItems, so the loop takes the first selected item each
        ' time until none remain.
        While lstBox.SelectedItems.Count > 0
            lstBox.Items.Remove(lstBox.SelectedItems(0))
        End While
    End Sub

#End Region

#Region "Subs for ListView, list are exist"

    Private Sub RemoveListViewSelectedItem(ByVal listView As ListView)
        ' Uses the same first-selected removal loop as the ListBox version.
        While listView.SelectedItems.Count > 0
            listView.Items.Remove(listView.SelectedItems(0))
        End While
    End Sub

    ''' <summary>
    ''' 16進数の文字列かどうかをチェック
    ''' </summary>
    ''' <param name="str">チェック対象の文字列</param>
    ''' <returns>16進数ならTrue、違うならFalse</returns>
    Private Function IsHexString(ByVal str As String) As Boolean
        Dim i As Integer
        ' An empty string returns True because the loop never runs. Uri.IsHexDigit accepts 0-9 and
        ' A-F in either case.
        For i = 0 To str.Length - 1
            If System.Uri.IsHexDigit(str(i)) = False Then
                Return False
            End If
        Next i
        Return True
    End Function

    Private Function CheckHexStrInputs(ByVal str As String, ByVal reqLen As Integer, Optional ByVal strName As String = "文字列") As Boolean
        ' Only a minimum length is enforced, and the message gives the shortfall. For example,
        ' reqLen 4 with "1A" reports 2 digits missing.
        If str.Length < reqLen Then
            MsgBox(String.Format("{0}が{1}桁足りません", strName, reqLen - str.Length))
            Return False
        End If
        If IsHexString(str) = False Then
            MsgBox(String.Format("{0}は16進文字で入力してください", strName))
            Return False
        End If
        Return True
    End Function

    Private Function AddHexStrToByteList(ByVal hexStr As String, ByVal reqByteCnt As Integer, ByRef byteList As List(Of Byte), Optional ByVal HexStrOffset As Integer = 0, Optional ByVal hexStrName As String = "文字列") As Boolean
        ' Needs reqByteCnt*2 + HexStrOffset characters and reads digit pairs starting at the
        ' offset, ignoring any text after them. For example, "FF0A1B" with offset 2 and 2 bytes
        ' appends &H0A and &H1B after any bytes already in the list. On failure nothing is
        ' appended.
        If CheckHexStrInputs(hexStr, reqByteCnt * 2 + HexStrOffset, hexStrName) = False Then
            Return False
        End If

        For i As Integer = HexStrOffset To (reqByteCnt * 2 + HexStrOffset - 1) Step 2
            byteList.Add(Convert.ToByte(hexStr.Substring(i, 2), 16))
        Next i

        Return True
    End Function

#End Region

#End Region
#End Region
End Class
