' Builds key-information payloads from form controls for FeliCa authentication with key
' registration, in DES and AES variants, and sends them through AsiRw. It also runs encrypted
' block reads and writes. Each payload is a byte list made from 4-digit hex text, sent low byte
' first, plus counts and entries taken from list views. The list views are filled and emptied by
' shared event handlers, which use GetListviewEditControls to map whichever control fired to its
' list view, text boxes and count box. The encrypted read and write handlers refuse to run unless
' FeliCaInfo.IDt holds at least two bytes, and their messages ask the user to run Authentication
' first.
Imports System.Threading
Imports ASIPCSCLib

Partial Public Class demoFeliCaSAM
    Inherits Form

#Region "Authentication 鍵管理"

#Region "Authentication 鍵情報登録(DES)"

    ''' <summary>
    ''' Collects storage destination, key type, system code and a type-specific key list from the
    ''' DES panel, then calls AsiRw.FeliCa_AuthDesWithRegKey. Every input error shows a message and
    ''' returns 68 without calling the library. Otherwise the library's return value is passed back,
    ''' and idi, pmi and idt are handed on ByRef so the call can fill them.
    ''' </summary>
    Private Function FeliCaAuthenticationDESRegKey(ByVal cmdOption As Byte, ByVal timeout As UInt16, ByVal idm As Byte(), ByRef idi As Byte(), ByRef pmi As Byte(), ByRef idt As Byte()) As Integer

        Dim sysCode As UInt16
        Dim sizeKeyList As UInt16
        Dim keyList As New List(Of Byte)
        Dim keyType As Byte
        Dim storageDest As Byte

        ' The RWSAM radio maps to storage destination 0 and the RAM radio to 1. If neither is
        ' checked, the function stops before any key data is read.
        If rad5000SAuthRwsamDesSelRwsam.Checked Then
            storageDest = 0
        ElseIf rad5000SAuthRwsamDesSelRam.Checked Then
            storageDest = 1
        Else
            MsgBox("保存先が指定されていません")
            Return 68
        End If

        ' Combo index 0 selects key type 1, the node key branch with area and service lists. Index
        ' 1 selects key type 2, the GSK/USK branch. Any other index, including -1 for no
        ' selection, aborts.
        Select Case cmb5000SAuthRwsamDesKeyType.SelectedIndex
            Case 0 : keyType = 1
            Case 1 : keyType = 2
            Case Else : MsgBox("保存先が指定されていません") : Return 68
        End Select

        If Not ConvertHexStr2Uint16(txt5000SAuthRwsamDesSysCode.Text, 4, sysCode, "システムコード") Then Return 68

        If keyType = 1 Then
            ' ノード鍵情報

            ' システム鍵バージョンを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamDesNodeSysKeyVer.Text, 4, "システム鍵バージョン") Then Return 68
            ' Every 4-digit hex field is sent low byte first: characters 2–3, then characters 0–1.
            ' For example, "1234" becomes 0x34, 0x12.
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesNodeSysKeyVer.Text.Substring(2, 2), 16))                         ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesNodeSysKeyVer.Text.Substring(0, 2), 16))                         ' 上位バイト

            ' エリアコード,鍵バージョンの個数,リストを追加
            If listv5000SAuthRwsamDesNodeArea.Items.Count < num5000SAuthRwsamDesNodeAreaCnt.Value Then
                MsgBox("エリアコード,鍵バージョンリストのアイテム数がエリア数未満です")
                Return 68
            End If
            ' The node payload is the 2-byte system key version, then an area count byte and 4
            ' bytes per area, then a service count byte and 4 bytes per service. Only the first N
            ' list items are used, N being the count box value; extra items are ignored.
            ' Convert.ToByte throws if the count exceeds 255.
            keyList.Add(Convert.ToByte(num5000SAuthRwsamDesNodeAreaCnt.Value))
            For i As Integer = 0 To Convert.ToInt32(num5000SAuthRwsamDesNodeAreaCnt.Value) - 1
                ' The item text and SubItems(1) come from AddCodeAndKeyVerToListView, which
                ' accepts only 4 hex digits, so both Substring calls stay in range.
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamDesNodeArea.Items(i).SubItems(0).Text.Substring(2, 2), 16))       ' エリアコード下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamDesNodeArea.Items(i).SubItems(0).Text.Substring(0, 2), 16))       ' エリアコード上位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamDesNodeArea.Items(i).SubItems(1).Text.Substring(2, 2), 16))       ' 鍵バージョン下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamDesNodeArea.Items(i).SubItems(1).Text.Substring(0, 2), 16))       ' 鍵バージョン上位バイト
            Next

            ' サービスコード,鍵バージョンの個数,リストを追加
            If listv5000SAuthRwsamDesNodeService.Items.Count < num5000SAuthRwsamDesNodeServiceCnt.Value Then
                MsgBox("サービスコード,鍵バージョンリストのアイテム数がサービス数未満です")
                Return 68
            End If
            ' Same layout as the area list: the count byte, then for each service the code
            ' low/high bytes and the key version low/high bytes.
            keyList.Add(Convert.ToByte(num5000SAuthRwsamDesNodeServiceCnt.Value))
            For i As Integer = 0 To Convert.ToInt32(num5000SAuthRwsamDesNodeServiceCnt.Value) - 1
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamDesNodeService.Items(i).SubItems(0).Text.Substring(2, 2), 16))        ' サービスコード下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamDesNodeService.Items(i).SubItems(0).Text.Substring(0, 2), 16))        ' サービスコード上位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamDesNodeService.Items(i).SubItems(1).Text.Substring(2, 2), 16))        ' 鍵バージョン下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamDesNodeService.Items(i).SubItems(1).Text.Substring(0, 2), 16))        ' 鍵バージョン上位バイト
            Next

        ElseIf keyType = 2 Then
            ' AES鍵情報

            ' GSKコード下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamDesGskCode.Text, 4, "GSKコード") Then Return 68
            ' Key type 2 sends exactly 8 bytes: GSK code, GSK version, USK code and USK version,
            ' each as a low/high pair.
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesGskCode.Text.Substring(2, 2), 16))                                   ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesGskCode.Text.Substring(0, 2), 16))                                   ' 上位バイト

            ' GSKバージョン下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamDesGskVer.Text, 4, "GSKバージョン") Then Return 68
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesGskVer.Text.Substring(2, 2), 16))                                    ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesGskVer.Text.Substring(0, 2), 16))                                    ' 上位バイト

            ' USKコード下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamDesUskCode.Text, 4, "USKコード") Then Return 68
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesUskCode.Text.Substring(2, 2), 16))                                   ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesUskCode.Text.Substring(0, 2), 16))                                   ' 上位バイト

            ' USKバージョン下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamDesUskVer.Text, 4, "USKバージョン") Then Return 68
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesUskVer.Text.Substring(2, 2), 16))                                    ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamDesUskVer.Text.Substring(0, 2), 16))                                    ' 上位バイト

        End If

        ' The size is the byte count, not an entry count. For example, one area and one service
        ' give 2 + (1 + 4) + (1 + 4) = 12.
        sizeKeyList = CUShort(keyList.Count)
        Return AsiRw.FeliCa_AuthDesWithRegKey(cmdOption, timeout, idm, storageDest, keyType, sysCode, sizeKeyList, keyList.ToArray, idi, pmi, idt, 0)

    End Function
