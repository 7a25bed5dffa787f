<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComPortSelect
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BTNRefresh = New System.Windows.Forms.Button()
        Me.CBDataBits = New System.Windows.Forms.ComboBox()
        Me.LBStopBits = New System.Windows.Forms.Label()
        Me.LBParity = New System.Windows.Forms.Label()
        Me.LBDataBits = New System.Windows.Forms.Label()
        Me.CBStopBits = New System.Windows.Forms.ComboBox()
        Me.CBParity = New System.Windows.Forms.ComboBox()
        Me.LBBaudRate = New System.Windows.Forms.Label()
        Me.LBSerialPort = New System.Windows.Forms.Label()
        Me.CBBaudRate = New System.Windows.Forms.ComboBox()
        Me.CBSerialPort = New System.Windows.Forms.ComboBox()
        Me.CBConnect = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(125, 171)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(169, 39)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'OK_Button
        '
        Me.OK_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(78, 33)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cancel_Button.Location = New System.Drawing.Point(87, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(79, 33)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.09962!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.90038!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.BTNRefresh, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CBDataBits, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LBStopBits, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LBParity, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LBDataBits, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CBStopBits, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.CBParity, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LBBaudRate, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LBSerialPort, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CBBaudRate, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.CBSerialPort, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 19.99744!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.00064!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.00064!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.00064!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.00064!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(282, 133)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'BTNRefresh
        '
        Me.BTNRefresh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNRefresh.Image = Global.CommSendPlus.My.Resources.Resources.RefreshArrowBlue
        Me.BTNRefresh.Location = New System.Drawing.Point(258, 3)
        Me.BTNRefresh.Name = "BTNRefresh"
        Me.BTNRefresh.Size = New System.Drawing.Size(21, 20)
        Me.BTNRefresh.TabIndex = 2
        Me.BTNRefresh.UseVisualStyleBackColor = True
        '
        'CBDataBits
        '
        Me.CBDataBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CBDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBDataBits.FormattingEnabled = True
        Me.CBDataBits.Items.AddRange(New Object() {"7 bit", "8 bit"})
        Me.CBDataBits.Location = New System.Drawing.Point(90, 55)
        Me.CBDataBits.Name = "CBDataBits"
        Me.CBDataBits.Size = New System.Drawing.Size(162, 20)
        Me.CBDataBits.TabIndex = 6
        '
        'LBStopBits
        '
        Me.LBStopBits.AutoSize = True
        Me.LBStopBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBStopBits.Location = New System.Drawing.Point(3, 104)
        Me.LBStopBits.Name = "LBStopBits"
        Me.LBStopBits.Size = New System.Drawing.Size(81, 29)
        Me.LBStopBits.TabIndex = 9
        Me.LBStopBits.Text = "ストップビット : "
        Me.LBStopBits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBParity
        '
        Me.LBParity.AutoSize = True
        Me.LBParity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBParity.Location = New System.Drawing.Point(3, 78)
        Me.LBParity.Name = "LBParity"
        Me.LBParity.Size = New System.Drawing.Size(81, 26)
        Me.LBParity.TabIndex = 7
        Me.LBParity.Text = "パリティビット : "
        Me.LBParity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBDataBits
        '
        Me.LBDataBits.AutoSize = True
        Me.LBDataBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBDataBits.Location = New System.Drawing.Point(3, 52)
        Me.LBDataBits.Name = "LBDataBits"
        Me.LBDataBits.Size = New System.Drawing.Size(81, 26)
        Me.LBDataBits.TabIndex = 5
        Me.LBDataBits.Text = "データビット : "
        Me.LBDataBits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBStopBits
        '
        Me.CBStopBits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CBStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBStopBits.FormattingEnabled = True
        Me.CBStopBits.Items.AddRange(New Object() {"None", "One", "Two", "OnePointFive"})
        Me.CBStopBits.Location = New System.Drawing.Point(90, 107)
        Me.CBStopBits.Name = "CBStopBits"
        Me.CBStopBits.Size = New System.Drawing.Size(162, 20)
        Me.CBStopBits.TabIndex = 10
        '
        'CBParity
        '
        Me.CBParity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CBParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBParity.FormattingEnabled = True
        Me.CBParity.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.CBParity.Location = New System.Drawing.Point(90, 81)
        Me.CBParity.Name = "CBParity"
        Me.CBParity.Size = New System.Drawing.Size(162, 20)
        Me.CBParity.TabIndex = 8
        '
        'LBBaudRate
        '
        Me.LBBaudRate.AutoSize = True
        Me.LBBaudRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBBaudRate.Location = New System.Drawing.Point(3, 26)
        Me.LBBaudRate.Name = "LBBaudRate"
        Me.LBBaudRate.Size = New System.Drawing.Size(81, 26)
        Me.LBBaudRate.TabIndex = 3
        Me.LBBaudRate.Text = "ボーレート : "
        Me.LBBaudRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBSerialPort
        '
        Me.LBSerialPort.AutoSize = True
        Me.LBSerialPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBSerialPort.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LBSerialPort.Location = New System.Drawing.Point(3, 0)
        Me.LBSerialPort.Name = "LBSerialPort"
        Me.LBSerialPort.Size = New System.Drawing.Size(81, 26)
        Me.LBSerialPort.TabIndex = 0
        Me.LBSerialPort.Text = "ポート : "
        Me.LBSerialPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBBaudRate
        '
        Me.CBBaudRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CBBaudRate.FormattingEnabled = True
        Me.CBBaudRate.Items.AddRange(New Object() {"110", "300", "600", "1200", "2400", "4800", "9600", "14400", "19200", "38400", "57600", "115200", "230400", "460800"})
        Me.CBBaudRate.Location = New System.Drawing.Point(90, 29)
        Me.CBBaudRate.Name = "CBBaudRate"
        Me.CBBaudRate.Size = New System.Drawing.Size(162, 20)
        Me.CBBaudRate.TabIndex = 4
        '
        'CBSerialPort
        '
        Me.CBSerialPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CBSerialPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSerialPort.FormattingEnabled = True
        Me.CBSerialPort.Location = New System.Drawing.Point(90, 3)
        Me.CBSerialPort.Name = "CBSerialPort"
        Me.CBSerialPort.Size = New System.Drawing.Size(162, 20)
        Me.CBSerialPort.Sorted = True
        Me.CBSerialPort.TabIndex = 1
        '
        'CBConnect
        '
        Me.CBConnect.AutoSize = True
        Me.CBConnect.Location = New System.Drawing.Point(113, 149)
        Me.CBConnect.Name = "CBConnect"
        Me.CBConnect.Size = New System.Drawing.Size(67, 16)
        Me.CBConnect.TabIndex = 1
        Me.CBConnect.Text = "接続する"
        Me.CBConnect.UseVisualStyleBackColor = True
        '
        'ComPortSelect
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(310, 222)
        Me.Controls.Add(Me.CBConnect)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ComPortSelect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "通信設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CBDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents LBStopBits As System.Windows.Forms.Label
    Friend WithEvents LBParity As System.Windows.Forms.Label
    Friend WithEvents LBDataBits As System.Windows.Forms.Label
    Friend WithEvents CBStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents CBParity As System.Windows.Forms.ComboBox
    Friend WithEvents LBBaudRate As System.Windows.Forms.Label
    Friend WithEvents LBSerialPort As System.Windows.Forms.Label
    Friend WithEvents CBBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents CBSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents CBConnect As System.Windows.Forms.CheckBox
    Friend WithEvents BTNRefresh As System.Windows.Forms.Button

End Class
