' Drives an RFID reader/writer, mainly over a serial port, with a TCP link that Close ends through
' Disconnect. Open configures and opens the port, raises DTR, waits, drops pending input and
' resets the receive positions before calling ModeReset. IsOpen and Close both depend on the
' connection kind recorded in m_ConnectionDevice. Each packet goes to CallOnIOPacket, which gives
' a trimmed copy to the raw OnIOPacket delegate and then, for received packets only, routes it by
' its response-code byte to inventory, polling, custom or ISO18000-3M3 callbacks. Shared helpers
' turn UIDs, hex text and checksum bytes into one another, and status or command codes into
' display text.
Imports System.Threading
Imports System.IO.Ports
Imports System.Net.Sockets

Partial Public Class ASI4API
  Implements IDisposable

#Region " インスタンス変数 "

#Region " 汎用 "
  ''' <summary>通信ポートオブジェクト</summary>
  Private WithEvents m_ComPort As SerialPort

  ''' <summary>受信バッファサイズ</summary>
  Private Const RECIEVE_BUFFER_SIZE As Integer = 4096

  ''' <summary>送信バッファサイズ</summary>
  Private Const SEND_BUFFER_SIZE As Integer = 256

  Private Const DEFAULT_TIMEOUT As Integer = 1000

  ''' <summary>
  ''' Raw receive area indexed by g_iBufWritePos and g_iBufReadPos. BufferClear resets only these
  ''' two positions, so old bytes stay in the array until they are overwritten.
  ''' </summary>
  Private g_baRecieveBuffer(RECIEVE_BUFFER_SIZE - 1) As Byte
  Private g_iBufWritePos As Integer = 0
  Private g_iBufReadPos As Integer = 0
  Private g_RequestDataSize As Integer = 0

  Private Const COMMAND_DATA_MAXSIZE As Integer = 120
  Public Const DEFAULT_UNITADDRESS As Integer = 0
  ''' <summary>
  ''' Also gives RESPONSE_TIMEOUT_WRITEBYTES its starting value, so changing this constant changes
  ''' that field's default. The public timeout fields below belong to each instance and can be
  ''' changed after construction.
  ''' </summary>
  Public Const RESPONSE_TIMEOUT_DEFAULT As Integer = 3000

  ''' <summary>Write実行時の最大待ち時間</summary>
  Public RESPONSE_TIMEOUT As Integer = 5000
  ''' <summary>ASYNC実行中のタイムアウト時間</summary>
  Public RESPONSE_TIMEOUT_ASYNC As Integer = 800
  ''' <summary>FeliCaコマンド実行中のタイムアウト時間</summary>
  Public RESPONSE_TIMEOUT_FELICA As Integer = 500
  ''' <summary>Inventoryコマンド実行中のタイムアウト時間</summary>
  Public RESPONSE_TIMEOUT_INVENTORY As Integer = 2000
  '''<summary>ISO18000-3M3各種Readコマンド実行中のタイムアウト時間</summary>
  Public RESPONSE_TIMEOUT_INVENTORY2 As Integer = 8000
  ''' <summary>Write実行中のタイムアウト時間</summary>
  Public RESPONSE_TIMEOUT_WRITEBYTES As Integer = RESPONSE_TIMEOUT_DEFAULT
  ''' <summary>MIFARE実行中のタイムアウト時間</summary>
  Public RESPONSE_TIMEOUT_TYPEA As Integer = 500

  ''' <summary>最後の送信コマンド</summary>
  Private LastCommand As Byte = 0
  ''' <summary>最後の送信サブコマンド</summary>
  Private LastSubCommand As Byte = 0

  Private responsePacket As Byte()
  Private responseStatus As Integer
  ''' <summary>
  ''' Both constructors end up assigning a new Object here, so this field is never Nothing once an
  ''' instance exists.
  ''' </summary>
  Private responseSignal As Object

#End Region

#Region " 受信 & 送信 "
  ''' <summary>受信バッファ</summary>
  Public m_RecvBuff(RECIEVE_BUFFER_SIZE - 1) As Byte

  ''' <summary>送信バッファ</summary>
  Private m_SendBuff(SEND_BUFFER_SIZE - 1) As Byte

  ''' <summary>
  ''' IsOpen returns False only while this holds the enum's zero value, which is also the field's
  ''' default before any Open.
  ''' </summary>
  Private m_ConnectionDevice As ConnectionDevice

  Private m_TCP As TcpClient
  ''' <summary>
  ''' Close does not touch these two fields itself; for a TCP link it leaves the teardown to
  ''' Disconnect.
  ''' </summary>
  Private m_Stream As NetworkStream

#End Region

#Region " 非同期受信 "
  Private m_ThreadRW As Threading.Thread

  Private m_AsyncEnabled As Boolean = False
  ''' <summary>
  ''' IsAsyncRcv reports m_AsyncAlive, not m_AsyncEnabled, so the two flags can differ from what
  ''' callers see.
  ''' </summary>
  Private m_AsyncAlive As Boolean = False

#End Region

#Region " ASIデバイス情報 "
  ''' <summary>リーダライタの種類</summary>
  Private g_Model As AsiModel = AsiModel.UNKOWN
#End Region

#End Region                ' インスタンス変数の終わり


#Region " 定数宣言 "
  Public Const STX As Byte = &H2 '開始文字
  Public Const ETX As Byte = &H3 '終端文字
  Public Const ADDR As Byte = &H0 '宛先

  Public Const ACK As Byte = &H30 '正常応答
  Public Const NAK As Byte = &H31 '異常応答

