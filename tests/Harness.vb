Imports System.Threading

''' <summary>
''' Drives the program as a user would: starts the main window with the saved settings reset,
''' pumps its messages while a window works, and closes the message boxes that a step raises.
''' </summary>
Module Harness

    Public ReadOnly Property AppSettings As Data_Downloader.My.MySettings
        Get
            Return Data_Downloader.My.MySettings.Default
        End Get
    End Property

    ''' <summary>The main window, shown, with every setting at its default.</summary>
    Public Function StartMain() As frmMain
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        AppSettings.Reset()
        Dim main As New frmMain()
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>The one open child window of type T.</summary>
    Public Function Child(Of T As Form)(ByVal main As frmMain) As T
        Return main.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>Pumps messages until the condition holds; fails after the given seconds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim limit As Date = Now.AddSeconds(seconds)
        While Not condition()
            If Now > limit Then Throw New TimeoutException("waited " & seconds & " s")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the action while a timer closes every message box it opens, and returns how many it
    ''' closed.
    ''' </summary>
    Public Function ClosingMessageBoxes(ByVal action As Action) As Integer
        Dim closed As Integer = 0
        Using timer As New Windows.Forms.Timer()
            timer.Interval = 200
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.GetType().Name = "MessageBoxForm" Then
                                               f.Close()
                                               closed += 1
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
            Application.DoEvents()
        End Using
        Return closed
    End Function

    ''' <summary>
    ''' The lines that the program adds to its error log (ErrorLog.txt beside the executable) while
    ''' the action runs.
    ''' </summary>
    Public Function LoggedDuring(ByVal action As Action) As String()
        Dim log As String = Path.Combine(Application.StartupPath, "ErrorLog.txt")
        Dim before As Integer = If(File.Exists(log), File.ReadAllLines(log).Length, 0)
        action()
        Return If(File.Exists(log), File.ReadAllLines(log).Skip(before).ToArray(), New String() {})
    End Function

    ''' <summary>
    ''' Runs the action while the named file beside the executable holds the text, then puts the
    ''' shipped file back.
    ''' </summary>
    Public Sub WithFile(ByVal name As String, ByVal text As String, ByVal action As Action)
        Dim shippedFile As String = Path.Combine(Application.StartupPath, name)
        Dim shipped As String = File.ReadAllText(shippedFile)
        Try
            File.WriteAllText(shippedFile, text)
            action()
        Finally
            File.WriteAllText(shippedFile, shipped)
        End Try
    End Sub

    ''' <summary>The path of a data file of the stand-in sites (stubs/Sites/data).</summary>
    Public Function SiteData(ByVal name As String) As String
        Return Path.GetFullPath(Path.Combine(Application.StartupPath, "..", "..", "..", "..", "stubs", "Sites", "data", name))
    End Function

    ''' <summary>A new empty folder for a download window's output.</summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "dd-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module
