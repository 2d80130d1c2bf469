''' <summary>
''' The jobs that need no serial line: start, the launch settings, the port list and Send on a
''' closed port.
''' </summary>
Public Class SettingsTests
    Inherits FormTest

    <Fact>
    Public Sub StartWithoutIniWritesDefaultsAndLogsFailedConnection()
        Start()
        ' Eight fields separated by ';': port number, baud, launch flag, launch path, trigger,
        ' then three more that the launch buttons leave alone.
        Assert.Equal("0;0;0;;;0;;", Ini)
        ' Port number 0 names no port that opens, so the automatic connect at start fails.
        Assert.EndsWith("Connection Failed", Log)
    End Sub

    <Fact>
    Public Sub StartFillsTheBoxesFromSavedIni()
        ' Traced: 5 becomes COM5, 9600 the baud, 1 ticks chkLaunch, then the path and trigger A.
        Start("5;9600;1;/usr/bin/app;A;0;;")
        Assert.Equal("COM5", Ctl("cboComPort").Text)
        Assert.Equal("9600", Ctl("txtBaud").Text)
        Assert.True(CType(Ctl("chkLaunch"), CheckBox).Checked)
        Assert.Equal("/usr/bin/app", Ctl("txtLaunchPath").Text)
        Assert.Equal("A", Ctl("txtTriggerLaunch").Text)
    End Sub

    <Fact>
    Public Sub WriteSettingSavesLaunchFieldsAndKeepsTheOthers()
        Start("5;9600;0;;;1;/usr/bin/stop;K")
        CType(Ctl("chkLaunch"), CheckBox).Checked = True
        Ctl("txtLaunchPath").Text = "/usr/bin/app"
        Ctl("txtTriggerLaunch").Text = "B"
        Click("btnWriteLaunch")
        ' Only fields three to five change; the port, the baud and the trailing
        ' "1;/usr/bin/stop;K" stay as they were.
        Assert.Equal("5;9600;1;/usr/bin/app;B;1;/usr/bin/stop;K", Ini)
    End Sub

    <Fact>
    Public Sub ReadSettingPutsBackTheSavedLaunchFields()
        Start("5;9600;1;/usr/bin/app;A;0;;")
        CType(Ctl("chkLaunch"), CheckBox).Checked = False
        Ctl("txtLaunchPath").Text = "/usr/bin/other"
        Ctl("txtTriggerLaunch").Text = "Z"
        ' Reads the file again, so edits that were never saved are dropped.
        Click("btnReadLaunch")
        Assert.True(CType(Ctl("chkLaunch"), CheckBox).Checked)
        Assert.Equal("/usr/bin/app", Ctl("txtLaunchPath").Text)
        Assert.Equal("A", Ctl("txtTriggerLaunch").Text)
    End Sub

    <Fact>
    Public Sub PortListHoldsThePortsTheMachineReports()
        Start()
        Dim combo As ComboBox = Ctl("cboComPort")
        Dim expected As String() = System.IO.Ports.SerialPort.GetPortNames()
        Assert.Equal(expected, combo.Items.Cast(Of String)())
        ' This stale entry shows that listing the ports again replaces the items instead of adding
        ' to them.
        combo.Items.Add("COM99")
        'a double-click of the "Port" label lists them again
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(Ctl("lblComPort"), New Object() {EventArgs.Empty})
        ' OnDoubleClick is protected, so it is reached through reflection above.
        Assert.Equal(expected, combo.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub SendWithNoOpenPortLogsConnectionError()
        Start()
        Ctl("txtSerialWrite").Text = "hello"
        Click("btnSerialWrite")
        ' A start without system.ini leaves no port open.
        Assert.EndsWith("ERR>> Connection Error", Log)
    End Sub

End Class
