' Stand-in for the host's part that Mono lacks: Mono never raises SerialPort.DataReceived. This
' creates the real Form1 and, on a background thread, raises its SerialPort1's DataReceived the way
' the framework would while the port is open and bytes wait; the form's own handlers do the rest.
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports WindowsApplication1

Public Module Host

    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Raises port.DataReceived through the port's internal OnDataReceived, with SerialData.Chars.
    ''' </summary>
    Public Sub RaiseDataReceived(ByVal port As SerialPort)
        Dim e As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Hidden, Nothing, New Object() {SerialData.Chars}, Nothing)
        GetType(SerialPort).GetMethod("OnDataReceived", Hidden, Nothing, New Type() {e.GetType()}, Nothing).Invoke(port, New Object() {e})
    End Sub

    Sub Main()
        Dim form As New Form1
        Dim port As SerialPort = CType(GetType(Form1).GetProperty("SerialPort1", Hidden).GetValue(form, Nothing), SerialPort)
        Dim pump As New Thread(
            Sub()
                Do
                    Try
                        If port.IsOpen AndAlso port.BytesToRead > 0 Then RaiseDataReceived(port)
                    Catch ex As Exception
                        ' The form closed the port between the check and the read.
                    End Try
                    Thread.Sleep(10)
                Loop
            End Sub)
        pump.IsBackground = True
        pump.Start()
        Application.Run(form)
    End Sub

End Module
