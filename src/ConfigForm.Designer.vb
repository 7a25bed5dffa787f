<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.LBWaitTime = New System.Windows.Forms.Label
        Me.NTBWaitTime = New CommSendPlus.NumericTextBox
        Me.LBWaitTime2 = New System.Windows.Forms.Label
        Me.CBAutoConnect = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.TBRelay11 = New System.Windows.Forms.TextBox
        Me.TBRelay10 = New System.Windows.Forms.TextBox
        Me.TBRelay01 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBRelay00 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBLogLevel = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(91, 240)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LBWaitTime, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NTBWaitTime, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LBWaitTime2, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(219, 26)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'LBWaitTime
        '
        Me.LBWaitTime.AutoSize = True
        Me.LBWaitTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBWaitTime.Location = New System.Drawing.Point(3, 0)
        Me.LBWaitTime.Name = "LBWaitTime"
        Me.LBWaitTime.Size = New System.Drawing.Size(89, 26)
        Me.LBWaitTime.TabIndex = 0
        Me.LBWaitTime.Text = "応答待ち時間 :"
        Me.LBWaitTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NTBWaitTime
        '
        Me.NTBWaitTime.AllowKeyChars = New Char() {Global.Microsoft.VisualBasic.ChrW(8)}
        Me.NTBWaitTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NTBWaitTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NTBWaitTime.Location = New System.Drawing.Point(98, 3)
        Me.NTBWaitTime.Name = "NTBWaitTime"
        Me.NTBWaitTime.Size = New System.Drawing.Size(89, 19)
        Me.NTBWaitTime.TabIndex = 1
        Me.NTBWaitTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBWaitTime2
        '
        Me.LBWaitTime2.AutoSize = True
        Me.LBWaitTime2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBWaitTime2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBWaitTime2.Location = New System.Drawing.Point(193, 0)
        Me.LBWaitTime2.Name = "LBWaitTime2"
        Me.LBWaitTime2.Size = New System.Drawing.Size(23, 26)
        Me.LBWaitTime2.TabIndex = 2
        Me.LBWaitTime2.Text = "秒"
        Me.LBWaitTime2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBAutoConnect
        '
        Me.CBAutoConnect.AutoSize = True
        Me.CBAutoConnect.Location = New System.Drawing.Point(22, 41)
        Me.CBAutoConnect.Name = "CBAutoConnect"
        Me.CBAutoConnect.Size = New System.Drawing.Size(145, 16)
        Me.CBAutoConnect.TabIndex = 2
        Me.CBAutoConnect.Text = "起動時に接続確認を行う"
        Me.CBAutoConnect.UseVisualStyleBackColor = True
        Me.CBAutoConnect.Visible = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TBRelay11, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TBRelay10, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TBRelay01, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TBRelay00, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(19, 25)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(163, 100)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'TBRelay11
        '
        Me.TBRelay11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBRelay11.Location = New System.Drawing.Point(51, 78)
        Me.TBRelay11.Name = "TBRelay11"
        Me.TBRelay11.Size = New System.Drawing.Size(109, 19)
        Me.TBRelay11.TabIndex = 10
        '
        'TBRelay10
        '
        Me.TBRelay10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBRelay10.Location = New System.Drawing.Point(51, 53)
        Me.TBRelay10.Name = "TBRelay10"
        Me.TBRelay10.Size = New System.Drawing.Size(109, 19)
        Me.TBRelay10.TabIndex = 9
        '
        'TBRelay01
        '
        Me.TBRelay01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBRelay01.Location = New System.Drawing.Point(51, 28)
        Me.TBRelay01.Name = "TBRelay01"
        Me.TBRelay01.Size = New System.Drawing.Size(109, 19)
        Me.TBRelay01.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(3, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 25)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "R3 :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 25)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "R2 :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "R1 :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "R0 :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBRelay00
        '
        Me.TBRelay00.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBRelay00.Location = New System.Drawing.Point(51, 3)
        Me.TBRelay00.Name = "TBRelay00"
        Me.TBRelay00.Size = New System.Drawing.Size(109, 19)
        Me.TBRelay00.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 103)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(219, 131)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "リレー1/2コマンド名設定"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.29224!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.70776!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.CBLogLevel, 1, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(12, 64)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(219, 23)
        Me.TableLayoutPanel4.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ログ出力レベル :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBLogLevel
        '
        Me.CBLogLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBLogLevel.FormattingEnabled = True
        Me.CBLogLevel.Items.AddRange(New Object() {"1", "2"})
        Me.CBLogLevel.Location = New System.Drawing.Point(99, 3)
        Me.CBLogLevel.Name = "CBLogLevel"
        Me.CBLogLevel.Size = New System.Drawing.Size(117, 20)
        Me.CBLogLevel.TabIndex = 2
        '
        'ConfigForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(249, 279)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CBAutoConnect)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "オプション"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LBWaitTime As System.Windows.Forms.Label
    Friend WithEvents NTBWaitTime As CommSendPlus.NumericTextBox
    Friend WithEvents LBWaitTime2 As System.Windows.Forms.Label
    Friend WithEvents CBAutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBRelay11 As System.Windows.Forms.TextBox
    Friend WithEvents TBRelay10 As System.Windows.Forms.TextBox
    Friend WithEvents TBRelay01 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBRelay00 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBLogLevel As System.Windows.Forms.ComboBox

End Class
