' The start, the RS-232C menu and the Main tab's jobs, each through Form1 as the program creates it.
Imports WindowsApplication1.My

''' <summary>
''' Every test goes through Run, so it starts on the shared UI thread with the settings reset and
''' gets a new Form1. Each Line takes the fixed link /dev/ttyS81, so two tests must never hold a
''' Line at once; the harness turns off test parallelization for this reason.
''' </summary>
Public Class MainTabTests

    <Fact>
    Public Sub StartShowsTitlePortsAndDefaultSettings()
        Run(Sub()
                ' The line is made before the form is shown, so /dev/ttyS81 already exists when
                ' the form fills its port list. It can be disposed at once because only the list
                ' is checked.
                Dim line As New Line()
                Dim form = Program()
                line.Dispose()
                Assert.Equal("WindowsApplication1 Ver.1.00", form.Text)
                Assert.Contains(Line.ProgramEnd, form.Combo2.Items.Cast(Of String)())
                ' Where keeps only the checked items, in list order, so this passes only when
                ' exactly these five are checked and every other item is not.
                Assert.Equal({form.Bps5, form.Parity2, form.Length0, form.Stopbit1, form.Termi0},
                             {form.Bps0, form.Bps1, form.Bps2, form.Bps3, form.Bps4, form.Bps5, form.Bps6, form.Bps7,
                              form.Parity0, form.Parity1, form.Parity2, form.Length0, form.Length1,
                              form.Stopbit1, form.Stopbit2, form.Stopbit3, form.Termi0, form.Termi1}.Where(Function(item) item.Checked))
                ' With the default baud setting of 5, the Settings tab's baud box shows 19200.
                Assert.Equal("19200", form.ComboBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub MenuChoiceMovesItsCheckAndSurvivesARestart()
        Run(Sub()
                ' The default instance is not shown here; Application.Run shows it as the main
                ' form. Closing it from its own Shown handler ends the run and the program's
                ' shutdown.
                Dim form = MyProject.Forms.Form1
                AddHandler form.Shown, Sub()
                                           form.Parity0.PerformClick()
                                           form.Stopbit2.PerformClick()
                                           ' Clicking Parity0 must also uncheck Parity2, so each
                                           ' group of menu items keeps exactly one check.
                                           Assert.True(form.Parity0.Checked And Not form.Parity2.Checked)
                                           form.Close()
                                       End Sub
                ' The program's own run: its shutdown saves the settings.
                MyProject.Application.Run({})
                ' Reload rereads the stored settings, so the values checked below are the ones the
                ' shutdown saved, not values left in memory.
                MySettings.Default.Reload()
                ' Each setting holds its item's index: Parity0 is stored as 0 and Stopbit2 as 2.
                Assert.Equal({0, 2}, {MySettings.Default.Parity, MySettings.Default.Stopbit})
                ' The first Form1 was disposed when it closed, so this call gets a new default
                ' instance built from the saved settings.
                form = Program()
                Assert.True(form.Parity0.Checked And form.Stopbit2.Checked And Not form.Stopbit1.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub PortBoxListsThePortsAgainAndPicksTheFirst()
        Run(Sub()
                Dim form = Program()
                Using line As New Line()
                    ' The form was shown before the line existed, so its list is stale until the
                    ' box is dropped down.
                    Assert.DoesNotContain(Line.ProgramEnd, form.Combo2.Items.Cast(Of String)())
                    form.Combo2.DroppedDown = True
                    Assert.Contains(Line.ProgramEnd, form.Combo2.Items.Cast(Of String)())
                    form.Combo2.DroppedDown = False
                    Assert.Equal(0, form.Combo2.SelectedIndex)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub StartOpensThePortWithTheMenuSettingsAndStopClosesIt()
        Run(Sub()
                Using line As New Line(), dialogs As New Dialogs()
                    Dim form = Program()
                    ' Opening fails with the port box as the form leaves it. It shows exactly one
                    ' message, and the port stays closed.
                    form.Button7.PerformClick()
                    Assert.Equal({"Can not Open !" & vbCr & "Please Check Setting of Com Port !"}, dialogs.Shown)
                    Assert.False(form.SerialPort1.IsOpen)
                    form.Bps4.PerformClick()
                    form.Combo2.Text = Line.ProgramEnd
                    form.Button7.PerformClick()
                    Assert.True(form.SerialPort1.IsOpen)
                    Assert.Equal(Line.ProgramEnd, MySettings.Default.Port)
                    ' Bps4 gives 9600 baud. The other values come from the defaults checked in the
                    ' first test: Parity2 gives Even, Length0 gives 7 data bits, and Stopbit1
                    ' gives One.
                    Assert.Equal({"/dev/ttyS81", "9600", "Even", "7", "One"},
                                 {form.SerialPort1.PortName, CStr(form.SerialPort1.BaudRate), form.SerialPort1.Parity.ToString(), CStr(form.SerialPort1.DataBits), form.SerialPort1.StopBits.ToString()})
                    Assert.False(form.Menu_232C.Enabled)
                    form.Button7.PerformClick()
                    Assert.False(form.SerialPort1.IsOpen)
                    Assert.True(form.Menu_232C.Enabled)
                    Assert.Equal("Start", form.Button7.Text)
                    IO.File.Delete(Line.ProgramEnd)
                    form.Button7.PerformClick()
                    Assert.Equal(2, dialogs.Shown.Count)
                    Assert.True(form.Menu_232C.Enabled)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadingsShowWithTheirMarkAndLeadingZerosBlanked()
        Run(Sub()
                Using line As New Line()
                    Dim form = Started(line)
                    ' The program blanks each leading sign or zero to one space, so the width is
                    ' kept. For example, "+00012.34 g" (11 characters) shows as four spaces and
                    ' "12.34 g".
                    line.Send("ST,+00012.34 g")
                    WaitFor(Function() form.Label4.Text = "    12.34 g")
                    Assert.Equal("O", form.Label3.Text)
                    line.Send("US,-0000.50 g")
                    ' For "-0000.50 g", three zeros become spaces and the minus moves next to the
                    ' zero kept before the point: "   -0.50 g".
                    WaitFor(Function() form.Label4.Text = "   -0.50 g")
                    Assert.Equal("", form.Label3.Text)
                    line.Send("OL,-")
                    WaitFor(Function() form.Label4.Text = "    -E")
                    line.Send("OL,+")
                    WaitFor(Function() form.Label4.Text = "     E")
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub BalanceMarksLightAndBlank()
        Run(Sub()
                Using line As New Line()
                    Dim form = Started(line)
                    ' lit builds one digit per mark, "1" when the mark is visible, in this fixed
                    ' order. The expected strings below follow that order.
                    Dim lit = Function() String.Concat({form.Label2_0, form.Label2_1, form.Label2_2, form.Label2_3, form.Label1_0, form.Label1_1, form.Label1_2}.Select(Function(mark) If(mark.Visible, "1", "0")))
                    line.Send("@RE,05")
                    WaitFor(Function() lit() = "1010000")
                    line.Send("@ST,09")
                    WaitFor(Function() lit() = "1010100" And form.Label3.Text = "O")
                    line.Send("@CH,12.345")
                    WaitFor(Function() form.Label4.Text = "  12.345")
                    line.Send("@DP,008")
                    WaitFor(Function() form.Label4.Text = "     .")
                    line.Send("@AL")
                    ' @AL lights all seven marks and fills the display with eights. @CL then
                    ' clears the marks, the reading and Label3.
                    WaitFor(Function() lit() = "1111111" And form.Label4.Text = "  8888888888")
                    line.Send("@CL")
                    WaitFor(Function() lit() = "0000000" And form.Label4.Text = "" And form.Label3.Text = "")
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub KeyButtonsSendTheirCommands()
        Run(Sub()
                Using line As New Line()
                    Dim form = Started(line)
                    line.Send("ST,+00001.00 g")
                    ' A reading is shown first, so the later check proves that a key press blanks
                    ' the reading and its mark.
                    WaitFor(Function() form.Label4.Text <> "")
                    For Each key In {form.Button1, form.Button2, form.Button3, form.Button4, form.Button5, form.Button6}
                        key.PerformClick()
                    Next
                    ' Heard gathers every byte sent. Each key's command must arrive in click
                    ' order, ended by CR LF under the default Termi0.
                    WaitFor(Function() line.Heard() = "P" & vbCrLf & "CAL" & vbCrLf & "SMP" & vbCrLf & "PRT" & vbCrLf & "U" & vbCrLf & "R" & vbCrLf)
                    Assert.Equal("", form.Label4.Text & form.Label3.Text)
                    form.Button7.PerformClick()
                    form.Termi1.PerformClick()
                    ' The port is stopped and restarted so that the Termi1 choice is applied.
                    ' After that, the next command ends with CR alone.
                    form.Button7.PerformClick()
                    form.Button1.PerformClick()
                    WaitFor(Function() line.Heard().EndsWith("R" & vbCrLf & "P" & vbCr))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub LoggingKeepsReadingsWithTheirTimeAndAsksBeforeLosingThem()
        Run(Sub()
                Dim file As String = IO.Path.GetTempFileName()
                ' Only the unused name is kept, so the save must create the file itself.
                IO.File.Delete(file)
                ' The answers are used in order: No to the first clear, Yes to the second, then
                ' Cancel, Yes and No to the three save questions that Close asks.
                Using line As New Line(), dialogs As New Dialogs(DialogResult.No, DialogResult.Yes, DialogResult.Cancel, DialogResult.Yes, DialogResult.No) With {.SaveAs = file}
                    Dim form = Started(line)
                    form.CheckBox1.Checked = True
                    line.Send("ST,+00012.34 g")
                    line.Send("OL,-")
                    ' Two ended lines make the box report three lines, the last one empty.
                    WaitFor(Function() form.RichTextBox1.Lines.Length > 2)
                    Assert.Matches("^ST,\+00012\.34 g,\d\d:\d\d:\d\d\r\nOL,-,\d\d:\d\d:\d\d\r\n$", form.RichTextBox1.Text)
                    form.Button8.PerformClick()
                    Assert.NotEqual("", form.RichTextBox1.Text)
                    form.Button9.PerformClick()
                    ' CR is removed on both sides, so the check does not depend on how the box or
                    ' the file ends its lines.
                    Assert.Equal(form.RichTextBox1.Text.Replace(vbCr, ""), IO.File.ReadAllText(file).Replace(vbCr, ""))
                    form.Button8.PerformClick()
                    Assert.Equal("", form.RichTextBox1.Text)
                    line.Send("WT,+00001.00 g")
                    WaitFor(Function() form.RichTextBox1.Text <> "")
                    ' Cancel on the save question keeps the form open.
                    form.Close()
                    Assert.False(form.IsDisposed)
                    dialogs.SaveAs = Nothing
                    ' Yes leads to the save dialog, which Dialogs cancels while SaveAs is Nothing,
                    ' so the form stays open again.
                    form.Close()
                    Assert.False(form.IsDisposed)
                    ' No closes the form without saving.
                    form.Close()
                    Assert.True(form.IsDisposed)
                    Assert.Equal({"Will you clear this data?", "Will you clear this data?", "Will you save this data?", "Will you save this data?", "Will you save this data?"}, dialogs.Shown)
                End Using
                IO.File.Delete(file)
            End Sub)
    End Sub

    <Fact>
    Public Sub LineErrorsOpenTheErrorLogAtMostOnceInFiveSeconds()
        Run(Sub()
                Using line As New Line()
                    Dim form = Started(line)
                    Dim errorLog = MyProject.Forms.Form5
                    line.Send(New String(ChrW(200), 5))
                    Pump(1.5)
                    Assert.False(errorLog.Visible)
                    line.Send(New String(ChrW(200), 6))
                    WaitFor(Function() errorLog.Visible)
                    ' These errors come within five seconds of the log opening, so the log still
                    ' holds a single line.
                    line.Send(New String(ChrW(200), 6))
                    Pump(1.5)
                    Assert.Matches("^\d\d:\d\d:\d\d Communication Error !\r\n$", errorLog.ErrorText1.Text)
                    errorLog.Size = New Drawing.Size(400, 300)
                    ' At 400 by 300, the text box is 370 by 230 and the button sits on its bottom
                    ' edge.
                    Assert.Equal({370, 230, 370, errorLog.ErrorText1.Bottom}, {errorLog.ErrorText1.Width, errorLog.ErrorText1.Height, errorLog.Command1.Width, errorLog.Command1.Top})
                    errorLog.Height = 60
                    ' Making the window only 60 high leaves the text box at 230.
                    Assert.Equal(230, errorLog.ErrorText1.Height)
                    errorLog.Command1.PerformClick()
                    Assert.True(errorLog.IsDisposed)
                End Using
            End Sub)
    End Sub

End Class
