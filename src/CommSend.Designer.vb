<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommSend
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CommSend))
        Me.BTAntenna4 = New System.Windows.Forms.Button
        Me.BTAntenna3 = New System.Windows.Forms.Button
        Me.BTAntenna2 = New System.Windows.Forms.Button
        Me.BTAntenna1 = New System.Windows.Forms.Button
        Me.PBAntenna4 = New System.Windows.Forms.PictureBox
        Me.PBAntenna3 = New System.Windows.Forms.PictureBox
        Me.PBAntenna2 = New System.Windows.Forms.PictureBox
        Me.PBAntenna1 = New System.Windows.Forms.PictureBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.SPJRL2000F = New System.IO.Ports.SerialPort(Me.components)
        Me.SSConnect = New System.Windows.Forms.StatusStrip
        Me.TSSLRecieve = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSSLSignal = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSSLData = New System.Windows.Forms.ToolStripStatusLabel
        Me.BTFrequency = New System.Windows.Forms.Button
        Me.PBPower = New System.Windows.Forms.PictureBox
        Me.PBPA = New System.Windows.Forms.PictureBox
        Me.PBAlarm = New System.Windows.Forms.PictureBox
        Me.PBTune = New System.Windows.Forms.PictureBox
        Me.BTPower = New System.Windows.Forms.Button
        Me.BTPA = New System.Windows.Forms.Button
        Me.BTTuneStart = New System.Windows.Forms.Button
        Me.PBWarning = New System.Windows.Forms.PictureBox
        Me.LBAlarm = New System.Windows.Forms.Label
        Me.LBWarning = New System.Windows.Forms.Label
        Me.BTComPort = New System.Windows.Forms.Button
        Me.BTConfig = New System.Windows.Forms.Button
        Me.BTInput = New System.Windows.Forms.Button
        Me.BTRelayOpen1 = New System.Windows.Forms.Button
        Me.BTRelayClose1 = New System.Windows.Forms.Button
        Me.BTRelayClose2 = New System.Windows.Forms.Button
        Me.BTRelayOpen2 = New System.Windows.Forms.Button
        Me.BTRelay00 = New System.Windows.Forms.Button
        Me.BTRelay01 = New System.Windows.Forms.Button
        Me.BTRelay10 = New System.Windows.Forms.Button
        Me.BTRelay11 = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.MSRoot = New System.Windows.Forms.MenuStrip
        Me.TSMIConnectRoot = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMIConnect = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMIDisConnect = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMIConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMIViewRoot = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMILogWnd = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMIStatusBar = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMIToolRoot = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMIOption = New System.Windows.Forms.ToolStripMenuItem
        Me.NUDFrequency = New System.Windows.Forms.NumericUpDown
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.TBFrequency = New CommSendPlus.NumericTextBox
        CType(Me.PBAntenna4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBAntenna3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBAntenna2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBAntenna1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSConnect.SuspendLayout()
        CType(Me.PBPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBPA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBTune, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.MSRoot.SuspendLayout()
        CType(Me.NUDFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTAntenna4
        '
        Me.BTAntenna4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTAntenna4.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTAntenna4.Location = New System.Drawing.Point(261, 25)
        Me.BTAntenna4.Name = "BTAntenna4"
        Me.BTAntenna4.Size = New System.Drawing.Size(81, 63)
        Me.BTAntenna4.TabIndex = 3
        Me.BTAntenna4.Text = "4"
        Me.BTAntenna4.UseVisualStyleBackColor = True
        '
        'BTAntenna3
        '
        Me.BTAntenna3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTAntenna3.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTAntenna3.Location = New System.Drawing.Point(175, 25)
        Me.BTAntenna3.Name = "BTAntenna3"
        Me.BTAntenna3.Size = New System.Drawing.Size(80, 63)
        Me.BTAntenna3.TabIndex = 2
        Me.BTAntenna3.Text = "3"
        Me.BTAntenna3.UseVisualStyleBackColor = True
        '
        'BTAntenna2
        '
        Me.BTAntenna2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTAntenna2.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTAntenna2.Location = New System.Drawing.Point(89, 25)
        Me.BTAntenna2.Name = "BTAntenna2"
        Me.BTAntenna2.Size = New System.Drawing.Size(80, 63)
        Me.BTAntenna2.TabIndex = 1
        Me.BTAntenna2.Text = "2"
        Me.BTAntenna2.UseVisualStyleBackColor = True
        '
        'BTAntenna1
        '
        Me.BTAntenna1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTAntenna1.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTAntenna1.Location = New System.Drawing.Point(3, 25)
        Me.BTAntenna1.Name = "BTAntenna1"
        Me.BTAntenna1.Size = New System.Drawing.Size(80, 63)
        Me.BTAntenna1.TabIndex = 0
        Me.BTAntenna1.Text = "1"
        Me.BTAntenna1.UseVisualStyleBackColor = True
        '
        'PBAntenna4
        '
        Me.PBAntenna4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBAntenna4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBAntenna4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBAntenna4.Location = New System.Drawing.Point(261, 3)
        Me.PBAntenna4.Name = "PBAntenna4"
        Me.PBAntenna4.Size = New System.Drawing.Size(81, 16)
        Me.PBAntenna4.TabIndex = 23
        Me.PBAntenna4.TabStop = False
        '
        'PBAntenna3
        '
        Me.PBAntenna3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBAntenna3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBAntenna3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBAntenna3.Location = New System.Drawing.Point(175, 3)
        Me.PBAntenna3.Name = "PBAntenna3"
        Me.PBAntenna3.Size = New System.Drawing.Size(80, 16)
        Me.PBAntenna3.TabIndex = 22
        Me.PBAntenna3.TabStop = False
        '
        'PBAntenna2
        '
        Me.PBAntenna2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBAntenna2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBAntenna2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBAntenna2.Location = New System.Drawing.Point(89, 3)
        Me.PBAntenna2.Name = "PBAntenna2"
        Me.PBAntenna2.Size = New System.Drawing.Size(80, 16)
        Me.PBAntenna2.TabIndex = 21
        Me.PBAntenna2.TabStop = False
        '
        'PBAntenna1
        '
        Me.PBAntenna1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBAntenna1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBAntenna1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBAntenna1.Location = New System.Drawing.Point(3, 3)
        Me.PBAntenna1.Name = "PBAntenna1"
        Me.PBAntenna1.Size = New System.Drawing.Size(80, 16)
        Me.PBAntenna1.TabIndex = 20
        Me.PBAntenna1.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(262, 4)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(79, 55)
        Me.ProgressBar1.TabIndex = 3
        '
        'SPJRL2000F
        '
        Me.SPJRL2000F.BaudRate = 1200
        '
        'SSConnect
        '
        Me.SSConnect.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSLRecieve, Me.TSSLSignal, Me.TSSLData})
        Me.SSConnect.Location = New System.Drawing.Point(0, 496)
        Me.SSConnect.Name = "SSConnect"
        Me.SSConnect.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.SSConnect.Size = New System.Drawing.Size(464, 26)
        Me.SSConnect.SizingGrip = False
        Me.SSConnect.TabIndex = 10
        Me.SSConnect.Text = "StatusStrip1"
        '
        'TSSLRecieve
        '
        Me.TSSLRecieve.AutoSize = False
        Me.TSSLRecieve.Name = "TSSLRecieve"
        Me.TSSLRecieve.Size = New System.Drawing.Size(64, 21)
        Me.TSSLRecieve.Text = "送受信 :"
        '
        'TSSLSignal
        '
        Me.TSSLSignal.Name = "TSSLSignal"
        Me.TSSLSignal.Size = New System.Drawing.Size(44, 21)
        Me.TSSLSignal.Text = "信号名"
        Me.TSSLSignal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSSLData
        '
        Me.TSSLData.Name = "TSSLData"
        Me.TSSLData.Size = New System.Drawing.Size(44, 21)
        Me.TSSLData.Text = "データ"
        Me.TSSLData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BTFrequency
        '
        Me.BTFrequency.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTFrequency.Location = New System.Drawing.Point(366, 227)
        Me.BTFrequency.Margin = New System.Windows.Forms.Padding(4)
        Me.BTFrequency.Name = "BTFrequency"
        Me.BTFrequency.Size = New System.Drawing.Size(87, 30)
        Me.BTFrequency.TabIndex = 16
        Me.BTFrequency.Text = "Frequency"
        Me.BTFrequency.UseVisualStyleBackColor = True
        Me.BTFrequency.Visible = False
        '
        'PBPower
        '
        Me.PBPower.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBPower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBPower.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBPower.Location = New System.Drawing.Point(3, 3)
        Me.PBPower.Name = "PBPower"
        Me.PBPower.Size = New System.Drawing.Size(80, 16)
        Me.PBPower.TabIndex = 15
        Me.PBPower.TabStop = False
        '
        'PBPA
        '
        Me.PBPA.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBPA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBPA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBPA.Location = New System.Drawing.Point(89, 3)
        Me.PBPA.Name = "PBPA"
        Me.PBPA.Size = New System.Drawing.Size(80, 16)
        Me.PBPA.TabIndex = 17
        Me.PBPA.TabStop = False
        '
        'PBAlarm
        '
        Me.PBAlarm.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBAlarm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBAlarm.Location = New System.Drawing.Point(366, 49)
        Me.PBAlarm.Name = "PBAlarm"
        Me.PBAlarm.Size = New System.Drawing.Size(87, 11)
        Me.PBAlarm.TabIndex = 18
        Me.PBAlarm.TabStop = False
        '
        'PBTune
        '
        Me.PBTune.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBTune.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBTune.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBTune.Location = New System.Drawing.Point(261, 3)
        Me.PBTune.Name = "PBTune"
        Me.PBTune.Size = New System.Drawing.Size(81, 16)
        Me.PBTune.TabIndex = 19
        Me.PBTune.TabStop = False
        '
        'BTPower
        '
        Me.BTPower.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTPower.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTPower.Location = New System.Drawing.Point(3, 25)
        Me.BTPower.Name = "BTPower"
        Me.BTPower.Size = New System.Drawing.Size(80, 63)
        Me.BTPower.TabIndex = 0
        Me.BTPower.Text = "POWER"
        Me.BTPower.UseVisualStyleBackColor = True
        '
        'BTPA
        '
        Me.BTPA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTPA.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTPA.Location = New System.Drawing.Point(89, 25)
        Me.BTPA.Name = "BTPA"
        Me.BTPA.Size = New System.Drawing.Size(80, 63)
        Me.BTPA.TabIndex = 1
        Me.BTPA.Text = "PA"
        Me.BTPA.UseVisualStyleBackColor = True
        '
        'BTTuneStart
        '
        Me.BTTuneStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTTuneStart.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTTuneStart.Location = New System.Drawing.Point(261, 25)
        Me.BTTuneStart.Name = "BTTuneStart"
        Me.BTTuneStart.Size = New System.Drawing.Size(81, 63)
        Me.BTTuneStart.TabIndex = 3
        Me.BTTuneStart.Text = "TUNE START"
        Me.BTTuneStart.UseVisualStyleBackColor = True
        '
        'PBWarning
        '
        Me.PBWarning.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PBWarning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBWarning.Location = New System.Drawing.Point(366, 88)
        Me.PBWarning.Name = "PBWarning"
        Me.PBWarning.Size = New System.Drawing.Size(87, 11)
        Me.PBWarning.TabIndex = 24
        Me.PBWarning.TabStop = False
        '
        'LBAlarm
        '
        Me.LBAlarm.AutoSize = True
        Me.LBAlarm.Location = New System.Drawing.Point(363, 29)
        Me.LBAlarm.Name = "LBAlarm"
        Me.LBAlarm.Size = New System.Drawing.Size(57, 17)
        Me.LBAlarm.TabIndex = 11
        Me.LBAlarm.Text = "ALARM"
        '
        'LBWarning
        '
        Me.LBWarning.AutoSize = True
        Me.LBWarning.Location = New System.Drawing.Point(363, 68)
        Me.LBWarning.Name = "LBWarning"
        Me.LBWarning.Size = New System.Drawing.Size(74, 17)
        Me.LBWarning.TabIndex = 12
        Me.LBWarning.Text = "WARNING"
        '
        'BTComPort
        '
        Me.BTComPort.Image = CType(resources.GetObject("BTComPort.Image"), System.Drawing.Image)
        Me.BTComPort.Location = New System.Drawing.Point(406, 150)
        Me.BTComPort.Name = "BTComPort"
        Me.BTComPort.Size = New System.Drawing.Size(47, 39)
        Me.BTComPort.TabIndex = 14
        Me.BTComPort.UseVisualStyleBackColor = True
        '
        'BTConfig
        '
        Me.BTConfig.Image = CType(resources.GetObject("BTConfig.Image"), System.Drawing.Image)
        Me.BTConfig.Location = New System.Drawing.Point(406, 105)
        Me.BTConfig.Name = "BTConfig"
        Me.BTConfig.Size = New System.Drawing.Size(47, 39)
        Me.BTConfig.TabIndex = 13
        Me.BTConfig.UseVisualStyleBackColor = True
        '
        'BTInput
        '
        Me.BTInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTInput.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTInput.Location = New System.Drawing.Point(175, 25)
        Me.BTInput.Name = "BTInput"
        Me.BTInput.Size = New System.Drawing.Size(80, 63)
        Me.BTInput.TabIndex = 2
        Me.BTInput.Text = "Input A/B"
        Me.BTInput.UseVisualStyleBackColor = True
        '
        'BTRelayOpen1
        '
        Me.BTRelayOpen1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTRelayOpen1.Location = New System.Drawing.Point(3, 3)
        Me.BTRelayOpen1.Name = "BTRelayOpen1"
        Me.BTRelayOpen1.Size = New System.Drawing.Size(80, 63)
        Me.BTRelayOpen1.TabIndex = 0
        Me.BTRelayOpen1.Text = "Open"
        Me.BTRelayOpen1.UseVisualStyleBackColor = True
        '
        'BTRelayClose1
        '
        Me.BTRelayClose1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTRelayClose1.Location = New System.Drawing.Point(89, 3)
        Me.BTRelayClose1.Name = "BTRelayClose1"
        Me.BTRelayClose1.Size = New System.Drawing.Size(80, 63)
        Me.BTRelayClose1.TabIndex = 1
        Me.BTRelayClose1.Text = "Close"
        Me.BTRelayClose1.UseVisualStyleBackColor = True
        '
        'BTRelayClose2
        '
        Me.BTRelayClose2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTRelayClose2.Location = New System.Drawing.Point(261, 3)
        Me.BTRelayClose2.Name = "BTRelayClose2"
        Me.BTRelayClose2.Size = New System.Drawing.Size(81, 63)
        Me.BTRelayClose2.TabIndex = 3
        Me.BTRelayClose2.Text = "Close"
        Me.BTRelayClose2.UseVisualStyleBackColor = True
        '
        'BTRelayOpen2
        '
        Me.BTRelayOpen2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTRelayOpen2.Location = New System.Drawing.Point(175, 3)
        Me.BTRelayOpen2.Name = "BTRelayOpen2"
        Me.BTRelayOpen2.Size = New System.Drawing.Size(80, 63)
        Me.BTRelayOpen2.TabIndex = 2
        Me.BTRelayOpen2.Text = "Open"
        Me.BTRelayOpen2.UseVisualStyleBackColor = True
        '
        'BTRelay00
        '
        Me.BTRelay00.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTRelay00.Location = New System.Drawing.Point(3, 3)
        Me.BTRelay00.Name = "BTRelay00"
        Me.BTRelay00.Size = New System.Drawing.Size(80, 63)
        Me.BTRelay00.TabIndex = 0
        Me.BTRelay00.Text = "OFF/OFF"
        Me.BTRelay00.UseVisualStyleBackColor = True
        '
        'BTRelay01
        '
        Me.BTRelay01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTRelay01.Location = New System.Drawing.Point(89, 3)
        Me.BTRelay01.Name = "BTRelay01"
        Me.BTRelay01.Size = New System.Drawing.Size(80, 63)
        Me.BTRelay01.TabIndex = 1
        Me.BTRelay01.Text = "OFF/ON"
        Me.BTRelay01.UseVisualStyleBackColor = True
        '
        'BTRelay10
        '
        Me.BTRelay10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTRelay10.Location = New System.Drawing.Point(175, 3)
        Me.BTRelay10.Name = "BTRelay10"
        Me.BTRelay10.Size = New System.Drawing.Size(80, 63)
        Me.BTRelay10.TabIndex = 2
        Me.BTRelay10.Text = "ON/OFF"
        Me.BTRelay10.UseVisualStyleBackColor = True
        '
        'BTRelay11
        '
        Me.BTRelay11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTRelay11.Location = New System.Drawing.Point(261, 3)
        Me.BTRelay11.Name = "BTRelay11"
        Me.BTRelay11.Size = New System.Drawing.Size(81, 63)
        Me.BTRelay11.TabIndex = 3
        Me.BTRelay11.Text = "ON/ON"
        Me.BTRelay11.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BTPower, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PBPower, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BTPA, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PBPA, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BTInput, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BTTuneStart, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PBTune, 3, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 29)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(345, 91)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.BTAntenna4, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PBAntenna4, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PBAntenna1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BTAntenna3, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PBAntenna2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BTAntenna2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PBAntenna3, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BTAntenna1, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(12, 212)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(345, 91)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ANNTENNA"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.BTRelayClose2, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.BTRelayOpen2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.BTRelayClose1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.BTRelayOpen1, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(12, 322)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(345, 69)
        Me.TableLayoutPanel3.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 306)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "リレー1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(184, 306)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "リレー2"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.BTRelay00, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.BTRelay01, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.BTRelay10, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.BTRelay11, 3, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(12, 413)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(345, 69)
        Me.TableLayoutPanel4.TabIndex = 9
        '
        'MSRoot
        '
        Me.MSRoot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIConnectRoot, Me.TSMIViewRoot, Me.TSMIToolRoot})
        Me.MSRoot.Location = New System.Drawing.Point(0, 0)
        Me.MSRoot.Name = "MSRoot"
        Me.MSRoot.Size = New System.Drawing.Size(464, 26)
        Me.MSRoot.TabIndex = 0
        Me.MSRoot.Text = "接続"
        '
        'TSMIConnectRoot
        '
        Me.TSMIConnectRoot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIConnect, Me.TSMIDisConnect, Me.ToolStripSeparator1, Me.TSMIConfig})
        Me.TSMIConnectRoot.Name = "TSMIConnectRoot"
        Me.TSMIConnectRoot.Size = New System.Drawing.Size(62, 22)
        Me.TSMIConnectRoot.Text = "通信(&C)"
        '
        'TSMIConnect
        '
        Me.TSMIConnect.Name = "TSMIConnect"
        Me.TSMIConnect.Size = New System.Drawing.Size(119, 22)
        Me.TSMIConnect.Text = "接続(&C)"
        '
        'TSMIDisConnect
        '
        Me.TSMIDisConnect.Name = "TSMIDisConnect"
        Me.TSMIDisConnect.Size = New System.Drawing.Size(119, 22)
        Me.TSMIDisConnect.Text = "切断(&D)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(116, 6)
        '
        'TSMIConfig
        '
        Me.TSMIConfig.Name = "TSMIConfig"
        Me.TSMIConfig.Size = New System.Drawing.Size(119, 22)
        Me.TSMIConfig.Text = "設定(&N)"
        '
        'TSMIViewRoot
        '
        Me.TSMIViewRoot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMILogWnd, Me.ToolStripSeparator2, Me.TSMIStatusBar})
        Me.TSMIViewRoot.Name = "TSMIViewRoot"
        Me.TSMIViewRoot.Size = New System.Drawing.Size(62, 22)
        Me.TSMIViewRoot.Text = "表示(&V)"
        '
        'TSMILogWnd
        '
        Me.TSMILogWnd.Name = "TSMILogWnd"
        Me.TSMILogWnd.Size = New System.Drawing.Size(178, 22)
        Me.TSMILogWnd.Text = "ログウインドウ(&L)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(175, 6)
        '
        'TSMIStatusBar
        '
        Me.TSMIStatusBar.Name = "TSMIStatusBar"
        Me.TSMIStatusBar.Size = New System.Drawing.Size(178, 22)
        Me.TSMIStatusBar.Text = "ステータスバー(&S)"
        '
        'TSMIToolRoot
        '
        Me.TSMIToolRoot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIOption})
        Me.TSMIToolRoot.Name = "TSMIToolRoot"
        Me.TSMIToolRoot.Size = New System.Drawing.Size(74, 22)
        Me.TSMIToolRoot.Text = "ツール(&T)"
        '
        'TSMIOption
        '
        Me.TSMIOption.Name = "TSMIOption"
        Me.TSMIOption.Size = New System.Drawing.Size(155, 22)
        Me.TSMIOption.Text = "オプション(&O)"
        '
        'NUDFrequency
        '
        Me.NUDFrequency.BackColor = System.Drawing.Color.Black
        Me.NUDFrequency.DataBindings.Add(New System.Windows.Forms.Binding("Value", Global.CommSendPlus.My.MySettings.Default, "Frequency", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NUDFrequency.DecimalPlaces = 4
        Me.NUDFrequency.Font = New System.Drawing.Font("ＭＳ ゴシック", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDFrequency.ForeColor = System.Drawing.Color.White
        Me.NUDFrequency.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NUDFrequency.Location = New System.Drawing.Point(377, 268)
        Me.NUDFrequency.Name = "NUDFrequency"
        Me.NUDFrequency.Size = New System.Drawing.Size(60, 55)
        Me.NUDFrequency.TabIndex = 2
        Me.NUDFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NUDFrequency.Value = New Decimal(New Integer() {211701, 0, 0, 262144})
        Me.NUDFrequency.Visible = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.ProgressBar1, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TBFrequency, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(12, 126)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(345, 63)
        Me.TableLayoutPanel5.TabIndex = 25
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 396)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 17)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "リレー1/2 ON/OFF"
        '
        'TBFrequency
        '
        Me.TBFrequency.AllowKeyChars = New Char() {Global.Microsoft.VisualBasic.ChrW(8)}
        Me.TBFrequency.BackColor = System.Drawing.Color.Black
        Me.TBFrequency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBFrequency.Enabled = False
        Me.TBFrequency.Font = New System.Drawing.Font("ＭＳ ゴシック", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TBFrequency.ForeColor = System.Drawing.Color.Orange
        Me.TBFrequency.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TBFrequency.Location = New System.Drawing.Point(4, 4)
        Me.TBFrequency.Margin = New System.Windows.Forms.Padding(4)
        Me.TBFrequency.Name = "TBFrequency"
        Me.TBFrequency.ReadOnly = True
        Me.TBFrequency.Size = New System.Drawing.Size(250, 55)
        Me.TBFrequency.TabIndex = 15
        Me.TBFrequency.Text = "0.0000"
        Me.TBFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CommSend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 522)
        Me.Controls.Add(Me.NUDFrequency)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.BTConfig)
        Me.Controls.Add(Me.BTComPort)
        Me.Controls.Add(Me.LBWarning)
        Me.Controls.Add(Me.LBAlarm)
        Me.Controls.Add(Me.PBWarning)
        Me.Controls.Add(Me.PBAlarm)
        Me.Controls.Add(Me.BTFrequency)
        Me.Controls.Add(Me.SSConnect)
        Me.Controls.Add(Me.MSRoot)
        Me.Font = New System.Drawing.Font("Berlin Sans FB", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MSRoot
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "CommSend"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CommSend Plus"
        CType(Me.PBAntenna4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBAntenna3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBAntenna2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBAntenna1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSConnect.ResumeLayout(False)
        Me.SSConnect.PerformLayout()
        CType(Me.PBPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBPA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBTune, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.MSRoot.ResumeLayout(False)
        Me.MSRoot.PerformLayout()
        CType(Me.NUDFrequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents SPJRL2000F As System.IO.Ports.SerialPort
    Friend WithEvents SSConnect As System.Windows.Forms.StatusStrip
    Friend WithEvents TSSLRecieve As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BTFrequency As System.Windows.Forms.Button
    Friend WithEvents TBFrequency As CommSendPlus.NumericTextBox
    Friend WithEvents PBPower As System.Windows.Forms.PictureBox
    Friend WithEvents PBPA As System.Windows.Forms.PictureBox
    Friend WithEvents PBAlarm As System.Windows.Forms.PictureBox
    Friend WithEvents PBTune As System.Windows.Forms.PictureBox
    Friend WithEvents PBAntenna4 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAntenna3 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAntenna2 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAntenna1 As System.Windows.Forms.PictureBox
    Friend WithEvents BTPower As System.Windows.Forms.Button
    Friend WithEvents BTPA As System.Windows.Forms.Button
    Friend WithEvents BTTuneStart As System.Windows.Forms.Button
    Friend WithEvents PBWarning As System.Windows.Forms.PictureBox
    Friend WithEvents BTAntenna4 As System.Windows.Forms.Button
    Friend WithEvents BTAntenna3 As System.Windows.Forms.Button
    Friend WithEvents BTAntenna2 As System.Windows.Forms.Button
    Friend WithEvents BTAntenna1 As System.Windows.Forms.Button
    Friend WithEvents LBAlarm As System.Windows.Forms.Label
    Friend WithEvents LBWarning As System.Windows.Forms.Label
    Friend WithEvents BTComPort As System.Windows.Forms.Button
    Friend WithEvents BTConfig As System.Windows.Forms.Button
    Friend WithEvents TSSLSignal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSSLData As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BTInput As System.Windows.Forms.Button
    Friend WithEvents BTRelayOpen1 As System.Windows.Forms.Button
    Friend WithEvents BTRelayClose1 As System.Windows.Forms.Button
    Friend WithEvents BTRelayClose2 As System.Windows.Forms.Button
    Friend WithEvents BTRelayOpen2 As System.Windows.Forms.Button
    Friend WithEvents BTRelay00 As System.Windows.Forms.Button
    Friend WithEvents BTRelay01 As System.Windows.Forms.Button
    Friend WithEvents BTRelay10 As System.Windows.Forms.Button
    Friend WithEvents BTRelay11 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MSRoot As System.Windows.Forms.MenuStrip
    Friend WithEvents TSMIConnectRoot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIDisConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMIConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIViewRoot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMILogWnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIToolRoot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMIStatusBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NUDFrequency As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
