' Stand-in for the DataReceived event that .NET's SerialPort raises and Mono's never does.
' Run as a Mono agent (mono --agent=SerialEvents.exe Program.exe): Main starts one background
' thread inside the program's process that, every few milliseconds, raises DataReceived for
' each open SerialPort held in a field of an open form that has bytes to read, on that worker
' thread and through SerialPort's own internal OnDataReceived, as .NET does.
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading

Module SerialEvents
    Private ReadOnly OnDataReceived As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived",
        BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
    Private ReadOnly NewArgs As ConstructorInfo = GetType(SerialDataReceivedEventArgs).GetConstructor(
        BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(SerialData)}, Nothing)

    Sub Main()
        Dim watcher As New Thread(AddressOf Watch)
        watcher.IsBackground = True
        watcher.Start()
    End Sub

    Private Sub Watch()
        Do
            Thread.Sleep(5)
            Try
                Dim forms(Application.OpenForms.Count - 1) As Form
                CType(Application.OpenForms, ICollection).CopyTo(forms, 0)
                For Each f As Form In forms
                    For Each field As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                        Dim port As SerialPort = TryCast(field.GetValue(f), SerialPort)
                        If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then
                            OnDataReceived.Invoke(port, {NewArgs.Invoke({SerialData.Chars})})
                        End If
                    Next
                Next
            Catch ex As Exception
                ' A form or port that closes meanwhile is looked at again on the next pass.
            End Try
        Loop
    End Sub
End Module
