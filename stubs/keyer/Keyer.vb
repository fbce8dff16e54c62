''' <summary>
''' Stand-in for the keyer device: reads the bytes the program sends on standard input and writes
''' the device's replies on standard output; socat puts it on a pseudo-terminal. Its one start
''' option is the speed knob in WPM (20 when not given). Text is sent at once, with no Morse timing.
''' </summary>
Module Keyer
    ' Parameter bytes that follow each host command code, 01 to 1F.
    ReadOnly ParamCount() As Integer = {0, 1, 1, 1, 2, 3, 1, 0, 0, 1, 0, 1, 1, 1, 1, 15, 1, 1, 1, 0, 1, 0, 1, 1, 1, 1, 1, 2, 1, 1, 0, 0}
    ReadOnly Version As Byte = 23
    Dim PortIn As IO.Stream = Console.OpenStandardInput()
    Dim PortOut As IO.Stream = Console.OpenStandardOutput()

    Dim HostOpen, Paused, KeyIsDown, Echo As Boolean
    Dim PotMin, PotRange As Integer
    Dim Buffer As New Collections.Generic.Queue(Of Byte)

    Sub Main(ByVal args() As String)
        Dim knob As Integer = If(args.Length > 0, CInt(args(0)), 20)
        PowerUp()
        Do
            Dim code As Integer = PortIn.ReadByte()
            If code < 0 Then Exit Do
            If code = 0 Then
                Select Case PortIn.ReadByte()
                    Case 1 : PowerUp()
                    Case 2 : HostOpen = True : Reply(Version)
                    Case 3 : HostOpen = False
                    Case 4 : Reply(PortIn.ReadByte())
                End Select
            ElseIf Not HostOpen Then
                ' Ignored while the host is closed.
            ElseIf code < &H20 Then
                Dim params(ParamCount(code)) As Integer
                For i As Integer = 1 To ParamCount(code)
                    params(i) = PortIn.ReadByte()
                Next
                Select Case code
                    Case &H5 : PotMin = params(1) : PotRange = params(2)
                    Case &H6 : Paused = params(1) = 1 : SendBuffer()
                    Case &H7 : Reply(&H80 + Math.Min(Math.Min(Math.Max(knob, PotMin), PotMin + PotRange), &H3F))
                    Case &HA : Buffer.Clear()
                    Case &HB : KeyIsDown = params(1) = 1
                    Case &HE : Echo = (params(1) And &H4) <> 0
                    Case &H15 : Reply(&HC0 Or If(Buffer.Count > 0, &H4, 0) Or If(KeyIsDown, &H8, 0))
                End Select
            Else
                Buffer.Enqueue(CByte(code))
                SendBuffer()
            End If
        Loop
    End Sub

    Sub PowerUp()
        HostOpen = False : Paused = False : KeyIsDown = False : Echo = False
        PotMin = 0 : PotRange = &H3F
        Buffer.Clear()
    End Sub

    ' Sends what waits in the buffer unless paused, echoing each character when echo is on.
    Sub SendBuffer()
        Do While Not Paused AndAlso Buffer.Count > 0
            Dim sent As Byte = Buffer.Dequeue()
            If Echo Then Reply(sent)
        Loop
    End Sub

    Sub Reply(ByVal value As Integer)
        PortOut.WriteByte(CByte(value))
        PortOut.Flush()
    End Sub
End Module
