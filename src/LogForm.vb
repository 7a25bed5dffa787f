' Runs a log window whose text box can be cleared or saved to a file the user picks. When the user
' closes the form it is only hidden, so the log text survives until the form is shown again. On
' load it stretches the box to the client area and starts vetoing changes to the saved location
' and size settings while the window is not in its normal state.
Imports System.Configuration

Public Class LogForm

    Private Sub LogForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Other close reasons, such as the application shutting down, and a form that is already
        ' hidden fall through and close normally.
        If e.CloseReason = CloseReason.UserClosing AndAlso Me.Visible Then
            Me.Visible = False
            e.Cancel = True
        End If
    End Sub


    Private Sub TSBClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBClear.Click
        TBLog.Clear()
    End Sub

    Private Sub TSBSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBSave.Click
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The file is written in the Shift-JIS encoding rather than the default, so it matches
            ' the Japanese text the program produces.
            IO.File.WriteAllText(SaveFileDialog1.FileName, TBLog.Text, System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If
    End Sub

    Private Sub LogForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler My.Settings.SettingChanging, AddressOf Settings_SettingChanging
        ' The log fills the area from its top to the bottom, e.g. a 262-high client with the box
        ' at 28 gives 234.
        TBLog.SetBounds(TBLog.Location.X, TBLog.Location.Y, Me.ClientSize.Width, Me.ClientSize.Height - TBLog.Location.Y)
    End Sub

    Private Sub Settings_SettingChanging(ByVal sender As Object, ByVal e As System.Configuration.SettingChangingEventArgs)
        ' A minimized or maximized window has no normal bounds worth remembering, so these updates
        ' are rejected and the last normal values stay stored.
        If Me.WindowState <> FormWindowState.Normal AndAlso (e.SettingName = "LogLocation" Or e.SettingName = "LogClientSize") Then
            e.Cancel = True
        End If
    End Sub
End Class
