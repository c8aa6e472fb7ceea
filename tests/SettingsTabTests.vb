' The Settings tab's jobs, each through Form1 as the program creates it, against the balance
' stand-in or, where the balance must answer otherwise or not at all, the test itself.
Imports WindowsApplication1.My

Public Class SettingsTabTests

    ''' <summary>
    ''' Form1 on its Settings tab, with the line's port chosen.
    ''' </summary>
    Private Shared Function OnSettingsTab() As WindowsApplication1.Form1
        ' The port is not opened here; each Settings job opens the port itself and closes it again
        ' afterwards, as the tests check.
        OnSettingsTab = Program()
        OnSettingsTab.Combo2.Text = Line.ProgramEnd
        OnSettingsTab.TabControl1.SelectedTab = OnSettingsTab.TabPage2
    End Function

    ''' <summary>
    ''' The six User Setting boxes, in the order the balance's settings are written.
    ''' </summary>
    Private Shared Function UserBoxes(ByVal form As WindowsApplication1.Form1) As ComboBox()
        ' The boxes match the written order TB, TT, RT, 1B, 1T and DF that the storing test
        ' checks.
        Return {form.ComboBox3, form.ComboBox4, form.ComboBox5, form.ComboBox6, form.ComboBox7, form.ComboBox8}
    End Function

    <Fact>
    Public Sub BaudRateStoringSetsTheBalanceAndTheMenu()
        Run(Sub()
                Using line As New Line(), dialogs As New Dialogs()
                    line.StartBalance()
                    Dim form = OnSettingsTab()
                    ' Index 4 is sent as BPS05, but it is stored as baud setting 4 and checks Bps4
                    ' in the menu.
                    form.ComboBox1.SelectedIndex = 4
                    form.Button11.PerformClick()
                    Assert.Equal({"Completed !"}, dialogs.Shown)
                    Assert.True(form.Bps4.Checked And Not form.Bps5.Checked)
                    Assert.Equal(4, MySettings.Default.BaudRate)
                    WaitFor(Function() line.Commands().Length = 5)
                    Assert.Equal({"RST", "FAM", "BPS05", "?BPS", "RST"}, line.Commands())
                    Assert.False(form.SerialPort1.IsOpen)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub BaudRateStoringWithNoBalanceTimesOut()
        Run(Sub()
                Using line As New Line(), dialogs As New Dialogs()
                    ' Nothing reads the balance's end, so no command is answered.
                    Dim form = OnSettingsTab()
                    form.Button11.PerformClick()
                    Assert.Equal({"Time out Error !   "}, dialogs.Shown)
                    Assert.True(form.Button11.Enabled)
                    Assert.False(form.SerialPort1.IsOpen)
                    ' After the time-out, the baud setting keeps its default of 5.
                    Assert.Equal(5, MySettings.Default.BaudRate)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadingFillsTheFunctionTable()
        Run(Sub()
                Using line As New Line()
                    Dim answers As New Dictionary(Of String, String) From {{"?TRC", "TR,01"}, {"?TB", "TB,02"}, {"?TT", "TT,03"}, {"?RT", "RT,04"}, {"?1B", "1B,05"}, {"?1T", "1T,06"}, {"?DF", "DF,07"}, {"?FL", "FL,01"}}
                    ' Each expected query is answered from the table. Each reply's two digits
                    ' become its box's index, and FL,01 selects RadioButton2.
                    line.Answer = Function(command) answers(command)
                    line.Listen()
                    Dim form = OnSettingsTab()
                    form.Button10.PerformClick()
                    Assert.Equal({1, 2, 3, 4, 5, 6, 7}, {form.ComboBox2, form.ComboBox3, form.ComboBox4, form.ComboBox5, form.ComboBox6, form.ComboBox7, form.ComboBox8}.Select(Function(box) box.SelectedIndex))
                    Assert.True(form.RadioButton2.Checked)
                    Assert.Equal(String.Join(vbCrLf, {"?TRC", "?TB", "?TT", "?RT", "?1B", "?1T", "?DF", "?FL", ""}), line.Heard())
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub StoringWritesTheFunctionTableAndReadsEachBack()
        Run(Sub()
                Using line As New Line(), dialogs As New Dialogs()
                    line.StartBalance()
                    Dim form = OnSettingsTab()
                    ' With RadioButton1 left checked, the first store writes only TR and FL:00.
                    form.ComboBox2.SelectedIndex = 1
                    form.Button12.PerformClick()
                    form.RadioButton2.Checked = True
                    Dim boxes = UserBoxes(form)
                    For i As Integer = 0 To 5
                        ' Index i+2 is written as its two-digit value, 02 to 07. Each write is
                        ' followed by its query, which gives 4 commands from the first store and
                        ' 16 from the second.
                        boxes(i).SelectedIndex = i + 2
                    Next
                    form.Button12.PerformClick()
                    Assert.Equal({"Completed !", "Completed !"}, dialogs.Shown)
                    WaitFor(Function() line.Commands().Length = 20)
                    Assert.Equal({"TRC01", "?TRC", "FL:00", "?FL",
                                  "TRC01", "?TRC", "FL:01", "?FL", "TB:02", "?TB", "TT:03", "?TT", "RT:04", "?RT", "1B:05", "?1B", "1T:06", "?1T", "DF:07", "?DF"}, line.Commands())
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub StoringRefusesEmptyBoxesAndReportsAReadBackThatDiffers()
        Run(Sub()
                Using line As New Line(), dialogs As New Dialogs()
                    line.Answer = Function(command) If(command = "?TRC", "TR,03", Nothing)
                    line.Listen()
                    Dim form = OnSettingsTab()
                    ' The first click, with ComboBox2 empty, is refused. The second click, with
                    ' the user boxes empty, is refused too, and nothing is sent.
                    form.Button12.PerformClick()
                    form.ComboBox2.SelectedIndex = 1
                    form.RadioButton2.Checked = True
                    form.Button12.PerformClick()
                    Assert.Equal("", line.Heard())
                    For Each box In UserBoxes(form)
                        ' Index 0 is a choice, so the boxes count as filled.
                        box.SelectedIndex = 0
                    Next
                    form.Button12.PerformClick()
                    Assert.Equal({"設定値を入力してください！", "設定値を入力してください！", "Change Error !   "}, dialogs.Shown)
                    ' The read-back TR,03 differs from the written 01, so the store stops after
                    ' ?TRC and reports an error.
                    Assert.Equal("TRC01" & vbCrLf & "?TRC" & vbCrLf, line.Heard())
                    line.Answer = Function(command) If(command = "?TRC", "TR,01", "FL,01")
                    form.RadioButton1.Checked = True
                    form.Button12.PerformClick()
                    Assert.Equal({"設定値を入力してください！", "設定値を入力してください！", "Change Error !   ", "Change Error !   "}, dialogs.Shown)
                    ' TR now reads back as written, but FL,01 differs from the written FL:00,
                    ' which gives a second error.
                    Assert.EndsWith("FL:00" & vbCrLf & "?FL" & vbCrLf, line.Heard())
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub FilterSettingEnablesTheUserSettingsOnlyForUserSetting()
        Run(Sub()
                Dim form = Program()
                ' Distinct leaves a single value only when all six boxes agree.
                Dim enabled = Function() UserBoxes(form).Select(Function(box) box.Enabled).Distinct()
                Assert.Equal({False}, enabled())
                form.RadioButton2.Checked = True
                Assert.Equal({True}, enabled())
                form.RadioButton1.Checked = True
                Assert.Equal({False}, enabled())
            End Sub)
    End Sub

End Class
