' Keeps the program's settings in an INI file through the Win32 private-profile API and declares
' the Win32 input-method calls. READ_INI_FILE builds the file path and copies the value, or the
' caller's default, into a fixed-size buffer. READ_INI_FILE_INT wraps it and turns the text into a
' number. WRITE_INI_FILE builds the same path and raises an exception when the write fails. Apart
' from the file-name constant, the routines share no state, and they can be called in any order.
Imports System
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms
''' <summary>
''' Reads and writes program settings in ALDAFEN.ini, which is always looked up in the application's
''' startup folder.
''' </summary>
Module CommonModule
    ' -------------------------------------------------------------------------
    ' 定数定義
    ' -------------------------------------------------------------------------
    ' INIファイル
    Private Const INI_FILE_NAME As String = "ALDAFEN.ini"

    ' -------------------------------------------------------------------------
    ' API定義
    ' -------------------------------------------------------------------------
    ' INIファイル
    Declare Function GetPrivateProfileString Lib "kernel32" Alias _
     "GetPrivateProfileStringA" ( _
       ByVal lpApplicationName As String, _
       ByVal lpKeyName As String, _
       ByVal lpDefault As String, _
       ByVal lpReturnedString As StringBuilder, _
       ByVal nSize As Integer, _
       ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Public, unlike the read declaration, so other code can write entries directly. The Declare
    ''' has no Unicode modifier, so strings are marshalled as ANSI, which matches the "A" entry
    ''' point.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "kernel32" _
            Alias "WritePrivateProfileStringA" _
            (ByVal lpApplicationName As String, _
            ByVal lpKeyName As String, _
            ByVal lpString As String, _
            ByVal lpFileName As String) As Integer

    ' IMEステータス取得
    Declare Function GetForegroundWindow Lib "user32.dll" () As IntPtr
    ''' <summary>
    ''' With the input-method API, a context obtained from ImmGetContext is meant to be handed back
    ''' with ImmReleaseContext once ImmGetOpenStatus has been queried.
    ''' </summary>
    Declare Function ImmGetContext Lib "imm32.dll" (ByVal hWnd As Integer) As Integer
    Declare Function ImmReleaseContext Lib "imm32.dll" (ByVal hWnd As Integer, ByVal hIMC As Integer) As Integer
    Declare Function ImmGetOpenStatus Lib "imm32.dll" (ByVal hIMC As Integer) As Integer


    '------------------------------------------------------------------------------
    ' INIファイル操作（整数）
    ' 
    ' 引数　strSection: セクション名
    ' 　　  strKey        キー名
    ' 　　  nDefault     キー値（デフォルト）
    '
    ' 戻値　関数           キー値（取得失敗時、-1 を返す）
    '
    Public Function READ_INI_FILE_INT(ByVal strSection As String, ByVal strKey As String, ByVal nDefault As Integer) As Integer
        Dim sDefault As String
        Dim sRet As String

        ' An integer's text is never empty, so a missing key yields nDefault's digits rather than
        ' an empty string.
        sDefault = nDefault.ToString
        sRet = READ_INI_FILE(strSection, strKey, sDefault)

        ' An empty result therefore comes only from a key that is present with no value, or from a
        ' read that threw inside READ_INI_FILE; both give -1, which a caller cannot tell apart
        ' from a stored or default value of -1.
        If sRet = "" Then
            READ_INI_FILE_INT = -1
        Else
            ' Val reads only the leading numeric part ("12abc" gives 12, "abc" gives 0). CInt
            ' rounds halves to even (2.5 gives 2) and throws OverflowException for values beyond
            ' Integer, which is not caught here.
            READ_INI_FILE_INT = CInt(Val(sRet))
        End If

    End Function

    '------------------------------------------------------------------------------
    ' INIファイル操作（文字列）
    ' 	
    ' 引数　strSection: セクション名
    ' 　　  strKey        キー名
    ' 　　  strDefault   キー値（デフォルト）
    '
    ' 戻値　関数            キー値
    '
    Public Function READ_INI_FILE(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        Dim strBuffer As StringBuilder
        Dim strFileName As String
        Dim nReturnCode As Integer

        ' The buffer size passed to the API includes the terminating null, so stored values longer
        ' than 255 characters come back truncated.
        Const BUFF_SIZE As Integer = 256

        strBuffer = New StringBuilder
        Try
            strBuffer.Capacity = BUFF_SIZE

            ' The path is rebuilt on every call from the startup folder, so the working directory
            ' has no effect on which file is read.
            strFileName = Application.StartupPath + "\" + INI_FILE_NAME
            nReturnCode = GetPrivateProfileString(strSection, strKey, strDefault, _
                                                  strBuffer, strBuffer.Capacity, strFileName)

        Catch ex As Exception
        End Try

        ' If an exception occurred before the API call, the buffer is still empty and "" is
        ' returned, without the default.
        READ_INI_FILE = strBuffer.ToString()

    End Function

    '------------------------------------------------------------------------------
    ' INIファイル書き込み（文字列）
    ' 	
    ' 引数　strSection : セクション名
    ' 　　  strKey     : キー名
    ' 　　  strValue   : キー値
    '
    Public Sub WRITE_INI_FILE(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String)
        Dim sFileName As String
        Dim nRet As Integer

        Try
            sFileName = Application.StartupPath + "\" + INI_FILE_NAME
            nRet = WritePrivateProfileString(strSection, strKey, strValue, sFileName)
            ' WritePrivateProfileString returns zero on failure; this turns that into an exception
            ' so callers cannot miss it.
            If nRet = 0 Then
                Throw New Exception("INIファイルの書き込みに失敗しました。")
            End If
        Catch ex As Exception
            ' Failures are not handled here; every exception reaches the caller.
            Throw ex
        End Try

    End Sub


End Module
