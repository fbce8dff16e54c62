<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once through its own Main on a thread of its own, joined to a socat pty
''' pair: the program opens Port, and the tests play the keyer on the other end. The process
''' needs the modem-line shim (stubs/modemlines.c) in LD_PRELOAD.
''' </summary>
Module Bench
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wkbench" & Process.GetCurrentProcess().Id)
    Public ReadOnly Port As String = IO.Path.Combine(Folder, "port")
    Private ReadOnly DeviceEnd As String = IO.Path.Combine(Folder, "device")
    Public Form As frmWKTest
    ''' <summary>Whether Disconnect was enabled once the form came up, before any test ran.</summary>
    Public DisconnectEnabledAtStart As Boolean
    Public Device As SerialPort
    Private Socat As Process

    Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' socat ends when this process does and its standard input closes.
        Socat = Process.Start(New ProcessStartInfo("sh", "-c 'socat PTY,link=" & Port & ",raw,echo=0 PTY,link=" & DeviceEnd & ",raw,echo=0 & cat; kill $!'") With {.UseShellExecute = False, .RedirectStandardInput = True})
        Do Until IO.File.Exists(Port) AndAlso IO.File.Exists(DeviceEnd)
            Thread.Sleep(50)
        Loop
        Device = New SerialPort(DeviceEnd, 1200)
        Device.Open()
        Dim program As New Thread(Sub() WKDemoVBE.My.MyApplication.Main(New String() {}))
        program.SetApartmentState(ApartmentState.STA)
        program.IsBackground = True
        program.Start()
        Do While Form Is Nothing OrElse Not Form.IsHandleCreated
            Thread.Sleep(50)
            Form = Windows.Forms.Application.OpenForms.OfType(Of frmWKTest)().FirstOrDefault()
        Loop
        ' The form's thread can't read this module's fields until this constructor ends.
        Dim shown As frmWKTest = Form
        DisconnectEnabledAtStart = CBool(shown.Invoke(Function() shown.btnDisconnect.Enabled))
    End Sub

    Public Function OnForm(Of T)(ByVal read As Func(Of T)) As T
        Return CType(Form.Invoke(read), T)
    End Function

    Public Sub OnForm(ByVal act As Action)
        Form.Invoke(act)
    End Sub

    ''' <summary>Does act on the form and returns the bytes that reached the keyer, in hex.</summary>
    Public Function Sent(ByVal act As Action) As String
        Thread.Sleep(100)
        Device.DiscardInBuffer()
        OnForm(act)
        Dim waiting As Integer = -1
        Do Until Device.BytesToRead = waiting
            waiting = Device.BytesToRead
            Thread.Sleep(150)
        Loop
        Dim bytes(Device.BytesToRead - 1) As Byte
        If bytes.Length > 0 Then Device.Read(bytes, 0, bytes.Length)
        Return String.Join(" ", bytes.Select(Function(b) b.ToString("X2")))
    End Function

    Public Sub Reply(ParamArray bytes() As Byte)
        Device.Write(bytes, 0, bytes.Length)
    End Sub

    Public Sub WaitFor(ByVal shown As Func(Of Boolean))
        For i As Integer = 1 To 100
            If OnForm(shown) Then Return
            Thread.Sleep(50)
        Next
        Assert.True(OnForm(shown), "not shown within 5 seconds")
    End Sub

    ''' <summary>Does act on the form, closes each error box it shows until it ends, and counts them.</summary>
    Public Function ErrorBoxes(ByVal act As Action) As Integer
        Dim done As IAsyncResult = Form.BeginInvoke(act)
        Dim closed As New List(Of Windows.Forms.Form)
        For i As Integer = 1 To 100
            If done.IsCompleted Then Exit For
            Dim box As Windows.Forms.Form = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().FirstOrDefault(Function(f) f IsNot Form AndAlso Not closed.Contains(f))
            If box IsNot Nothing Then
                box.Invoke(Sub() box.Close())
                closed.Add(box)
            End If
            Thread.Sleep(50)
        Next
        Form.EndInvoke(done)
        Return closed.Count
    End Function

    Public Sub Connect()
        If OnForm(Function() Form.btnConnect.Enabled) Then
            Sent(Sub()
                     Form.cbbCOMPorts.Text = Port
                     Form.btnConnect.PerformClick()
                 End Sub)
        End If
    End Sub

    Public Sub Disconnect()
        If OnForm(Function() Form.btnDisconnect.Enabled) Then OnForm(Sub() Form.btnDisconnect.PerformClick())
    End Sub
End Module
