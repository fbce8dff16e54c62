Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' Mono never raises SerialPort.DataReceived, so this port watches its input while it is open and
''' raises its own DataReceived when bytes have come since it last looked, once for all of them.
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
        Dim seen As Integer = 0
        Do
            Try
                Dim waiting As Integer = If(IsOpen, BytesToRead, 0)
                If waiting > seen Then
                    RaiseEvent DataReceived(Me, Nothing)
                    waiting = BytesToRead
                End If
                seen = waiting
            Catch ex As Exception
                ' The port closed or the form went away in the meantime.
                seen = 0
            End Try
            Thread.Sleep(20)
        Loop
    End Sub
End Class
