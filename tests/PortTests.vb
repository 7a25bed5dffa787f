Imports System.Drawing
Imports System.IO.Ports
Imports Xunit

''' <summary>
''' There is no FarEnd field: each test creates the COM1 or COM2 pairs it needs inside the test
''' itself.
''' </summary>
Public Class PortTests
    Public Sub New()
        ' This drops any setting changed in memory by an earlier test, such as PortName.
        My.Settings.Reload()
    End Sub

    Private Shared Sub Choose(ByVal dialog As ComPortSelect, ByVal port As String)
        ' The port items read as "COMn (real path)", as the WMI stub lists them; Single fails
        ' unless exactly one item starts with the name and " (".
        dialog.CBSerialPort.SelectedItem = dialog.CBSerialPort.Items.Cast(Of String)().Single(Function(s) s.StartsWith(port + " ("))
    End Sub

    <Fact>
    Public Sub PortDialogPreselectsTheLastPortAndOkOpensItWithTheChosenSettings()
        ' Two pairs are created so the dialog lists two ports to choose between.
        Using com1 As New FarEnd("COM1"), com2 As New FarEnd("COM2")
            ' This is the port last used, set before the start, so the dialog is expected to
            ' preselect COM2.
            My.Settings.PortName = "COM2"
            Dim preselected As String = Nothing
            Dim main As CommSend = StartProgram(True,
                Sub(d)
                    preselected = d.CBSerialPort.Text
                    d.CBBaudRate.Text = "9600"
                    ' Index 0 of data bits and index 2 of parity and of stop bits are expected to
                    ' give 7, Even and Two.
                    d.CBDataBits.SelectedIndex = 0
                    d.CBParity.SelectedIndex = 2
                    d.CBStopBits.SelectedIndex = 2
                End Sub)
            ' The preselected text carries the real pty path that socat made for COM2.
            Assert.StartsWith("COM2 (/dev/pts/", preselected)
            Dim port As SerialPort = main.SPJRL2000F
            Assert.Equal(("COM2", 9600, 7, Parity.Even, StopBits.Two, True), (port.PortName, port.BaudRate, port.DataBits, port.Parity, port.StopBits, port.IsOpen))
            Assert.StartsWith("CommSendPlus - COM2 (/dev/pts/", main.Text)
            Assert.Contains(" OPEN  : COM2 (/dev/pts/", LogText(main))
            ' The window is closed inside Using, so it goes before the pty pairs are removed.
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CancelAtStartClosesTheProgram()
        Using far As New FarEnd()
            ' After Cancel the dialog is no longer visible, so StartProgram's handler skips its
            ' own OK click.
            Dim main As CommSend = StartProgram(True, Sub(d) d.Cancel_Button.PerformClick())
            Assert.True(main.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub RefreshSaysWhenThePortChangedAndWhenNoneIsLeft()
        ' These are not in Using, because the handler disposes both ends itself to take them out
        ' of the port list.
        Dim com1 As New FarEnd("COM1"), com2 As New FarEnd("COM2")
        Dim captions As New List(Of String)
        Dim main As CommSend = StartProgram(False,
            Sub(d)
                Choose(d, "COM1")
                ' Removing COM1's links makes the selected port vanish before Refresh is clicked.
                com1.Dispose()
                ' OnMessageBox is registered before the click, because the modal message box pumps
                ' messages and the timer closes the box from inside that loop.
                Dim caption As Func(Of String) = OnMessageBox()
                d.BTNRefresh.PerformClick()
                captions.Add(caption())
                ' After Refresh the selection is expected on the remaining port; Substring(0, 5)
                ' gives "COM2 ".
                captions.Add(d.CBSerialPort.Text.Substring(0, 5))
                com2.Dispose()
                caption = OnMessageBox()
                d.BTNRefresh.PerformClick()
                captions.Add(caption())
                ' The test expects Cancel to close the program, as CancelAtStartClosesTheProgram
                ' shows, so main is not closed here.
                d.Cancel_Button.PerformClick()
            End Sub)
        Assert.Equal({"情報", "COM2 ", "エラー"}, captions)
    End Sub

    <Fact>
    Public Sub PortButtonAndSettingsMenuOpenTheDialogAndAnotherPortResetsTheLamps()
        Using com1 As New FarEnd("COM1"), com2 As New FarEnd("COM2")
            ' Only COM1 answers P0, so the power lamp can light only while COM1 is open.
            com1.Replies("P0") = "A1"
            Dim main As CommSend = StartProgram(True, Sub(d) Choose(d, "COM1"))
            main.BTPower.PerformClick()
            ' OK is clicked without changing the port, and the power lamp is expected to stay lit.
            OnDialog(Of ComPortSelect)(Sub(d) d.OK_Button.PerformClick())
            main.BTComPort.PerformClick()
            Assert.Equal(Color.GreenYellow, main.PBPower.BackColor)
            OnDialog(Of ComPortSelect)(
                Sub(d)
                    Choose(d, "COM2")
                    d.OK_Button.PerformClick()
                End Sub)
            ' The settings menu opens the same dialog; choosing another port is expected to switch
            ' to it and reset the lamps.
            main.TSMIConfig.PerformClick()
            Assert.Equal(("COM2", SystemColors.ControlDarkDark), (main.SPJRL2000F.PortName, main.PBPower.BackColor))
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ConnectAndDisconnectMenusOpenAndCloseThePort()
        Using far As New FarEnd()
            far.Replies("P0") = "A1"
            Dim main As CommSend = StartProgram(False)
            Assert.False(main.SPJRL2000F.IsOpen)
            main.TSMIConnect.PerformClick()
            ' The drop-down is shown and messages are pumped until the items read checked and
            ' enabled, then it is hidden again.
            main.TSMIConnectRoot.ShowDropDown()
            Assert.True(PumpUntil(Function() main.TSMIConnect.Checked AndAlso main.TSMIDisConnect.Enabled))
            main.TSMIConnectRoot.HideDropDown()
            main.BTPower.PerformClick()
            Assert.Equal(Color.GreenYellow, main.PBPower.BackColor)

            main.TSMIDisConnect.PerformClick()
            Assert.False(main.SPJRL2000F.IsOpen)
            Assert.Equal("CommSendPlus - NO CONNECT", main.Text)
            Assert.Contains(" CLOSE : COM1 (/dev/pts/", LogText(main))
            Assert.Equal(SystemColors.ControlDarkDark, main.PBPower.BackColor)
            main.TSMIConnectRoot.ShowDropDown()
            Assert.True(PumpUntil(Function() Not main.TSMIConnect.Checked AndAlso Not main.TSMIDisConnect.Enabled))
            main.TSMIConnectRoot.HideDropDown()
            main.Close()
        End Using
    End Sub
End Class
