Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.ExceptionServices

' The forms share state (the shared fields, FTP port 21), so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs form code as the program runs it: on its one STA thread with a Windows Forms message loop,
''' where the forms' default instances (My.Forms) live. Under Mono every await resumes on the first
''' such thread, so all tests share it.
''' </summary>
Module UI
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartUIThread()

    Private Function StartUIThread() As Thread
        Dim started As New Thread(Sub()
                                      SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                      For Each job In work.GetConsumingEnumerable()
                                          job()
                                      Next
                                  End Sub) With {.IsBackground = True}
        started.SetApartmentState(ApartmentState.STA)
        started.Start()
        Return started
    End Function

    Public Sub Run(body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim finished As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         For Each openForm In Application.OpenForms.Cast(Of Form)().ToList()
                             openForm.Dispose()
                         Next
                         ' The next test gets a new main window.
                         Global.GostreamXMLEditor.My.MyProject.Forms.GostreamXMLEditor = Nothing
                         finished.Set()
                     End Try
                 End Sub)
        finished.Wait()
        failure?.Throw()
    End Sub

    Public Function MainWindow() As GostreamXMLEditor
        Return Global.GostreamXMLEditor.My.MyProject.Forms.GostreamXMLEditor
    End Function

    Public Function PumpUntil(done As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do Until done()
            If DateTime.Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    Public Sub Pump(milliseconds As Integer)
        Dim deadline = DateTime.Now.AddMilliseconds(milliseconds)
        PumpUntil(Function() DateTime.Now > deadline)
    End Sub

    ''' <summary>Raises a control's event as a user's action does, through its On... method.</summary>
    Public Sub Raise(target As Control, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
    End Sub

    Public Sub Click(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Runs the answer on the next window that opens, inside the modal loop that shows it.</summary>
    Public Sub WhenDialogOpens(answer As Action(Of Form))
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not before.Contains(f) AndAlso f.Visible)
                                   If dialog Is Nothing Then Return
                                   timer.Dispose()
                                   answer(dialog)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next open-file dialog as a user does: the path goes into its name box, then Open.</summary>
    Public Sub AnswerFileDialog(path As String)
        WhenDialogOpens(Sub(dialog)
                            dialog.ActiveControl.Text = path
                            Click(dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open"))
                        End Sub)
    End Sub

    ''' <summary>Holds Ctrl down on the X display with the pointer over the form, as a user does, while the action runs.</summary>
    Public Sub WithCtrl(over As Form, action As Action)
        Process.Start("xdotool", $"mousemove {over.Left + 50} {over.Top + 50} keydown ctrl").WaitForExit()
        Try
            Assert.True(PumpUntil(Function() Control.ModifierKeys = Keys.Control))
            action()
        Finally
            Process.Start("xdotool", "keyup ctrl").WaitForExit()
            PumpUntil(Function() Control.ModifierKeys = Keys.None)
        End Try
    End Sub

    Public Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "gostream-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Function OpenForms(Of T As Form)() As List(Of T)
        Return Application.OpenForms.OfType(Of T)().ToList()
    End Function

    ''' <summary>A Streaming.xml as the switcher holds it: unsorted, with a placeholder, comments and 720p configs.</summary>
    Public Function StreamingXml() As String
        Dim config = Function(fps As String, resolution As String, bitrate As String) $"<config resolution=""{resolution}"" fps=""{fps}""><bitrate>{bitrate}</bitrate><audio-bitrate>128000</audio-bitrate></config>"
        Dim profile = Function(name As String, configs As String) $"<profile><name>{name}</name>{configs}</profile>"
        Return "<?xml version=""1.0"" encoding=""utf-8""?><vstreamingplatforms><!-- maker's note -->" &
            "<service><name> ENTER RTMP NAME HERE </name><servers><server><name>Default</name><url>rtmp://</url></server></servers></service>" &
            "<!-- Zeta --><service><name>Zeta</name><servers><server><name>Z1</name><url>rtmp://z1/live</url></server></servers><profiles>" &
            profile("High", config("60", "1080p", "9000000")) & "</profiles></service>" &
            "<service><name>Alpha</name><servers><server><name>Primary</name><url>rtmp://a/live</url></server><server><name>Backup</name><url>rtmp://b/live</url></server></servers><profiles>" &
            profile("High", config("60", "1080p", "12000000") & config("30", "1080p", "10000000") & config("60", "720p", "7500000")) &
            profile("Medium", config("60", "1080p", "9000000") & config("30", "1080p", "6000000")) &
            profile("Low", config("60", "1080p", "6000000") & config("30", "1080p", "4500000")) & "</profiles></service></vstreamingplatforms>"
    End Function
End Module

''' <summary>The stand-in switcher: anonymous FTP on 127.0.0.1:21 serving sdcard/stream_setting/Streaming.xml.</summary>
Public Class SwitcherFixture
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "gostream-switcher-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly server As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(folder, "sdcard", "stream_setting"))
        File.WriteAllText(Path.Combine(folder, "sdcard", "stream_setting", "Streaming.xml"), StreamingXml())
        server = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m pyftpdlib -i 127.0.0.1 -p 21 -d ""{folder}""") With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine()
        Dim deadline = DateTime.Now.AddSeconds(10)
        Do
            Try
                Using probe As New TcpClient("127.0.0.1", 21)
                    Exit Do
                End Using
            Catch ex As SocketException When DateTime.Now < deadline
                Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        Directory.Delete(folder, True)
    End Sub
End Class

<CollectionDefinition("Switcher")>
Public Class SwitcherCollection
    Implements ICollectionFixture(Of SwitcherFixture)
End Class
