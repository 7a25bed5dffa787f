Imports System.Drawing
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' main is set by each test; Dispose closes it first and then removes the pty pair.
''' </summary>
Public Class WindowTests
    Implements IDisposable

    Private ReadOnly far As New FarEnd()
    Private main As CommSend

    Public Sub New()
        My.Settings.Reload()
        My.Settings.WaitTime = 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Close()
        far.Dispose()
    End Sub

    Private Function MenuChecked(ByVal item As ToolStripMenuItem, ByVal expected As Boolean) As Boolean
        ' This opens the parent drop-down, pumps for up to five seconds until Checked matches,
        ' hides the drop-down and returns whether it matched.
        CType(item.OwnerItem, ToolStripMenuItem).ShowDropDown()
        Dim painted As Boolean = PumpUntil(Function() item.Checked = expected)
        CType(item.OwnerItem, ToolStripMenuItem).HideDropDown()
        Return painted
    End Function

    <Fact>
    Public Sub LogWindowMenuShowsAndHidesItAndClosingOnlyHidesIt()
        main = StartProgram()
        Assert.False(LogWindow(main).Visible)
        main.TSMILogWnd.PerformClick()
        Assert.True(LogWindow(main).Visible)
        Assert.True(MenuChecked(main.TSMILogWnd, True))
        main.TSMILogWnd.PerformClick()
        Assert.False(LogWindow(main).Visible)
        Assert.True(MenuChecked(main.TSMILogWnd, False))
        main.TSMILogWnd.PerformClick()
        ' Closing is expected only to hide the window: LogWindow still finds exactly one owned
        ' LogForm, and the menu shows it again.
        LogWindow(main).Close()
        Assert.False(LogWindow(main).Visible)
        main.TSMILogWnd.PerformClick()
        Assert.True(LogWindow(main).Visible)
    End Sub

    <Fact>
    Public Sub LogWindowKeepsDatedLinesAndLevelTwoAddsUnknownReplies()
        main = StartProgram()
        far.Replies("P0") = "A1"
        main.BTPower.PerformClick()
        ' XYZ is no known reply, and at the starting log level it is expected to leave no line;
        ' the expected list has only the later one.
        far.Send("XYZ")
        ' The gap keeps the two lines from arriving in a single read.
        Threading.Thread.Sleep(100)
        far.Send("D1")
        Assert.True(PumpUntil(Function() main.PBPA.BackColor = Color.Orange))
        ' From level 2 on, unknown replies are expected to be logged as UNKONWN, and ZCZ under its
        ' own label.
        My.Settings.LogLevel = 2
        far.Send("XYZ")
        Threading.Thread.Sleep(100)
        far.Send("ZCZ")
        Assert.True(PumpUntil(Function() LogText(main).Contains("接続確認/応答[ZCZ<CR>]")))
        ' With no replies left, the second P0 runs out its wait and logs ERROR : NO RESPONSE.
        far.Replies.Clear()
        main.BTPower.PerformClick()
        main.TSMIDisConnect.PerformClick()
        ' Every line starts with "yyyy/MM/dd HH:mm:ss ", which is 20 characters, so Substring(20)
        ' leaves the level and text; the regex removes the pty path for the comparison.
        Dim lines() As String = LogText(main).Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
        Assert.All(lines, Sub(l) Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d (SEND |RECV |ERROR|OPEN |CLOSE) : ", l))
        Assert.Equal({"OPEN  : COM1", "SEND  : POWER on/off命令[P0<CR>]", "RECV  : POWER on 応答[A1<CR>]", "RECV  : PA on 応答[D1<CR>]",
                      "RECV  : UNKONWN[XYZ<CR>]", "RECV  : 接続確認/応答[ZCZ<CR>]", "SEND  : POWER on/off命令[P0<CR>]", "ERROR : NO RESPONSE", "CLOSE : COM1"},
                     lines.Select(Function(l) Regex.Replace(l.Substring(20), " \(/dev/pts/\d+ \)", "")).ToArray())
    End Sub

    <Fact>
    Public Sub LogWindowSavesShiftJisTextAndClears()
        main = StartProgram()
        Dim file As String = Path.GetFullPath("saved-log.txt")
        ' The save dialog is recognised by its "File name:" label; the path is typed into its
        ' editable combo box and then Save is clicked.
        OnForm(Function(f) f.Controls.OfType(Of Label)().Any(Function(l) l.Text = "File name:"),
               Sub(f)
                   ' Comparing GetType() to ComboBox exactly leaves out derived combo boxes, and
                   ' only the DropDown-style one takes typed text.
                   f.Controls.OfType(Of ComboBox)().Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   f.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Save").PerformClick()
               End Sub)
        LogWindow(main).TSBSave.PerformClick()
        ' Reading the file as Shift-JIS must give back exactly the window's text.
        Assert.Equal(LogWindow(main).TBLog.Text, IO.File.ReadAllText(file, Encoding.GetEncoding("Shift-JIS")))
        Assert.Contains("OPEN  : COM1", IO.File.ReadAllText(file, Encoding.GetEncoding("Shift-JIS")))
        IO.File.Delete(file)
        LogWindow(main).TSBClear.PerformClick()
        Assert.Equal("", LogWindow(main).TBLog.Text)
    End Sub

    <Fact>
    Public Sub LogWindowPositionAndSizeAreKeptInTheSettings()
        main = StartProgram()
        main.TSMILogWnd.PerformClick()
        ' Moving and resizing the window are expected to write LogLocation and LogClientSize after
        ' a single DoEvents.
        LogWindow(main).Location = New Point(150, 120)
        LogWindow(main).ClientSize = New Size(500, 300)
        Application.DoEvents()
        Assert.Equal((New Point(150, 120), New Size(500, 300)), (My.Settings.LogLocation, My.Settings.LogClientSize))
    End Sub

    <Fact>
    Public Sub OptionsOpenWithTheCurrentValuesAndOkStoresThem()
        ' This is set before the start, so the dialog and the button should both show ANT.
        My.Settings.Relay01 = "ANT"
        main = StartProgram()
        Dim shown As (String, String, String) = Nothing
        Dim refused As New List(Of Boolean)
        Dim pasteError As Exception = Nothing
        OnDialog(Of ConfigForm)(
            Sub(d)
                shown = (d.NTBWaitTime.Text, d.CBLogLevel.Text, d.TBRelay01.Text)
                ' The letter 'a' and '.' are expected to be refused (Handled set), while 7 is
                ' accepted.
                For Each key As Char In "a.7"
                    Dim press As New KeyPressEventArgs(key)
                    ' OnKeyPress is protected, so reflection calls it just as a keystroke would.
                    GetType(NumericTextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d.NTBWaitTime, {press})
                    refused.Add(press.Handled)
                Next
                ' Allowing '+' lets the pasted text "1+2" through.
                d.NTBWaitTime.AddAllowChar("+"c)
                Clipboard.SetText("1+2")
                ' &H302 is WM_PASTE. It is handed straight to WndProc, and the test only requires
                ' that no exception is raised.
                Dim paste As Message = Message.Create(d.NTBWaitTime.Handle, &H302, IntPtr.Zero, IntPtr.Zero)
                pasteError = Record.Exception(Sub() GetType(NumericTextBox).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d.NTBWaitTime, {paste}))
                d.NTBWaitTime.Text = "3"
                d.CBLogLevel.Text = "2"
                ' An empty Relay00 is expected to show as 未設定 on its button.
                d.TBRelay00.Text = ""
                d.TBRelay11.Text = "ダミー"
                d.OK_Button.PerformClick()
            End Sub)
        main.TSMIOption.PerformClick()
        Assert.Equal(("1", "1", "ANT"), shown)
        Assert.Equal({True, True, False}, refused)
        Assert.Null(pasteError)
        Assert.Equal((3, 2, "", "ダミー"), (My.Settings.WaitTime, My.Settings.LogLevel, My.Settings.Relay00, My.Settings.Relay11))
        Assert.Equal({"未設定", "ANT", "R2", "ダミー"}, {main.BTRelay00.Text, main.BTRelay01.Text, main.BTRelay10.Text, main.BTRelay11.Text})

        OnDialog(Of ConfigForm)(
            Sub(d)
                d.NTBWaitTime.Text = "9"
                d.TBRelay10.Text = "X"
                ' Cancel must store nothing, so WaitTime stays 3 and Relay10 stays R2.
                d.Cancel_Button.PerformClick()
            End Sub)
        main.BTConfig.PerformClick()
        Assert.Equal((3, "R2", "R2"), (My.Settings.WaitTime, My.Settings.Relay10, main.BTRelay10.Text))
    End Sub

    <Fact>
    Public Sub StatusBarMenuHidesItAndShrinksTheWindowThenShowsIt()
        main = StartProgram()
        Dim height As Integer = main.Height
        main.TSMIStatusBar.PerformClick()
        ' Hiding the status bar is expected to shrink the window by exactly the bar's height.
        Assert.Equal((False, height - main.SSConnect.Height), (main.SSConnect.Visible, main.Height))
        Assert.True(MenuChecked(main.TSMIStatusBar, False))
        main.TSMIStatusBar.PerformClick()
        Assert.Equal((True, height), (main.SSConnect.Visible, main.Height))
        Assert.True(MenuChecked(main.TSMIStatusBar, True))
    End Sub

    ''' <summary>
    ''' Makes the next start a first start: Mono keeps user settings in
    ''' (local application data)/(company)/(assembly)_(evidence)/user.config.
    ''' </summary>
    Private Shared Sub ForgetSavedSettings()
        ' This deletes user.config in each folder named CommSendPlus.Tests_ under any company
        ' folder, then reloads so the values in memory come from the defaults.
        For Each company As String In Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
            For Each folder As String In Directory.GetDirectories(company, "CommSendPlus.Tests_*")
                File.Delete(Path.Combine(folder, "user.config"))
            Next
        Next
        My.Settings.Reload()
    End Sub

    <Fact>
    Public Sub SettingsAreSavedOnExitAndRestoredAtTheNextStart()
        ' Starting from the defaults means any value found after the restart can only have come
        ' from this run.
        ForgetSavedSettings()
        main = StartProgram(True,
            Sub(d)
                d.CBBaudRate.Text = "4800"
                d.CBDataBits.SelectedIndex = 0
                ' Index 1 of the parity list is expected to give Odd.
                d.CBParity.SelectedIndex = 1
                d.CBStopBits.SelectedIndex = 2
            End Sub)
        main.TSMILogWnd.PerformClick()
        main.TSMIStatusBar.PerformClick()
        OnDialog(Of ConfigForm)(
            Sub(d)
                d.NTBWaitTime.Text = "7"
                d.CBLogLevel.Text = "2"
                d.TBRelay10.Text = "パターン"
                d.OK_Button.PerformClick()
            End Sub)
        main.TSMIOption.PerformClick()
        main.Close()
        ' What My.Application's Shutdown event runs when the program exits.
        GetType(My.MySettings).GetMethod("AutoSaveSettings", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, {Nothing, EventArgs.Empty})
        ' The Finally removes the saved file, so other tests start from the defaults.
        Try
            ' Reload reads the file that was just saved, as a new start would.
            My.Settings.Reload()
            Dim connect As Boolean = False
            ' connect records the checkbox as the dialog preselected it; the harness then unchecks
            ' it, so the saved port settings are applied but the port is not opened.
            main = StartProgram(False, Sub(d) connect = d.CBConnect.Checked)
            Dim port As SerialPort = main.SPJRL2000F
            Assert.Equal(("COM1", 4800, 7, Parity.Odd, StopBits.Two, True), (port.PortName, port.BaudRate, port.DataBits, port.Parity, port.StopBits, connect))
            Assert.Equal((True, False, 7, 2), (LogWindow(main).Visible, main.SSConnect.Visible, My.Settings.WaitTime, My.Settings.LogLevel))
            Assert.Equal({"R0", "R1", "パターン", "R3"}, {main.BTRelay00.Text, main.BTRelay01.Text, main.BTRelay10.Text, main.BTRelay11.Text})
            ' INPUT was never changed, and it must come back as P2 rather than empty.
            Assert.Equal("P2", My.Settings.INPUT)
        Finally
            ForgetSavedSettings()
        End Try
    End Sub
End Class
