Imports System.Diagnostics
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Starts the program once through its own entry point (My.Application and OnCreateMainForm) on a
''' UI thread of its own, with a reader stand-in beside it; the tests drive the real MainForm.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public ReadOnly StandIn As New ProgramStandIn()
    Public ReadOnly Form As ALDAFEN.MainForm
    Private ReadOnly m_Thread As Thread
    Private ReadOnly m_IniFile As String = IO.Path.Combine(Application.StartupPath, "ALDAFEN.ini")
    Private ReadOnly m_IniExisted As Boolean = IO.File.Exists(m_IniFile)

    ''' <summary>The stand-in with the program tests' tags file, answering the unit search.</summary>
    Public Class ProgramStandIn
        Inherits StandIn
        Public Sub New()
            MyBase.New(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "program.txt"))
        End Sub
    End Class

    ''' <summary>A window manager on the X display, so that windows get the keyboard focus.</summary>
    Private ReadOnly m_WindowManager As Process = StartWindowManager()

    Private Shared Function StartWindowManager() As Process
        Try
            ' Without RandomPlacement twm grabs the X server until a click places a new window; a
            ' window it sees before its owner is set would stop every X client then. DecorateTransients:
            ' a screen gets the same frame, and the focus, whether twm sees its owner first or not.
            ' Its fonts are "fixed", which every X server has (twm exits when its default "variable" is missing).
            Dim rc As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "twmrc")
            IO.File.WriteAllText(rc, "RandomPlacement" & vbLf & "DecorateTransients" & vbLf &
                                 String.Concat({"Title", "Resize", "Menu", "Icon", "IconManager"}.Select(Function(f) f & "Font ""fixed""" & vbLf)))
            Dim info As New ProcessStartInfo("twm", "-f """ & rc & """") With {.UseShellExecute = False, .RedirectStandardError = True}
            Dim wm As Process = Process.Start(info)
            ' twm's font warnings are drained: a full pipe would stop it, and every window it manages with it.
            wm.BeginErrorReadLine()
            Return wm
        Catch ex As System.ComponentModel.Win32Exception
            Return Nothing
        End Try
    End Function

    Public Sub New()
        ' The program's settings, as the shipped ALDAFEN.ini has them: unit search on this machine.
        ALDAFEN.CommonModule.WRITE_INI_FILE("UNIT_SEARCH", "ADDRESS", "127.0.0.1")
        Dim started As New ManualResetEventSlim
        Dim failure As Exception = Nothing
        m_Thread = New Thread(Sub()
                                  AddHandler Application.Idle, Sub(s, e) started.Set()
                                  Try
                                      GetType(ALDAFEN.MainForm).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                                  Catch ex As Exception
                                      failure = ex
                                      started.Set()
                                  End Try
                              End Sub)
        m_Thread.SetApartmentState(ApartmentState.STA)
        m_Thread.IsBackground = True
        m_Thread.Start()
        If Not started.Wait(30000) Then Throw New TimeoutException("MainForm did not start")
        If failure IsNot Nothing Then Throw New InvalidOperationException("MainForm did not start", failure)
        Form = Application.OpenForms.OfType(Of ALDAFEN.MainForm)().First()
    End Sub

    ''' <summary>Runs action on the window's thread and waits for it.</summary>
    Public Sub UI(action As Action)
        Form.Invoke(action)
    End Sub

    Public Function UI(Of T)(f As Func(Of T)) As T
        Return CType(Form.Invoke(f), T)
    End Function

    ''' <summary>Waits until condition (checked on the window's thread) holds.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do
            If UI(condition) Then Return True
            Thread.Sleep(50)
        Loop While Date.Now < until
        Return False
    End Function

    ''' <summary>Connects MainForm to the stand-in (or another one on port) over TCP, as a user does.</summary>
    Public Sub Connect(Optional port As Integer = 0)
        UI(Sub()
               Form.rbtnTCP.Checked = True
               Form.txtIPAddress.Text = "127.0.0.1"
               Form.numPort.Value = If(port = 0, StandIn.Port, port)
               Form.btnOpen.PerformClick()
           End Sub)
    End Sub

    Public Sub Disconnect()
        UI(Sub() Form.btnClose.PerformClick())
    End Sub

    ''' <summary>Clicks a control or menu item without waiting, for clicks that open a dialog or message.</summary>
    Public Sub ClickLater(click As Action)
        Form.BeginInvoke(click)
    End Sub

    ''' <summary>Opens a demo screen from MainForm's menu and returns it once shown.</summary>
    Public Function OpenDemo(Of T As Form)(menuItem As String) As T
        ClickLater(Sub() Form.mnuDemo.DropDownItems(menuItem).PerformClick())
        If Not WaitFor(Function() Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible)) Then Throw New TimeoutException(menuItem & " did not open")
        Return UI(Function() Application.OpenForms.OfType(Of T)().First())
    End Function

    Public Sub CloseDemo(demo As Form)
        UI(Sub() demo.Close())
        If Not WaitFor(Function() Application.OpenForms.Count = 1) Then Throw New TimeoutException("the screen did not close: " & String.Join(", ", UI(Function() Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name & "/" & f.Text & "/" & If(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f), "")).ToArray())))
    End Sub

    ''' <summary>Clicks a control the screen keeps hidden (its Click handler runs as for a visible one).</summary>
    Public Shared Sub RaiseClick(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Calls a private method of a screen (an event handler with its arguments).</summary>
    Public Shared Sub CallPrivate(screen As Object, name As String, ParamArray args As Object())
        screen.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, args)
    End Sub

    ''' <summary>A private member of a screen (a control or a field) by its name.</summary>
    Public Function Find(Of T)(screen As Form, name As String) As T
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim p As Reflection.PropertyInfo = screen.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(screen, Nothing), T)
        Return CType(screen.GetType().GetField(name, flags).GetValue(screen), T)
    End Function

    ''' <summary>Waits for a file dialog, types the file name into it and accepts it.</summary>
    Public Sub AnswerFileDialog(path As String)
        Dim isDialog As Func(Of Form, Boolean) = Function(f) f.GetType().FullName.EndsWith("CommonDialog+DialogForm")
        If Not WaitFor(Function() Application.OpenForms.Cast(Of Form)().Any(isDialog)) Then Throw New TimeoutException("no file dialog: " & String.Join(",", UI(Function() Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().FullName & "/" & f.Text).ToArray())))
        UI(Sub()
               Dim dialog As Form = Application.OpenForms.Cast(Of Form)().First(isDialog)
               Dim all As New List(Of Control)
               Dim walk As Action(Of Control) = Sub(c)
                                                    all.Add(c)
                                                    For Each child As Control In c.Controls
                                                        walk(child)
                                                    Next
                                                End Sub
               walk(dialog)
               Dim name As ComboBox = all.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*."))
               name.Text = path
               Dim ok As Button = all.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open")
               ok.PerformClick()
           End Sub)
    End Sub

    ''' <summary>Waits for a message box, closes it and returns its text.</summary>
    Public Function TakeMessage(Optional seconds As Integer = 10) As String
        Dim isBox As Func(Of Form, Boolean) = Function(f) f.GetType().Name = "MessageBoxForm"
        If Not WaitFor(Function() Application.OpenForms.Cast(Of Form)().Any(isBox), seconds) Then Return Nothing
        Return UI(Function()
                      Dim box As Form = Application.OpenForms.Cast(Of Form)().First(isBox)
                      Dim text As String = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                      box.Close()
                      Return text
                  End Function)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Form.BeginInvoke(New Action(AddressOf Form.Close))
            m_Thread.Join(10000)
        Catch
        End Try
        StandIn.Dispose()
        If m_WindowManager IsNot Nothing Then m_WindowManager.Kill()
        If Not m_IniExisted Then IO.File.Delete(m_IniFile)
    End Sub
End Class

''' <summary>
''' A test of the running program. After each test, passed or failed, the screens and messages it left
''' open are closed and the reader link is closed, so that one failure stays one failure.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly P As ProgramFixture

    Protected Sub New(fixture As ProgramFixture)
        P = fixture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        P.WaitFor(Function()
                      Dim left As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot P.Form)
                      If left Is Nothing Then Return True
                      left.Close()
                      Return False
                  End Function)
        P.UI(Sub() If P.Form.btnClose.Enabled Then P.Form.btnClose.PerformClick())
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
