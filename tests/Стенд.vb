Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports Freelancehunt.My

''' <summary>
''' The test bench: runs the program's forms on one UI thread, starts the API stand-in afresh for
''' each test and points the program at it, and reads what the stand-ins logged.
''' </summary>
Friend Module Стенд
    Friend Const Ключ As String = "test-key"
    Private ReadOnly Черга As New BlockingCollection(Of Action)
    Private UI As Thread
    Private Сервер As Process
    Friend ReadOnly Журнал As New ConcurrentQueue(Of String)

    ''' <summary>Runs дія on the UI thread, with a fresh stand-in and settings, and rethrows its failure.</summary>
    Friend Sub НаUI(дія As Action)
        If UI Is Nothing Then
            UI = New Thread(Sub()
                                For Each a As Action In Черга.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub) With {.IsBackground = True}
            UI.SetApartmentState(ApartmentState.STA)
            UI.Start()
        End If
        Dim помилка As Exception = Nothing
        Dim готово As New ManualResetEventSlim
        Черга.Add(Sub()
                      Try
                          Підготувати()
                          дія()
                      Catch ex As Exception
                          помилка = ex
                      Finally
                          Прибрати()
                          готово.Set()
                      End Try
                  End Sub)
        готово.Wait()
        If помилка IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(помилка).Throw()
    End Sub

    Private Sub Підготувати()
        MySettings.Default.Reset()
        ЗапуститиСервер(Ключ)
        ЗберегтиКлюч(Ключ)
        IO.File.WriteAllText(Environment.GetEnvironmentVariable("FH_BROWSER_LOG"), "")
        Glb.Login = Nothing
    End Sub

    ''' <summary>Closes every form and drops the handlers that closed forms left on the modules' events.</summary>
    Private Sub Прибрати()
        ' Requests that the forms' background workers still make go to this test's stand-in.
        Почекати(500)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        GetType(FreelancehuntAPI).GetField("ПоказатиСповіщенняЧерезNotifyIconEvent", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        GetType(Glb).GetField("ЄНовіПовідомленняEvent", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        If Сервер IsNot Nothing AndAlso Not Сервер.HasExited Then Сервер.Kill()
        Сервер = Nothing
    End Sub

    ''' <summary>Starts the stand-in in place of the running one, with the data in the file seed when given.</summary>
    Friend Sub ЗапуститиСервер(ключ As String, Optional seed As String = "")
        If Сервер IsNot Nothing AndAlso Not Сервер.HasExited Then Сервер.Kill()
        Dim вільний As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        вільний.Start()
        Dim порт As Integer = DirectCast(вільний.LocalEndpoint, Net.IPEndPoint).Port
        вільний.Stop()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "api", "FreelancehuntApiStub.exe")
        Сервер = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" {порт} {ключ} {seed}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim готовий As New ManualResetEventSlim
        AddHandler Сервер.OutputDataReceived, Sub(s, e)
                                                  If e.Data Is Nothing Then Return
                                                  If e.Data.StartsWith("listening") Then готовий.Set() Else Журнал.Enqueue(e.Data)
                                              End Sub
        Сервер.BeginOutputReadLine()
        Assert.True(готовий.Wait(60000), $"the API stand-in did not start; exited {Сервер.HasExited}; {String.Join("|", Журнал)}")
        While Журнал.TryDequeue(Nothing) : End While
        MySettings.Default("APIUrl") = $"http://127.0.0.1:{порт}/v2/"
    End Sub

    Friend Sub ЗберегтиКлюч(ключ As String)
        Dim c As New WinAPI.Credential With {.Type = WinAPI.CredentialType.Generic, .TargetName = Credential.CredStoreApiKeyName,
            .CredentialBlobSize = CUInt(ключ.Length * 2), .CredentialBlob = Runtime.InteropServices.Marshal.StringToCoTaskMemUni(ключ), .Persist = WinAPI.CredPersist.LocalMachine}
        Assert.True(WinAPI.CredWriteW(c, 0))
    End Sub

    ''' <summary>Pumps the UI thread until умова holds or the time runs out.</summary>
    Friend Function Чекати(умова As Func(Of Boolean), Optional мс As Integer = 15000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While Not умова() AndAlso sw.ElapsedMilliseconds < мс
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return умова()
    End Function

    ''' <summary>Pumps for a moment, for what must not happen.</summary>
    Friend Sub Почекати(Optional мс As Integer = 1500)
        Чекати(Function() False, мс)
    End Sub

    ''' <summary>Runs дія on the first visible form that fits, once it opens, also inside a modal loop.</summary>
    Friend Sub КолиВідкриється(умова As Func(Of Form, Boolean), дія As Action(Of Form))
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso умова(x))
                               If f Is Nothing Then Return
                               t.Dispose()
                               дія(f)
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Answers the next message box with the button of that result.</summary>
    Friend Sub Відповісти(відповідь As DialogResult)
        КолиВідкриється(Function(f) f.GetType().Name.Contains("MessageBox"),
                        Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = відповідь.ToString()).PerformClick())
    End Sub

    ''' <summary>A key released on the control, as the user's key press ends.</summary>
    Friend Sub Натиснути(c As Control, клавіша As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(клавіша)})
    End Sub

    Friend Sub Клацнути(c As Control, кнопка As MouseButtons)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(кнопка, 1, 0, 0, 0)})
    End Sub

    ''' <summary>The requests that the stand-in logged since the last call.</summary>
    Friend Function Запити() As List(Of String)
        Dim рядки As New List(Of String), рядок As String = Nothing
        While Журнал.TryDequeue(рядок)
            рядки.Add(рядок)
        End While
        Return рядки
    End Function

    ''' <summary>Waits for the browser stand-in to log url.</summary>
    Friend Function ВідкритоВБраузері(url As String) As Boolean
        Return Чекати(Function() IO.File.ReadAllText(Environment.GetEnvironmentVariable("FH_BROWSER_LOG")).Contains(url), 10000)
    End Function
End Module
