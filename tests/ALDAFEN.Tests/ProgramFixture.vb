Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Starts the program once through its own entry point (My.Application and OnCreateMainForm) on a
''' UI thread of its own, with a reader stand-in beside it; the tests drive the real MainForm.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public ReadOnly StandIn As New StandIn()
    Public ReadOnly Form As ALDAFEN.MainForm
    Private ReadOnly m_Thread As Thread

    Public Sub New()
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

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Form.BeginInvoke(New Action(AddressOf Form.Close))
            m_Thread.Join(10000)
        Catch
        End Try
        StandIn.Dispose()
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
