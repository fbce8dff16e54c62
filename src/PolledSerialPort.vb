Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' Mono never raises SerialPort.DataReceived, so this port watches its input while it is open and
''' raises its own DataReceived once for each byte waiting. The handler reads one byte a call.
''' </summary>
Public Class PolledSerialPort
    Inherits SerialPort

    Public Shadows Event DataReceived As SerialDataReceivedEventHandler

    Public Sub New()
        Dim watcher As New Thread(AddressOf WatchInput)
        watcher.IsBackground = True
        watcher.Start()
    End Sub

    Private Sub WatchInput()
        Do
            Try
                If IsOpen AndAlso BytesToRead > 0 Then
                    ' The handler's Invoke returns after its byte is read.
                    RaiseEvent DataReceived(Me, Nothing)
                    Continue Do
                End If
            Catch ex As Exception
                ' The port closed or the form went away in the meantime.
            End Try
            Thread.Sleep(20)
        Loop
    End Sub
End Class
