' Stand-in for the HF linear amplifier and antenna tuner: opens the far end of the serial line
' (the path given, a pty whose other end is the program's COM port), reads CR-ended commands
' and answers each with one CR-ended line. Each line typed on the console goes to the program
' with CR: "@14.2500" or "S014.2500" as a frequency frame ('@' or "S0" and three bytes
' &H14 &H25 &H00), anything else (such as I2, the alarm) as typed.
Imports System.IO
Imports System.Text
Imports System.Threading

Module Device
    Private _port As FileStream
    Private ReadOnly _lock As New Object
    Private _power As Boolean
    Private _pa As Boolean
    Private _tune As Integer
    Private _tuning As Boolean

    Sub Main(ByVal args() As String)
        _port = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim reader As New Thread(AddressOf ReadCommands)
        reader.Start(New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1))
        Console.WriteLine("Device on " + args(0) + ". Type a line to send it (@14.2500, S014.2500, I2).")
        Dim line As String = Console.ReadLine()
        While line IsNot Nothing
            If line.Length > 0 Then SendTyped(line.Trim())
            line = Console.ReadLine()
        End While
    End Sub

    Private Sub SendTyped(ByVal line As String)
        Dim prefix As String = If(line.StartsWith("@"), "@", If(line.StartsWith("S0"), "S0", ""))
        Dim frequency As Decimal
        If prefix <> "" AndAlso Decimal.TryParse(line.Substring(prefix.Length), Globalization.NumberStyles.Number,
                                                 Globalization.CultureInfo.InvariantCulture, frequency) Then
            Dim digits As String = frequency.ToString("00.0000", Globalization.CultureInfo.InvariantCulture).Replace(".", "")
            Dim frame As New List(Of Byte)(Encoding.ASCII.GetBytes(prefix))
            For i As Integer = 0 To 4 Step 2
                frame.Add(Convert.ToByte(digits.Substring(i, 2), 16))
            Next
            Send(frame.ToArray(), line)
        Else
            Send(Encoding.ASCII.GetBytes(line), line)
        End If
    End Sub

    Private Sub Send(ByVal data() As Byte, ByVal shown As String)
        SyncLock _lock
            _port.Write(data, 0, data.Length)
            _port.WriteByte(&HD)
            _port.Flush()
            Console.WriteLine("SEND " + shown)
        End SyncLock
    End Sub

    Private Sub Answer(ByVal text As String)
        Send(Encoding.ASCII.GetBytes(text), text)
    End Sub

    Private Sub ReadCommands(ByVal input As Object)
        Dim stream As FileStream = CType(input, FileStream)
        Dim line As New StringBuilder
        Dim b As Integer = stream.ReadByte()
        While b >= 0
            If b = &HD Then
                Console.WriteLine("RECV " + line.ToString())
                Execute(line.ToString())
                line.Clear()
            ElseIf b <> &HA Then
                line.Append(ChrW(b))
            End If
            b = stream.ReadByte()
        End While
    End Sub

    Private Sub Execute(ByVal command As String)
        Select Case command
            Case "P0"
                _power = Not _power
                Answer(If(_power, "A1", "A0"))
            Case "P1"
                _pa = Not _pa
                Answer(If(_pa, "D1", "D0"))
            Case "P3"
                _tuning = True
                Dim tune As Integer = Interlocked.Increment(_tune)
                Dim timer As New Thread(Sub()
                                            Thread.Sleep(2000)
                                            If _tuning AndAlso tune = _tune Then
                                                _tuning = False
                                                Answer("H1")
                                            End If
                                        End Sub)
                timer.IsBackground = True
                timer.Start()
            Case "P4"
                If _tuning Then
                    _tuning = False
                    Answer("H2")
                End If
            Case "Q1", "Q2", "Q3", "Q4"
                Answer("E" + command.Substring(1))
        End Select
    End Sub
End Module
