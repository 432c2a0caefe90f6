Imports System.Collections.Concurrent
Imports System.Diagnostics
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs each test on one UI thread, where the program's default forms live, as its message loop
''' would; starts the program afresh; answers its modal boxes as a user would.
''' </summary>
Friend Module Harness

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread

    ''' <summary>
    ''' Texts of the message boxes answered, in order.
    ''' </summary>
    Public ReadOnly Said As New List(Of String)
    ''' <summary>
    ''' The button that answers every message box.
    ''' </summary>
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>
    ''' The file name typed into the next open or save dialog, which is then confirmed; Nothing
    ''' dismisses the dialog.
    ''' </summary>
    Public TypedFileName As String

    Public ReadOnly Property Main As WinCT_For_Wireless
        Get
            Return My.MyProject.Forms.WinCT_For_Wireless
        End Get
    End Property

    Public Sub Run(ByVal body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(AddressOf MessageLoop)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
            SerialEventPump.Start()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub MessageLoop()
        Dim boxes As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler boxes.Tick, AddressOf AnswerBoxes
        boxes.Start()
        For Each job As Action In Work.GetConsumingEnumerable()
            job()
        Next
    End Sub

    ''' <summary>
    ''' Message boxes answered; each is disposed once closed, as Mono leaves it to a finalizer that
    ''' fails at exit when its owner is finalized first.
    ''' </summary>
    Private ReadOnly Answered As New List(Of Form)

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each box As Form In Answered.Where(Function(f) Not f.Visible).ToList
            box.Dispose()
            Answered.Remove(box)
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Visible Then Continue For
            Select Case f.GetType.Name
                Case "MessageBoxForm"
                    Said.Add(CStr(f.GetType.GetField("msgbox_text", Hidden).GetValue(f)))
                    f.DialogResult = Answer
                    Answered.Add(f)
                Case "DialogForm"
                    Dim dialog As Object = f.GetType.GetField("owner", Hidden).GetValue(f)
                    Dim box As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dialog)
                    box.Text = TypedFileName
                    Dim button As String = If(TypedFileName Is Nothing, "cancelButton", "openSaveButton")
                    CType(GetType(FileDialog).GetField(button, Hidden).GetValue(dialog), Button).PerformClick()
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Pumps the UI thread's messages until done() holds; fails after the given seconds.
    ''' </summary>
    Public Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until done()
            Assert.True(Now < limit, "timed out")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Pumps messages for the given time.
    ''' </summary>
    Public Sub Pause(ByVal milliseconds As Integer)
        Dim limit As Date = Now.AddMilliseconds(milliseconds)
        WaitFor(Function() Now >= limit)
    End Sub

    ''' <summary>
    ''' Runs body inside the modal window that open shows, once it is up, then closes the window
    ''' if body has not; body's failure is thrown when open returns.
    ''' </summary>
    Public Sub InModal(ByVal window As Form, ByVal open As Action, ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim poll As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  If Not window.Visible Then Return
                                  poll.Stop()
                                  Try
                                      body()
                                  Catch ex As Exception
                                      failure = ExceptionDispatchInfo.Capture(ex)
                                  End Try
                                  If window.Visible Then window.Close()
                              End Sub
        poll.Start()
        open()
        poll.Dispose()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Public Function Beside(ByVal name As String) As String
        Return Path.Combine(Application.StartupPath, name)
    End Function

    ''' <summary>
    ''' Closes what an earlier test left, writes Setting.ini with the given port and Config.ini with
    ''' the given units (none: no file), and opens the main window as the program starts it.
    ''' </summary>
    Public Sub StartProgram(ByVal port As String, ByVal ParamArray units() As String)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        If g_RS232C IsNot Nothing Then g_RS232C.Close()
        g_RS232C = Nothing
        g_RouterData.Clear()
        g_StartUpRouterData.Clear()
        g_AgilityRouterData.Clear()
        g_DGV1ListData = New Memory_Info(100) {}
        g_StartUpDGV1ListData = New Memory_Info(100) {}
        g_AgilityDGV1ListData = New Memory_Info(100) {}
        g_NetWork_On = False
        g_DataCollection = False
        g_Send_Start = False
        g_ReadDataCnt = 0
        g_PropertyInit = ""
        g_ConfigPass = Beside("Config.ini")
        Said.Clear()
        Answer = DialogResult.OK

        File.WriteAllText(Beside("Setting.ini"), String.Join(vbCrLf, "[Short Address]", "Display=False", "[Setting]", "Port=" & port, "Channel=11", "PAN_ID=0001", "[Property]", "PropertyInit=Q,:,;,111100000,1,1,1", "[Command Data]", "All=False", "ComList=Q", "[TimeOut]", "Time=1000", "[TimeOut2]", "Time=2000", ""))
        File.Delete(Beside("Config.ini"))
        If units.Length > 0 Then File.WriteAllLines(Beside("Config.ini"), units, g_enc)
        Main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A unit record of Config.ini: name, the stand-in's unit n and its flags (Unit, Comma, Space,
    ''' Tab, Set1, Set2, Date, Time, decimal comma), sent every second, ticked.
    ''' </summary>
    Public Function Unit(ByVal name As String, ByVal n As Integer, Optional ByVal flags As String = "111000000") As String
        Return String.Format("{0},0001,11,0013A2-0040-0000{1:X2},{1:X4},Q,:,;,{2},1,1,1", name, n, flags)
    End Function

    Public Sub Click(ByVal item As ToolStripItem)
        item.PerformClick()
        Application.DoEvents()
    End Sub

    Public Sub Click(ByVal button As Button)
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Raises a control's event as the user's action does, through its protected On... method.
    ''' </summary>
    Public Sub Raise(ByVal control As Control, ByVal method As String, ByVal args As EventArgs)
        control.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType}, Nothing).Invoke(control, {args})
        Application.DoEvents()
    End Sub

    Public Function Cells(ByVal grid As DataGridView, ByVal row As Integer) As String()
        Return grid.Rows(row).Cells.Cast(Of DataGridViewCell).Select(Function(c) If(c.Value, "").ToString).ToArray
    End Function

