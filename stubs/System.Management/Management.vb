' Stand-in for Windows' WMI: only the members CommSendPlus calls. Win32_PNPEntity lists one
' object per serial port this machine offers under a COM name, that is, each entry of the
' working directory named COM followed by digits that is, or links to, a character device
' (what Mono's SerialPort opens for PortName "COMn").
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Unix

Namespace System.Management

    Public Class ManagementBaseObject
        Private ReadOnly _name As String

        Friend Sub New(ByVal name As String)
            _name = name
        End Sub

        Public Function GetPropertyValue(ByVal propertyName As String) As Object
            If String.Equals(propertyName, "Name", StringComparison.OrdinalIgnoreCase) Then
                Return _name
            End If
            ' Any property other than Name gives Nothing in this stub, unlike WMI, which throws a
            ' ManagementException for a property the object does not have.
            Return Nothing
        End Function
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject

        Friend Sub New(ByVal name As String)
            MyBase.New(name)
        End Sub
    End Class

    Public Class ManagementClass
        Private ReadOnly _path As String

        Public Sub New(ByVal path As String)
            _path = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim list As New List(Of ManagementBaseObject)
            ' Any class path other than Win32_PNPEntity yields an empty collection in this stub,
            ' whereas WMI returns that class's instances.
            If String.Equals(_path, "Win32_PNPEntity", StringComparison.OrdinalIgnoreCase) Then
                For Each entry As String In Directory.GetFileSystemEntries(".")
                    Dim name As String = Path.GetFileName(entry)
                    If Regex.IsMatch(name, "^COM[0-9]+$") Then
                        Try
                            If New UnixFileInfo(entry).IsCharacterDevice Then
                                list.Add(New ManagementObject(UnixPath.GetCompleteRealPath(entry) + " (" + name + ")"))
                            End If
                        Catch ex As Exception
                            ' A dangling link is no port.
                        End Try
                    End If
                Next
            End If
            Return New ManagementObjectCollection(list)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Private ReadOnly _items As List(Of ManagementBaseObject)

        Friend Sub New(ByVal items As List(Of ManagementBaseObject))
            _items = items
        End Sub

        Public Function GetEnumerator() As ManagementObjectEnumerator
            Return New ManagementObjectEnumerator(_items)
        End Function

        Public Class ManagementObjectEnumerator
            Implements IDisposable

            Private ReadOnly _items As List(Of ManagementBaseObject)
            Private _index As Integer = -1

            Friend Sub New(ByVal items As List(Of ManagementBaseObject))
                _items = items
            End Sub

            Public Function MoveNext() As Boolean
                _index += 1
                Return _index < _items.Count
            End Function

            Public ReadOnly Property Current() As ManagementBaseObject
                Get
                    Return _items(_index)
                End Get
            End Property

            Public Sub Dispose() Implements IDisposable.Dispose
            End Sub
        End Class
    End Class

End Namespace
