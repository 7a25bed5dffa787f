' Runs a Windows Forms window that sends text commands over one serial port and reads the replies.
' Button handlers set _SendCommand to a command ID and call SendCommandByID. That method takes the
' command text from My.Settings, appends CR, and either writes it at once or hands it to
' SendCommand4Ack to wait for a matching reply. Received bytes are read on the port's event thread
' and queued to the UI thread. There RcvAcknowledge splits them into CR-ended lines, ChaekRcvData
' turns each line into a result code, and SetRcvStatus sets the lamps and moves the shared _Status
' to 3 when the code answers the pending _SendCommand. Load reads the ini file and the saved port
' settings, Shown asks for the port, and FormClosing stores the port settings again.
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Text

Public Class CommSend

    ''' <summary>
    ''' Winmm call that gives the system time in milliseconds as an unsigned 32-bit count. Wait uses
    ''' it as the clock for its polling loop.
    ''' </summary>
    <DllImport("winmm.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
 Public Shared Function timeGetTime() As UInteger
    End Function 'timeGetTime

#Region "Var"
    ''' <summary>
    ''' Holds bytes received but not yet consumed as a complete line. It stays Nothing until the
    ''' first data arrives; after that, ArrayAdd grows it and ArrayRemove shrinks it.
    ''' </summary>
    Private _RcvData As Byte()
    ''' <summary>
    ''' Text counterpart of _RcvData for ChaekRcvString. It holds whatever follows the last CR
    ''' taken.
    ''' </summary>
    Private _RcvString As String = ""
    ''' <summary>
    ''' Handshake state shared by SendCommand4Ack, SetRcvStatus and the byte SendCommand: 0 idle, 1
    ''' about to write, 2 waiting for a reply, 3 reply matched.
    ''' </summary>
    Private _Status As Integer = 0
    ''' <summary>
    ''' ID of the command last started from a button. SetRcvStatus completes a wait only when a
    ''' reply code belongs to this ID.
    ''' </summary>
    Private _SendCommand As Integer = 0
    ''' <summary>
    ''' Holds the value entered through the frequency button after its range check.
    ''' </summary>
    Private _FrequencyMod As Double = 0
    ''' <summary>
    ''' Port name shown in the title bar and in OPEN and CLOSE log lines. It is set from the
    ''' selection dialog's port text and is not read back from the port.
    ''' </summary>
    Private _PortName As String = ""
    ''' <summary>
    ''' Log window. It is created in Load, and created again on demand by SetLog or the menu if it
    ''' is still Nothing.
    ''' </summary>
    Private _logForm As LogForm = Nothing
    ''' <summary>
    ''' Holds the optional private font for TBFrequency; it is disposed when the form closes.
    ''' </summary>
    Private pfc As New PrivateFontCollection

#End Region

#Region "Private Function"

    ''' <summary>
    ''' Signature used to queue RcvAcknowledge onto the UI thread from the serial event.
    ''' </summary>
    Private Delegate Sub Delegate_RcvAcknowledge(ByVal data As Object)
    Private Delegate Sub Delegate_RcvAcknowledge2(ByVal data As Object)
#Region "SetLog"
    ''' <summary>
    ''' ログの出力設定
    ''' </summary>
    ''' <param name="mode">0:syasika 1:send 2:recieve 3:error 4:open 5:close</param>
    ''' <param name="signal"></param>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Private Sub SetLog(ByVal mode As Integer, ByVal signal As String, ByVal data As String)

        ' Mode 0 returns before anything is written, and a mode outside 0 to 5 writes a bare
        ' timestamp line. Open and close entries ignore the data argument and show only the
        ' signal.
        If _logForm Is Nothing Then
            _logForm = New LogForm
            _logForm.Owner = Me
        End If

        Dim msg As String = Format(Date.Now, "yyyy/MM/dd HH:mm:ss")
        Select Case mode
            Case 0
                Exit Sub
            Case 1
                msg += " SEND  : " + signal + data
            Case 2
                msg += " RECV  : " + signal + data
            Case 3
                msg += " ERROR : " + signal + data
            Case 4
                msg += " OPEN  : " + signal
            Case 5
                msg += " CLOSE : " + signal
        End Select

        _logForm.TBLog.AppendText(msg + vbNewLine)


    End Sub

#End Region

#Region "Wait(待機)"
    ''' <summary>
    ''' Busy-waits for waittime milliseconds and pumps the message queue on every pass. Any queued
    ''' BeginInvoke call or button click can run inside this loop, so callers must expect handlers
    ''' to re-enter while they wait. An exception ends the wait early without a report.
    ''' </summary>
    Private Sub Wait(ByVal waittime As Long)
        Try
            Dim StartTime As Long
            StartTime = CommSend.timeGetTime()
            While CommSend.timeGetTime() - StartTime < waittime
                System.Windows.Forms.Application.DoEvents()
            End While

        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "ComPort Open"
    ''' <summary>
    ''' Opens the port only when it is closed, then returns its open state, so calling it on an open
    ''' port just returns True. The handler is detached while this runs and re-added at the end. The
    ''' remove and the add are paired, so the number of DataReceived subscriptions is the same after
    ''' the call as before. An open failure is shown as error (0) and returns False.
    ''' </summary>
    Private Function ComPortOpen() As Boolean
        RemoveHandler Me.SPJRL2000F.DataReceived, AddressOf SPJRL2000F_DataReceived
        Dim ret As Boolean = False
        Try

            If SPJRL2000F.IsOpen = False Then
                SPJRL2000F.Open()
                ' OPEN is reported only on an actual open, so the repeated calls made before each
                ' send do not flood the log.
                SetConnectStatus(4, _PortName, "")
            End If
            ret = SPJRL2000F.IsOpen

        Catch ex As Exception
            SetConnectStatus(3, ex.Message.Trim(), "(0)")
        End Try
        ComPortOpen = ret

        AddHandler Me.SPJRL2000F.DataReceived, AddressOf SPJRL2000F_DataReceived

    End Function
#End Region

#Region "ComPortClose"
    ''' <summary>
    ''' Closes the port and polls IsOpen every 100 ms until it reports closed; the Wait calls keep
    ''' the window responsive meanwhile. On failure the error is logged as (1) and the title loses
    ''' its port suffix.
    ''' </summary>
    Private Sub ComPortClose()
        RemoveHandler Me.SPJRL2000F.DataReceived, AddressOf SPJRL2000F_DataReceived

        Try
            If SPJRL2000F.IsOpen Then
                SPJRL2000F.Close()
                SetConnectStatus(5, _PortName, "")
                While SPJRL2000F.IsOpen
                    Wait(100)
                End While
            End If
        Catch ex As Exception
            SetConnectStatus(3, ex.Message.Trim(), "(1)")
            Me.Text = My.Application.Info.Title
        End Try
        AddHandler Me.SPJRL2000F.DataReceived, AddressOf SPJRL2000F_DataReceived

    End Sub

#End Region

#Region "COMPortに応答を検出して呼び出すDoneロジック"

    ''' <summary>
    ''' Runs on the serial port's event thread, not the UI thread, so it must not touch controls
    ''' directly. It reads exactly the bytes counted as available and queues them to RcvAcknowledge
    ''' with BeginInvoke. The one-element args array becomes that method's data parameter. Errors
    ''' are marshalled to SetConnectStatus the same way, as (0x02).
    ''' </summary>
    Private Sub SPJRL2000F_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles SPJRL2000F.DataReceived
        Try
            If SPJRL2000F.IsOpen Then

                ' The array bound is the count minus one, so a count of zero gives an empty array
                ' and an empty append.
                Dim buff(SPJRL2000F.BytesToRead - 1) As Byte
                Dim num As Integer = SPJRL2000F.Read(buff, 0, buff.GetLength(0))
                Dim args(0) As Object
                args(0) = buff
                Me.BeginInvoke(New Delegate_RcvAcknowledge(AddressOf RcvAcknowledge), args)

            End If
        Catch ex As Exception
            Me.BeginInvoke(New Action(Of Integer, String, String)(AddressOf SetConnectStatus), 3, ex.Message.Trim(), "(0x02)")
        End Try
    End Sub
#End Region

#Region "受信データ解析(101106)"
    ''' <summary>
    ''' 受信データ解析
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns>
    ''' 0:非該当
    ''' 1:期待値
    ''' 2:TS-841Status
    ''' 5:POWER on
    ''' 6:POWER off
    ''' 8:PA on 
    ''' 9:PA off
    ''' 11:TUNE on
    ''' 12:TUNE none
    ''' 15:TUNE normaly complete
    ''' 16:TUNE anormaly complete
    ''' 17:alarm occuerd
    ''' 18:Electric power reset complete
    ''' </returns>
    ''' <remarks></remarks>
    Private Function ChaekRcvData(ByVal data() As Byte) As Integer

        ' Appends the new bytes, drops leading LFs, and takes at most one CR-ended line out of
        ' _RcvData to classify. Frequency reports are tried first as binary @ and S0 patterns.
        ' Otherwise the line is decoded and matched against status tokens, and the first match
        ' wins. Returns 0 when no complete line is present or nothing matched, and SetRcvStatus
        ' then does nothing.
        Dim ret As Integer = 0
        Dim msg As String = ""
        Dim text As String = ""

        'データ解析用バッファに追加
        Dim data_Branch() As Byte = Nothing 'データ解析用バッファ branch
        ' _RcvData is passed ByRef and is also assigned from the return value, so it holds the
        ' grown array either way. An empty data array leaves it unchanged, which is how
        ' RcvAcknowledge re-runs the parse on leftover bytes.
        _RcvData = ArrayAdd(_RcvData, data)


        '前回の終わりにあふれるた改行を除外する(rcv_dataの先頭につく改行を削除する)
        While (_RcvData.Length > 0 AndAlso _RcvData(0) = &HA)
            '改行のみであれば、ループを抜ける
            ArrayRemove(_RcvData, 0, 1)
            If _RcvData.Length = 0 Then
                Exit While
            End If
        End While

        '改行(&HD)を検出し、先頭から改行(&HD)までを1行分としてコピー
        Dim lngRcvDataOfLine As Integer
        ' A line ends at the first CR (&HD), and the copy includes the CR. The LF of a CR LF pair
        ' is stripped on the next call. A CR at position 0 does not end a line: it stays and
        ' becomes the first byte of the next line copied. Only one line is taken per call, and
        ' RcvAcknowledge calls again for later complete lines left in _RcvData.
        For lngRcvDataOfLine = 0 To _RcvData.Length - 1
            If _RcvData(lngRcvDataOfLine) = &HD Then
                If lngRcvDataOfLine > 0 Then
                    data_Branch = ArrayCopy(_RcvData, lngRcvDataOfLine + 1, True)
                    Exit For '1行コピー出来たらループ脱出
                End If
            End If
        Next
        '改行がなかった場合コピーできないので抜ける
        If data_Branch Is Nothing Then
            ' A partial line stays in _RcvData until a later call completes it.
            Return 0
        End If

        text = ""
        '周波数速報用の解析で、数値を検索

        For lngRcvDataOfLine = 0 To data_Branch.Length - 4

            ' 0x40 is '@' in ASCII. The loop stops three bytes before the end so that i+3 stays
            ' inside the line, which includes its trailing CR. Each following byte is shown as two
            ' hex digits: @ 14 25 00 gives 14.2500. A later @ in the same line overwrites both the
            ' display and the log entry.
            If data_Branch(lngRcvDataOfLine) = &H40 Then
                Try
                    Dim a As UInteger = Convert.ToUInt32(data_Branch(lngRcvDataOfLine + 1))
                    Dim b As UInteger = Convert.ToUInt32(data_Branch(lngRcvDataOfLine + 2))
                    Dim c As UInteger = Convert.ToUInt32(data_Branch(lngRcvDataOfLine + 3))

                    TBFrequency.Text = String.Format("{0:X2}.{1:X2}{2:X2}", a, b, c)
                    msg = "周波数情報"
                    If Not String.IsNullOrEmpty(msg) Then
                        text = String.Format("[@[{0:X2}][{1:X2}][{2:X2}]<CR>]", a, b, c)
                        SetConnectStatus(2, msg, text)
                    Else

                    End If


                    ' Code 1 skips the token matching below and tells RcvAcknowledge that the line
                    ' was a frequency report.
                    ret = 1

                Catch ex As Exception

                End Try

            End If
        Next

        If ret = 0 Then

            ' Tried only when no @ report was found. 0x53 0x30 is S0 in ASCII. The three bytes
            ' after it are formatted as above, and the bound of Length-5 keeps i+4 inside the
            ' line.
            For lngRcvDataOfLine = 0 To data_Branch.Length - 5
                If (data_Branch(lngRcvDataOfLine) = &H53) And (data_Branch(lngRcvDataOfLine + 1) = &H30) Then
                    Try
                        Dim a As UInteger = Convert.ToUInt32(data_Branch(lngRcvDataOfLine + 2))
                        Dim b As UInteger = Convert.ToUInt32(data_Branch(lngRcvDataOfLine + 3))
                        Dim c As UInteger = Convert.ToUInt32(data_Branch(lngRcvDataOfLine + 4))

                        TBFrequency.Text = String.Format("{0:X2}.{1:X2}{2:X2}", a, b, c)
                        msg = "周波数情報"
                        If Not String.IsNullOrEmpty(msg) Then
                            text = String.Format("[S0[{0:X2}][{1:X2}][{2:X2}]<CR>]", a, b, c)
                            SetConnectStatus(2, msg, text)
                        Else

                        End If


                        ret = 1

                    Catch ex As Exception

                    End Try

                End If
            Next
        End If
        ' Shift-JIS decoding keeps ASCII tokens unchanged. The tests below need each token to be
        ' followed directly by CR, so A1 CR matches but A10 CR does not.
        If ret = 0 Then
            '特定文字による解析
            text = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetString(data_Branch)

            ' Branches are tested in order and the first match wins. For example, P01 CR fails the
            ' power-off test and is caught by the power-on test, giving 5. Codes 31 to 34 equal
            ' the antenna command IDs, so SetRcvStatus can compare them directly with
            ' _SendCommand.
            If (text.IndexOf("A0" & vbCr) <> -1) Or (text.IndexOf("P00" & vbCr) <> -1) Then
                msg = "POWER off 応答"
                ret = 6
            ElseIf (text.IndexOf("A1" & vbCr) <> -1) Or (text.IndexOf("P01" & vbCr) <> -1) Then
                msg = "POWER on 応答"
                ret = 5
            ElseIf (text.IndexOf("D1" & vbCr) <> -1) Or (text.IndexOf("D01" & vbCr) <> -1) Then
                msg = "PA on 応答"
                ret = 8
            ElseIf (text.IndexOf("D0" & vbCr) <> -1) Or (text.IndexOf("D00" & vbCr) <> -1) Then
                msg = "PA off 応答"
                ret = 9
            ElseIf (text.IndexOf("E1" & vbCr) <> -1) Or (text.IndexOf("Q1" & vbCr) <> -1) Then
                msg = "アンテナ切替応答1"
                ret = 31
            ElseIf (text.IndexOf("E2" & vbCr) <> -1) Or (text.IndexOf("Q2" & vbCr) <> -1) Then
                msg = "アンテナ切替応答2"
                ret = 32
            ElseIf (text.IndexOf("E3" & vbCr) <> -1) Or (text.IndexOf("Q3" & vbCr) <> -1) Then
                msg = "アンテナ切替応答3"
                ret = 33
            ElseIf (text.IndexOf("E4" & vbCr) <> -1) Or (text.IndexOf("Q4" & vbCr) <> -1) Then
                msg = "アンテナ切替応答4"
                ret = 34
            ElseIf (text.IndexOf("H0" & vbCr) <> -1) Or (text.IndexOf("P30" & vbCr) <> -1) Then
                msg = "チューンパワーリクエスト命令"
                ret = 14
            ElseIf (text.IndexOf("H1" & vbCr) <> -1) Or (text.IndexOf("P31" & vbCr) <> -1) Then
                msg = "オートチューン正常終了"
                ret = 15
            ElseIf (text.IndexOf("H2" & vbCr) <> -1) Or (text.IndexOf("P32" & vbCr) <> -1) Then
                msg = "オートチューン異常終了"
                ret = 16
            ElseIf (text.IndexOf("I2" & vbCr) <> -1) Or (text.IndexOf("S1" & vbCr) <> -1) Then
                msg = "アラーム発生"
                ret = 17

            ElseIf (My.Settings.LogLevel > 1) Then
                '受信ログモードがコマンドの場合

                If text.IndexOf("C") <> -1 Then
                    '接続確認/応答
                    msg = "接続確認/応答"
                ElseIf text.IndexOf("A") <> -1 Then
                    'POWER on/off命令
                    msg = "POWER on/off命令"
                ElseIf text.IndexOf("D") <> -1 Then
                    'PA on/off命令
                    msg = "PA on/off命令"
                ElseIf text.IndexOf("F1") <> -1 Then
                    'オートチューン開始命令
                    msg = "オートチューン開始命令"
                ElseIf text.IndexOf("F0") <> -1 Then
                    'オートチューン中止命令
                    msg = "オートチューン中止命令"
                ElseIf Not (String.IsNullOrEmpty(text)) Then
                    ' With LogLevel above 1, a line matching no reply token only gets a log label
                    ' from the first substring found, tested as C, A, D, F1, F0 in that order. ret
                    ' stays 0 in every case.
                    msg = "UNKONWN"
                End If

            End If

            ' With LogLevel 1 or lower, an unmatched line leaves msg empty and is not logged. Trim
            ' removes the trailing CR, which the log shows instead as the literal <CR>.
            If Not String.IsNullOrEmpty(msg) Then
                'データがあるものに対してのみログに番号を表示
                text = text.Trim()
                Dim SendBuff1 As String = "[" + text + "<CR>]"
                SetConnectStatus(2, msg, SendBuff1)
            End If
        End If

        Return ret

    End Function
#End Region

#Region "ARRAY ADD/COPY/REMOVE"
    ''' <summary>
    ''' 対象の配列の末尾に配列を追加する
    ''' </summary>
    ''' <param name="TargetArray">追加先の配列</param>
    ''' <param name="AddArray">追加する配列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ArrayAdd(ByRef TargetArray() As Byte, ByRef AddArray() As Byte) As Byte()
        ' Grows the target by the added length and copies the new bytes onto the end. A Nothing
        ' target becomes a copy of AddArray. Both the ByRef target and the return value hold the
        ' result.
        If TargetArray Is Nothing Then
            ReDim TargetArray(AddArray.Length - 1)
            Array.Copy(AddArray, 0, TargetArray, 0, AddArray.Length)
        Else
            Dim saveIndex As Integer = TargetArray.Length
            Array.Resize(TargetArray, TargetArray.Length + AddArray.Length)
            Array.Copy(AddArray, 0, TargetArray, saveIndex, AddArray.Length)
        End If
        Return TargetArray
    End Function

    ''' <summary>
    ''' 配列の削除
    ''' </summary>
    ''' <param name="TargetArray">Byte型配列本体</param>
    ''' <param name="deleteIndex">削除位置</param>
    ''' <param name="deleteCount">削除する長さ</param>
    ''' <remarks></remarks>
    Private Sub ArrayRemove(ByRef TargetArray() As Byte, ByVal deleteIndex As Integer, ByVal deleteCount As Integer)

        ' Shifts the tail left over the removed range, then trims the length by deleteCount. ReDim
        ' takes an upper bound, hence the extra 1. Example: length 5, index 0, count 2 copies
        ' three bytes down and re-dimensions to bound 2, which is length 3. Removing every byte
        ' leaves an empty array, not Nothing.
        Array.Copy(TargetArray, deleteIndex + deleteCount, TargetArray, deleteIndex, TargetArray.Length - deleteIndex - deleteCount)
        ReDim Preserve TargetArray(TargetArray.Length - (deleteCount + 1))

    End Sub

    ''' <summary>
    ''' 対象の配列のindex:0よりlength分コピーする
    ''' </summary>
    ''' <param name="TargetArray">コピー元の配列</param>
    ''' <param name="length">コピー対象の配列数</param>
    ''' <param name="bDelete">コピーした分を元の配列から削除する</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ArrayCopy(ByRef TargetArray() As Byte, ByVal length As Integer, ByVal bDelete As Boolean) As Byte()
        ' Copies the first length bytes into a new array and, when bDelete is set, removes them
        ' from the ByRef source. ChaekRcvData calls it with the CR position plus one, which is at
        ' least 2.
        Dim saveBuffer(length - 1) As Byte
        Array.Copy(TargetArray, saveBuffer, length)
        If bDelete Then
            ArrayRemove(TargetArray, 0, length)
        End If
        Return saveBuffer
    End Function

#End Region

#Region "受信データ解析(091014)"
    '入力：，＊付き応答、SO,S１付き応答
    ''' <summary>
    ''' 受信データ解析
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns>
    ''' 0:非該当
    ''' 1:期待値
    ''' 5:POWER on
    ''' 6:POWER off
    ''' 8:PA on 
    ''' 9:PA off
    ''' 11:TUNE on
    ''' 12:TUNE none
    ''' 13:TUNE on
    ''' 15:TUNE normaly complete
    ''' 16:TUNE anormaly complete
    ''' 17:alarm occuerd
    ''' 18:Electric power reset complete
    ''' </returns>
    ''' <remarks></remarks>
    Private Function ChaekRcvString(ByVal data As String) As Integer

        ' String counterpart of ChaekRcvData, returning the same codes. It appends to _RcvString,
        ' drops one leading LF, and takes the text before the first CR; the CR itself is
        ' discarded. Tokens here are plain substrings without the CR, so branch order decides
        ' overlaps. With no CR yet, text is empty, nothing is matched or logged, and 0 is
        ' returned.
        Dim i As Integer
        Dim ret As Integer = 0
        Dim msg As String = ""
        Dim text As String

        ' VB treats Nothing as an empty string in this comparison, so both a Nothing and an empty
        ' argument skip the append.
        If data <> Nothing Then
            _RcvString += data
        End If

        '<LFがコマンドの先頭の場合は除去する
        i = _RcvString.IndexOf(vbLf)
        If i = 0 Then
            _RcvString = _RcvString.Substring(i + 1)
        End If

        ' A CR at index 0 gives an empty line; the CR is still consumed.
        i = _RcvString.IndexOf(vbCr)
        If i >= 0 Then
            text = _RcvString.Substring(0, i)
            _RcvString = _RcvString.Substring(i + 1)
            If i = 0 Then
                text = ""
            End If
        Else
            text = ""
        End If

        '周波数速報(091014版)
        msg = ""
        If (text.IndexOf("@") <> -1) Then
            Try
                i = text.IndexOf("@")

                ' １バイト単体で見たいならキャスト△
                Dim buffer() As Byte = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetBytes(text)
                ' Reads the second to fourth encoded bytes of the line and shows them as hex
                ' pairs. A line shorter than four bytes throws and the Catch skips the display,
                ' but the line is still reported as a frequency.
                Dim a As UInteger = Convert.ToUInt32(buffer(1))
                Dim b As UInteger = Convert.ToUInt32(buffer(2))
                Dim c As UInteger = Convert.ToUInt32(buffer(3))
                TBFrequency.Text = String.Format("{0:X2}.{1:X2}{2:X2}", a, b, c)

            Catch ex As Exception

            End Try
            msg = "周波数情報"
            ret = 1
        ElseIf (text.IndexOf("S0") <> -1) Then
            ' The logged text keeps everything from the character after the S.
            i = text.IndexOf("S0")
            text = text.Substring(i + 1)
            msg = "周波数情報"
            ret = 1


        ElseIf (text.IndexOf("A0") <> -1) Or (text.IndexOf("P00") <> -1) Then
            msg = "POWER off 応答"
            ret = 6
        ElseIf (text.IndexOf("A1") <> -1) Or (text.IndexOf("P01") <> -1) Then
            msg = "POWER on 応答"
            ret = 5

        ElseIf (text.IndexOf("D1") <> -1) Or (text.IndexOf("D01") <> -1) Then
            msg = "PA on 応答"
            ret = 8
        ElseIf (text.IndexOf("D0") <> -1) Or (text.IndexOf("D00") <> -1) Then
            ' Reached only for lines without D1 or D01, so D01 never lands here even though it
            ' contains D0.
            msg = "PA off 応答"
            ret = 9

        ElseIf (text.IndexOf("E1") <> -1) Or (text.IndexOf("Q1") <> -1) Then
            msg = "アンテナ切替応答1"
            ret = 31
        ElseIf (text.IndexOf("E2") <> -1) Or (text.IndexOf("Q2") <> -1) Then
            msg = "アンテナ切替応答2"
            ret = 32
        ElseIf (text.IndexOf("E3") <> -1) Or (text.IndexOf("Q3") <> -1) Then
            msg = "アンテナ切替応答3"
            ret = 33
        ElseIf (text.IndexOf("E4") <> -1) Or (text.IndexOf("Q4") <> -1) Then
            msg = "アンテナ切替応答4"
            ret = 34

        ElseIf (text.IndexOf("H0") <> -1) Or (text.IndexOf("P30") <> -1) Then
            msg = "チューンパワーリクエスト命令"
            ret = 14

        ElseIf (text.IndexOf("H1") <> -1) Or (text.IndexOf("P31") <> -1) Then
            msg = "オートチューン正常終了"
            ret = 15
        ElseIf (text.IndexOf("H2") <> -1) Or (text.IndexOf("P32") <> -1) Then
            msg = "オートチューン異常終了"
            ret = 16

        ElseIf (text.IndexOf("I2") <> -1) Or (text.IndexOf("S1") <> -1) Then
            msg = "アラーム発生"
            ret = 17
        ElseIf (Not String.IsNullOrEmpty(text)) Then
            msg = "UNKONWN"
        End If


        ' An unmatched nonempty line is logged as UNKONWN whatever the LogLevel, unlike in
        ' ChaekRcvData.
        If Not String.IsNullOrEmpty(msg) Then
            Dim SendBuff1 As String = "[" + text + "<CR>]"
            SetConnectStatus(2, msg, SendBuff1)
        Else
            '対象データなしならログを残さない
        End If
        Return ret


    End Function

#End Region

#Region "COMPortにCommand出力"

    ''' <summary>
    ''' Byte version: opens the port if needed, then waits while a SendCommand4Ack exchange is in
    ''' progress before it writes. The wait polls every 100 ms and gives up once it passes WaitTime
    ''' seconds. With WaitTime 3 it stops after 31 polls, about 3.1 s, and the bytes are written
    ''' anyway.
    ''' </summary>
    Public Function SendCommand(ByVal command() As Byte) As Boolean
        'PortOpen保証
        Try
            If ComPortOpen() = False Then
                Return False
            End If


            Try
                Dim timeOut As Integer = 0
                Dim timeOut_max = My.Settings.WaitTime * 1000
                While (_Status <> 0)
                    If Me.Visible Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    Wait(100)
                    timeOut += 100
                    If timeOut > timeOut_max Then
                        Exit While
                    End If
                End While
            Catch ex As Exception
            End Try

            ' Writes only if the port is still open after the wait, since the DoEvents inside the
            ' wait let a disconnect run in the meantime.
            If (SPJRL2000F.IsOpen) Then
                SPJRL2000F.Write(command, 0, command.Length)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            SetConnectStatus(3, ex.Message.Trim(), "(3)")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' String version: does not open the port or wait for an exchange to finish. It writes
    ''' command.Length characters, encoded with the port's Encoding. A closed port returns False
    ''' without a log entry.
    ''' </summary>
    Public Function SendCommand(ByVal command As String) As Boolean


        Try
            If SPJRL2000F.IsOpen() Then
                SPJRL2000F.Write(command, 0, command.Length)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            SetConnectStatus(3, ex.Message.Trim(), "(4)")
            Return False
        End Try

    End Function
#End Region

#Region "接続状況セット"
    ''' <summary>
    ''' 接続状況セット
    ''' </summary>
    ''' <param name="mode">0:初期化 1:送信 2:受領 3:error</param>
    ''' <param name="signal">信号名</param>
    ''' <param name="data">信号データ</param>
    ''' <remarks></remarks>
    Private Sub SetConnectStatus(ByVal mode As Integer, ByVal signal As String, ByVal data As String)

        ' Shows the last event in the status strip: mode picks the prefix, and signal and data
        ' fill the other two labels. Every mode except 0 is passed on to SetLog with the same mode
        ' number. Modes 4 and 5 also rewrite the title with _PortName or NO CONNECT. It touches
        ' controls, so callers on other threads must reach it through BeginInvoke.
        Select Case mode
            Case 0
                TSSLRecieve.Text = ""
                TSSLSignal.Text = ""
                TSSLData.Text = ""
                Exit Sub
            Case 1
                TSSLRecieve.Text = " SEND : "
            Case 2
                TSSLRecieve.Text = " RECV : "
            Case 3
                TSSLRecieve.Text = "ERROR : "
            Case 4
                TSSLRecieve.Text = " OPEN : "
                Me.Text = My.Application.Info.Title + " - " + _PortName
            Case 5
                TSSLRecieve.Text = "CLOSE : "
                Me.Text = My.Application.Info.Title + " - NO CONNECT"
        End Select

        TSSLSignal.Text = signal
        TSSLData.Text = data
        If Not (mode = 0) Then
            SetLog(mode, signal, data)
        End If


    End Sub


#End Region

#Region "任意の送信データ"
    ''' <summary>
    ''' Looks up the command text and a log label for nCommandID, opens the port, logs the send,
    ''' appends CR and writes. With bNeedRet set, it disables the window's controls and blocks in
    ''' SendCommand4Ack until a matching reply arrives or the wait times out. Otherwise it uses the
    ''' string SendCommand and returns right after writing. An ID with no case, or an empty setting,
    ''' leaves str empty and returns False without opening the port.
    ''' </summary>
    Private Function SendCommandByID(ByVal nCommandID As Integer, ByVal bNeedRet As Boolean)
        Dim command() As Byte = Nothing
        Dim str As String = ""
        Me.Cursor = Cursors.WaitCursor

        Dim msg As String = ""
        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.MarqueeAnimationSpeed = 200

        Select Case nCommandID
            Case 4
                msg = "POWER on/off命令"
                str = My.Settings.POWER
            Case 7
                msg = "PA on/off命令"
                str = My.Settings.PA
            Case 10
                msg = "アンテナ切替命令"
                str = My.Settings.ANT1
            Case 12
                msg = "オートチューン開始命令"
                str = My.Settings.TUNE_START
            Case 13
                msg = "オートチューン中止命令"
                str = My.Settings.TUNE_STOP
            Case 31
                msg = "アンテナ切替命令1"
                str = My.Settings.ANT1
            Case 32
                msg = "アンテナ切替命令2"
                str = My.Settings.ANT2
            Case 33
                msg = "アンテナ切替命令3"
                str = My.Settings.ANT3
            Case 34
                msg = "アンテナ切替命令4"
                str = My.Settings.ANT4

            Case 20
                msg = "Input A/B 切替命令"
                str = My.Settings.INPUT

            Case 21
                msg = "リレー1 Open"
                str = My.Settings.Relay1Opem
            Case 22
                msg = "リレー1 Close"
                str = My.Settings.Relay1Close
            Case 23
                msg = "リレー2 Open"
                str = My.Settings.Relay2Open
            Case 24
                msg = "リレー2 Close"
                str = My.Settings.Relay2Close


            ' IDs 41 to 44 send the fixed texts R0 to R3. The Relay settings supply only the log
            ' label, with a placeholder when the setting is empty.
            Case 41
                If String.IsNullOrEmpty(My.Settings.Relay00) Then
                    msg = "未設定"
                Else
                    msg = My.Settings.Relay00
                End If
                str = "R0"
            Case 42
                If String.IsNullOrEmpty(My.Settings.Relay01) Then
                    msg = "未設定"
                Else
                    msg = My.Settings.Relay01
                End If
                str = "R1"
            Case 43
                If String.IsNullOrEmpty(My.Settings.Relay10) Then
                    msg = "未設定"
                Else
                    msg = My.Settings.Relay10
                End If
                str = "R2"
            Case 44
                If String.IsNullOrEmpty(My.Settings.Relay11) Then
                    msg = "未設定"
                Else
                    msg = My.Settings.Relay11
                End If
                str = "R3"
            Case Else

        End Select

        If Not (String.IsNullOrEmpty(str)) Then
            If ComPortOpen() Then
                If Not String.IsNullOrEmpty(msg) Then
                    Dim msg2 As String = "[" + str + "<CR>]"
                    SetConnectStatus(1, msg, msg2)
                End If

                ' CR is appended after the log entry, so the log shows a literal <CR> instead of
                ' the control character.
                str += vbCr
                ' Controls are re-enabled only after SendCommand4Ack returns, including on
                ' timeout, because it catches its own errors.
                If bNeedRet Then
                    EnableAllButton(False, nCommandID)
                    SendCommandByID = SendCommand4Ack(str)
                    EnableAllButton(True, nCommandID)
                Else
                    SendCommandByID = SendCommand(str)
                End If


            Else
                SendCommandByID = False
            End If
        Else
            SendCommandByID = False

        End If
        ' The cursor and the marquee bar are reset on every path, including failed lookups and a
        ' port that would not open.
        ProgressBar1.Style = ProgressBarStyle.Blocks
        Me.Cursor = Cursors.Default

    End Function
#End Region

#Region "すべてのコントロールの列挙 "

    ''' <summary>
    ''' Depth-first list of every control under top, each parent before its children; top itself is
    ''' not included.
    ''' </summary>
    Public Function GetAllControls(ByVal top As System.Windows.Forms.Control) As System.Windows.Forms.Control()
        Dim al As New ArrayList()
        For Each ctl As System.Windows.Forms.Control In top.Controls
            'コントロールを追加
            al.Add(ctl)
            '再帰呼び出しを行う
            al.AddRange(GetAllControls(ctl))
        Next
        Return CType(al.ToArray(GetType(System.Windows.Forms.Control)), _
            System.Windows.Forms.Control())
    End Function
#End Region

#Region "すべてのボタン有効化"


    ''' <summary>
    ''' Disables or re-enables every control in the form except TBFrequency. For tune commands 12
    ''' and 13, the tune button stays usable and its caption reads Tune Stop while the wait lasts.
    ''' BTTune_Click reads that caption to send 13, so a stop can be sent during a start wait.
    ''' Re-enabling turns every control on, whatever its state before.
    ''' </summary>
    Private Sub EnableAllButton(ByVal bEnable As Boolean, ByVal nCommandID As Integer)
        Dim list() As System.Windows.Forms.Control = GetAllControls(Me)
        For Each ctrl As System.Windows.Forms.Control In list
            If (ctrl.Name = Me.TBFrequency.Name) Then
                Continue For
            End If
            ctrl.Enabled = bEnable

        Next
        If (nCommandID = 12) Or (nCommandID = 13) Then
            If bEnable = False Then
                BTTuneStart.Text = "Tune Stop"
            Else
                BTTuneStart.Text = "Tune Start"
            End If
            Me.BTTuneStart.Enabled = True
            Me.TableLayoutPanel1.Enabled = True
        End If

    End Sub
#End Region

#Region "Delegate"

    ''' <summary>
    ''' The text is Shift-JIS encoded and written as bytes. The result starts True, and only a
    ''' timeout or an exception sets it False. The caller must set _SendCommand first, because
    ''' SetRcvStatus compares replies against it.
    ''' </summary>
    Public Function SendCommand4Ack(ByVal s As String) As Boolean
        Dim bufferData() As Byte = System.Text.Encoding.GetEncoding("SHIFT-JIS").GetBytes(s)
        SendCommand4Ack = True
        Try
            Dim timeOut As Integer = 0
            _Status = 1
            Dim timeOut_max = My.Settings.WaitTime * 1000
            ' Loop states: 1 writes the command and moves to 2, and 2 waits. Only SetRcvStatus
            ' moves the state to 3, when a matching reply arrives. That reply handler is queued by
            ' BeginInvoke, so it can run only inside the DoEvents calls here and in Wait. Without
            ' them this loop would always time out. A nested wait (Tune Stop during Tune Start)
            ' ends with _Status 0, which ends this one as well.
            While _Status <> 3 And _Status <> 0
                Select Case _Status
                    Case 1
                        _Status = 2
                        SPJRL2000F.Write(bufferData, 0, bufferData.Length)
                    Case 2
                    Case 3
                        SendCommand4Ack = True
                        GoTo L_EXIT
                End Select
                If Me.Visible Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                Wait(100)
                timeOut += 100
                ' The timeout is WaitTime seconds counted in 100 ms steps, so WaitTime 3 gives up
                ' after 31 steps. NO RESPONSE then goes to the status strip and the log as an
                ' error.
                If timeOut > timeOut_max Then
                    Me.SetConnectStatus(3, "NO RESPONSE", "")
                    SendCommand4Ack = False
                    GoTo L_EXIT
                End If
            End While


        Catch ex As Exception
            SetConnectStatus(3, ex.Message.Trim(), "(6)")
            SendCommand4Ack = False
        End Try
L_EXIT:
        ' Every exit, including timeout and exception, returns _Status to 0. This releases any
        ' SendCommand(Byte()) call waiting for idle, and an outer SendCommand4Ack.
        _Status = 0
    End Function
    Private Sub SetFrequency(ByVal data As String)

    End Sub
    ''' <summary>
    ''' Acts on a ChaekRcvData code. Lamps always follow the reply, but _Status becomes 3 only when
    ''' the reply answers the pending command. For example, code 5 ends a wait only if _SendCommand
    ''' is 4, and 15 or 16 only if it is 12 or 13. Codes without a case, such as 0, do nothing.
    ''' </summary>
    Private Sub SetRcvStatus(ByVal nCommand As Integer)
        Select Case nCommand

            Case 1
                'Send周波数   
            Case 5
                '受領OK     POWER ON
                If _SendCommand = 4 Then
                    '何かのコマンド
                    _Status = 3

                End If
                PBPower.BackColor = Color.GreenYellow
                Me.TBFrequency.Enabled = True
            Case 6
                '受領OK     POWER OFF
                If _SendCommand = 4 Then
                    '何かのコマンド
                    _Status = 3
                End If
                PBPower.BackColor = SystemColors.ControlDarkDark
                PBPA.BackColor = SystemColors.ControlDarkDark
                TBFrequency.Enabled = False
            Case 8
                '受領OK     PA ON
                If _SendCommand = 7 Then
                    '何かのコマンド
                    _Status = 3
                End If
                PBPA.BackColor = Color.Orange
            Case 9
                '受領OK     PA OFF
                If _SendCommand = 7 Then
                    '何かのコマンド
                    _Status = 3
                End If
                PBPA.BackColor = SystemColors.ControlDarkDark
            Case 11
                'TUNE ON
            Case 14
                '応答  ここでは復旧不能なのでキャンセル
                If (_SendCommand = 12) Then
                    ' A tune power request during a tune start is ignored and does not end the
                    ' wait.
                    Exit Select
                End If
            Case 15
                ''' ｵｰﾄﾁｭｰﾝ正常終了

                PBTune.BackColor = SystemColors.ControlDarkDark
                If (_SendCommand = 12) Or (_SendCommand = 13) Then
                    _Status = 3
                End If

            Case 16
                '''オートチューン異常終了
                PBTune.BackColor = Color.Red
                If (_SendCommand = 12) Or (_SendCommand = 13) Then
                    _Status = 3
                End If

            ' The blink runs on its own thread, so its 500 ms sleeps do not stall the UI thread;
            ' each alarm reply starts a new blink.
            Case 17
                '''アラーム発生
                Dim alarm As New System.Threading.Thread( _
                   New System.Threading.ThreadStart(AddressOf AlarmDetect))
                alarm.Start()


            Case 18
                'No Action
            Case 31
                ' Antenna codes equal their command IDs. Only the reported antenna's lamp is lit,
                ' and BTAntenna_Click darkens all four before sending.
                If (_SendCommand = nCommand) Then
                    _Status = 3
                End If
                PBAntenna1.BackColor = Color.Orange
            Case 32
                If (_SendCommand = nCommand) Then
                    _Status = 3
                End If
                PBAntenna2.BackColor = Color.Orange
            Case 33
                If (_SendCommand = nCommand) Then
                    _Status = 3
                End If
                PBAntenna3.BackColor = Color.Orange
            Case 34
                If (_SendCommand = nCommand) Then
                    _Status = 3
                End If
                PBAntenna4.BackColor = Color.Orange

        End Select


    End Sub

    ''' <summary>
    ''' Same as RcvAcknowledge without the follow-up call. At most one buffered line is handled per
    ''' call, and further complete lines wait for the next arrival.
    ''' </summary>
    Private Sub RcvAcknowledge2(ByVal data As Object)

        Dim ret As Integer
        ret = ChaekRcvData(data)
        If ret = 1 Then
            SetFrequency(ret)
        Else
            SetRcvStatus(ret)
        End If

    End Sub
    ''' <summary>
    ''' data is the byte array queued by SPJRL2000F_DataReceived. Code 1 means the frequency is
    ''' already shown by ChaekRcvData. A CR past the first byte means another complete line is
    ''' left, and it is read the same way.
    ''' </summary>
    Private Sub RcvAcknowledge(ByVal data As Object)

        Dim ret As Integer
        ret = ChaekRcvData(data)
        If ret = 1 Then
            SetFrequency(ret)
        Else
            SetRcvStatus(ret)
        End If
        ' The empty array appends nothing, so the recursion only consumes lines already buffered.
        ' It stops when no CR remains past index 0.
        If Array.LastIndexOf(_RcvData, CByte(&HD)) > 0 Then RcvAcknowledge(New Byte() {})

    End Sub


#End Region

#Region "ComPortの設定"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <returns>false:中止 true:正常終了</returns>
    ''' <remarks></remarks>
    Private Function SelectComPort() As Boolean

        ' Closes the port, fills ComPortSelect from the current port settings and, on OK, applies
        ' the chosen settings. The port is reopened only if the Connect setting is on. Returns
        ' True on OK, and False on cancel or on any error.
        ComPortClose()

        Try
            Dim com As New ComPortSelect
            com._PortName = SPJRL2000F.PortName
            com.CBBaudRate.Text = SPJRL2000F.BaudRate.ToString()
            ' Data bits other than 7 or 8 leave the dialog's own default selection.
            Select Case SPJRL2000F.DataBits
                Case 7
                    com.CBDataBits.SelectedIndex = 0
                Case 8
                    com.CBDataBits.SelectedIndex = 1
            End Select

            ' Parity and StopBits serve as combo indexes through their enum values: Parity None 0
            ' to Space 4, and StopBits None 0 to OnePointFive 3. The combo items must follow enum
            ' order, and the assignment back to the port relies on the same order.
            com.CBParity.SelectedIndex = SPJRL2000F.Parity
            com.CBStopBits.SelectedIndex = SPJRL2000F.StopBits

            If com.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' A different port name resets all lamps, since they describe the previous link.
                If SPJRL2000F.PortName <> com._PortName Then
                    SPJRL2000F.PortName = com._PortName
                    ResetButtonColor()
                End If

                ' A non-numeric rate throws, and the Catch shows the error and returns False as if
                ' the dialog were cancelled.
                SPJRL2000F.BaudRate = com.CBBaudRate.Text
                ' A disabled combo leaves the port's current value untouched.
                If com.CBDataBits.Enabled Then
                    Select Case com.CBDataBits.SelectedIndex
                        Case 0
                            SPJRL2000F.DataBits = 7
                        Case 1
                            SPJRL2000F.DataBits = 8
                    End Select
                End If
                If com.CBParity.Enabled Then
                    SPJRL2000F.Parity = com.CBParity.SelectedIndex
                End If

                If com.CBStopBits.Enabled Then
                    SPJRL2000F.StopBits = com.CBStopBits.SelectedIndex
                End If
                ' The displayed name comes from the combo text, while the port itself uses
                ' com._PortName.
                _PortName = com.CBSerialPort.Text
                ' コンフィグ画面で設定が接続を有にした場合接続
                If My.Settings.Connect Then
                    ComPortOpen()
                Else
                    ResetButtonColor()

                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try


    End Function
#End Region

#Region "ボタンの色をリセット"
    ''' <summary>
    ''' Returns the display to its unconnected look: frequency reset and disabled, every lamp dark.
    ''' </summary>
    Private Sub ResetButtonColor()
        TBFrequency.Enabled = False
        TBFrequency.Text = "0.0000"
        PBPower.BackColor = SystemColors.ControlDarkDark
        PBPA.BackColor = SystemColors.ControlDarkDark
        PBTune.BackColor = SystemColors.ControlDarkDark
        PBWarning.BackColor = SystemColors.ControlDarkDark
        PBAlarm.BackColor = SystemColors.ControlDarkDark
        PBAntenna1.BackColor = SystemColors.ControlDarkDark
        PBAntenna2.BackColor = SystemColors.ControlDarkDark
        PBAntenna3.BackColor = SystemColors.ControlDarkDark
        PBAntenna4.BackColor = SystemColors.ControlDarkDark
    End Sub
#End Region

#Region "起動時処理"
    ''' <summary>
    ''' Port selection runs once the form is visible; cancelling it, or an error inside it, closes
    ''' the form.
    ''' </summary>
    Private Sub JST245_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        If SelectComPort() = False Then
            Me.Close()
            Return
        End If

    End Sub

    ''' <summary>
    ''' Radio-button form of the antenna selection: maps the button name to IDs 31 to 34 and waits
    ''' for the matching reply.
    ''' </summary>
    Private Sub RDAntenna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case CType(sender, RadioButton).Name
            Case "RDAntenna1"
                _SendCommand = 31
            Case "RDAntenna2"
                _SendCommand = 32
            Case "RDAntenna3"
                _SendCommand = 33
            Case "RDAntenna4"
                _SendCommand = 34
        End Select

        If Not SendCommandByID(_SendCommand, True) = True Then
            Exit Sub
        End If


    End Sub

    Private Sub AlarmDetect()
        ' i from 0 to 6 gives four red and three dark phases of 500 ms each, about 3.5 s, ending
        ' red. The lamp is set on the UI thread; a window closed meanwhile ends the blink.
        Try
            For i As Integer = 0 To 6
                If (i Mod 2 = 0) Then
                    Me.BeginInvoke(New MethodInvoker(Sub() PBAlarm.BackColor = Color.Red))
                Else
                    Me.BeginInvoke(New MethodInvoker(Sub() PBAlarm.BackColor = SystemColors.ControlDarkDark))
                End If

                System.Threading.Thread.Sleep(500)

            Next
        Catch ex As InvalidOperationException
        End Try


    End Sub
    ''' <summary>
    ''' Reads an ini file next to the executable, with the same name and the .ini extension, through
    ''' IniFileHandler. Cmd/Number gives how many sections Cmd1, Cmd2 and so on to read; a missing
    ''' file or key reads as 0 and nothing changes. In section i, Name replaces the caption of
    ''' button i and SendData replaces the matching command setting, for i from 1 to 16. Higher i
    ''' match no case and are skipped, and empty values keep the current ones.
    ''' </summary>
    Private Sub LoadIniFile()
        Dim i As Integer
        Dim str As String
        Dim exePath As String = Application.ExecutablePath
        Dim fullpath As String = Path.ChangeExtension(exePath, ".ini")

        '読み込み.
        Dim ret As Integer = IniFileHandler.GetPrivateProfileInt("Cmd", "Number", 0, fullpath)
        Dim Section As String
        For i = 1 To ret
            '使用してない場合 i=17
            Section = "Cmd" & i.ToString()
            str = IniFileHandler.GetIniFileString(Section, "Name", "", fullpath)
            If Not (String.IsNullOrEmpty(str)) Then
                Select Case i
                    Case (1)
                        Me.BTPower.Text = str
                    Case (2)
                        Me.BTPA.Text = str
                    Case (3)
                        Me.BTInput.Text = str
                    Case (4)
                        Me.BTTuneStart.Text = str
                    Case (5)
                        Me.BTAntenna1.Text = str
                    Case (6)
                        Me.BTAntenna2.Text = str
                    Case (7)
                        Me.BTAntenna3.Text = str
                    Case (8)
                        Me.BTAntenna4.Text = str
                    Case (9)
                        Me.BTRelayOpen1.Text = str
                    Case (10)
                        Me.BTRelayClose1.Text = str
                    Case (11)
                        Me.BTRelayOpen2.Text = str
                    Case (12)
                        Me.BTRelayClose2.Text = str
                    Case (13)
                        Me.BTRelay00.Text = str
                    Case (14)
                        Me.BTRelay01.Text = str
                    Case (15)
                        Me.BTRelay10.Text = str
                    Case (16)
                        Me.BTRelay11.Text = str
                End Select
            End If

            ' setting写込み
            str = IniFileHandler.GetIniFileString(Section, "SendData", "", fullpath)
            ' For 13 to 16, SendData goes into Relay00 to Relay11, which serve as the captions and
            ' log labels of the R0 to R3 buttons. UpdateButtonFace, called at the end of Load,
            ' always replaces the captions set from Name for those four buttons.
            If Not (String.IsNullOrEmpty(str)) Then
                Select Case i
                    Case (1)
                        My.Settings.POWER = str
                    Case (2)
                        My.Settings.PA = str
                    Case (3)
                        My.Settings.INPUT = str
                    Case (4)
                        My.Settings.TUNE_START = str
                    Case (5)
                        My.Settings.ANT1 = str
                    Case (6)
                        My.Settings.ANT2 = str
                    Case (7)
                        My.Settings.ANT3 = str
                    Case (8)
                        My.Settings.ANT4 = str
                    Case (9)
                        My.Settings.Relay1Opem = str
                    Case (10)
                        My.Settings.Relay1Close = str
                    Case (11)
                        My.Settings.Relay2Open = str
                    Case (12)
                        My.Settings.Relay2Close = str
                    Case (13)
                        My.Settings.Relay00 = str
                    Case (14)
                        My.Settings.Relay01 = str
                    Case (15)
                        My.Settings.Relay10 = str
                    Case (16)
                        My.Settings.Relay11 = str
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Order matters here. The ini file is read first so that the command settings are in place.
    ''' The saved port settings are then applied without opening the port; Shown opens it through
    ''' SelectComPort.
    ''' </summary>
    Private Sub JST245_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.LoadIniFile()
        SetConnectStatus(0, "", "")

        TBFrequency.AllowDecimal(True)
        '前回使用したポートで送受制御
        If Not (String.IsNullOrEmpty(My.Settings.PortName)) Then
            SPJRL2000F.PortName = My.Settings.PortName
        End If

        SPJRL2000F.BaudRate = My.Settings.BaudRate
        SPJRL2000F.DataBits = My.Settings.DataBits
        SPJRL2000F.Parity = My.Settings.Parity
        SPJRL2000F.StopBits = My.Settings.StopBits

        ' If scoreboard.ttf sits next to the executable, it becomes TBFrequency's 36-point font;
        ' without it, the designer font stays.
        Dim fontFile As String = System.Windows.Forms.Application.StartupPath + "\scoreboard.ttf"
        If (System.IO.File.Exists(fontFile)) Then
            pfc.AddFontFile(fontFile)
            'プライベートフォントの設定
            Dim myFont As New Font(pfc.Families(0), 36)
            TBFrequency.Font = myFont
        Else

        End If

        ' Makes the progress bar as tall as NUDFrequency, keeping its position and width.
        ProgressBar1.SetBounds(ProgressBar1.Location.X, ProgressBar1.Location.Y, ProgressBar1.Size.Width, NUDFrequency.Size.Height)

        Me.Text = My.Application.Info.Title
        ' Replaces any log form created earlier.
        _logForm = New LogForm
        _logForm.Owner = Me

        If My.Settings.LogVisible Then
            _logForm.Show()

        End If

        ' The height shrinks by the strip's height so that hiding the strip leaves no empty band;
        ' TSMIStatusBar_Click does the reverse.
        If My.Settings.StatusBar = False Then
            SSConnect.Hide()
            Me.Height -= SSConnect.Height
        End If
        Me.Text = My.Application.Info.Title + " - NO CONNECT"

        UpdateButtonFace()

    End Sub

#End Region

#Region "周波数変更"
    ''' <summary>
    ''' Accepts a value from 0 to 99.9999 read from TBFrequency. An empty box does nothing, and an
    ''' out-of-range value shows an error without sending. The send uses ID 1 without waiting for a
    ''' reply, and a False result turns the warning lamp orange.
    ''' </summary>
    Private Sub BTFrequency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTFrequency.Click
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        If (String.IsNullOrEmpty(Me.TBFrequency.Text)) Then
            Exit Sub
        Else
            Me._FrequencyMod = TBFrequency.GetDecimalValue
            Dim wk As Double = TBFrequency.GetDecimalValue
            If ((wk < 0) Or (99.9999 < wk)) Then
                MessageBox.Show("周波数の値が不正です。", "エラー", _
                         MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            Else
                Me._SendCommand = 1
                Me._FrequencyMod = wk
            End If
        End If

        If Not SendCommandByID(_SendCommand, False) = True Then
            Me.PBWarning.BackColor = Color.Orange

        End If

    End Sub

    ''' <summary>
    ''' Lets through digits, the decimal point and backspace, and discards every other key press.
    ''' </summary>
    Private Sub TBFrequency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '数字とバックスペース以外の時は、イベントをキャンセルする
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso _
                e.KeyChar <> "."c AndAlso _
                e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If

    End Sub
#End Region

#Region "Power on/off Button"
    ''' <summary>
    ''' Each button handler first darkens the warning lamp and turns it orange on failure. Power (ID
    ''' 4) waits for the POWER on or off reply, which also sets the lamps in SetRcvStatus.
    ''' </summary>
    Private Sub BTPower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTPower.Click
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        _SendCommand = 4
        If Not SendCommandByID(_SendCommand, True) = True Then
            Me.PBWarning.BackColor = Color.Orange

        End If

    End Sub

    Private Sub BTConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        _SendCommand = 2
        If Not SendCommandByID(_SendCommand, True) = True Then
            Me.PBWarning.BackColor = Color.Orange

            Exit Sub

        End If
    End Sub

#End Region

#Region "PA on/off Button"
    ''' <summary>
    ''' Same pattern with ID 7. _SendCommand is cleared on failure, so a late PA reply still sets
    ''' the lamp but ends no wait.
    ''' </summary>
    Private Sub BTPA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTPA.Click
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        _SendCommand = 7
        If Not SendCommandByID(_SendCommand, True) = True Then
            Me.PBWarning.BackColor = Color.Orange
            _SendCommand = 0
            Exit Sub

        End If

    End Sub
#End Region

#Region "Tune Button"
    ''' <summary>
    ''' The caption set by EnableAllButton picks start (12) or stop (13). The tune lamp stays orange
    ''' until a tune-end reply colours it in SetRcvStatus, and goes dark again if the send fails.
    ''' </summary>
    Private Sub BTTune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTTuneStart.Click
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        PBTune.BackColor = Color.Orange

        If BTTuneStart.Text = "Tune Stop" Then
            _SendCommand = 13
        Else
            _SendCommand = 12
        End If

        If Not SendCommandByID(_SendCommand, True) = True Then
            Me.PBWarning.BackColor = Color.Orange
            PBTune.BackColor = SystemColors.ControlDarkDark
            _SendCommand = 0
            Exit Sub

        End If

    End Sub
    ''' <summary>
    ''' Sends the stop command without waiting for a reply.
    ''' </summary>
    Private Sub BTTuneStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        _SendCommand = 13
        If Not SendCommandByID(_SendCommand, False) = True Then
            Me.PBWarning.BackColor = Color.Orange
            _SendCommand = 0
            Exit Sub

        End If

    End Sub
#End Region

#Region "Antenna Button"
    ''' <summary>
    ''' All four antenna lamps go dark before sending, so only the antenna confirmed by the reply is
    ''' lit. An unknown sender name leaves ID 0 and nothing is sent.
    ''' </summary>
    Private Sub BTAntenna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTAntenna4.Click, BTAntenna3.Click, BTAntenna2.Click, BTAntenna1.Click
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        PBAntenna1.BackColor = SystemColors.ControlDarkDark
        PBAntenna2.BackColor = SystemColors.ControlDarkDark
        PBAntenna3.BackColor = SystemColors.ControlDarkDark
        PBAntenna4.BackColor = SystemColors.ControlDarkDark

        _SendCommand = 0
        Select Case CType(sender, Button).Name
            Case "BTAntenna1"
                _SendCommand = 31
            Case "BTAntenna2"
                _SendCommand = 32
            Case "BTAntenna3"
                _SendCommand = 33
            Case "BTAntenna4"
                _SendCommand = 34
        End Select

        If (_SendCommand <> 0) Then
            If Not SendCommandByID(_SendCommand, True) = True Then
                Me.PBWarning.BackColor = Color.Orange
            End If
        End If

    End Sub

#End Region

#Region "終了時処理"
    ''' <summary>
    ''' FormClosed follows FormClosing, so the port settings are saved before the port is closed.
    ''' </summary>
    Private Sub JST245_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '通信の解放 
        ComPortClose()

    End Sub

    ''' <summary>
    ''' Saves the port parameters, the log window visibility and the status bar visibility for the
    ''' next Load.
    ''' </summary>
    Private Sub JST245_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '前回使った通信設定の保持

        My.Settings.PortName = SPJRL2000F.PortName
        My.Settings.BaudRate = SPJRL2000F.BaudRate
        My.Settings.DataBits = SPJRL2000F.DataBits
        My.Settings.Parity = SPJRL2000F.Parity
        My.Settings.StopBits = SPJRL2000F.StopBits
        My.Settings.LogVisible = _logForm.Visible
        My.Settings.StatusBar = SSConnect.Visible

        pfc.Dispose()

    End Sub

#End Region

#Region "COMポート変更 Button"

    ''' <summary>
    ''' The dialog result is ignored here. Unlike at startup, a cancel leaves the window open with
    ''' the port closed.
    ''' </summary>
    Private Sub BTComPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTComPort.Click, TSMIConfig.Click

        SelectComPort()

    End Sub

#End Region

#Region "ボタン名の更新"

    ''' <summary>
    ''' Relay captions follow the Relay settings, with a placeholder when a setting is empty. Runs
    ''' at load and after an OK from the options dialog.
    ''' </summary>
    Private Sub UpdateButtonFace()
        If String.IsNullOrEmpty(My.Settings.Relay00) Then
            BTRelay00.Text = "未設定"
        Else
            BTRelay00.Text = My.Settings.Relay00
        End If
        If String.IsNullOrEmpty(My.Settings.Relay01) Then
            BTRelay01.Text = "未設定"
        Else
            BTRelay01.Text = My.Settings.Relay01
        End If
        If String.IsNullOrEmpty(My.Settings.Relay10) Then
            BTRelay10.Text = "未設定"
        Else
            BTRelay10.Text = My.Settings.Relay10
        End If
        If String.IsNullOrEmpty(My.Settings.Relay11) Then
            BTRelay11.Text = "未設定"
        Else
            BTRelay11.Text = My.Settings.Relay11
        End If


    End Sub
#End Region

#Region "INPUT AB"
    ''' <summary>
    ''' The input switch (ID 20) is sent without waiting for a reply.
    ''' </summary>
    Private Sub BTInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTInput.Click
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        _SendCommand = 20
        If Not SendCommandByID(_SendCommand, False) = True Then
            Me.PBWarning.BackColor = Color.Orange
            _SendCommand = 0
            Exit Sub
        End If

    End Sub

#End Region

#Region "RELAY"
    ''' <summary>
    ''' Maps the relay open and close buttons to IDs 21 to 24, sent without waiting; a sender with
    ''' any other name sends nothing.
    ''' </summary>
    Private Sub BTRelay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTRelayClose2.Click, BTRelayOpen2.Click, BTRelayClose1.Click, BTRelayOpen1.Click
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        _SendCommand = 0
        Select Case CType(sender, Button).Name
            Case "BTRelayOpen1"
                _SendCommand = 21
            Case "BTRelayClose1"
                _SendCommand = 22
            Case "BTRelayOpen2"
                _SendCommand = 23
            Case "BTRelayClose2"
                _SendCommand = 24
        End Select

        If (_SendCommand <> 0) Then
            If Not SendCommandByID(_SendCommand, False) = True Then
                Me.PBWarning.BackColor = Color.Orange
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares against the buttons' own Name values, so renaming them in the designer keeps the
    ''' mapping to IDs 41 to 44.
    ''' </summary>
    Private Sub BTR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles BTRelay00.Click, BTRelay01.Click, BTRelay10.Click, BTRelay11.Click
        Me.PBWarning.BackColor = SystemColors.ControlDarkDark
        _SendCommand = 0
        Select Case CType(sender, Button).Name
            Case BTRelay00.Name
                _SendCommand = 41
            Case BTRelay01.Name
                _SendCommand = 42
            Case BTRelay10.Name
                _SendCommand = 43
            Case BTRelay11.Name
                _SendCommand = 44

        End Select

        If (_SendCommand <> 0) Then
            If Not SendCommandByID(_SendCommand, False) = True Then
                Me.PBWarning.BackColor = Color.Orange
            End If
        End If
    End Sub

#End Region


#Region "Toll Strip Menu "

    ''' <summary>
    ''' Opens the port with the current settings; ComPortOpen reports its own failures on the status
    ''' strip.
    ''' </summary>
    Private Sub TSMIConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIConnect.Click
        Try
            If ComPortOpen() = False Then
                Exit Sub
            End If
        Catch ex As Exception
            SetConnectStatus(3, ex.Message.Trim(), "(7)")
        End Try
    End Sub

    ''' <summary>
    ''' Disconnecting also resets the lamps, since they no longer reflect the link.
    ''' </summary>
    Private Sub TSMIDisConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIDisConnect.Click
        ComPortClose()
        ResetButtonColor()
    End Sub

    ''' <summary>
    ''' Toggles the log window and creates it if needed; hiding keeps its contents.
    ''' </summary>
    Private Sub TSMILogWnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMILogWnd.Click
        If _logForm Is Nothing Then
            _logForm = New LogForm
            _logForm.Owner = Me
        End If

        If _logForm.Visible Then
            _logForm.Hide()
        Else
            _logForm.Show()
        End If

    End Sub

    ''' <summary>
    ''' On OK the relay captions are refreshed from the settings.
    ''' </summary>
    Private Sub TSMIOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIOption.Click, BTConfig.Click

        Dim wnd As New ConfigForm
        If wnd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            UpdateButtonFace()
        End If
    End Sub

    ''' <summary>
    ''' Grows the form before showing the strip and shrinks it after hiding, so the rest of the
    ''' layout keeps its size.
    ''' </summary>
    Private Sub TSMIStatusBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIStatusBar.Click
        If SSConnect.Visible Then
            SSConnect.Hide()
            Me.Height -= SSConnect.Height
        Else
            Me.Height += SSConnect.Height
            SSConnect.Show()
        End If
        My.Settings.StatusBar = TSMIStatusBar.Checked
    End Sub

    Private Sub LBFrequency_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Menu check and enabled states are refreshed each time an item paints, so they follow the
    ''' real log window, port and status bar state.
    ''' </summary>
    Private Sub TSMILogWnd_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TSMILogWnd.Paint
        Me.TSMILogWnd.Checked = _logForm.Visible
    End Sub

    Private Sub TSMIConnect_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TSMIConnect.Paint
        Me.TSMIConnect.Checked = Me.SPJRL2000F.IsOpen
    End Sub
    Private Sub TSMIDisConnect_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TSMIDisConnect.Paint
        Me.TSMIDisConnect.Enabled = Me.SPJRL2000F.IsOpen
    End Sub

    Private Sub TSMIStatusBar_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TSMIStatusBar.Paint
        Me.TSMIStatusBar.Checked = Me.SSConnect.Visible
    End Sub


#End Region

#End Region

End Class
