Imports System.Drawing
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test, so the constructor and Dispose bracket every test
''' with its own COM1 pty pair and a freshly started, connected window.
''' </summary>
Public Class AmplifierTests
    Implements IDisposable

    ''' <summary>
    ''' A field initializer runs before the constructor body, so the COM1 link exists before
    ''' StartProgram opens the port dialog that lists the ports.
    ''' </summary>
    Private ReadOnly far As New FarEnd()
    Private ReadOnly main As CommSend

    Public Sub New()
        ' My.Settings is shared by every test in the process, so reloading drops values an earlier
        ' test changed in memory.
        My.Settings.Reload()
        ' Set before the program starts; NoAnswerWithinTheWaitTimeSaysNoResponse relies on this
        ' wait running out.
        My.Settings.WaitTime = 1
        main = StartProgram()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The window is closed while the pty pair still exists; FarEnd.Dispose then kills socat
        ' and deletes the COM1 and COM1.far links, so the next test can create them again.
        main.Close()
        far.Dispose()
    End Sub

    ''' <summary>Runs action at the first timer tick inside the program's own reply wait.</summary>
    Private Sub WhileWaiting(ByVal action As Action)
        ' This must be registered before the click that starts the wait. main is always visible,
        ' so the 20 ms timer matches at its first tick, disposes itself and runs action once.
        OnForm(Function(f) f Is main, Sub(f) action())
    End Sub

    <Fact>
    Public Sub PowerLightsOnA1AndDarkensPowerAndPaOnP00()
        ' FarEnd answers from Replies on its reader thread as soon as the CR-ended command
        ' arrives, so the reply is on its way while PerformClick is still waiting.
        far.Replies("P0") = "A1"
        far.Replies("P1") = "D1"
        main.BTPower.PerformClick()
        Assert.Equal("P0", far.NextCommand())
        ' After A1, the power lamp is expected to light GreenYellow and the frequency box to be
        ' enabled.
        Assert.Equal((Color.GreenYellow, True), (main.PBPower.BackColor, main.TBFrequency.Enabled))
        ' This lights PA through the D1 reply set above, so the next step can show P00 darkening
        ' both lamps.
        main.BTPA.PerformClick()
        ' The P0 answer is replaced; P00 is expected to darken power and PA and to disable the
        ' frequency box.
        far.Replies("P0") = "P00"
        main.BTPower.PerformClick()
        Assert.Equal((SystemColors.ControlDarkDark, SystemColors.ControlDarkDark, False), (main.PBPower.BackColor, main.PBPA.BackColor, main.TBFrequency.Enabled))
    End Sub

    <Fact>
    Public Sub PaLightsOrangeOnD1AndDarkOnD0()
        far.Replies("P1") = "D1"
        main.BTPA.PerformClick()
        Assert.Equal(Color.Orange, main.PBPA.BackColor)
        far.Replies("P1") = "D0"
        main.BTPA.PerformClick()
        Assert.Equal(SystemColors.ControlDarkDark, main.PBPA.BackColor)
        Assert.Equal(SystemColors.ControlDarkDark, main.PBWarning.BackColor)
    End Sub

    <Fact>
    Public Sub TuneShowsOrangeAndTuneStopWhileWaitingThenEndsOnH1OrH2()
        Dim waiting As (Color, String) = Nothing
        ' The lamp and button text are captured in the middle of the wait, then H1 is sent as the
        ' tuner's completion, so the wait ends with a reply.
        WhileWaiting(Sub()
                         waiting = (main.PBTune.BackColor, main.BTTuneStart.Text)
                         far.Send("H1")
                     End Sub)
        main.BTTuneStart.PerformClick()
        Assert.Equal((Color.Orange, "Tune Stop"), waiting)
        Assert.Equal((SystemColors.ControlDarkDark, "Tune Start"), (main.PBTune.BackColor, main.BTTuneStart.Text))
        ' P32 is sent during the second tune wait, and the test expects it to turn the tune lamp
        ' red.
        WhileWaiting(Sub() far.Send("P32"))
        main.BTTuneStart.PerformClick()
        Assert.Equal(Color.Red, main.PBTune.BackColor)
        ' Both clicks sent P3. NextCommand takes the commands in the order the program wrote them
        ' and waits up to two seconds for each.
        Assert.Equal({"P3", "P3"}, {far.NextCommand(), far.NextCommand()})
    End Sub

    <Fact>
    Public Sub TuneStopDuringTheWaitSendsTheStopCommandAndItsH2EndsBothWaits()
        far.Replies("P4") = "H2"
        ' The second click happens inside the first click's wait. The test expects it to act as
        ' Tune Stop and send P4, and FarEnd's H2 answer to end both waits.
        WhileWaiting(Sub() main.BTTuneStart.PerformClick())
        main.BTTuneStart.PerformClick()
        Assert.Equal({"P3", "P4"}, {far.NextCommand(), far.NextCommand()})
        Assert.Equal((Color.Red, SystemColors.ControlDarkDark, "Tune Start"), (main.PBTune.BackColor, main.PBWarning.BackColor, main.BTTuneStart.Text))
    End Sub

    <Fact>
    Public Sub AntennaLightsOnlyTheAnsweredLamp()
        For i As Integer = 1 To 4
            ' Each antenna command is answered with its own number; for example, Q3 gets E3.
            far.Replies("Q" & i) = "E" & i
        Next
        main.BTAntenna3.PerformClick()
        main.BTAntenna1.PerformClick()
        Assert.Equal({"Q3", "Q1"}, {far.NextCommand(), far.NextCommand()})
        ' Only antenna 1, the last one answered, is expected orange; the lamp lit by the earlier
        ' E3 has gone dark again.
        Assert.Equal({Color.Orange, SystemColors.ControlDarkDark, SystemColors.ControlDarkDark, SystemColors.ControlDarkDark},
                     {main.PBAntenna1.BackColor, main.PBAntenna2.BackColor, main.PBAntenna3.BackColor, main.PBAntenna4.BackColor})
    End Sub

    <Fact>
    Public Sub InputRelayAndPatternButtonsSendTheirCommands()
        ' The setting is changed after the program started, so X1 reaches the far end only if the
        ' click reads the setting when it sends.
        My.Settings.Relay1Opem = "X1"
        ' Relay10 holds the name that is logged for BTRelay10, not its command: R2 is still sent,
        ' and it is logged as アンテナ[R2<CR>].
        My.Settings.Relay10 = "アンテナ"
        For Each button As Button In {main.BTInput, main.BTRelayOpen1, main.BTRelayClose1, main.BTRelayOpen2, main.BTRelayClose2, main.BTRelay00, main.BTRelay10}
            button.PerformClick()
        Next
        ' Seven NextCommand calls are made in order; a missing command gives Nothing after two
        ' seconds and fails the comparison.
        Assert.Equal({"P2", "X1", "C1", "O2", "C2", "R0", "R2"}, Enumerable.Range(0, 7).Select(Function(i) far.NextCommand()).ToArray())
        Assert.Contains(" SEND  : アンテナ[R2<CR>]", LogText(main))
    End Sub

    <Fact>
    Public Sub FrequencyFramesShowInTheFrequencyBox()
        ' The bytes are @, then 14 25 00, then CR. Each byte's two hex digits are two digits of
        ' the frequency, giving 14.2500.
        far.SendBytes({&H40, &H14, &H25, &H0, &HD})
        ' No click is waiting here, so the frame arrives through DataReceived on the SerialEvents
        ' thread. The test pumps messages until the box shows the frame, giving up after five
        ' seconds.
        Assert.True(PumpUntil(Function() main.TBFrequency.Text = "14.2500"))
        ' S0 (&H53 &H30) followed by 07 03 50 gives 07.0350, and the log shows each byte in
        ' brackets.
        far.SendBytes({&H53, &H30, &H7, &H3, &H50, &HD})
        Assert.True(PumpUntil(Function() main.TBFrequency.Text = "07.0350"))
        Assert.Contains(" RECV  : 周波数情報[S0[07][03][50]<CR>]", LogText(main))
    End Sub

    <Fact>
    Public Sub AlarmMakesTheAlarmLampBlinkRedFromTheWindowsThread()
        Dim offThread As Boolean = False
        ' This records whether any BackColor change ran off the window's thread, where
        ' InvokeRequired is true.
        AddHandler main.PBAlarm.BackColorChanged, Sub() offThread = offThread Or main.InvokeRequired
        far.Send("I2")
        ' Red, then dark, then red again shows that the lamp keeps blinking after the single I2.
        Assert.True(PumpUntil(Function() main.PBAlarm.BackColor = Color.Red))
        Assert.True(PumpUntil(Function() main.PBAlarm.BackColor = SystemColors.ControlDarkDark))
        Assert.True(PumpUntil(Function() main.PBAlarm.BackColor = Color.Red))
        Assert.False(offThread)
    End Sub

    <Fact>
    Public Sub NoAnswerWithinTheWaitTimeSaysNoResponse()
        ' No reply is set for P0, so the wait runs out.
        main.BTPower.PerformClick()
        Assert.Equal(("NO RESPONSE", Color.Orange, True), (main.TSSLSignal.Text, main.PBWarning.BackColor, main.BTPower.Enabled))
        Assert.Contains(" ERROR : NO RESPONSE", LogText(main))
    End Sub

    <Fact>
    Public Sub RepliesSplitAcrossChunksJoinedInOneOrEndedByCrLfAreAllRead()
        ' D1 CR LF A1 CR is written in one go: the LF has to be skipped and both replies acted on.
        far.SendBytes({&H44, &H31, &HD, &HA, &H41, &H31, &HD})
        Assert.True(PumpUntil(Function() main.PBPA.BackColor = Color.Orange AndAlso main.PBPower.BackColor = Color.GreenYellow))
        ' D is written alone, then after 100 ms the 0 and its CR follow, so the two chunks must be
        ' joined into D0.
        far.SendBytes({&H44})
        Threading.Thread.Sleep(100)
        far.Send("0")
        Assert.True(PumpUntil(Function() main.PBPA.BackColor = SystemColors.ControlDarkDark))
    End Sub
End Class
