' Stand-in for the one part of System.IO.Ports.SerialPort that Mono lacks on Linux: Mono never
' raises DataReceived. Form1 lives in the root namespace, so where the project is built off
' Windows its New SerialPort takes this class. Each Open starts one thread for that opening; it
' raises DataReceived whenever bytes wait to be read, and ends when that opening is closed.
Public Class SerialPort
    Inherits System.IO.Ports.SerialPort

    Public Shadows Event DataReceived As System.IO.Ports.SerialDataReceivedEventHandler

    'counts the openings, so that the thread of an earlier opening ends
    Dim intOpening As Integer

    Public Shadows Sub Open()
        MyBase.Open()
        intOpening += 1
        Dim intThisOpening As Integer = intOpening
        Dim watcher As New Threading.Thread(
            Sub()
                Try
                    Do While IsOpen And intOpening = intThisOpening
                        If BytesToRead > 0 Then
                            'Form1 reads the port itself and does not look at the event's arguments
                            RaiseEvent DataReceived(Me, Nothing)
                        Else
                            Threading.Thread.Sleep(10)
                        End If
                    Loop
                Catch ex As InvalidOperationException
                    'the port was closed while it was being read
                End Try
            End Sub)
        watcher.IsBackground = True
        watcher.Start()
    End Sub

End Class
