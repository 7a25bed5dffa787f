' A TextBox that accepts only digits, the characters in AllowKeyChars and, when enabled, one
' decimal point. OnKeyPress filters typed characters, and WndProc screens paste messages against
' the same AllowKeyChars array, so adding a character affects both paths. The get and set helpers
' convert between numbers and Text, and the getters return zero when parsing fails.
Imports System.Text.RegularExpressions

Public Class NumericTextBox
    Inherits TextBox

    Private Const WM_PASTE As Integer = &H302 '贴功能的消息代码

    '设置安全特性 允许使用非托管代码
    <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.LinkDemand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message) '重写消息事件
        If m.Msg = WM_PASTE Then '如果是粘贴功能的消息代码
            Dim mDObjPaste As IDataObject = System.Windows.Forms.Clipboard.GetDataObject() '粘贴的对象 
            If Not mDObjPaste Is Nothing AndAlso mDObjPaste.GetDataPresent(DataFormats.Text) Then '如果存在一个粘贴对象，并且这个对象是文本格式的
                Dim strPaste As String = CStr(mDObjPaste.GetData(DataFormats.Text)) '得到这个文本对象的值
                ' An empty paste fails this pattern and, containing no allowed character, is
                ' dropped. "1.5" is also dropped unless "." has been added to AllowKeyChars,
                ' whatever AllowDecimal is set to.
                If Not Regex.IsMatch(strPaste, "^[0-9]+$") Then  '正则表达式，判断是否全是数字
                    For Each ch As Char In AllowKeyChars    '循环 允许输入的特殊字符集合
                        ' Each allowed char is looked for as itself, escaped. The paste goes
                        ' through unchanged if it contains at least one of them, and its other
                        ' characters are kept.
                        If Regex.IsMatch(strPaste, Regex.Escape(ch)) Then '正则表达式，判断这个字符串里面是否有这个特殊字符
                            MyBase.WndProc(m) '如果有，调用消息事件程序 粘贴
                            Return '跳出这个过程
                        End If
                    Next
                    Return '如果进行到这里。说明没粘贴到有效数字
                End If
            End If
        End If
        MyBase.WndProc(m) '对其它消息进行处理，调用系统缺省的消息处理程序
    End Sub

    Sub New()
        MyBase.ImeMode = Windows.Forms.ImeMode.Disable
    End Sub

    ''' <summary>
    ''' The setter discards every value, so ImeMode stays at the Disable set in the constructor
    ''' whenever it is assigned through this type.
    ''' </summary>
    Public Overloads Property ImeMode() As System.Windows.Forms.ImeMode
        Get
            Return MyBase.ImeMode
        End Get
        Set(ByVal Value As System.Windows.Forms.ImeMode)
        End Set
    End Property

    '自已加的代码
    Public Sub AddAllowChar(ByVal nChar As Char)
        ' Duplicates are ignored. ReDim Preserve with the old length as upper bound grows the
        ' array by exactly one slot for the new character.
        If Array.IndexOf(AllowKeyChars, nChar) < 0 Then
            Dim strLen As Integer = AllowKeyChars.Length
            ReDim Preserve AllowKeyChars(AllowKeyChars.Length)
            AllowKeyChars(strLen) = nChar
        End If
    End Sub

    Public Sub AllowDecimal(ByVal bAllow As Boolean)
        ' Only the key filter reads this flag; pasted text never checks it.
        _allowDecimal = bAllow
    End Sub
    'end 自已加的代码

    Private _allowDecimal As Boolean = False
    Public Property AllowKeyChars() As Char()
        Get
            Return _allowKeyChars
        End Get
        Set(ByVal Value As Char())
            _allowKeyChars = Value
        End Set
    End Property

    ''' <summary>
    ''' Backspace is allowed by default so deleting with Back is not blocked by the key filter.
    ''' </summary>
    Private _allowKeyChars As Char() = New Char() {Chr(Keys.Back)}


    Public Sub SetValue(ByVal input As Integer)
        Me.Text = input.ToString()
    End Sub

    Public Function GetValue() As Integer
        Dim rtnValue As Integer = 0
        Try
            ' Empty text, "12.5" or a value beyond Integer range all make Parse throw, and the
            ' result stays 0.
            rtnValue = Integer.Parse(Me.Text)
        Catch ex As Exception
        End Try
        Return rtnValue
    End Function

    Public Sub SetDecimalValue(ByVal input As Double)
        Me.Text = input.ToString()
    End Sub

    Public Function GetDecimalValue() As Double
        Dim rtnValue As Double = 0.0
        Try
            ' Double.Parse uses the current culture, so the decimal separator accepted here can
            ' differ from the "." typed in.
            rtnValue = Double.Parse(Me.Text)
        Catch ex As Exception
        End Try
        Return rtnValue
    End Function

    '使用ctrl+c，ctrl+v和ctrl+x时，不检查！
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)

        ' With Ctrl held, no character is checked here; pasted text is screened by WndProc
        ' instead.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            Exit Sub
        End If

        If e.KeyChar = "."c Then
            If Not _allowDecimal Then
                e.Handled = True
                Exit Sub
            Else
                ' The point is refused in an empty box and in text that already has one: "3"
                ' accepts ".", but "3.1" refuses a second point, even if it is selected.
                If String.IsNullOrEmpty(Me.Text) Then
                    e.Handled = True
                    Exit Sub
                Else
                    If Me.Text.IndexOf(".") <> -1 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            End If
        ElseIf e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            If Array.IndexOf(AllowKeyChars, e.KeyChar) < 0 Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
