''' <summary>
''' A settings dialog that loads stored application settings into its controls and writes them back
''' only on OK, while Cancel leaves them unchanged; each button sets DialogResult so the caller of
''' ShowDialog can tell which was chosen.
''' </summary>
Public Class ConfigForm
    'OKボタンをクリック
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.WaitTime = NTBWaitTime.GetValue
        My.Settings.AutoConnect = CBAutoConnect.Checked
        My.Settings.Relay00 = TBRelay00.Text
        My.Settings.Relay01 = TBRelay01.Text
        My.Settings.Relay10 = TBRelay10.Text
        My.Settings.Relay11 = TBRelay11.Text
        ' If the text is not a whole number, Convert.ToInt32 throws here, after the earlier
        ' settings are already assigned and before DialogResult is set.
        My.Settings.LogLevel = Convert.ToInt32(CBLogLevel.Text)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    'キャンセルボタンをクリック
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    'フォームが表示される際の処理
    Private Sub ConfigForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NTBWaitTime.SetValue(My.Settings.WaitTime)
        CBAutoConnect.Checked = My.Settings.AutoConnect
        CBLogLevel.Text = Convert.ToString(My.Settings.LogLevel)
        TBRelay00.Text = My.Settings.Relay00
        TBRelay01.Text = My.Settings.Relay01
        TBRelay10.Text = My.Settings.Relay10
        TBRelay11.Text = My.Settings.Relay11
    End Sub
End Class
