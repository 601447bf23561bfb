Imports AlnoNex.Asi
''' <summary>
''' The connection comes from MainForm.AsiRw on Load, so clicks assume Load has run.
''' </summary>
Public Class demoIOL2100
  'デバイス操作モジュール
  Private m_Asi As ASI4API

  ''' <summary>
  ''' フォーム初期化
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub demoIOL2100_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    '本体処理 RWのインスタンス設定
    m_Asi = MainForm.AsiRw

    '初期化
    Call SetMsg("")
  End Sub

  ''' <summary>
  ''' CH切り替えボタン
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnSetCh_Click(sender As Object, e As EventArgs) Handles btnSetCh.Click
    ' CH1 has no branch below, so this default covers rbSetCh_1 and the case where no button is
    ' checked.
    Dim ChNo As Integer = 1
    '初期化
    Call SetMsg("")
    'CH判定
    If rbSetCh_2.Checked = True Then
      ChNo = 2
    ElseIf rbSetCh_3.Checked = True Then
      ChNo = 3
    ElseIf rbSetCh_4.Checked = True Then
      ChNo = 4
    End If
    'CH設定
    If m_Asi.EXTCTRL_SetCh(ChNo, 0, 128) <> 0 Then
      ' Any nonzero return counts as failure; the status line stays blank because it was cleared
      ' above.
      MsgBox("CHの設定に失敗しました。")
    Else
      Call SetMsg(String.Format("CH{0}に切り替えました。", ChNo))
    End If
  End Sub

  ''' <summary>
  ''' メッセージ表示
  ''' </summary>
  ''' <param name="a_Msg"></param>
  ''' <remarks></remarks>
  Private Sub SetMsg(ByVal a_Msg As String)
    lblMsg.Text = a_Msg
  End Sub

End Class
