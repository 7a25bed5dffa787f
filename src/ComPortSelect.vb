Imports System.Management

Public Class ComPortSelect
    ''' <summary>
    ''' Maps each combo-box entry such as "COM3 (USB Serial Port )" to its bare port name "COM3";
    ''' ListComPort fills it and the Refresh button empties it before a reload.
    ''' </summary>
    Private _PortsTable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Holds the bare port name: it is read when the list is rebuilt to preselect that port, and
    ''' set by OK and by a refresh that finds the selection changed.
    ''' </summary>
    Public _PortName As String = ""

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' If the typed text is not a key, TryGetValue leaves _PortName as Nothing.
        _PortsTable.TryGetValue(CBSerialPort.Text, _PortName) '// WMIのデータに戻す
        My.Settings.Connect = CBConnect.Checked
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ListComPort()
        Dim sWidth As Integer
        CBSerialPort.BeginUpdate() '//更新停止

        CBSerialPort.Items.Clear()

        Dim objMC As New ManagementClass("Win32_PNPEntity")

        For Each objMO As ManagementObject In objMC.GetInstances()
            Try
                ' A missing Name or a duplicate key throws here or at Add, and that device is
                ' skipped.
                Dim s As String = DirectCast(objMO.GetPropertyValue("Name"), String)
                Dim idx As Integer = s.IndexOf("(COM")
                ' For "USB Serial Port (COM3)", idx is 16, s2 becomes "COM3" and the entry becomes
                ' "COM3 (USB Serial Port )" with a trailing space; idx must exceed 1, so a name
                ' beginning with "(COM" is skipped.
                If idx > 1 Then
                    Dim s1 As String = s
                    Dim s2 As String = s.Substring(idx)
                    s1 = s1.Replace(s2, "")
                    s2 = s2.Replace("(", "")
                    s2 = s2.Replace(")", "")
                    s1 = s2 + " (" + s1 + ")"
                    s = s1
                    _PortsTable.Add(s, s2)
                    CBSerialPort.Items.Add(s1) '// コンボボックスに追加
                End If
            Catch ex As Exception

            End Try
        Next

        '///ドロップダウン幅調整
        sWidth = 0
        For Each s As String In CBSerialPort.Items
            sWidth = Math.Max(sWidth, TextRenderer.MeasureText(s, CBSerialPort.Font).Width)
        Next
        sWidth += 20
        ' The drop-down only ever widens, to the widest entry plus 20 pixels.
        If CBSerialPort.DropDownWidth < sWidth Then
            CBSerialPort.DropDownWidth = sWidth
        End If

        CBSerialPort.EndUpdate() '//更新再開
    End Sub

    Private Sub ComPortSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpdateComPortList()

        ' 前回終了時の物理接続ステータスを復旧
        CBConnect.Checked = My.Settings.Connect
    End Sub

    Private Sub ComPortSelect_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If (CBSerialPort.Items.Count = 0) Then
            MessageBox.Show("COMポートがありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub UpdateComPortList()
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        ListComPort()

        If (CBSerialPort.Items.Count <> 0) Then
            If (_PortName <> "") Then
                ' The keys are searched for the one whose port name matches the remembered one, so
                ' that the same port is selected again after a reload.
                For Each _s As String In _PortsTable.Keys
                    Dim s1 As String = ""
                    If _PortsTable.TryGetValue(_s, s1) AndAlso s1 = _PortName Then
                        CBSerialPort.Text = _s
                        Exit For
                    End If
                Next
            End If
            ' If no match was found, the first port is selected.
            If CBSerialPort.SelectedIndex = -1 Then
                CBSerialPort.SelectedIndex = 0 '// アイテムが選択されていなかったら先頭項目選択
            End If
        End If
        Me.Cursor = Windows.Forms.Cursors.Default
    End Sub

    Private Sub BTNRefresh_Click(sender As Object, e As EventArgs) Handles BTNRefresh.Click
        ' The current choice is saved before clearing, because ListComPort adds keys with Add.
        _PortsTable.TryGetValue(CBSerialPort.Text, _PortName) '// WMIのデータに戻す
        _PortsTable.Clear()

        UpdateComPortList()

        Dim s As String = ""
        _PortsTable.TryGetValue(CBSerialPort.Text, s) '// WMIのデータに戻す
        If (CBSerialPort.Items.Count = 0) Then
            MessageBox.Show("COMポートがありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' The port now selected is compared with the one chosen before the reload, and a
            ' change is reported and kept.
            If s <> _PortName Then
                _PortName = s
                MessageBox.Show("COMポートが変更されました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub
End Class
