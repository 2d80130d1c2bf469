''' <summary>
''' The jobs on the serial line: the form opens COM3, the program's side of the pair that
''' stubs/serial-pair.sh started in the folder SERIAL_PAIR, and the test is the device on COM4.
''' </summary>
Public Class SerialTests
    Inherits FormTest

    ReadOnly strPair As String = Environment.GetEnvironmentVariable("SERIAL_PAIR")
    ReadOnly Device As New System.IO.Ports.SerialPort(Path.Combine(strPair, "COM4"), 9600)

    Sub New()
        'Form1 opens the port name COM3 in its working directory
        Process.Start("ln", "-s " & Path.Combine(strPair, "COM3") & " COM3").WaitForExit()
        Device.Open()
        Device.DiscardInBuffer()
    End Sub

    <Fact>
    Public Sub ConnectOpensThePortAndSavesPortAndBaud()
        Start("0;0;1;/usr/bin/app;A;0;;")
        Ctl("cboComPort").Text = "COM3"
        Ctl("txtBaud").Text = "9600"
        Click("btnConnect")
        Assert.EndsWith("Connection Succeded", Log)
        Assert.Equal("3;9600;1;/usr/bin/app;A;0;;", Ini)
        Ctl("cboComPort").Text = "COM7"
        Click("btnConnect")
        Assert.EndsWith("Connection Failed", Log)
        'as on a first run, with no port chosen and no baud
        Ctl("cboComPort").Text = ""
        Ctl("txtBaud").Text = ""
        Click("btnConnect")
        Assert.EndsWith("Connection Failed", Log)
        Assert.Equal("0;0;1;/usr/bin/app;A;0;;", Ini)
    End Sub

    <Fact>
    Public Sub SendWritesTheTrimmedTextToTheDevice()
        Start("3;9600;0;;;0;;")
        Ctl("txtSerialWrite").Text = "  hello  "
        Click("btnSerialWrite")
        Dim strReceived As String = ""
        WaitFor(Function()
                    'Mono's ReadExisting waits for data when none is there
                    If Device.BytesToRead > 0 Then strReceived &= Device.ReadExisting()
                    Return strReceived = "hello"
                End Function, "the device receives hello")
        Assert.Contains("TX>>", Log)
    End Sub

    <Fact>
    Public Sub TriggerCharacterFromTheDeviceLaunchesTheProgram()
        Dim strScript As String = Path.Combine(WorkDir, "launch.sh")
        File.WriteAllText(strScript, "#!/bin/sh" & vbLf & "echo launched >> " & Path.Combine(WorkDir, "marker") & vbLf)
        Process.Start("chmod", "+x " & strScript).WaitForExit()
        Start("3;9600;1;" & strScript & ";A;0;;")
        Device.Write("A")
        WaitFor(Function() File.Exists("marker"), "the launch script runs")
        Assert.Contains("RX>> A", Log)
        Assert.Contains("Attempt App Launch!", Log)
        Device.Write("B")
        WaitFor(Function() Log.Contains("RX>> B"), "B is logged")
        Assert.Equal(1, Split(Log, "Attempt App Launch!").Length - 1)
        Assert.Equal(1, File.ReadAllLines("marker").Length)
        'a launch program that is gone is logged
        Ctl("txtLaunchPath").Text = Path.Combine(WorkDir, "gone.sh")
        Click("btnWriteLaunch")
        Device.Write("A")
        WaitFor(Function() Log.Contains("ERR>>"), "the failed launch is logged")
    End Sub

    Public Overrides Sub Dispose()
        'Connect closes the port before it tries again, here with a baud rate that cannot be set
        Ctl("txtBaud").Text = "0"
        Click("btnConnect")
        Device.Close()
        MyBase.Dispose()
    End Sub

End Class