End Module

''' <summary>
''' The wireless module stand-in (stubs/WirelessModule) on the far end of a socat pseudo-terminal
''' pair; Port is the program's end.
''' </summary>
Friend Class ModuleStandIn
    Implements IDisposable

    Public ReadOnly Port As String
    Private ReadOnly Socat As Process
    Private ReadOnly Standin As Process
    Private ReadOnly Lines As New List(Of String)

    Public Sub New(ByVal units As Integer)
        Dim dir As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        Directory.CreateDirectory(dir)
        Port = Path.Combine(dir, "A")
        Socat = Process.Start("socat", String.Format("pty,link={0}/A,raw,echo=0 pty,link={0}/B,raw,echo=0", dir))
        Do Until File.Exists(Port) AndAlso File.Exists(Path.Combine(dir, "B"))
            Thread.Sleep(10)
        Loop
        Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" {1}/B {2}", Harness.Beside("WirelessModule.exe"), dir, units))
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        Standin = Process.Start(info)
        AddHandler Standin.OutputDataReceived, Sub(s, e)
                                                   SyncLock Lines
                                                       If e.Data IsNot Nothing Then Lines.Add(e.Data)
                                                   End SyncLock
                                               End Sub
        Standin.BeginOutputReadLine()
        Thread.Sleep(500)
    End Sub

    ''' <summary>
    ''' Types a line on the stand-in's standard input.
    ''' </summary>
    Public Sub Type(ByVal line As String)
        Standin.StandardInput.WriteLine(line)
        Standin.StandardInput.Flush()
    End Sub

    ''' <summary>
    ''' The commands that the stand-in has received so far.
    ''' </summary>
    Public Function Received() As String()
        SyncLock Lines
            Return Lines.Where(Function(l) l.StartsWith("< ")).Select(Function(l) l.Substring(2)).ToArray
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If g_RS232C IsNot Nothing Then g_RS232C.Close()
        Standin.Kill()
        Socat.Kill()
    End Sub

End Class