#End Region

#Region "Authentication 鍵情報登録(AES)"

    ''' <summary>
    ''' AES counterpart of FeliCaAuthenticationDESRegKey. It follows the same validation, the same
    ''' return value of 68 and the same low-byte-first encoding, but supports six key types with
    ''' different payloads and passes an extra rand_a argument to AsiRw.FeliCa_AuthAesWithRegKey.
    ''' </summary>
    Private Function FeliCaAuthenticationAESRegKey(ByVal cmdOption As Byte, ByVal timeout As UInt16, ByVal idm As Byte(), ByRef idi As Byte(), ByRef pmi As Byte(), ByRef idt As Byte()) As Integer

        Dim sysCode As UInt16
        Dim sizeKeyList As UInt16
        Dim keyList As New List(Of Byte)
        Dim keyType As Byte
        Dim storageDest As Byte
        Dim rand_a As Byte = 0

        ' Same storage mapping as the DES panel: RWSAM is 0 and RAM is 1.
        If rad5000SAuthRwsamAesSelRwsam.Checked Then
            storageDest = 0
        ElseIf rad5000SAuthRwsamAesSelRam.Checked Then
            storageDest = 1
        Else
            MsgBox("保存先が指定されていません")
            Return 68
        End If

        ' Combo indexes 0–3 map directly to key types 1–4. Indexes 4 and 5 map to 128 + index − 3,
        ' so index 4 gives 129 and index 5 gives 130.
        Select Case cmb5000SAuthRwsamAesKeyType.SelectedIndex
            Case 0 To 3 : keyType = cmb5000SAuthRwsamAesKeyType.SelectedIndex + 1
            Case 4 To 5 : keyType = 128 + cmb5000SAuthRwsamAesKeyType.SelectedIndex - 3
            Case Else : MsgBox("保存先が指定されていません") : Return 68
        End Select

        If Not ConvertHexStr2Uint16(txt5000SAuthRwsamAesSysCode.Text, 4, sysCode, "システムコード") Then Return 68

        ' Key type 1 payload: the 2-byte source data ID from the DivSourceId box, then a service
        ' count byte and 4 bytes per service.
        If keyType = 1 Then
            ' ノード鍵情報

            ' 鍵種別=1の場合(個別化コード)

            ' 個別化コード指定元データID下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesDivSourceId.Text, 4, "個別化コード元データID") Then Return 68
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesDivSourceId.Text.Substring(2, 2), 16))                       ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesDivSourceId.Text.Substring(0, 2), 16))                       ' 上位バイト

            ' サービスコード,鍵バージョンの個数,リストを追加
            If listv5000SAuthRwsamAesNodeService.Items.Count < num5000SAuthRwsamAesNodeServiceCnt.Value Then
                MsgBox("サービスコード,鍵バージョンリストのアイテム数がサービス数未満です")
                Return 68
            End If
            keyList.Add(Convert.ToByte(num5000SAuthRwsamAesNodeServiceCnt.Value))
            For i As Integer = 0 To Convert.ToInt32(num5000SAuthRwsamAesNodeServiceCnt.Value) - 1
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(0).Text.Substring(2, 2), 16))    ' サービスコード下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(0).Text.Substring(0, 2), 16))    ' サービスコード上位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(1).Text.Substring(2, 2), 16))    ' 鍵バージョン下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(1).Text.Substring(0, 2), 16))    ' 鍵バージョン上位バイト
            Next

        ElseIf keyType = 2 Then
            ' 鍵種別=2の場合(GK)

            ' 個別化コード指定元データID下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesDivSourceId.Text, 4, "個別化コード元データID") Then Return 68
            ' Key type 2 payload is 6 bytes: the source data ID, then the GK code and GK version,
            ' each low byte first.
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesDivSourceId.Text.Substring(2, 2), 16))                       ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesDivSourceId.Text.Substring(0, 2), 16))                       ' 上位バイト

            ' GKコード下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesGkCode.Text, 4, "GKコード") Then Return 68
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkCode.Text.Substring(2, 2), 16))                            ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkCode.Text.Substring(0, 2), 16))                            ' 上位バイト

            ' GKバージョン下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesGkVer.Text, 4, "GKバージョン") Then Return 68
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkVer.Text.Substring(2, 2), 16))                             ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkVer.Text.Substring(0, 2), 16))                             ' 上位バイト

        ElseIf keyType = 3 Then
            ' 鍵種別=3の場合(個別化コード)

            ' 個別化コードを追加
            If Not AddHexStrToByteList(txt5000SAuthRwsamAesDivCode.Text, 16, keyList, 0, "個別化コード") Then Return 68

            ' サービスコード,鍵バージョンの個数,リストを追加
            If listv5000SAuthRwsamAesNodeService.Items.Count < num5000SAuthRwsamAesNodeServiceCnt.Value Then
                MsgBox("サービスコード,鍵バージョンリストのアイテム数がサービス数未満です")
                Return 68
            End If
            ' Key type 3 starts with the diversification code, appended by AddHexStrToByteList
            ' rather than by explicit low/high swapping. The service count and entries follow in
            ' the same form as key type 1.
            keyList.Add(Convert.ToByte(num5000SAuthRwsamAesNodeServiceCnt.Value))
            For i As Integer = 0 To Convert.ToInt32(num5000SAuthRwsamAesNodeServiceCnt.Value) - 1
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(0).Text.Substring(2, 2), 16))    ' サービスコード下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(0).Text.Substring(0, 2), 16))    ' サービスコード上位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(1).Text.Substring(2, 2), 16))    ' 鍵バージョン下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(1).Text.Substring(0, 2), 16))    ' 鍵バージョン上位バイト
            Next

        ElseIf keyType = 4 Then
            ' 鍵種別=4の場合(GK)

            ' 個別化コードを追加
            If Not AddHexStrToByteList(txt5000SAuthRwsamAesDivCode.Text, 16, keyList, 0, "個別化コード") Then Return 68

            ' GKコード下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesGkCode.Text, 4, "GKコード") Then Return 68
            ' Key type 4: the diversification code, then the GK code and GK version pairs.
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkCode.Text.Substring(2, 2), 16))                            ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkCode.Text.Substring(0, 2), 16))                            ' 上位バイト

            ' GKバージョン下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesGkVer.Text, 4, "GKバージョン") Then Return 68
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkVer.Text.Substring(2, 2), 16))                             ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkVer.Text.Substring(0, 2), 16))                             ' 上位バイト

        ElseIf keyType = 129 Then
            ' 鍵種別=129の場合(個別化コード)

            ' 個別化コード指定元データID下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesDivCodeId.Text, 4, "個別化コード元データID") Then Return 68
            ' Key type 129 has the same shape as type 1, but reads the data ID from the DivCodeId
            ' box instead of DivSourceId. These are the boxes
            ' cmb5000SAuthRwsamAesKeyType_SelectedIndexChanged enables for indexes 4 and 5.
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesDivCodeId.Text.Substring(2, 2), 16))                       ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesDivCodeId.Text.Substring(0, 2), 16))                       ' 上位バイト

            ' サービスコード,鍵バージョンの個数,リストを追加
            If listv5000SAuthRwsamAesNodeService.Items.Count < num5000SAuthRwsamAesNodeServiceCnt.Value Then
                MsgBox("サービスコード,鍵バージョンリストのアイテム数がサービス数未満です")
                Return 68
            End If
            keyList.Add(Convert.ToByte(num5000SAuthRwsamAesNodeServiceCnt.Value))
            For i As Integer = 0 To Convert.ToInt32(num5000SAuthRwsamAesNodeServiceCnt.Value) - 1
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(0).Text.Substring(2, 2), 16))    ' サービスコード下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(0).Text.Substring(0, 2), 16))    ' サービスコード上位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(1).Text.Substring(2, 2), 16))    ' 鍵バージョン下位バイト
                keyList.Add(Convert.ToByte(listv5000SAuthRwsamAesNodeService.Items(i).SubItems(1).Text.Substring(0, 2), 16))    ' 鍵バージョン上位バイト
            Next
        ElseIf keyType = 130 Then
            ' 鍵種別=130の場合(GK)

            ' 個別化コード指定元データID下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesDivCodeId.Text, 4, "個別化コード元データID") Then Return 68
            ' Key type 130 has the same shape as type 2, again reading the data ID from DivCodeId.
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesDivCodeId.Text.Substring(2, 2), 16))                       ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesDivCodeId.Text.Substring(0, 2), 16))                       ' 上位バイト

            ' GKコード下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesGkCode.Text, 4, "GKコード") Then Return 68
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkCode.Text.Substring(2, 2), 16))                            ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkCode.Text.Substring(0, 2), 16))                            ' 上位バイト

            ' GKバージョン下位・上位バイトを追加
            If Not CheckHexStrInputs(txt5000SAuthRwsamAesGkVer.Text, 4, "GKバージョン") Then Return 68
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkVer.Text.Substring(2, 2), 16))                             ' 下位バイト
            keyList.Add(Convert.ToByte(txt5000SAuthRwsamAesGkVer.Text.Substring(0, 2), 16))                             ' 上位バイト

        End If

        ' An index outside 0–5 has already returned, so keyList holds exactly one of the six
        ' layouts above.
        sizeKeyList = CUShort(keyList.Count)
        ' rand_a is passed as 0 on this path.
        Return AsiRw.FeliCa_AuthAesWithRegKey(cmdOption, timeout, idm, storageDest, keyType, sysCode, rand_a, sizeKeyList, keyList.ToArray, idi, pmi, idt, 0)

    End Function

#End Region

#End Region

#Region "Auth鍵管理 汎用イベント"

    ''' <summary>
    ''' Shared by all three Add buttons. The sender is resolved to its list view, code box, key
    ''' version box and count box, and the count box value becomes the maximum number of entries the
    ''' list may hold. Nothing happens if the sender maps to no group.
    ''' </summary>
    Private Sub btn5000SAuthRwsamNodeKeyInfoAdd_Click( _
        sender As Object, e As EventArgs) _
    Handles _
        btn5000SAuthRwsamDesNodeServiceAdd.Click, _
        btn5000SAuthRwsamDesNodeAreaAdd.Click, _
        btn5000SAuthRwsamAesNodeServiceAdd.Click

        Dim cmbSender As ListView = Nothing
        Dim txtSender1, txtSender2 As TextBox
        Dim numSender As NumericUpDown = Nothing

        GetListviewEditControls(sender, cmbSender, txtSender1, txtSender2, numSender)
        If cmbSender IsNot Nothing AndAlso txtSender1 IsNot Nothing AndAlso
            txtSender2 IsNot Nothing AndAlso numSender IsNot Nothing Then
            AddCodeAndKeyVerToListView(cmbSender, txtSender1, txtSender2, numSender.Value)
        End If

    End Sub

    ''' <summary>
    ''' Pressing Enter in a code or key version box adds an entry exactly as the matching Add button
    ''' does. Other keys are ignored.
    ''' </summary>
    Private Sub txtAuthRwsamNodeKeyInfo_KeyDown(sender As Object, e As KeyEventArgs) _
    Handles _
        txt5000SAuthRwsamDesNodeServiceKeyVer.KeyDown, txt5000SAuthRwsamDesNodeServiceCode.KeyDown, _
        txt5000SAuthRwsamDesNodeAreaKeyVer.KeyDown, txt5000SAuthRwsamDesNodeAreaCode.KeyDown, _
        txt5000SAuthRwsamAesNodeServiceKeyVer.KeyDown, txt5000SAuthRwsamAesNodeServiceCode.KeyDown

        If e.KeyCode = Keys.Enter Then
            Dim cmbSender As ListView = Nothing
            Dim txtSender1, txtSender2 As TextBox
            Dim numSender As NumericUpDown = Nothing

            GetListviewEditControls(sender, cmbSender, txtSender1, txtSender2, numSender)
            If cmbSender IsNot Nothing AndAlso txtSender1 IsNot Nothing AndAlso
                txtSender2 IsNot Nothing AndAlso numSender IsNot Nothing Then
                AddCodeAndKeyVerToListView(cmbSender, txtSender1, txtSender2, numSender.Value)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared Remove handler. It uses the same sender lookup as Add; only the resolved list view is
    ''' used, but all four controls must resolve.
    ''' </summary>
    Private Sub btn5000SAuthRwsamNodeKeyInfoRemove_Click( _
            sender As Object, e As EventArgs) _
        Handles _
            btn5000SAuthRwsamDesNodeServiceRemove.Click, _
            btn5000SAuthRwsamDesNodeAreaRemove.Click, _
            btn5000SAuthRwsamAesNodeServiceRemove.Click

        Dim cmbSender As ListView = Nothing
        Dim txtSender1, txtSender2 As TextBox
        Dim numSender As NumericUpDown = Nothing

        GetListviewEditControls(sender, cmbSender, txtSender1, txtSender2, numSender)
        If cmbSender IsNot Nothing AndAlso txtSender1 IsNot Nothing AndAlso
            txtSender2 IsNot Nothing AndAlso numSender IsNot Nothing Then
            RemoveListViewSelectedItem(cmbSender)
        End If

    End Sub

    ''' <summary>
    ''' The Delete key on a focused list view removes the selected item through the same path as the
    ''' Remove buttons.
    ''' </summary>
    Private Sub listv5000SAuthRwsamKeyInfo_KeyDown( _
            sender As Object, e As KeyEventArgs) _
        Handles _
            listv5000SAuthRwsamDesNodeArea.KeyDown, _
            listv5000SAuthRwsamDesNodeService.KeyDown, _
            listv5000SAuthRwsamAesNodeService.KeyDown

        If e.KeyCode = Keys.Delete Then
            Dim cmbSender As ListView = Nothing
            Dim txtSender1, txtSender2 As TextBox
            Dim numSender As NumericUpDown = Nothing

            GetListviewEditControls(sender, cmbSender, txtSender1, txtSender2, numSender)
            If cmbSender IsNot Nothing AndAlso txtSender1 IsNot Nothing AndAlso
                txtSender2 IsNot Nothing AndAlso numSender IsNot Nothing Then
                RemoveListViewSelectedItem(cmbSender)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends one code/key version pair to a list view after checking capacity and that both boxes
    ''' hold exactly 4 hex digits. On the first failure, focus moves to the offending box and the
    ''' method exits without changing the list. On success, both boxes are cleared and focus returns
    ''' to the code box for the next entry.
    ''' </summary>
    Private Sub AddCodeAndKeyVerToListView( _
            ByVal listView As ListView, ByVal textBoxCode As TextBox, ByVal textBoxKeyVer As TextBox, _
            ByVal listMax As Integer)

        Const itemCount As Integer = 4

        ' リストが満杯の場合、追加できない
        If listView.Items.Count >= listMax Then
            MsgBox("リストが満杯です") : Exit Sub
        End If

        ' コードの入力チェック
        If textBoxCode.Text.Length <> itemCount Then
            MsgBox(String.Format("コードは{0}桁で入力してください", itemCount))
            textBoxCode.Select() : Exit Sub
        End If

        ' コードの16進数チェック
        If Not IsHexString(textBoxCode.Text) Then
            MsgBox("コードは16進文字で入力してください")
            textBoxCode.Select() : Exit Sub
        End If

        ' 鍵バージョンの入力チェック
        If textBoxKeyVer.Text.Length <> itemCount Then
            MsgBox(String.Format("鍵バージョンは{0}桁で入力してください", itemCount))
            textBoxKeyVer.Select() : Exit Sub
        End If

        ' 鍵バージョンの16進数入力チェック
        If Not IsHexString(textBoxKeyVer.Text) Then
            MsgBox("鍵バージョンは16進文字で入力してください")
            textBoxKeyVer.Select() : Exit Sub
        End If

        ' コードをリストに追加
        listView.Items.Add(textBoxCode.Text)
        ' The code becomes the item text (SubItems(0)) and the key version becomes SubItems(1).
        ' The registration functions read these two positions back.
        listView.Items(listView.Items.Count - 1).SubItems.Add(textBoxKeyVer.Text)

        ' テキストボックスをクリア
        textBoxCode.Clear() : textBoxKeyVer.Clear()
        textBoxCode.Select()

    End Sub

    ''' <summary>
    ''' Maps any Add button, Remove button, code box, key version box or list view to its whole
    ''' group: DES area, DES service or AES service. An unrecognised control sets all four outputs
    ''' to Nothing, which every caller checks before acting.
    ''' </summary>
    Private Sub GetListviewEditControls(obj As Object, ByRef listView As ListView, ByRef textBoxCode As TextBox, ByRef textBoxKeyVer As TextBox, ByRef numUpDown As NumericUpDown)

        If obj Is btn5000SAuthRwsamDesNodeAreaAdd _
            OrElse obj Is btn5000SAuthRwsamDesNodeAreaRemove _
            OrElse obj Is txt5000SAuthRwsamDesNodeAreaCode _
            OrElse obj Is txt5000SAuthRwsamDesNodeAreaKeyVer _
            OrElse obj Is listv5000SAuthRwsamDesNodeArea Then
            listView = listv5000SAuthRwsamDesNodeArea
            textBoxCode = txt5000SAuthRwsamDesNodeAreaCode
            textBoxKeyVer = txt5000SAuthRwsamDesNodeAreaKeyVer
            numUpDown = num5000SAuthRwsamDesNodeAreaCnt

        ElseIf obj Is btn5000SAuthRwsamDesNodeServiceAdd _
            OrElse obj Is btn5000SAuthRwsamDesNodeServiceRemove _
            OrElse obj Is txt5000SAuthRwsamDesNodeServiceCode _
            OrElse obj Is txt5000SAuthRwsamDesNodeServiceKeyVer _
            OrElse obj Is listv5000SAuthRwsamDesNodeService Then
            listView = listv5000SAuthRwsamDesNodeService
            textBoxCode = txt5000SAuthRwsamDesNodeServiceCode
            textBoxKeyVer = txt5000SAuthRwsamDesNodeServiceKeyVer
            numUpDown = num5000SAuthRwsamDesNodeServiceCnt

        ElseIf obj Is btn5000SAuthRwsamAesNodeServiceAdd _
            OrElse obj Is btn5000SAuthRwsamAesNodeServiceRemove _
            OrElse obj Is txt5000SAuthRwsamAesNodeServiceCode _
            OrElse obj Is txt5000SAuthRwsamAesNodeServiceKeyVer _
            OrElse obj Is listv5000SAuthRwsamAesNodeService Then
            listView = listv5000SAuthRwsamAesNodeService
            textBoxCode = txt5000SAuthRwsamAesNodeServiceCode
            textBoxKeyVer = txt5000SAuthRwsamAesNodeServiceKeyVer
            numUpDown = num5000SAuthRwsamAesNodeServiceCnt

        Else
            listView = Nothing
            textBoxCode = Nothing
            textBoxKeyVer = Nothing
            numUpDown = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Enables only the diversification input that FeliCaAuthenticationAESRegKey reads for the
    ''' chosen key type. Indexes 0 and 1 use DivSourceId, indexes 2 and 3 use DivCode, and indexes 4
    ''' and 5 use DivCodeId. The storage radio buttons are adjusted through radKeyRegStorageEnDis
    ''' with a per-group argument.
    ''' </summary>
    Private Sub cmb5000SAuthRwsamAesKeyType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb5000SAuthRwsamAesKeyType.SelectedIndexChanged

        Select Case cmb5000SAuthRwsamAesKeyType.SelectedIndex
            Case 0, 1
                radKeyRegStorageEnDis(0, rad5000SAuthRwsamAesSelRwsam, rad5000SAuthRwsamAesSelRam)
                ' 個別化コードラジオボタンの制御(GK or データID)
                txt5000SAuthRwsamAesDivCode.Enabled = False
                txt5000SAuthRwsamAesDivCodeId.Enabled = False
                txt5000SAuthRwsamAesDivSourceId.Enabled = True
            Case 2, 3
                radKeyRegStorageEnDis(2, rad5000SAuthRwsamAesSelRwsam, rad5000SAuthRwsamAesSelRam)
                ' 個別化コードラジオボタンの制御(GK or データID)
                txt5000SAuthRwsamAesDivCode.Enabled = True
                txt5000SAuthRwsamAesDivCodeId.Enabled = False
                txt5000SAuthRwsamAesDivSourceId.Enabled = False
            Case 4, 5
                radKeyRegStorageEnDis(1, rad5000SAuthRwsamAesSelRwsam, rad5000SAuthRwsamAesSelRam)
                ' 個別化コードラジオボタンの制御(GK or データID)
                txt5000SAuthRwsamAesDivCode.Enabled = False
                txt5000SAuthRwsamAesDivCodeId.Enabled = True
                txt5000SAuthRwsamAesDivSourceId.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Reads encrypted blocks using FeliCaInfo.IDt and the block list, then shows each returned
    ''' 16-byte block as a hex line. A failing library call or non-zero status flags are reported in
    ''' a message box.
    ''' </summary>
    Private Sub btn5000SFeliCaReadWithEnc_Click(sender As Object, e As EventArgs) Handles btn5000SFeliCaReadWithEnc.Click

        Dim blockElem As Byte
        Dim blockList As New List(Of Byte)
        Dim statusFlag(2) As Byte
        Dim rspDataCnt As Byte = 0
        Dim rspData(240) As Byte

        ' IDtのNULLチェック・サイズチェック
        If FeliCaInfo.IDt Is Nothing OrElse FeliCaInfo.IDt.Length < 2 Then
            MsgBox("Authenticationを実行してIDtを取得してください")
            Exit Sub
        End If

        ' リストの全要素数とブロック数を比較

        If lst5000SRwWithEncBlockList.Items.Count < num5000SRwWithEncBlockElemCnt.Value Then
            MsgBox("ブロックリストのアイテム数がブロック数未満です")
            Exit Sub
        End If

        ' 指定ブロック数が0の場合、ブロックリストを作成せずに関数/プロシージャを呼び出し
        blockElem = 0
        ' Each block list item is hex text parsed two characters at a time. blockElem counts
        ' bytes, not blocks, and both the block count and this byte length go to the library. For
        ' example, items "8000" and "8001" give 4 bytes and blockElem 4. A count of 0 sends an
        ' empty array.
        For i As Integer = 0 To Convert.ToInt32(num5000SRwWithEncBlockElemCnt.Value) - 1
            For j As Integer = 0 To lst5000SRwWithEncBlockList.Items(i).ToString.Length - 1 Step 2
                blockList.Add(Convert.ToByte(lst5000SRwWithEncBlockList.Items(i).ToString.Substring(j, 2), 16))
                blockElem += 1
            Next
        Next

        ' 関数を実行
        If AsiRw.FeliCa_ReadWithEnc(0, num5000STimeout.Value, FeliCaInfo.IDt, num5000SRwWithEncBlockElemCnt.Value, blockElem, blockList.ToArray, statusFlag, rspDataCnt, rspData, 0) <> 0 Then
            MsgBox("Readに失敗しました")
            Exit Sub
        End If

        ' レスポンスデータを表示
        If rspDataCnt > 0 Then
            ' rspDataCnt is treated as a number of 16-byte blocks, with block i formatted from
            ' offset i*16. For example, a count of 2 formats offsets 0 and 16. The display is
            ' cleared only when data arrived, so a zero count leaves the previous lines showing.
            Dim rspDataStr As String = Nothing
            lst5000SReadWithEncBlockData.Items.Clear()
            For i As Integer = 0 To rspDataCnt - 1
                My.Forms.MainForm.Byte2HexStr(rspDataStr, rspData, 16, i * 16)
                lst5000SReadWithEncBlockData.Items.Add(rspDataStr)
            Next
        End If

        ' ステータスフラグの表示及びエラーチェック
        If statusFlag(0) <> 0 OrElse statusFlag(1) <> 0 Then
            ' Status flags are checked only after the call returned 0. A non-zero flag pair is
            ' shown in hex; any data already listed stays on screen.
            MsgBox("ステータスフラグが正常ではありません" & vbNewLine &
                String.Format("ステータスフラグ1,2 = {0:X2},{1:X2}", statusFlag(0), statusFlag(1)))
        End If

    End Sub

    ''' <summary>
    ''' Writes encrypted blocks using FeliCaInfo.IDt. The block list is built exactly as for the
    ''' read, then one write-data item is taken per block. All input is validated before the library
    ''' is called, so a bad entry never causes a partial write.
    ''' </summary>
    Private Sub btn5000SFeliCaWriteWithEnc_Click(sender As Object, e As EventArgs) Handles btn5000SFeliCaWriteWithEnc.Click

        Dim blockElem As Byte
        Dim blockList As New List(Of Byte)
        Dim wrBlockDataList As New List(Of Byte)
        Dim statusFlag(2) As Byte

        ' IDtのNULLチェック・サイズチェック
        If FeliCaInfo.IDt Is Nothing OrElse FeliCaInfo.IDt.Length < 2 Then
            MsgBox("Authenticationを実行してIDtを取得してください")
            Exit Sub
        End If

        ' リストの全要素数とブロック数を比較
        If lst5000SRwWithEncBlockList.Items.Count < num5000SRwWithEncBlockElemCnt.Value Then
            MsgBox("ブロックリストのアイテム数がブロック数未満です")
            Exit Sub
        End If

        ' ブロック数が0の場合はブロックリストを作成せずに関数/プロシージャを呼び出し
        blockElem = 0
        For i As Integer = 0 To Convert.ToInt32(num5000SRwWithEncBlockElemCnt.Value) - 1
            For j As Integer = 0 To lst5000SRwWithEncBlockList.Items(i).ToString.Length - 1 Step 2
                blockList.Add(Convert.ToByte(lst5000SRwWithEncBlockList.Items(i).ToString.Substring(j, 2), 16))
                blockElem += 1
            Next
        Next

        ' There must be at least as many write-data items as the block count; only the first N are
        ' used, in the same order as the block list.
        If lst5000SWriteWithEncBlockData.Items.Count < num5000SRwWithEncBlockElemCnt.Value Then
            MsgBox("書き込みブロックデータのアイテム数がブロック数未満です")
            Exit Sub
        End If
        For i As Integer = 0 To Convert.ToInt32(num5000SRwWithEncBlockElemCnt.Value) - 1
            ' Spaces are stripped so data shown as spaced hex is accepted. If AddHexStrToByteList
            ' rejects an item, the handler exits with nothing written.
            If Not AddHexStrToByteList(lst5000SWriteWithEncBlockData.Items(i).ToString.Replace(" ", ""), 16, wrBlockDataList, 0, "書き込みブロックデータ") Then Exit Sub
        Next

        ' 関数を実行
        If AsiRw.FeliCa_WriteWithEnc(0, num5000STimeout.Value, FeliCaInfo.IDt, num5000SRwWithEncBlockElemCnt.Value, blockElem, blockList.ToArray, wrBlockDataList.ToArray, statusFlag, 0) <> 0 Then
            MsgBox("Writeに失敗しました")
            Exit Sub
        End If

        ' ステータスフラグの表示及びエラーチェック
        If statusFlag(0) <> 0 OrElse statusFlag(1) <> 0 Then
            ' As with the read, flags are examined only after a zero return from
            ' FeliCa_WriteWithEnc.
            MsgBox("ステータスフラグが正常ではありません" & vbNewLine &
                String.Format("ステータスフラグ1,2 = {0:X2},{1:X2}", statusFlag(0), statusFlag(1)))
        End If

    End Sub

#End Region

End Class
