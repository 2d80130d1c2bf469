<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shows the real Form1 in a new empty working directory, where it keeps its system.ini.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own random folder under the temp path, so a system.ini written by one
    ''' test never reaches another; the assembly attribute above keeps tests from running at once,
    ''' because the current directory is shared by the whole process.
    ''' </summary>
    Protected ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected Form As proSerialAppLauncher.Form1

    Sub New()
        Directory.CreateDirectory(WorkDir)
        ' Form1 reads and writes system.ini by a relative path, so the directory must be set here,
        ' before Start creates the form.
        Environment.CurrentDirectory = WorkDir
    End Sub

    Protected Sub Start(Optional ByVal strIni As String = Nothing)
        ' With no text no file is written, so the form starts with no system.ini at all.
        If strIni IsNot Nothing Then File.WriteAllText("system.ini", strIni)
        Form = New proSerialAppLauncher.Form1
        Form.Show()
        ' Lets the form handle its pending messages before a test reads its controls.
        Application.DoEvents()
    End Sub

    Protected Function Ctl(ByVal strName As String) As Control
        Return Form.Controls(strName)
    End Function

    Protected Sub Click(ByVal strName As String)
        CType(Ctl(strName), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Protected ReadOnly Property Log As String
        Get
            Return Ctl("txtEventLog").Text
        End Get
    End Property

    Protected ReadOnly Property Ini As String
        Get
            Return File.ReadAllText("system.ini")
        End Get
    End Property

    'lets the form handle its messages until the condition holds, for five seconds at the most
    Protected Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal strWhat As String)
        Dim until As Date = Now.AddSeconds(5)
        Do Until condition() Or Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' The condition is checked once more so the assertion reports the final state, with the
        ' event log for context.
        Assert.True(condition(), strWhat & vbNewLine & "log: " & Log)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        ' Moves off WorkDir before deleting it with everything inside.
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(WorkDir, True)
    End Sub

End Class
