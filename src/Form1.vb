Imports System.IO
Imports System.IO.Ports


''' <summary>
''' This form owns the one SerialPort and keeps its settings in system.ini, a path relative to the
''' process working directory.
''' </summary>
Public Class Form1

#Region "Variables"

    'Variables for Read - these will be populated from system.ini file
    Dim intPort As Integer
    Dim intBaud As Long
    Dim intLaunch As Integer
    Dim intKill As Integer
    Dim strLaunchPath As String
    Dim strKillPath As String
    Dim strLaunchTrigger As String
    Dim strKillTrigger As String

#End Region

#Region "Form Load"

    '*************************************************************************
    ' SerialPort : This variable represents the serial port
    '***(PROPERTY)
    ' Type : System.IO.Ports.SerialPort
    Private WithEvents SerialPort As New SerialPort
    '*************************************************************************

    Public Delegate Sub myMethodDelegate(ByVal [text] As String)
    ''' <summary>
    ''' A single delegate instance is reused for every BeginInvoke from the receive handler.
    ''' </summary>
    Dim myD1 As New myMethodDelegate(AddressOf myShowStringMethod)

    'This code executes upon form load and allows to detect ports to connect to
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'check if config file exists
        If My.Computer.FileSystem.FileExists("system.ini") Then
            Dim strMyData As String
            Dim arrayData As String()

            'retrieve the stored values from config file on start up
            Using myReader = New StreamReader("system.ini")
                strMyData = myReader.ReadLine
            End Using

            ' The file holds one line of eight positional fields: port number, baud, launch flag,
            ' launch path, launch trigger, kill flag, kill path, kill trigger. Values must not
            ' contain ';' or later indexes shift. Example: "3;9600;1;C:\tools\app.exe;A;0;;".
            arrayData = strMyData.Split(";")

            'populating the UI with existing values
            If arrayData(2) = 1 Then
                chkLaunch.Checked = True
            Else
                chkLaunch.Checked = False
            End If

            ' Connect saves the port with "COM" stripped, so COM3 is stored as 3 and restored here
            ' as COM3.
            cboComPort.Text = "COM" & arrayData(0)
            txtBaud.Text = arrayData(1)
            txtLaunchPath.Text = arrayData(3)
            txtTriggerLaunch.Text = arrayData(4)

            If arrayData(5) = 1 Then
                chkKill.Checked = True
            Else
                chkKill.Checked = False
            End If

            txtKillPath.Text = arrayData(6)
            txtTriggerKill.Text = arrayData(7)

            'populating the variables with existing values
            intPort = arrayData(0)
            intBaud = arrayData(1)
            intLaunch = arrayData(2)
            strLaunchPath = arrayData(3)
            strLaunchTrigger = arrayData(4)
            intKill = arrayData(5)
            strKillPath = arrayData(6)
            strKillTrigger = arrayData(7)

        Else
            'if no existing config file is found default values are added to the UI and config file is created
            intPort = 0
            intBaud = 0
            intLaunch = 0
            strLaunchPath = ""
            strLaunchTrigger = ""
            intKill = 0
            strKillPath = ""
            strKillTrigger = ""

            Using myWriter = New StreamWriter("system.ini")
                ' On first run this writes "0;0;0;;;0;;". txtBaud stays empty, so ConnectSerial
                ' cannot set a baud rate and the load logs a failed connection.
                myWriter.Write(intPort & ";" & intBaud & ";" & intLaunch & ";" & strLaunchPath & ";" & strLaunchTrigger & ";" & intKill & ";" & strKillPath & ";" & strKillTrigger)
            End Using

        End If

        GetSerialPortNames()


        Try
            ' The port is closed before its settings change, because PortName cannot be set while
            ' the port is open.
            SerialPort.Close()
            SerialPort.Encoding = System.Text.Encoding.Default
            ConnectSerial()

        Catch ex As Exception

        End Try

        'write success or failed when connection is attempted
        If SerialPort.IsOpen = True Then
            If txtEventLog.Text = "" Then
                txtEventLog.Text = Now & ": Connection Succeded"
            Else
                txtEventLog.Text = txtEventLog.Text & vbNewLine & Now & ": Connection Succeded"
            End If
        Else
            If txtEventLog.Text = "" Then
                txtEventLog.Text = Now & ": Connection Failed"
            Else
                txtEventLog.Text = txtEventLog.Text & vbNewLine & Now & ": Connection Failed"
            End If
        End If

    End Sub

    'show incoming data in ui field
    Public Sub myShowStringMethod(ByVal [myString] As String)
        ' Trimming drops surrounding whitespace and line endings. With trigger "A", a chunk of "A"
        ' followed by CR LF still matches, but "AB" does not.
        myString = myString.Trim

        ' A newline is added only when the log already has text, so the first entry has no leading
        ' blank line. The same pattern is used for every log write.
        If txtEventLog.Text = "" Then
            txtEventLog.AppendText(Now & ": RX>> " & myString)
        Else
            txtEventLog.AppendText(vbNewLine & Now & ": RX>> " & myString)
        End If

        'when String matches referred launch trigger char - attempts to launch associated program.
        'keep in mind that launched programs will only be closed on launcher itself if closed first, otherwise launcher will need to be shutdown manually
        If myString = strLaunchTrigger And chkLaunch.Checked = True Then

            txtEventLog.AppendText(vbNewLine & Now & ": Attempt App Launch! ")

            ' An empty launch path skips the launch, but the attempt line above is still logged.
            If strLaunchPath = "" Then
            Else
                ' A program that cannot be started is logged, and the launcher keeps running.
                Try
                    Process.Start(strLaunchPath, "")
                Catch ex As Exception
                    txtEventLog.AppendText(vbNewLine & Now & ": ERR>> " & ex.Message)
                End Try
            End If

        End If

    End Sub

#End Region

#Region "Serial Config"

    Public Sub GetSerialPortNames()
        cboComPort.Items.Clear() 'clear com port drop downlist

        'check incase there are multiple USB - SERIAL devices so that each can be listed.
        For Each sp As String In My.Computer.Ports.SerialPortNames
            cboComPort.Items.Add(sp)
        Next

    End Sub

    'simple connect to serial port function.  utilized frequently for resetting the connection as needed.
    Private Sub ConnectSerial()
        Try
            SerialPort.Close()
        Catch ex As Exception

        End Try

        Try
            ' Text that cannot convert to a number throws here and is swallowed, leaving the port
            ' closed. Callers detect that only through IsOpen.
            SerialPort.BaudRate = txtBaud.Text
            SerialPort.PortName = cboComPort.Text
            ' Encoding is set before Open so that ReadExisting and Write use the system ANSI code
            ' page.
            SerialPort.Encoding = System.Text.Encoding.Default
            SerialPort.Open()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "UI Functions"

    'retrieve what com ports are open and set the combobox items
    Private Sub lblComPort_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblComPort.DoubleClick
        GetSerialPortNames()
    End Sub

    'connect button
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        Try
            SerialPort.Close()
            SerialPort.Encoding = System.Text.Encoding.Default
            ConnectSerial()
        Catch ex As Exception

        End Try


        'write to log if successful connection to serial port is made
        If SerialPort.IsOpen = True Then
            If txtEventLog.Text = "" Then
                txtEventLog.AppendText(Now & ": Connection Succeded")
            Else
                txtEventLog.AppendText(vbNewLine & Now & ": Connection Succeded")
            End If

        Else
            'write to log if successful connection to serial port is not made
            If txtEventLog.Text = "" Then
                txtEventLog.AppendText(Now & ": Connection Failed")
            Else
                txtEventLog.AppendText(vbNewLine & Now & ": Connection Failed")
            End If

        End If

        'set the configuration file when the connect button is pressed and write the value to disk
        ' Val reads empty or non-numeric text as 0, the value a first run saves.
        intPort = Val(Replace(cboComPort.Text, "COM", ""))
        intBaud = Val(txtBaud.Text)

        ' All eight fields come from the member variables, so launch and kill values are the last
        ' ones saved or read, not unsaved edits in the text boxes. The file is overwritten each
        ' time.
        Using myWriter = New StreamWriter("system.ini")
            myWriter.Write(intPort & ";" & intBaud & ";" & intLaunch & ";" & strLaunchPath & ";" & strLaunchTrigger & ";" & intKill & ";" & strKillPath & ";" & strKillTrigger)
        End Using


    End Sub

    'serial write function with clear log on FAILED connection
    Private Sub btnSerialWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSerialWrite.Click

        Try
            ' The port is sent the trimmed text, while the log shows the box as typed. Writing to
            ' a closed port throws and is logged as a connection error.
            SerialPort.Write(txtSerialWrite.Text.Trim)
            If txtEventLog.Text = "" Then
                txtEventLog.AppendText(Now & ": TX>> " & txtSerialWrite.Text)
            Else
                txtEventLog.AppendText(vbNewLine & Now & ": TX>> " & txtSerialWrite.Text)
            End If

        Catch ex As Exception
            If txtEventLog.Text = "" Then
                txtEventLog.AppendText(Now & ": ERR>> Connection Error")
            Else
                txtEventLog.AppendText(vbNewLine & Now & ": ERR>> Connection Error")
            End If
        End Try
    End Sub

    'is leading to a file system menu selection for file path for LCH
    Private Sub btnLaunchPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunchPath.Click
        Using myOpenFile As New OpenFileDialog

            If myOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtLaunchPath.Text = myOpenFile.FileName
            End If

        End Using
    End Sub

    'is leading to a file system menu selection for file path for KILL
    Private Sub btnKillPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKillPath.Click
        Using myOpenFile As New OpenFileDialog

            If myOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtKillPath.Text = myOpenFile.FileName
            End If
        End Using
    End Sub

    Private Sub lblComPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblComPort.Click

    End Sub

    'launch file write
    Private Sub btnWriteLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteLaunch.Click
        If chkLaunch.Checked Then
            intLaunch = 1
        Else
            intLaunch = 0
        End If
        'set variables
        strLaunchPath = txtLaunchPath.Text
        strLaunchTrigger = txtTriggerLaunch.Text

        'write to config file
        Using myWriter = New StreamWriter("system.ini")
            ' Port and baud come from the variables set at load or by the last Connect. A port
            ' chosen but not connected is not saved here.
            myWriter.Write(intPort & ";" & intBaud & ";" & intLaunch & ";" & strLaunchPath & ";" & strLaunchTrigger & ";" & intKill & ";" & strKillPath & ";" & strKillTrigger)
        End Using

    End Sub

    'kill file write
    Private Sub btnWriteKill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteKill.Click
        If chkKill.Checked Then
            intKill = 1
        Else
            intKill = 0
        End If
        'set variables
        strKillPath = txtKillPath.Text
        strKillTrigger = txtTriggerKill.Text

        'write to config file
        Using myWriter = New StreamWriter("system.ini")
            myWriter.Write(intPort & ";" & intBaud & ";" & intLaunch & ";" & strLaunchPath & ";" & strLaunchTrigger & ";" & intKill & ";" & strKillPath & ";" & strKillTrigger)
        End Using

    End Sub

    'reads the config file for launch 
    Private Sub btnReadLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadLaunch.Click
        If My.Computer.FileSystem.FileExists("system.ini") Then
            Dim strMyData As String
            Dim arrayData As String()

            Using myReader = New StreamReader("system.ini")
                strMyData = myReader.ReadLine
            End Using

            arrayData = strMyData.Split(";")

            If arrayData(2) = 1 Then
                chkLaunch.Checked = True
            Else
                chkLaunch.Checked = False
            End If

            txtLaunchPath.Text = arrayData(3)
            txtTriggerLaunch.Text = arrayData(4)

            ' Only the launch fields are refreshed. Port, baud and kill settings keep their
            ' current values.
            intLaunch = arrayData(2)
            strLaunchPath = arrayData(3)
            strLaunchTrigger = arrayData(4)

        End If

    End Sub

    'reads the config file for kill
    Private Sub btnReadKill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadKill.Click
        If My.Computer.FileSystem.FileExists("system.ini") Then
            Dim strMyData As String
            Dim arrayData As String()

            Using myReader = New StreamReader("system.ini")
                strMyData = myReader.ReadLine
            End Using

            arrayData = strMyData.Split(";")

            If arrayData(5) = 1 Then
                chkKill.Checked = True
            Else
                chkKill.Checked = False
            End If

            txtKillPath.Text = arrayData(6)
            txtTriggerKill.Text = arrayData(7)

            intKill = arrayData(5)
            strKillPath = arrayData(6)
            strKillTrigger = arrayData(7)

        End If

    End Sub



#End Region

#Region "Incoming"

    '*************************************************************************
    ' SerialPort_DataReceived : This event is raised when data is being received by SerialPort.
    '***(EVENT)
    ' sender : System.Object
    ' e : System.IO.Ports.SerialDataReceivedEventArgs
    Private Sub SerialPort_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) _
        Handles SerialPort.DataReceived
        Dim myString As String
        ' ReadExisting returns whatever is buffered at that moment. One event may hold several
        ' characters, or part of a message, so the trigger only fires when a chunk arrives on its
        ' own.
        myString = SerialPort.ReadExisting
        ' DataReceived runs on a worker thread, so the text is passed to myShowStringMethod
        ' through BeginInvoke to run on the UI thread. BeginInvoke does not wait for that method,
        ' so a Close on the UI thread, which waits for this handler, cannot deadlock with it.
        Me.BeginInvoke(myD1, New Object() {myString})

    End Sub
    '*************************************************************************

#End Region

#Region "Exit"

    'exit function
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub

#End Region

End Class
