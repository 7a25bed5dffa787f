Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Threading

''' <summary>
''' Drives the program's own forms under Mono as a user does, with the stand-ins the start
''' command uses: SerialEvents raises DataReceived, and FarEnd holds the far end of the port.
''' </summary>
Friend Module Harness
    Private ReadOnly SerialEventsStarted As New Lazy(Of Boolean)(
        Function()
            Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "stubs", "SerialEvents.exe")).EntryPoint.Invoke(Nothing, Nothing)
            Return True
        End Function)

    ''' <summary>Runs action on the first visible open form that matches, as soon as it shows.</summary>
    Friend Sub OnForm(ByVal match As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                Dim found As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso match(f))
                If found IsNot Nothing Then
                    timer.Dispose()
                    action(found)
                End If
            End Sub
        timer.Start()
    End Sub

    Friend Sub OnDialog(Of T As Form)(ByVal action As Action(Of T))
        OnForm(Function(f) TypeOf f Is T, Sub(f) action(CType(f, T)))
    End Sub

    ''' <summary>Answers the next message box with OK; returns a getter for its caption.</summary>
    Friend Function OnMessageBox() As Func(Of String)
        Dim caption As String = Nothing
        OnForm(Function(f) f.GetType().Name = "MessageBoxForm",
               Sub(f)
                   caption = f.Text
                   f.Close()
               End Sub)
        Return Function() caption
    End Function

    Friend Function PumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While Not condition() AndAlso watch.ElapsedMilliseconds < ms
            Application.DoEvents()
            Thread.Sleep(5)
        End While
        Return condition()
    End Function

    ''' <summary>Starts the main window as the program does and answers its port dialog.</summary>
    Friend Function StartProgram(Optional ByVal connect As Boolean = True, Optional ByVal dialog As Action(Of ComPortSelect) = Nothing) As CommSend
        Dim unused As Boolean = SerialEventsStarted.Value
        Dim handled As Boolean = False
        Dim main As New CommSend
        OnDialog(Of ComPortSelect)(
            Sub(d)
                handled = True
                If dialog IsNot Nothing Then dialog(d)
                If d.Visible Then
                    d.CBConnect.Checked = connect
                    d.OK_Button.PerformClick()
                End If
            End Sub)
        main.Show()
        PumpUntil(Function() handled)
        Application.DoEvents()
        Return main
    End Function

    Friend Function LogWindow(ByVal main As CommSend) As LogForm
        Return main.OwnedForms.OfType(Of LogForm)().Single()
    End Function

    Friend Function LogText(ByVal main As CommSend) As String
        Return LogWindow(main).TBLog.Text
    End Function
End Module

''' <summary>
''' The far end of a null-modem pty pair (socat) whose near end is the link COMn in the working
''' directory, where the port dialog finds it. Answers each command found in Replies.
''' </summary>
Friend Class FarEnd
    Implements IDisposable

    Private ReadOnly _name As String
    Private ReadOnly _socat As Process
    Private ReadOnly _writer As FileStream
    Friend ReadOnly Received As New BlockingCollection(Of String)
    Friend ReadOnly Replies As New ConcurrentDictionary(Of String, String)

    Friend Sub New(Optional ByVal name As String = "COM1")
        _name = name
        _socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" + name + " pty,raw,echo=0,link=" + name + ".far") With {.UseShellExecute = False})
        While Not (File.Exists(name) AndAlso File.Exists(name + ".far"))
            Thread.Sleep(10)
        End While
        _writer = New FileStream(name + ".far", FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim reader As New Thread(AddressOf Read) With {.IsBackground = True}
        reader.Start(New FileStream(name + ".far", FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1))
    End Sub

    Private Sub Read(ByVal stream As Object)
        Dim line As New StringBuilder
        Try
            Dim b As Integer = CType(stream, FileStream).ReadByte()
            While b >= 0
                If b = &HD Then
                    Dim reply As String = Nothing
                    If Replies.TryGetValue(line.ToString(), reply) Then Send(reply)
                    Received.Add(line.ToString())
                    line.Clear()
                Else
                    line.Append(ChrW(b))
                End If
                b = CType(stream, FileStream).ReadByte()
            End While
        Catch ex As IOException
            ' The pty pair is gone.
        End Try
    End Sub

    Friend Sub Send(ByVal text As String)
        SendBytes(Encoding.ASCII.GetBytes(text + vbCr))
    End Sub

    Friend Sub SendBytes(ByVal data() As Byte)
        SyncLock _writer
            _writer.Write(data, 0, data.Length)
            _writer.Flush()
        End SyncLock
    End Sub

    ''' <summary>The next command line the program sent, or Nothing after two seconds.</summary>
    Friend Function NextCommand() As String
        Dim line As String = Nothing
        Received.TryTake(line, 2000)
        Return line
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _socat.Kill()
        _socat.WaitForExit()
        File.Delete(_name)
        File.Delete(_name + ".far")
    End Sub
End Class
