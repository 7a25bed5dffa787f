Imports System.Drawing
Imports System.IO
Imports Xunit

''' <summary>
''' Each test starts the program itself, some with an ini file placed first.
''' </summary>
Public Class StartTests
    Public Sub New()
        My.Settings.Reload()
    End Sub

    <Fact>
    Public Sub StartShowsTheDarkNoConnectWindowThenThePortDialogOverIt()
        Dim underDialog As String() = Nothing
        Using far As New FarEnd()
            Dim main As CommSend = StartProgram(False,
                Sub(d)
                    Dim shown As CommSend = Application.OpenForms.OfType(Of CommSend)().Single(Function(f) f.Visible)
                    ' The title and the four relay captions come first, then the name of any lamp
                    ' that is not dark. The expected array has no lamp names, so every lamp must
                    ' be dark.
                    underDialog = {shown.Text, shown.BTRelay00.Text, shown.BTRelay01.Text, shown.BTRelay10.Text, shown.BTRelay11.Text}.Concat(
                        From lamp In {shown.PBPower, shown.PBPA, shown.PBTune, shown.PBWarning, shown.PBAlarm, shown.PBAntenna1, shown.PBAntenna2, shown.PBAntenna3, shown.PBAntenna4}
                        Where lamp.BackColor <> SystemColors.ControlDarkDark Select lamp.Name).ToArray()
                End Sub)
            Assert.Equal({"CommSendPlus - NO CONNECT", "R0", "R1", "R2", "R3"}, underDialog)
            main.Close()
        End Using
    End Sub

    ''' <summary>Starts the program with CommSendPlus.ini (named after the executable) beside it.</summary>
    Private Shared Sub WithIniFile(ByVal text As String, ByVal check As Action(Of CommSend, FarEnd))
        Dim ini As String = Path.ChangeExtension(Application.ExecutablePath, ".ini")
        ' The file is written before StartProgram so the program finds it when it starts.
        File.WriteAllText(ini, text)
        Try
            Using far As New FarEnd()
                Dim main As CommSend = StartProgram()
                check(main, far)
                main.Close()
            End Using
        Finally
            ' The file is deleted in Finally, so a failed check leaves no ini behind for later
            ' tests.
            File.Delete(ini)
        End Try
    End Sub

    <Fact>
    Public Sub IniFileBesideTheExecutableRelabelsButtonsAndSetsTheirCommands()
        ' [cmd14] is written with other casing and with spaces around keys and values, and it is
        ' still expected to apply. BTRelay01 is expected to show Y1, the section's SendData, while
        ' [Cmd1] renames BTPower and makes it send X0.
        WithIniFile("[Cmd]" & vbLf & "Number=16" & vbLf & "[Cmd1]" & vbLf & "Name=電源" & vbLf & "SendData=X0" & vbLf &
                    "[cmd14]" & vbLf & " name = パターン " & vbLf & "SENDDATA = Y1",
            Sub(main, far)
                Assert.Equal("電源", main.BTPower.Text)
                Assert.Equal("Y1", main.BTRelay01.Text)
                main.BTPower.PerformClick()
                Assert.Equal("X0", far.NextCommand())
            End Sub)
    End Sub

    <Fact>
    Public Sub IniFileWithoutNumberChangesNothing()
        ' Without Number under [Cmd], [Cmd1] is expected to be ignored: the button text and the
        ' POWER setting keep their defaults.
        WithIniFile("[Cmd1]" & vbLf & "Name=電源" & vbLf & "SendData=X0",
            Sub(main, far) Assert.Equal(("POWER", "P0"), (main.BTPower.Text, My.Settings.POWER)))
    End Sub
End Class
