' What the tests share: one UI thread on which every test runs, Form1 as the program creates it,
' answers to the modal windows that the program opens, and pseudo-terminal pairs joined by socat as
' the start command joins them, with the test itself or the balance stand-in at the balance's end.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ui

    Private ReadOnly Work As New Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Thread As New Threading.Thread(Sub()
                                                       For Each job As Action In Work.GetConsumingEnumerable()
                                                           job()
                                                       Next
                                                   End Sub) With {.IsBackground = True}

    ''' <summary>
    ''' Runs a test on the UI thread with the settings at their defaults, then disposes every form
    ''' that it left open, so that the next test gets a new Form1.
    ''' </summary>
    Sub Run(ByVal test As Action)
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEvent(False)

        SyncLock Work
            If Not Thread.IsAlive Then Thread.Start()
        End SyncLock
        Work.Add(Sub()
                     Try
                         WindowsApplication1.My.MySettings.Default.Reset()
                         test()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                             open.Dispose()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        done.WaitOne()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' The program's main window, shown as the program shows it.
    ''' </summary>
    Function Program() As WindowsApplication1.Form1
        Program = WindowsApplication1.My.MyProject.Forms.Form1
        Program.Show()
    End Function

    ''' <summary>
    ''' Pumps events until the condition holds; fails after the given seconds.
    ''' </summary>
    Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 5)
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > limit Then Throw New TimeoutException("The condition did not come true.")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Form1 with the Main tab's port opened on the line, whose balance's end the test takes.
    ''' </summary>
    Function Started(ByVal line As Line) As WindowsApplication1.Form1
        line.Listen()
        Started = Program()
        Started.Combo2.Text = Line.ProgramEnd
        Started.Button7.PerformClick()
    End Function

    ''' <summary>
    ''' Pumps events for the given seconds.
    ''' </summary>
    Sub Pump(ByVal seconds As Double)
        Dim limit As Date = Now.AddSeconds(seconds)
        WaitFor(Function() Now > limit, seconds + 1)
    End Sub

    Function Field(ByVal owner As Object, ByVal name As String) As Object
        Dim type As Type = owner.GetType()
        Do While type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) Is Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(owner)
    End Function

End Module

''' <summary>
''' While alive, answers each message box that the program shows with the next of the given
''' buttons (OK once they run out), keeping its text, and types SaveAs into the save dialog, or
''' cancels it while SaveAs is Nothing.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Public SaveAs As String
    Private ReadOnly Answers As Queue(Of DialogResult)
    Private ReadOnly Handled As New HashSet(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Sub New(ByVal ParamArray answers() As DialogResult)
        Me.Answers = New Queue(Of DialogResult)(answers)
        Ticker.Start()
    End Sub

    Private Sub Answer() Handles Ticker.Tick
        ' A save dialog is shown again by the same form, so a hidden one is answered anew.
        Handled.RemoveWhere(Function(f) Not f.Visible)
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso Not Handled.Contains(f)).ToArray()
            If box.GetType().Name = "MessageBoxForm" Then
                Handled.Add(box)
                Shown.Add(Field(box, "msgbox_text"))
                box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf box.GetType().Name = "DialogForm" Then
                Handled.Add(box)
                Dim dialog As Object = Field(box, "owner")
                Field(dialog, "fileNameComboBox").Text = SaveAs
                Field(dialog, If(SaveAs Is Nothing, "cancelButton", "openSaveButton")).PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub

End Class

''' <summary>
''' A pseudo-terminal pair made by socat as the start command makes it. The program's end is
''' /dev/ttyS81, so that it is in the port list of a Form1 shown after this; at the other end
''' stands either the test itself (Listen, Send, Heard) or the balance stand-in (StartBalance).
''' </summary>
Friend Class Line
    Implements IDisposable

    Public Const ProgramEnd As String = "/dev/ttyS81"
    Public ReadOnly BalanceEnd As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    ''' <summary>Answers a command heard by a listening test; Nothing sends no answer.</summary>
    Public Answer As Func(Of String, String) = Function(command) Nothing
    Private ReadOnly Processes As New List(Of Process)
    Private ReadOnly Printed As New List(Of String)
    Private ReadOnly Received As New Text.StringBuilder
    Private ReadOnly Latin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)
    Private Port As IO.FileStream

    Sub New()
        IO.File.Delete(ProgramEnd)
        Start("socat", "pty,raw,echo=0,link=" & ProgramEnd & ",min=0,time=1 pty,raw,echo=0,link=" & BalanceEnd)
        WaitFor(Function() IO.File.Exists(ProgramEnd) AndAlso IO.File.Exists(BalanceEnd))
    End Sub

    Private Function Start(ByVal program As String, ByVal arguments As String) As Process
        Start = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Processes.Insert(0, Start)
    End Function

    ''' <summary>
    ''' Runs the balance stand-in at the balance's end; what it prints is kept for Commands.
    ''' </summary>
    Sub StartBalance()
        AddHandler Start("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Balance.exe") & " " & BalanceEnd).OutputDataReceived,
            Sub(sender, e)
                SyncLock Printed
                    If e.Data IsNot Nothing Then Printed.Add(e.Data)
                End SyncLock
            End Sub
        Processes(0).BeginOutputReadLine()
    End Sub

    ''' <summary>The commands that the balance stand-in has printed.</summary>
    Function Commands() As String()
        SyncLock Printed
            Return Printed.ToArray()
        End SyncLock
    End Function

    ''' <summary>
    ''' Takes the balance's end for the test: what arrives is kept for Heard and each command is
    ''' handed to Answer.
    ''' </summary>
    Sub Listen()
        Port = New IO.FileStream(BalanceEnd, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 1)
        Dim reader As New Threading.Thread(
            Sub()
                Dim buffer(255) As Byte
                Dim count As Integer
                Dim command As String = ""
                Try
                    Do
                        count = Port.Read(buffer, 0, buffer.Length)
                        For Each c As Char In Latin1.GetString(buffer, 0, count)
                            SyncLock Received
                                Received.Append(c)
                            End SyncLock
                            If c = vbCr Then
                                Dim reply As String = Answer(command)
                                If reply IsNot Nothing Then Send(reply)
                                command = ""
                            ElseIf c <> vbLf Then
                                command &= c
                            End If
                        Next
                    Loop While count > 0
                Catch ex As IO.IOException
                End Try
            End Sub) With {.IsBackground = True}
        reader.Start()
    End Sub

    ''' <summary>Sends one line, ended by CR LF, as the balance does; characters up to 255 are sent as single bytes.</summary>
    Sub Send(ByVal text As String)
        Dim bytes() As Byte = Latin1.GetBytes(text & vbCrLf)
        SyncLock Latin1
            Port.Write(bytes, 0, bytes.Length)
            Port.Flush()
        End SyncLock
    End Sub

    Function Heard() As String
        SyncLock Received
            Return Received.ToString()
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each running As Process In Processes
            running.Kill()
            running.WaitForExit()
        Next
        Port?.Dispose()
        IO.File.Delete(ProgramEnd)
        IO.File.Delete(BalanceEnd)
    End Sub

End Class