#Region "応答コード"
  ''' <summary>
  ''' CallOnIOPacket compares the response-code byte against these same values (&amp;H64, &amp;H66,
  ''' &amp;H68 and CUSTOM1) to choose a callback.
  ''' </summary>
  Public Const DTCT As Byte = &H64 'ISO1693カード検出応答
  Public Const NFCR As Byte = &H66 'NFCカード検出応答
  Public Const CR As Byte = &HD '標準のUIDの後ろに付与 (CCと同じ値)
  Public Const CUSTOM1 As Byte = &HF1 'Androidユーザー任意のコマンドコード
  Public Const INVRD As Byte = &H67
  Public Const I180003M3INV As Byte = &H68
#End Region

#End Region

  Public DebugFlag As DebugFlagStruct

  Public Const UnitAddress_ASINET As Byte = &H80

  ''' <summary>
  ''' Set after the first Dispose call, so any later call skips the close-and-release step.
  ''' </summary>
  Protected disposed As Boolean = False

  Private g_ModuleType As UShort

#Region " イニシャライザ・デストラクタ "

  ''' <summary>
  ''' Only builds the SerialPort object with 8 data bits, no parity and one stop bit. The port stays
  ''' closed until Open, and PortName and BaudRate can still be changed before then.
  ''' </summary>
  Public Sub New(portName As String, Optional baudRate As Integer = 38400)
    m_ComPort = New SerialPort(portName, baudRate, Parity.None, 8, StopBits.One)
    responseSignal = New Object()
    '***受信全体をログに記録する ※ログ出力が大量になるのでデバッグルーチンでONにする
    DebugFlag.FullRxdLog = False
  End Sub

  Public Sub New()
    ' With no arguments, the port is COM1 at 38400 baud.
    MyClass.New("COM1", 38400)
  End Sub

  ''' <summary>
  ''' When disposing is False, as on the finalizer path, the port is neither closed nor released.
  ''' Either way disposed becomes True, so a repeated call does nothing.
  ''' </summary>
  Protected Overridable Sub Dispose(disposing As Boolean)
    If Me.disposed = False Then
      If disposing Then
        '終了子・デストラクタではここまで実行しない
        If Me.IsOpen Then Me.Close()
        ' After this, PortName, BaudRate and Open all dereference a Nothing port and throw.
        Me.m_ComPort = Nothing
      End If
    End If
    Me.disposed = True
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Me.Dispose(True)
    ' The instance's resources are already released, so the runtime is told not to run a finalizer
    ' for it.
    GC.SuppressFinalize(Me)
  End Sub

  ''' <summary>
  ''' ASIデバイスと接続中かどうか
  ''' </summary>
  Public ReadOnly Property IsOpen As Boolean
    Get
      If m_ConnectionDevice = 0 Then
        Return False
      Else
        Return True
      End If
    End Get
  End Property

  Public Property PortName As String
    Get
      Return m_ComPort.PortName
    End Get
    Set(value As String)
      ' SerialPort refuses a new name while the port is open. That is why the Open overload that
      ' takes a port name closes any current connection first.
      m_ComPort.PortName = value
    End Set
  End Property

  Public Property BaudRate As Integer
    Get
      Return m_ComPort.BaudRate
    End Get
    Set(value As Integer)
      m_ComPort.BaudRate = value
    End Set
  End Property

  Public ReadOnly Property Model As AsiModel
    Get
      Return g_Model
    End Get
  End Property

  Public ReadOnly Property IsAsyncRcv As Boolean
    Get
      Return m_AsyncAlive
    End Get
  End Property

  Public ReadOnly Property ModuleType As UShort
    Get
      Return g_ModuleType
    End Get
  End Property

  Public ReadOnly Property DeviceType As ConnectionDevice
    Get
      Return m_ConnectionDevice
    End Get
  End Property

  ''' <summary>
  ''' ASIデバイスと接続します
  ''' </summary>
  ''' <param name="_Address">ユニットアドレス</param>
  Public Overloads Sub Open(Optional ByVal _Address As Integer = 0)
    ' Throws if the port cannot be opened, before any connection state changes. The overload
    ' taking a port name catches this and reports CANTOPEN.
    m_ComPort.Open()
    ' Recorded right after the port opens, so IsOpen is True and Close will close the serial port
    ' even if a later step throws.
    m_ConnectionDevice = ConnectionDevice.SERIAL
    ' DTR is raised and 250 ms allowed to pass. DiscardInBuffer then drops any bytes that arrived
    ' meanwhile, and BufferClear restarts the software positions at 0 before the reset exchange.
    m_ComPort.DtrEnable = True
    Thread.Sleep(250)
    m_ComPort.DiscardInBuffer()
    BufferClear()
    ModeReset(_Address)
    m_ConnectionDevice = ConnectionDevice.SERIAL
  End Sub

  ''' <summary>
  ''' ポート名とボーレートを指定してASIデバイスと接続します
  ''' </summary>
  ''' <param name="_PortName">ポート名</param>
  ''' <param name="_BaudRate">ボーレート</param>
  ''' <param name="_Address">ユニットアドレス</param>
  ''' <returns>リーダライタの種類</returns>
  Public Overloads Function Open(ByVal _PortName As String, Optional ByVal _BaudRate As Integer = 38400, Optional ByVal _Address As Integer = 0) As AsiModel
    ' An open connection must be closed first, because the port name cannot be changed on an open
    ' SerialPort.
    If IsOpen Then Close()
    PortName = _PortName
    BaudRate = _BaudRate
    Try
      ' Any exception from opening, the DTR step or ModeReset lands in the Catch below.
      Open(_Address)
      Dim currentModel As AsiModel = Model
    Catch ex As Exception
      ' On any failure the result is CANTOPEN; on success it is whatever Model holds after Open
      ' returns.
      g_Model = AsiModel.CANTOPEN
    End Try
    Return Model
  End Function

  ''' <summary>
  ''' ASIデバイスとの接続を解除します
  ''' </summary>
  Public Sub Close()
    ' Errors from closing are swallowed. The Finally block resets the connection kind, so IsOpen
    ' becomes False even if Close or Disconnect throws.
    Try
      If m_ConnectionDevice = ConnectionDevice.SERIAL Then
        ' Yields the rest of the current time slice to other ready threads before the port is
        ' closed.
        Thread.Sleep(0)
        m_ComPort.Close()
      End If
      If m_ConnectionDevice = ConnectionDevice.TCP Then
        Disconnect()
      End If
    Catch ex As Exception
    Finally
      '最後に必ず実行するFinallyの句
      m_ConnectionDevice = ConnectionDevice.NONE
    End Try
  End Sub

  ''' <summary>
  ''' DTR信号ON/OFF
  ''' </summary>
  ''' <param name="OnOff">ON/OFF</param>
  ''' <returns></returns>
  Public Function ControlDTR(ByVal OnOff As Boolean) As Boolean
    Try
      ' Returns False for TCP or no connection. An exception from the port property also ends in
      ' False, and only a successful set returns True.
      If m_ConnectionDevice <> ConnectionDevice.SERIAL Then Return False
      m_ComPort.DtrEnable = OnOff : Return True
    Catch ex As Exception
      'OpenしていないポートのPropertyに触るとエラー
    End Try
    Return False
  End Function

#End Region

#Region "static 型体system"

  ''' <summary>
  ''' 1byteデータを16進数の文字列に変換する
  ''' </summary>
  ''' <param name="by">変換するデータ</param>
  ''' <returns>変換後の文字列</returns>
  Public Overloads Shared Function ByteToHex(ByVal by As Byte) As String
    ' Hex gives uppercase digits without padding, so &H0A becomes "A" and is padded to "0A".
    Return Hex(by).PadLeft(2, "0"c)
  End Function

  ''' <summary>
  ''' ステータスコードからメッセージを取得する
  ''' </summary>
  ''' <param name="statusCode">ステータスコード</param>
  ''' <param name="ErrCode">エラーコード</param>
  ''' <returns>ステータスコードに対応するメッセージを返す</returns>
  Public Overloads Shared Function GetStatusMessage(statusCode As Integer, Optional ErrCode As Byte = 0) As String
    ' Matches the status code exactly. Only -13 reads ErrCode: it casts it to AsiStatus to pick a
    ' NAK detail, and uses the plain NAK text when the detail is not listed. Any other unlisted
    ' status code yields the unknown-error text.
    Dim strMsg As String
    Select Case statusCode
      Case 0 : strMsg = "正常終了"
      Case -1 : strMsg = "現在のモードでは実行できません"
      Case -3 : strMsg = "ポートがオープンされていません"
      Case 256 : strMsg = "受信タイムアウト"
      Case -2 : strMsg = "受信パケットが正しくありません"
      Case -5 : strMsg = "省電力連続インベントリモードが解除されました"

      Case 2 : strMsg = "タイムオーバー"
      Case 4 : strMsg = "受信タイムオーバー"
      Case 7 : strMsg = "コマンド実行エラー"
      Case 8 : strMsg = "検出エラー"
      Case 9 : strMsg = "タグへの書き込みが不完全"
      Case 10 : strMsg = "アンテナ保護回路作動"
      Case 65 : strMsg = "コマンドに誤りがあります"
      Case 66 : strMsg = "SUM不正"
      Case 68 : strMsg = "未対応コマンド"
      Case 70 : strMsg = "通信モード設定エラー"
      Case 71 : strMsg = "通信モードエラー"
      Case 72 : strMsg = "継続受信時エラー"
      Case 73 : strMsg = "指定アドレスのデバイスなし"
      Case 74 : strMsg = "通信障害"
      Case 75 : strMsg = "アドレス格納領域無し"
      Case 76 : strMsg = "指定ブロック数オーバー"
      Case 77 : strMsg = "UID無し"
      Case 78 : strMsg = "UID取得開始位置エラー"
      Case 79 : strMsg = "取得UID数エラー"

      Case -100 : strMsg = "受信パケットの開始文字が不正"
      Case -101 : strMsg = "受信パケットのコマンドが不正"
      Case -102 : strMsg = "受信パケットのデータ長が不正"
      Case -103 : strMsg = "受信パケットの終端文字が不正"
      Case -104 : strMsg = "受信パケットのSUMが不正"

      Case -13
        Select Case CType(ErrCode, AsiStatus)
          Case AsiStatus.STS_TIME_OVR : strMsg = "NAK受信:タイムオーバー"
          Case AsiStatus.STS_ERR : strMsg = "NAK受信:コマンド実行エラー"
          Case AsiStatus.STS_ERR_WRITEBYTES : strMsg = "NAK受信:タグへの書き込みが不完全"
          Case AsiStatus.STS_ANT_PROTECTED : strMsg = "NAK受信:保護回路作動"
          Case AsiStatus.STS_DATANUM_ERR : strMsg = "NAK受信:データ長異常"
          Case AsiStatus.STS_SUM_ERR : strMsg = "NAK受信:SUM値不正"
          Case AsiStatus.STS_CMD_ERR : strMsg = "NAK受信:コマンドまたはパラメータが不正"
          Case AsiStatus.STS_ADRS_ERR : strMsg = "NAK受信:指定アドレスのデバイスが存在しない"
          Case AsiStatus.STS_RDM_BLOCKS_ERR : strMsg = "NAK受信:読み出しブロック数が最大値を超えている"
          Case AsiStatus.STS_NO_UID : strMsg = "NAK受信:UID無し"
          Case AsiStatus.STS_UID_POS_ERR : strMsg = "NAK受信:UID取得開始位置が不正"
          Case AsiStatus.STS_UID_NUM_ERR : strMsg = "NAK受信:取得UID数が不正"
          ' 以下、I-Code SLI対応
          Case AsiStatus.STS_ERR_MEMOVER : strMsg = "NAK受信:メモリオーバー"
            ' 以下、Felica対応
          Case AsiStatus.STS_AUTH_ERR : strMsg = "NAK受信:認証エラー"
          Case AsiStatus.STS_SAM_NONE : strMsg = "NAK受信:SAM無し/非対応SAM"
          Case AsiStatus.STS_KEY_NOT_FOUND : strMsg = "NAK受信:鍵が登録されていない"
          Case AsiStatus.STS_KEY_EXIST : strMsg = "NAK受信:鍵が既に登録されている"
          Case AsiStatus.STS_KEY_FULL : strMsg = "NAK受信:鍵登録領域フル"
          Case AsiStatus.STS_SAM_ERR : strMsg = "NAK受信:SAMエラー"
          Case Else : strMsg = "NAK受信"
        End Select

      Case Else : strMsg = "不明なエラー"
    End Select

    Return strMsg
  End Function

  ''' <summary>
  ''' コマンド名を取得する
  ''' </summary>
  ''' <param name="Cmd">コマンド</param>
  ''' <param name="SubCmd">サブコマンド</param>
  ''' <returns>コマンドに対応する文字列を返す</returns>
  Public Overloads Shared Function GetCommandName(ByVal Cmd As Byte, ByVal SubCmd As Byte) As String
    ' Looks up Cmd first, then SubCmd for the commands that have subcommand tables. An unlisted
    ' subcommand falls back to the command prefix with SubCmd as two-digit hex: Cmd &H4F with
    ' SubCmd &H07 gives "4F(07):" plus the unknown-command text. Commands without a table ignore
    ' SubCmd, except &H75, where only &H11 selects the LED text.
    Dim strMsg As String
    Select Case Cmd
      Case &H4F
        Select Case SubCmd
          Case &H0 : strMsg = "4F(00):動作モード取得"
          Case &H50 : strMsg = "4F(50):カレントUID取得"
          Case &H54 : strMsg = "4F(54):UIDデータ取得"
          Case &H90 : strMsg = "4F(90):ROMバージョン取得"
          Case &H92 : strMsg = "4F(92):Moduleタイプ取得"
          Case &HE2 : strMsg = "4F(E2):RFパラメータ取得"
          Case &HE3 : strMsg = "4E(E3):プロトコル別パラメータ取得"
          Case Else : strMsg = "4F(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select
      Case &H4E
        Select Case SubCmd
          Case &H0 : strMsg = "4E(00):動作モード設定"
          Case &H50 : strMsg = "4E(50):カレントUID設定"
          Case &H9E : strMsg = "4E(9E):RF送信信号設定"
          Case &H9F : strMsg = "4E(9F):リセット"
          Case &HE2 : strMsg = "4E(E2):RFパラメータ設定"
          Case &HE3 : strMsg = "4E(E3):プロトコル別パラメータ設定"
          Case &HE4 : strMsg = "4E(E3):プロトコル別パラメータ保存"
          Case Else : strMsg = "4E(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select
      Case &H6F : strMsg = "6F:連続Inventory間隔設定"
      Case &H42 : strMsg = "42:ブザー鳴動"
      Case &H78
        Select Case SubCmd
          Case &H0 : strMsg = "78(00):Path Through Command"
          Case &H1 : strMsg = "78(01):Inventory"
          Case &H2 : strMsg = "78(02):StayQuiet"
          Case &HF0 : strMsg = "78(F0):Inventory2"
          Case &HF1 : strMsg = "78(F1):Inventory2Async"
          Case &H20 : strMsg = "78(20):ReadSingleBlock"
          Case &H23 : strMsg = "78(23):ReadMultiBlock"
          Case &H2C : strMsg = "78(2C):GetMBlockSecSt"
          Case &H21 : strMsg = "78(21):WriteSingleBlock"
          Case &HA1 : strMsg = "78(A1):WriteBytes"
          Case &H22 : strMsg = "78(22):LockBlock"
          Case &H27 : strMsg = "78(23):WriteAFI"
          Case &H28 : strMsg = "78(28):LockAFI"
          Case &H29 : strMsg = "78(29):WriteDSFID"
          Case &H2A : strMsg = "78(2A):LockDSFID"
          Case &H2B : strMsg = "78(2B):GetSystemInfo"
          Case Else : strMsg = "78(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select

      Case &H70 : strMsg = "70:通信モード設定"
      Case &H71 : strMsg = "71:InventoryとFeliCaPolling"
      Case &H72 : strMsg = "72:FeliCa Polling"
      Case &H73 : strMsg = "73:FeliCa通信コマンド"
      Case &H74 : strMsg = "74:モバイルFeliCa特定機能の起動"
      Case &H7B : strMsg = "7B:RS-232C通信ボーレート変更"
      Case &H75
        If SubCmd = &H11 Then
          strMsg = "75(11):LED制御"
        Else
          strMsg = "75:IO制御"
        End If

        '' 以下、ASI-Net追加コマンド
      Case &H81
        Select Case SubCmd
          Case &H1 : strMsg = "81(01):マルチターゲットポーリング"
          Case &H2 : strMsg = "81(02):マルチターゲットポーリング解除"
          Case &HF0 : strMsg = "81(F0):CR95HFパススルーコマンド"
          Case &H10 : strMsg = "81(10):LPCDアナログ受信信号レベル取得"
          Case &H11 : strMsg = "81(11):LPCDアナログ受信信号レベルしきい値取得"
          Case &H12 : strMsg = "81(12):LPCDアナログ受信信号レベルしきい値設定"
          Case &H13 : strMsg = "81(13):LPCD開始"
          Case &H14 : strMsg = "81(14):LPCD停止"
          Case Else : strMsg = "81(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select

        '' 以下、ASI-Net追加コマンド
      Case &H82
        Select Case SubCmd
          Case &H0 : strMsg = "82(00):FeliCa Path Through Command"
          Case &H20 : strMsg = "82(21):FeliCa Read Without Encryption"
          Case &H21 : strMsg = "82(22):FeliCa Write Without Encryption"
          Case &H1 : strMsg = "82(01):FeliCa Command with Encryption"
          Case &H22 : strMsg = "82(22):FeliCa Read with Encryption"
          Case &H23 : strMsg = "82(23):FeliCa Write with Encryption"
          Case &H24 : strMsg = "82(24):FeliCa Search Service Code"
          Case &H25 : strMsg = "82(25):FeliCa Request Product Information"
          Case &H26 : strMsg = "82(26):FeliCa Get System Status"
          Case &H27 : strMsg = "82(27):FeliCa Update Random ID"
          Case &H28 : strMsg = "82(28):FeliCa Authentication(DES)"
          Case &H29 : strMsg = "82(29):FeliCa Authentication(AES)"
          Case &H2A : strMsg = "82(2A):FeliCa Authentication with Registered Key(DES)"
          Case &H2B : strMsg = "82(2B):FeliCa Authentication with Registered Key(AES)"
          Case &H2C : strMsg = "82(2C):FeliCa Change Parameter"
          Case &H41 : strMsg = "82(41):FeliCa Lite-S Authentication"
          Case &H42 : strMsg = "82(42):FeliCa Lite-S Authentication with Registered Key"
          Case &H43 : strMsg = "82(43):FeliCa Lite-S Read"
          Case &H44 : strMsg = "82(44):FeliCa Lite-S Write"
          Case &H61 : strMsg = "82(61):Mobile FeliCa Request Block Information"
          Case &H62 : strMsg = "82(62):Mobile FeliCa Get Container Issue Information"
          Case &HA0 : strMsg = "82(A0):FeliCa RW-SAM Command"
          Case &HA1 : strMsg = "82(A1):FeliCa RW-SAM Self Check"
          Case &HA2 : strMsg = "82(A2):FeliCa RW-SAM Set Mode"
          Case &HB1 : strMsg = "82(B1):Register FeliCa Key"
          Case &HB2 : strMsg = "82(B2):Delete FeliCa Key"
          Case &HB3 : strMsg = "82(B3):Register FeliCa Lite-S Key"
          Case &HB4 : strMsg = "82(B4):Delete FeliCa Lite-S Key"
          Case &HB5 : strMsg = "82(B5):Register FeliCa Diversification Code Source"
          Case &HB6 : strMsg = "82(B6):Delete FeliCa Diversification Code Source"
          Case &HB7 : strMsg = "82(B7):Register FeliCa Diversification Code"
          Case &HB8 : strMsg = "82(B8):Delete FeliCa Diversification Code"
          Case &HB9 : strMsg = "82(B9):Get Registered FeliCa Key Info"
          Case &HBA : strMsg = "82(BA):Register RW-SAM Utility Key"
          Case &HBB : strMsg = "82(BB):Delete RW-SAM Utility Key"

          Case Else : strMsg = "82(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select

      Case &H83    'TypeA関連
        Select Case SubCmd
          Case &H0 : strMsg = "83(00):TypeA Path Through Command"
          Case &H20 : strMsg = "83(20):TypeA Read"
          Case &H21 : strMsg = "83(21):TypeA Write"
          Case &H22 : strMsg = "83(22):TypeA Write4"
          Case &H23 : strMsg = "83(23):TypeA Authentication"

          Case Else : strMsg = "83(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select

      Case &H84    'TypeB関連
        Select Case SubCmd
          Case &H0 : strMsg = "84(00):TypeB Command"
          Case &H20 : strMsg = "84(21):TypeB Read"
          Case &H21 : strMsg = "84(22):TypeB Write"
          Case &HEE : strMsg = "84(EE):TypeB 動作パラメータの設定"
          Case &HEF : strMsg = "84(EF):TypeB 動作パラメータの取得"
          Case Else : strMsg = "84(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select

      Case &H86    'ISO18000-3M3関連
        Select Case SubCmd
          Case &H1 : strMsg = "86(01):ISO18000-3M3 Inventory"
          Case &H2 : strMsg = "86(02):ISO18000-3M3 Active Target"
          Case &H20 : strMsg = "86(20):ISO18000-3M3 Read"
          Case &H21 : strMsg = "86(21):ISO18000-3M3 Write"
          Case &H22 : strMsg = "86(22):ISO18000-3M3 Lock"
          Case &H23 : strMsg = "86(23):ISO18000-3M3 Kill"
          Case &H30 : strMsg = "86(30):ISO18000-3M3 Set EPC"
          Case &H31 : strMsg = "86(31):ISO18000-3M3 Set Password"

          Case Else : strMsg = "86(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select

      Case &H85    'SRIコマンド用
        Select Case SubCmd
          Case &H1 : strMsg = "85(01):SRI Polling"
          Case &H20 : strMsg = "85(20):SRI Read"
          Case &H21 : strMsg = "85(21):SRI Write"

          Case Else : strMsg = "85(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select
      Case &H91   'ISO7816
        Select Case SubCmd
          Case &H0 : strMsg = "91(00):ISO7816 APDU Command"
          Case &H1 : strMsg = "91(00):ISO7816 Card Activate"
          Case &H2 : strMsg = "91(00):ISO7816 Card Deactivate"
          Case &H21 : strMsg = "91(21):リーダライタチャンネル切り替え"

          Case Else : strMsg = "91(" + ByteToHex(SubCmd) + "):不明なコマンド"
        End Select
      Case &HF0 : strMsg = "F0:電気錠制御コマンド"
      Case &HF1 : strMsg = "F1:電気錠状態取得コマンド"

      ' An unknown Cmd is shown as two-digit hex followed by the unknown-command text, whatever
      ' SubCmd holds.
      Case Else : strMsg = ByteToHex(Cmd) + ":不明なコマンド"
    End Select

    Return strMsg
  End Function

#End Region

#Region " 伝文入出力通知 "
  ''' <summary>
  ''' One delegate only: assigning replaces the previous handler, and Nothing turns raw
  ''' notifications off.
  ''' </summary>
  Public Property OnIOPacket As IOPacketHandler
    Get
      Return FOnIOPacket
    End Get
    Set(value As IOPacketHandler)
      FOnIOPacket = value
    End Set
  End Property
  Private FOnIOPacket As IOPacketHandler = Nothing

  ''' <summary>
  ''' 伝文入出力通知処理のデリゲートを呼び出す
  ''' </summary>
  ''' <param name="type">種別</param>
  ''' <param name="baPacket">通信伝文</param>
  ''' <param name="byPacketSize">伝文長</param>
  ''' <param name="status">ステータス</param>
  Private Sub CallOnIOPacket(ByVal type As PacketType, ByVal baPacket As Byte(), ByVal byPacketSize As Integer, ByVal status As Integer)
    ' Subscribers get a copy of exactly byPacketSize bytes, so they cannot change baPacket and any
    ' unused tail of the buffer is cut off. A byPacketSize larger than baPacket.Length makes
    ' Array.Copy throw.
    Dim by As Byte() = New Byte(byPacketSize - 1) {}
    Array.Copy(baPacket, by, byPacketSize)
    If OnIOPacket IsNot Nothing Then
      ' The timestamp is the local time at notification, not at reception.
      OnIOPacket.Invoke(type, by, byPacketSize, status, Now)
    End If

    ' Sent packets and any other type stop after the raw notification; only received packets reach
    ' the typed callbacks. The code is read from baPacket itself, so it needs at least 3 bytes
    ' there.
    If type = PacketType.RX_PACKET Then
      ' The response code sits at index 2 (RESPONSE_CODE). Codes &H65 and &H67 get only the raw
      ' notification above; any code not listed here returns without a typed callback.
      Select Case baPacket(2)
        Case &H65, &H67
          Return
        Case &H64
          ' The unit byte at index 1 and a UID taken from index 4 (RESPONSE_DATA) go to
          ' InventoryResponse, and to InventoryAndFeliCaPollingResponse while combined polling
          ' reports. For packets of 8 bytes or more, GetUid reads 8 bytes from index 4, so the
          ' packet must hold at least 12 bytes or BitConverter throws.
          If InventoryResponse IsNot Nothing Then InventoryResponse.Invoke(by(1), TagType.TAG_ISO15693, GetUid(by, 4))
          If InventoryAndFeliCaPollingResponse IsNot Nothing Then InventoryAndFeliCaPollingResponse.Invoke(by(1), TagType.TAG_ISO15693, GetUid(by, 4))
        Case &H66
          ' A FeliCa card found by combined polling or FeliCaPolling: its IDm from index 4.
          If InventoryAndFeliCaPollingResponse IsNot Nothing Then InventoryAndFeliCaPollingResponse.Invoke(by(1), TagType.TAG_FeliCa, GetUid(by, 4))
          If FeliCaPollingResponse IsNot Nothing Then FeliCaPollingResponse.Invoke(by(1), TagType.TAG_FeliCa, GetUid(by, 4))
          ' A card found by continuous multi-polling: data as the Multi_Polling reply (01, option, system ID, card data).
          If MultiPollingResponse IsNot Nothing Then MultiPollingResponse.Invoke(by(1), by(6), by.Skip(7).Take(by(3) - 3).ToArray())
        Case CUSTOM1
          ' The door unit's event: the event type and the door status.
          CallCustomResponse(by(1), by(4), by(5))
        Case &H68
          ' Unlike the other cases, this handler receives the whole copied packet and its length,
          ' so it must parse the ISO18000-3M3 reply itself.
          If ISO180003M3_InventoryResponse IsNot Nothing Then
            ISO180003M3_InventoryResponse.Invoke(by(1), by, byPacketSize)
          End If
      End Select
    End If
  End Sub

#End Region

#Region " Inventoryコマンドの応答デリゲート定義 "

  ''' <summary>
  ''' Each typed callback is a single delegate held in a field. CallOnIOPacket tests each one for
  ''' Nothing before invoking it, so leaving a property unset simply skips that notification.
  ''' </summary>
  Private FInventoryResponse As InventoryResponseHandler = Nothing
  Private FInventoryAndFeliCaPollingResponse As InventoryResponseHandler = Nothing
  Private FFeliCaPollingResponse As InventoryResponseHandler = Nothing
  Private FMultiPollingResponse As MultiPollingResponseHandler = Nothing
  Private FISO180003M3_InventoryResponse As ISO180003M3_InventoryResponseHandler = Nothing

  Public Property InventoryResponse As InventoryResponseHandler
    Get
      Return FInventoryResponse
    End Get
    Set(value As InventoryResponseHandler)
      FInventoryResponse = value
    End Set
  End Property

  Public Property InventoryAndFeliCaPollingResponse As InventoryResponseHandler
    Get
      Return FInventoryAndFeliCaPollingResponse
    End Get
    Set(value As InventoryResponseHandler)
      FInventoryAndFeliCaPollingResponse = value
    End Set
  End Property

  Public Property FeliCaPollingResponse As InventoryResponseHandler
    Get
      Return FFeliCaPollingResponse
    End Get
    Set(value As InventoryResponseHandler)
      FFeliCaPollingResponse = value
    End Set
  End Property

  Public Property MultiPollingResponse As MultiPollingResponseHandler
    Get
      Return FMultiPollingResponse
    End Get
    Set(value As MultiPollingResponseHandler)
      FMultiPollingResponse = value
    End Set
  End Property

  Public Property ISO180003M3_InventoryResponse As ISO180003M3_InventoryResponseHandler
    Get
      Return FISO180003M3_InventoryResponse
    End Get
    Set(value As ISO180003M3_InventoryResponseHandler)
      FISO180003M3_InventoryResponse = value
    End Set
  End Property

#End Region '応答デリゲート定義の終わり


#Region " 動作モードの定義 "

  ''' <summary>
  ''' Starts as UNKOWN and changes only through SetFunctionMode.
  ''' </summary>
  Private FFunctionMode As RWFunctionMode = RWFunctionMode.UNKOWN
  Private FChangeFunctionMode As ChangeFunctionModeHandler = Nothing

  Private ReadOnly Property FunctionMode As RWFunctionMode
    Get
      Return FFunctionMode
    End Get
  End Property

  ''' <summary>
  ''' The mode is stored before the handler runs, so a handler that reads FunctionMode already sees
  ''' the new value.
  ''' </summary>
  Private Sub SetFunctionMode(ByVal value As RWFunctionMode)
    FFunctionMode = value
    If FChangeFunctionMode IsNot Nothing Then
      FChangeFunctionMode.Invoke(value)
    End If
  End Sub

  Private Property ChangeFunctionMode As ChangeFunctionModeHandler
    Get
      Return FChangeFunctionMode
    End Get
    Set(value As ChangeFunctionModeHandler)
      FChangeFunctionMode = value
    End Set
  End Property

  Private Function ModeCheck(ByVal mode As RWFunctionMode) As Boolean
    Return True
  End Function
#End Region

#Region " 応答パケットの位置 "
  ''' <summary>
  ''' Offsets within a received packet: unit byte at 1, response code at 2, data length at 3 and
  ''' data from 4. CallOnIOPacket uses the same positions as literals; the multi-polling case, for
  ''' example, takes by(3) - 3 bytes starting at index 7.
  ''' </summary>
  Private Const RESPONSE_UNIT As Integer = 1
  Private Const RESPONSE_CODE As Integer = 2
  Private Const RESPONSE_SIZE As Integer = 3
  Private Const RESPONSE_DATA As Integer = 4
#End Region

#Region " MT-8000 カスタムコマンド応答"

  ''' <summary>
  ''' MT-8000カスタムコマンドの応答デリゲート
  ''' </summary>
  Private FCustomResponse As CustomResponseHandler = Nothing

#End Region

#Region " APIポーリング停止 "

  Private BytesPollingStop(5) As Byte
  ''' <summary>
  ''' Both polling sequences are six bytes long; BytesPollingStop starts as six zero bytes.
  ''' </summary>
  Private BytesPollingStart As Byte() = New Byte() {&H6, &H0, &HFF, &HFF, &H1, &H0}

#End Region

#Region " 拡張通信処理 "

  'ドアロック制御用
  ''' <summary>非常解除要求。電気錠を解錠します(DOOR_IN の値は「0」)</summary>
  Public Const DOORLOCK_DENIAL As Byte = &H0
  ''' <summary>施錠要求。電気解錠を施錠します(DOOR_IN の値は「1」)</summary>
  Public Const DOORLOCK_LOCK As Byte = &H1
  ''' <summary>解錠要求。電気錠を解錠します(DOOR_IN の値は「2」)</summary>
  Public Const DOORLOCK_UNLOCK As Byte = &H2
  ''' <summary>扉開放。電気錠を解錠し5秒後に施錠します（DOOR_IN の値は「3」）</summary>
  Public Const DOORLOCK_OPEN As Byte = &H3

#End Region

  ''' <summary>．ポーリング時間(単位10ms)自動判別を行う時の値</summary>
  Private Const POLLING_AUTO_DETECT As Integer = -1

#Region " ISO18000-3M3定義"
  ''' <summary>ID有り。消費電力が大きくタグ検出時間が長い</summary>
  Public Const I18000P3M3_IDTYPE_NONE As Byte = &H0
  ''' <summary>EPCのみ。消費電力が小さくタグ検出時間が短い(推奨)　初期値</summary>
  Public Const I18000P3M3_IDTYPE_EPC As Byte = &H1
  ''' <summary>TIDのみ。消費電力が小さくタグ検出時間が短い</summary>
  Public Const I18000P3M3_IDTYPE_TID As Byte = &H2
  ''' <summary>TID+EPC+タグハンドル。消費電力が小さくタグ検出時間が短い</summary>
  Public Const I18000P3M3_IDTYPE_HANDLE As Byte = &H4

#End Region ' ISO18000-3M3定義の終わり


#Region " ヘルパ関数群 "

  ''' <summary>
  ''' 受信バッファの読み書き位置をクリアする
  ''' </summary>
  Public Sub BufferClear()
    ' Does not clear the array contents. Open calls this after DiscardInBuffer so that software
    ' positions and driver buffer start empty together.
    g_iBufWritePos = 0
    g_iBufReadPos = 0
  End Sub

#Region " [static functions] "
#Region " Bit Functions "

  ''' <summary>
  ''' バイト配列からuidを取得
  ''' </summary>
  ''' <param name="byData">データ</param>
  ''' <param name="offset">開始位置</param>
  ''' <returns>uid</returns>
  Public Overloads Shared Function GetUid(ByVal byData() As Byte, Optional ByVal offset As Integer = 0) As Long
    ' For arrays shorter than 8 bytes the offset is ignored: bytes are copied from index 0 into a
    ' zeroed 8-byte buffer. Otherwise 8 bytes are read from offset, which needs offset + 8 <=
    ' length or BitConverter throws. BitConverter follows machine byte order, little-endian on
    ' x86/x64, so {1,2,3} becomes &H030201 = 197121.
    Dim buf(7) As Byte
    If byData.Length < 8 Then
      Dim i, j As Integer
      For i = 0 To byData.Length - 1
        buf(i) = byData(i)
      Next
      For j = i To 7
        buf(i) = 0
      Next
      Return BitConverter.ToInt64(buf, 0)
    Else
      Return BitConverter.ToInt64(byData, offset)
    End If
  End Function

  ''' <summary>
  ''' 16進文字列からuidを取得
  ''' </summary>
  ''' <param name="HexString">16進文字列</param>
  ''' <returns>uid</returns>
  Public Overloads Shared Function GetUid(ByVal HexString As String) As Long
    ' Accepts up to 16 hex digits. "FFFFFFFFFFFFFFFF" gives -1 because the bits are taken as two's
    ' complement, and non-hex characters throw FormatException.
    Return Convert.ToInt64(HexString, 16)
  End Function

  ''' <summary>
  ''' uidを16進文字列に変換
  ''' </summary>
  ''' <param name="uid">変換するuid</param>
  ''' <returns>16進文字列</returns>
  Public Overloads Shared Function UidToString(ByVal uid As Long) As String
    ' Hex of a negative Long gives its 16-digit two's-complement form, and shorter results are
    ' zero-padded: 197121 becomes "0000000000030201". Bytes {1,2,3} therefore print in reverse
    ' order of the array.
    Return Hex(uid).PadLeft(16, "0"c)
  End Function

  Public Overloads Shared Function UidToString(ByVal byData() As Byte, Optional ByVal offset As Integer = 0) As String
    Return UidToString(GetUid(byData, offset))
  End Function

  ''' <summary>
  ''' Fills from the last index backwards, so the lowest byte ends up at index 7: &amp;H030201 gives
  ''' {0,0,0,0,0,3,2,1}. This is the opposite order from GetUid(Byte()) on little-endian machines.
  ''' The arithmetic shift does no harm with negative values, because exactly 8 bytes are taken.
  ''' </summary>
  Public Overloads Shared Function UidToArray(ByVal uid As Long) As Byte()
    Dim by(7) As Byte
    For i As Integer = 7 To 0 Step -1
      by(i) = CType(uid And &HFF, Byte)
      uid = uid >> 8
    Next
    Return by
  End Function

#End Region

#Region " Parsing Functions "
  ''' <summary>
  ''' SUM2であっているかどうか
  ''' </summary>
  ''' <param name="by">SUMを含む配列</param>
  Private Function bIsOkSUM2(ByVal by() As Byte) As Boolean
    ' Compares the second-to-last byte with the checksum of every byte before it, so the final
    ' byte after the SUM is not counted. For {&H02,&H00,&H30,&H32,&H03}, 2 + 0 + &H30 = &H32
    ' matches. Arrays shorter than 2 bytes throw.
    Return by(by.Length - 2) = bCheckSum(by, by.Length - 2)
  End Function

  ''' <summary>
  ''' 先頭から指定長までのSUMを求める
  ''' </summary>
  ''' <param name="ByteArray">対象の配列</param>
  ''' <param name="Length">長さ</param>
  Private Overloads Function bCheckSum(ByVal ByteArray() As Byte, ByVal Length As Integer) As Byte
    ' The total is kept in an Integer; at 255 per byte it overflows only for arrays over about 8.4
    ' million bytes.
    Dim sum As Integer = 0
    For i As Integer = 0 To Length - 1
      sum = sum + ByteArray(i)
    Next
    ' Keeps only the low 8 bits: a total of 500 (&H1F4) yields &HF4.
    Return CByte(sum And 255)
  End Function

  Private Overloads Function bCheckSum(ByVal ByteArray() As Byte) As Byte
    ' Sums the entire array; bIsOkSUM2 uses the length overload instead so it can exclude the last
    ' two bytes.
    Return bCheckSum(ByteArray, ByteArray.Length)
  End Function

#End Region

#End Region
#End Region

#Region " インタフェース "

#Region " If : IUnitAddr "

  ''' <summary>
  ''' Starts at DEFAULT_UNITADDRESS, which is 0.
  ''' </summary>
  Private FUnitAddress As Byte = DEFAULT_UNITADDRESS
  Public Property DefaultUnitAddress As Integer

    Get
      Return FUnitAddress
    End Get
    Set(value As Integer)
      ' Values outside 0 to 255 are silently ignored, and the previous address is kept.
      If (0 <= value And value <= 255) Then
        FUnitAddress = CByte(value)
      End If
    End Set
  End Property

#End Region '基本インタフェース IUnitAddr の終わり


#End Region

End Class
