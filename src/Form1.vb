''' <summary>
''' Runs a serial-port terminal for a measuring device. Text arrives on the port's worker thread and
''' is appended to a locked buffer; a UI timer splits it on CR and passes each reply to Monitor,
''' which formats the display, toggles indicator labels and can log time-stamped lines to the rich
''' text box. Port settings are picked from indexed menu item arrays and kept in My.Settings as
''' indexes into those arrays. The baud-rate, read, write and initialise buttons put Monitor into
''' FlagRST mode and send commands through SendCom; they then poll shared flags with DoEvents until
''' Monitor sets a flag or a two-second deadline passes. MenuSettings must run before any method
''' that indexes the label, menu or combo arrays.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Holds one reply without its CR. Timer1_Tick sets it before each Monitor call; Monitor, ZeroS
    ''' and the COM_ helpers read and rewrite it, and Monitor empties it at the end.
    ''' </summary>
    Dim RecvDat As String
    Dim ErrorFlag As Boolean
    Dim ErrorToCR As Boolean
    ''' <summary>
    ''' Counts serial errors. ErrorTime holds the combined-clock seconds of the latest error and is
    ''' zero when none is pending; Timer1_Tick clears both one second after that error.
    ''' </summary>
    Dim ErrorCount As Short
    Dim ErrorTime As Double
    Dim NextDat As String
    ''' <summary>
    ''' True while DataReceived holds new text outside the lock, so Timer1_Tick skips that tick
    ''' instead of waiting.
    ''' </summary>
    Dim Recv_Flag As Boolean
    Dim PauseTime As Single
    Dim FlagSend As Boolean
    ''' <summary>
    ''' Written by the serial worker thread and drained by the UI timer; each access goes through
    ''' SyncLock on RecvLock.
    ''' </summary>
    Dim RecvBuf As String
    Dim RecvLock As New Object
    ''' <summary>
    ''' ErrorDispFlag keeps a second error window from opening until five seconds after
    ''' ErrorDispTime.
    ''' </summary>
    Dim ErrorDispFlag As Boolean
    Dim ErrorDispTime As Double
    ''' <summary>
    ''' True when the log holds text not yet saved; it drives the save prompts in Button8 and on
    ''' close.
    ''' </summary>
    Dim FlagChange As Boolean
    ''' <summary>
    ''' When True, Monitor treats replies as answers to configuration commands instead of display
    ''' data.
    ''' </summary>
    Dim FlagRST As Boolean
    ''' <summary>
    ''' Set by Monitor: Get_AK on an ACK, Get_EEP on a "BP," reply, Flag_OK when a read-back
    ''' matches. The button handlers clear them before each wait.
    ''' </summary>
    Dim Get_EEP As Boolean
    Dim Get_AK As Boolean
    Dim Flag_OK As Boolean
    Dim Flag_AL As Boolean
    ''' <summary>
    ''' The reply prefix, such as "TB,", that Monitor matches in FlagRST mode. Send_Value is the
    ''' value just written; GET_Value is the two-digit value parsed from the matching reply.
    ''' </summary>
    Dim Send_Command As String
    Dim Send_Value As Integer
    Dim GET_Value As Integer
    Dim Get_CMD As Boolean
    ''' <summary>
    ''' When True, Monitor compares GET_Value with Send_Value to set Flag_OK; Read_Func clears it.
    ''' </summary>
    Dim Flag_Write As Boolean

    'オブジェクト配列定義
    Dim LabelRE() As Label
    ''' <summary>
    ''' Control arrays filled by MenuSettings, so loops and the saved setting indexes can address
    ''' controls by position.
    ''' </summary>
    Dim LabelST() As Label
    Dim MenuBPS() As ToolStripMenuItem
    Dim MenuParity() As ToolStripMenuItem
    Dim MenuLength() As ToolStripMenuItem
    Dim MenuStopbit() As ToolStripMenuItem
    Dim MenuTermi() As ToolStripMenuItem
    Dim ComboSet() As ComboBox

    ''' <summary>
    ''' Builds the title, fills the arrays and the port list, blanks the display and restores the
    ''' saved settings. MenuSettings must come before SEG_AL, because SEG_AL walks the label arrays.
    ''' Minor and Build are joined without a dot, so version 1.2.3 shows as Ver.1.23.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim PortStr As String         'ポート名取得用
        Dim ports() As String

        'シリアルポート取得

        ports = IO.Ports.SerialPort.GetPortNames()

        '初期化
        Me.Text = My.Application.Info.ProductName & " Ver." & CStr(My.Application.Info.Version.Major) & "." & _
                  CStr(My.Application.Info.Version.Minor) & CStr(My.Application.Info.Version.Build) & My.Application.Info.Description
        Call MenuSettings()

        'シリアルポート一覧をコンボボックスへ

        Combo2.Items.Clear()

        ' シリアルポートの一覧をコンボボックスに設定
        For Each PortStr In ports
            Combo2.Items.Add(PortStr)
        Next PortStr

        ' DualFont lets the log box use separate fonts for Latin and Asian text.
        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.DualFont
        Call SEG_AL(False)
        Call LoadMySettings()

    End Sub

    ''' <summary>
    ''' Binds designer controls to arrays in index order. The index of each menu item is the value
    ''' saved in My.Settings; for parity and stop bits it is also the value cast to the SerialPort
    ''' enum in RsSet.
    ''' </summary>
    Private Sub MenuSettings()

        Dim i As Integer

        '配列定義
        ReDim LabelRE(4)
        ReDim LabelST(4)
        ReDim MenuBPS(7)
        ReDim MenuParity(2)
        ReDim MenuLength(1)
        ReDim MenuStopbit(3)
        ReDim MenuTermi(1)
        ReDim ComboSet(7)

        ' ComboSet(7) stays Nothing; Read_Func sends the eighth value to the radio buttons
        ' instead.
        ComboSet(0) = ComboBox2
        ComboSet(1) = ComboBox3
        ComboSet(2) = ComboBox4
        ComboSet(3) = ComboBox5
        ComboSet(4) = ComboBox6
        ComboSet(5) = ComboBox7
        ComboSet(6) = ComboBox8

        LabelRE(0) = Label2_0
        LabelRE(1) = Label2_1
        LabelRE(2) = Label2_2
        LabelRE(3) = Label2_3
        ' The loop covers indexes 0 to 3 of the five-slot array; slot 4 stays Nothing.
        For i = 0 To 3
            LabelRE(i).Visible = False
        Next i

        LabelST(0) = Label1_0
        LabelST(1) = Label1_1
        LabelST(2) = Label1_2
        ' LabelST(3) is the same control as LabelST(2), so SEG_AL's fourth pass sets Label1_2 a
        ' second time.
        LabelST(3) = Label1_2 'テスト表示用
        For i = 0 To 2
            LabelST(i).Visible = False
        Next i

        MenuBPS(0) = Bps0
        MenuBPS(1) = Bps1
        MenuBPS(2) = Bps2
        MenuBPS(3) = Bps3
        MenuBPS(4) = Bps4
        MenuBPS(5) = Bps5
        MenuBPS(6) = Bps6
        MenuBPS(7) = Bps7
        ' All items of a group share one handler, which reads the item's index back from its name.
        For i = 0 To 7
            AddHandler MenuBPS(i).Click, AddressOf MenuBps_Click
        Next i

        MenuParity(0) = Parity0
        MenuParity(1) = Parity1
        MenuParity(2) = Parity2
        For i = 0 To 2
            AddHandler MenuParity(i).Click, AddressOf MenuParity_Click
        Next i

        MenuLength(0) = Length0
        MenuLength(1) = Length1
        MenuTermi(0) = Termi0
        MenuTermi(1) = Termi1
        For i = 0 To 1
            AddHandler MenuLength(i).Click, AddressOf MenuLength_Click
            AddHandler MenuTermi(i).Click, AddressOf MenuTermi_Click
        Next i

        MenuStopbit(0) = Stopbit1
        MenuStopbit(1) = Stopbit1
        MenuStopbit(2) = Stopbit2
        MenuStopbit(3) = Stopbit3
        For i = 0 To 3
            AddHandler MenuStopbit(i).Click, AddressOf MenuStopbit_Click
        Next i

    End Sub

    ''' <summary>
    ''' Takes the digits after the "Bps" prefix of the clicked item's name as its index (for
    ''' example, "Bps5" gives 5), stores it and moves the check mark. The open port picks the change
    ''' up only at the next RsSet. The name must end in digits, or the implicit string-to-Integer
    ''' conversion throws.
    ''' </summary>
    Private Sub MenuBps_Click(sender As Object, e As EventArgs)

        Dim Itm As ToolStripMenuItem
        Dim Nam As String
        Dim Prefix As String
        Dim Num As Integer

        Itm = CType(sender, ToolStripMenuItem)
        Nam = Itm.Name
        Prefix = "Bps"
        Num = Nam.Substring(Prefix.Length, Nam.Length - Prefix.Length)
        My.Settings.BaudRate = Num
        Call SetBPS(Num)

    End Sub

    ''' <summary>
    ''' Uses the same name-suffix scheme. The stored index is later cast to the Parity enum, where 0
    ''' is None, 1 is Odd and 2 is Even.
    ''' </summary>
    Private Sub MenuParity_Click(sender As Object, e As EventArgs)

        Dim Itm As ToolStripMenuItem
        Dim Nam As String
        Dim Prefix As String
        Dim Num As Integer

        Itm = CType(sender, ToolStripMenuItem)
        Nam = Itm.Name
        Prefix = "Parity"
        Num = Nam.Substring(Prefix.Length, Nam.Length - Prefix.Length)
        My.Settings.Parity = Num
        Call SetParity(Num)

    End Sub

    ''' <summary>
    ''' Uses the same scheme; the index selects the menu item whose Text RsSet uses as the data-bit
    ''' count.
    ''' </summary>
    Private Sub MenuLength_Click(sender As Object, e As EventArgs)

        Dim Itm As ToolStripMenuItem
        Dim Nam As String
        Dim Prefix As String
        Dim Num As Integer

        Itm = CType(sender, ToolStripMenuItem)
        Nam = Itm.Name
        Prefix = "Length"
        Num = Nam.Substring(Prefix.Length, Nam.Length - Prefix.Length)
        My.Settings.Length = Num
        Call SetLength(Num)

    End Sub

    ''' <summary>
    ''' Uses the same scheme; RsSet assigns the stored value to SerialPort.StopBits.
    ''' </summary>
    Private Sub MenuStopbit_Click(sender As Object, e As EventArgs)

        Dim Itm As ToolStripMenuItem
        Dim Nam As String
        Dim Prefix As String
        Dim Num As Integer

        Itm = CType(sender, ToolStripMenuItem)
        Nam = Itm.Name
        Prefix = "Stopbit"
        Num = Nam.Substring(Prefix.Length, Nam.Length - Prefix.Length)
        My.Settings.Stopbit = Num
        Call SetStopbit(Num)

    End Sub

    ''' <summary>
    ''' Uses the same scheme. Index 0 makes SendCom end commands with CR LF; any other value ends
    ''' them with CR alone.
    ''' </summary>
    Private Sub MenuTermi_Click(sender As Object, e As EventArgs)

        Dim Itm As ToolStripMenuItem
        Dim Nam As String
        Dim Prefix As String
        Dim Num As Integer

        Itm = CType(sender, ToolStripMenuItem)
        Nam = Itm.Name
        Prefix = "Termi"
        Num = Nam.Substring(Prefix.Length, Nam.Length - Prefix.Length)
        My.Settings.Terminator = Num
        Call SetTermi(Num)

    End Sub

    ''' <summary>
    ''' Checks only the item at index and clears the rest, like a radio group; an index outside 0..7
    ''' leaves none checked.
    ''' </summary>
    Private Sub SetBPS(ByVal index As Integer)

        Dim i As Integer

        For i = 0 To 7
            If (i = index) Then
                MenuBPS(i).Checked = True
            Else
                MenuBPS(i).Checked = False
            End If
        Next i

    End Sub

    Private Sub SetParity(ByVal index As Integer)

        Dim i As Integer

        For i = 0 To 2
            If (i = index) Then
                MenuParity(i).Checked = True
            Else
                MenuParity(i).Checked = False
            End If
        Next i

    End Sub

    Private Sub SetLength(ByVal index As Integer)

        Dim i As Integer

        For i = 0 To 1
            If (i = index) Then
                MenuLength(i).Checked = True
            Else
                MenuLength(i).Checked = False
            End If
        Next i

    End Sub

    Private Sub SetStopbit(ByVal index As Integer)

        Dim i As Integer

        For i = 0 To 3
            If (i = index) Then
                MenuStopbit(i).Checked = True
            Else
                MenuStopbit(i).Checked = False
            End If
        Next i

    End Sub

    Private Sub SetTermi(ByVal index As Integer)

        Dim i As Integer
        For i = 0 To 1
            If (i = index) Then
                MenuTermi(i).Checked = True
            Else
                MenuTermi(i).Checked = False
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Must run after MenuSettings, because the arrays must exist. Each saved index must lie within
    ''' its menu array, and the baud index also within ComboBox1's list.
    ''' </summary>
    Private Sub LoadMySettings()
        'Set default value
        Combo2.Text = My.Settings.Port
        SetBPS(My.Settings.BaudRate)
        SetParity(My.Settings.Parity)
        SetLength(My.Settings.Length)
        SetStopbit(My.Settings.Stopbit)
        SetTermi(My.Settings.Terminator)
        ' The baud-write combo starts at the index the host uses now, so Button11 writes the same
        ' rate unless the user changes it.
        ComboBox1.SelectedIndex = My.Settings.BaudRate
    End Sub

    ''' <summary>
    ''' Only the port name is copied here, because menu clicks already store their indexes in
    ''' My.Settings; Save persists all of them.
    ''' </summary>
    Private Sub SaveMySettings()
        'Set parametr from Form1 to My.Settings
        My.Settings.Port = Combo2.Text
        My.Settings.Save()
    End Sub


    'データ受信処理
    Private Sub Monitor()

        ' Called once per complete reply from Timer1_Tick on the UI thread, so it may touch
        ' controls directly.
        Dim Ch As String    '文字列確保用
        Dim NumberB As Integer

        ' With CR LF endings, the LF lands at the start of the next reply; dropping it keeps the
        ' three-character prefix checks aligned.
        If Strings.Left(RecvDat, 1) = vbLf Then RecvDat = Strings.Right(RecvDat, Len(RecvDat) - 1)

        ' In configuration mode replies only set flags polled by the button handlers; nothing is
        ' shown or logged.
        If FlagRST = True Then
            ' Chr(6) is the ASCII ACK control character.
            If Strings.Left(RecvDat, 1) = Chr(6) Then Get_AK = True
            Ch = Strings.Left(RecvDat, 3)
            If Ch = "BP," Then
                Get_EEP = True
                ' The last character is the device's one-based baud index; for example, "BP,4"
                ' gives 3, which matches ComboBox1's zero-based index.
                NumberB = CInt(Strings.Right(RecvDat, 1)) - 1
                If ComboBox1.SelectedIndex = NumberB Then
                    Flag_OK = True
                End If
                ' Set even on a mismatch, so the combo ends up showing the rate the device
                ' reports.
                ComboBox1.SelectedIndex = NumberB
            ElseIf Ch = Send_Command Then
                Get_CMD = True
                ' Reads the last two characters as the value; for example, "TB,07" gives 7. A tail
                ' that is not numeric makes CInt throw.
                GET_Value = CInt(Strings.Right(RecvDat, 2))
                If Flag_Write = True Then
                    If Send_Value = GET_Value Then
                        Flag_OK = True
                    End If
                End If
            End If
        Else

            Dim strdate As String

            ' The log line keeps the raw reply, before prefix removal and padding, followed by the
            ' time.
            strdate = RecvDat & "," & TimeString

            Ch = Strings.Left(RecvDat, 3)
            If Ch = "ST," Or Ch = "QT," Or Ch = "WT," Then 'ｽﾃｰﾀｽ応答、ゼロ点追跡確認、成否判断確認
                Label3.Text = "O"
                ' Strips the three-character prefix; ZeroS then pads leading zeros to spaces for
                ' display.
                RecvDat = Strings.Right(RecvDat, Len(RecvDat) - 3)
                Call ZeroS()
                Label4.Text = RecvDat

                If CheckBox1.Checked = True Then
                    DataLog(strdate)
                End If

            ElseIf Ch = "US," Then
                Label3.Text = ""
                RecvDat = Strings.Right(RecvDat, Len(RecvDat) - 3)
                ZeroS()
                Label4.Text = RecvDat

                If CheckBox1.Checked = True Then
                    DataLog(strdate)
                End If

            ElseIf Ch = "OL," Then
                Label3.Text = ""
                ' Shows only the sign and E, right-aligned to the same width.
                If Mid(RecvDat, 4, 1) = "-" Then
                    RecvDat = "    -E"
                Else
                    RecvDat = "     E"
                End If
                Label4.Text = RecvDat

                If CheckBox1.Checked = True Then
                    DataLog(strdate)
                End If

            ElseIf Ch = "@RE" Then 'エラー内容確認
                ' The @ replies drive the indicator labels and display directly and are never
                ' logged.
                Call COM_RE()

            ElseIf Ch = "@ST" Then 'status 応答
                Call COM_ST()
            ElseIf Ch = "@CH" Then '変換値読み込み
                Call COM_CH()
            ElseIf Ch = "@DP" Then '小数点位置読み込み
                Call COM_DP()
            ElseIf Ch = "@AL" Then 'セグメント操作
                Call SEG_AL(True)
            ElseIf Ch = "@CL" Then 'セグメント操作
                Call SEG_AL(False)

            End If
        End If

        ' Cleared so a stale reply can't be handled twice.
        RecvDat = ""

    End Sub

    ''' <summary>
    ''' True lights every indicator and an all-eights display; False blanks them.
    ''' </summary>
    Private Sub SEG_AL(ByVal Flag As Boolean)

        Dim i As Integer

        For i = 0 To 3
            LabelRE(i).Visible = Flag
            LabelST(i).Visible = Flag
        Next i

        If Flag = True Then
            Label3.Text = "O"
            Label4.Text = "  8888888888"
        Else
            Label3.Text = ""
            Label4.Text = ""
        End If

    End Sub


    Private Sub COM_RE()

        Dim severalbit As Integer
        Dim bitpatern As Integer
        Dim i As Integer
        Dim bitbase As String

        ' Reads the two characters after "@RE," as a decimal number and shows its low four bits.
        ' For example, "@RE,05" gives 5, which lights LabelRE(0) and LabelRE(2).
        bitbase = Mid(RecvDat, 5, 2) 'ErrorBiT取り出し
        severalbit = CInt(bitbase)

        For i = 0 To 3
            bitpatern = CInt(2 ^ i)
            If (severalbit And bitpatern) = bitpatern Then
                LabelRE(i).Visible = True
            Else
                LabelRE(i).Visible = False
            End If

        Next i

    End Sub

    Private Sub COM_ST()

        Dim severalbit As Integer
        Dim bitpatern As Integer
        Dim i As Integer
        Dim bitbase As String

        ' Bits 0 to 2 of the same decimal field drive LabelST and bit 3 (value 8) drives Label3;
        ' for example, "@ST,09" lights LabelST(0) and Label3.
        bitbase = Mid(RecvDat, 5, 2)
        severalbit = CInt(bitbase)

        For i = 0 To 2
            bitpatern = CInt(2 ^ i)
            If (severalbit And bitpatern) = bitpatern Then
                LabelST(i).Visible = True
            Else
                LabelST(i).Visible = False
            End If

        Next i

        If (severalbit And 8) = 8 Then
            Label3.Text = "O"
        Else
            Label3.Text = ""
        End If

    End Sub

    Private Sub COM_CH()

        Dim ValueLength As Integer
        Dim Ch As String

        ' Shows everything after "@CH," with two leading spaces; for example, "@CH,1234" shows "
        ' 1234".
        ValueLength = Len(RecvDat) - 4
        Ch = "  " & Mid(RecvDat, 5, ValueLength)
        Label4.Text = Ch

    End Sub

    Private Sub COM_DP()

        Dim DP As String
        Dim DP_Val As Integer
        Dim i As Integer
        Dim Penbit As Integer
        Dim bitpatern As Integer

        ' Three decimal digits. The highest set bit from 1 to 6 becomes Penbit; bit 0 is ignored.
        DP = Mid(RecvDat, 5, 3) 'Pen位置読み込み
        DP_Val = CInt(DP)

        Penbit = 0

        For i = 1 To 6
            bitpatern = CInt(2 ^ i)
            If (DP_Val And bitpatern) = bitpatern Then
                Penbit = i
            End If
        Next i

        ' The loop runs 7 - Penbit times to place the point by column. For example, "@DP,004"
        ' gives Penbit 2, so five spaces then " ." are shown; with no bit from 1 to 6 set, nothing
        ' is shown.
        If Penbit > 0 Then
            DP = " ."
            For i = 0 To 6 - Penbit
                DP = " " & DP
            Next i
        Else
            DP = ""
        End If
        Label4.Text = DP

    End Sub

    Private Sub ZeroS()

        Dim Ch As String    '文字列確保用
        Dim Mk As String    '符号

        ' Turns a plus sign into a space and each leading zero followed by another digit into a
        ' space, so the width stays fixed. For example, "+0000.5" becomes four spaces and "0.5";
        ' the zero before the point is kept.
        Ch = ""

        If Strings.Left(RecvDat, 1) = "+" Then
            Mk = " "
        Else
            Mk = Strings.Left(RecvDat, 1)
        End If

        ' Drops the sign character; Mk restores it after the padding, so it sits next to the first
        ' digit.
        RecvDat = Strings.Right(RecvDat, Len(RecvDat) - 1)

        Do While Strings.Left(RecvDat, 1) = "0"
            Select Case Mid(RecvDat, 2, 1)
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    Ch = Ch & " "
                    RecvDat = Strings.Right(RecvDat, Len(RecvDat) - 1)
                Case Else
                    Exit Do
            End Select

        Loop

        RecvDat = Ch & Mk & RecvDat

    End Sub

    '非同期受信イベント
    Private Sub DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        'バッファーに入っているバイト数の確認
        If (e.EventType = System.IO.Ports.SerialData.Chars) Then
            ' Runs on the port's worker thread, so it only appends to RecvBuf and leaves all
            ' control updates to Timer1_Tick.
            If (SerialPort1.BytesToRead > 0) Then
                Dim strRec As String
                strRec = SerialPort1.ReadExisting()
                Recv_Flag = True   'taimer との排他制御用
                SyncLock RecvLock
                    RecvBuf = RecvBuf & strRec
                End SyncLock
                Recv_Flag = False
            End If
        End If

    End Sub

    'エラー
    Private Sub ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles SerialPort1.ErrorReceived

        ' Days since the OLE date epoch times 86400, plus seconds since midnight, give the single
        ' clock that every timeout in this form compares against.
        ErrorTime = Today.ToOADate * 86400 + DateAndTime.Timer
        ErrorCount += 1
        ErrorToCR = True

        ' Because Timer1_Tick resets the count one second after the latest error, the window opens
        ' only after more than five errors with no one-second gap between them.
        If ErrorCount > 5 Then
            ErrorFlag = True
        End If

    End Sub

    Private Sub RsSet()

        SerialPort1.PortName = Combo2.Text
        SerialPort1.BaudRate = MenuBPS(My.Settings.BaudRate).Text
        SerialPort1.Parity = My.Settings.Parity
        SerialPort1.DataBits = MenuLength(My.Settings.Length).Text
        SerialPort1.StopBits = My.Settings.Stopbit
        SerialPort1.NewLine = vbCr
    End Sub

    Private Sub RsOpen()

        Recv_Flag = False
        FlagSend = False

        Call RsSet()

        If SerialPort1.IsOpen = False Then
            Try
                SerialPort1.Open()
                SerialPort1.DiscardInBuffer()
                Timer1.Enabled = True
                Exit Sub
            Catch
                MsgBox("Can not Open !" & vbCr & "Please Check Setting of Com Port !", vbCritical)
                Button7.Text = "Start"
                Menu_232C.Enabled = True 'checked = Trueである内容を利用するようにしないと、メニュー隠し操作で、制御出来なくなる
            End Try
        End If

    End Sub

    Private Sub RsClose()
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        Dim RecvBk As String
        Dim CR As Integer

        ' Resets the error count once a full second has passed since the last serial error.
        If ErrorTime > 0 Then
            If Today.ToOADate * 86400 + DateAndTime.Timer > ErrorTime + 1 Then
                ErrorCount = 0
                ErrorTime = 0
            End If
        End If

        ' After the error window is shown, it can reappear only once five seconds have passed.
        If ErrorDispTime > 0 Then
            If Today.ToOADate * 86400 + DateAndTime.Timer > ErrorDispTime + 5 Then
                ErrorDispTime = 0
                ErrorDispFlag = False
            End If
        End If

        If ErrorFlag Then
            ErrorFlag = False
            If ErrorDispFlag = False Then
                Form5.Show() 'エラーログ表示
                Form5.ErrorText1.AppendText(TimeOfDay & " Communication Error !" & vbCrLf)
                Form5.ErrorText1.ScrollToCaret()
                ErrorDispTime = Today.ToOADate * 86400 + DateAndTime.Timer
                ErrorDispFlag = True
            End If
            ' An error tick skips data handling; the buffered text waits for the next tick.
            Exit Sub
        End If

        ' Skips while DataReceived is mid-append or nothing has arrived. The timer runs only while
        ' the port is open.
        If Recv_Flag = True Or RecvBuf = "" Then Exit Sub

        ' NextDat holds the unterminated tail of the previous chunk, so a reply split across two
        ' reads is joined before splitting on CR. The lock keeps an append from falling between
        ' the copy and the clear.
        SyncLock RecvLock
            RecvBk = NextDat & RecvBuf
            RecvBuf = ""
        End SyncLock

        Do

            CR = RecvBk.IndexOf(vbCr)
            If CR <> -1 Then
                ' Takes the text before the CR and keeps the rest. For example, "ST,+001\rST,+0"
                ' passes "ST,+001" to Monitor and leaves "ST,+0" for the next tick.
                RecvDat = Strings.Left(RecvBk, CR)
                RecvBk = Strings.Right(RecvBk, Len(RecvBk) - CR - 1)
                Monitor()
            Else
                NextDat = RecvBk
                Exit Do
            End If
        Loop

    End Sub


    ''' <summary>
    ''' One-shot: clears ErrorToCR 708 ms after StartTimer set it, then disables itself.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        Timer4.Enabled = False
        ErrorToCR = False

    End Sub

    ''' <summary>
    ''' Consumes the ByRef argument, leaving the caller's string empty. It returns a copy with +, %,
    ''' ( and ) each wrapped in braces; for example, "a+b" becomes "a{+}b".
    ''' </summary>
    Private Function ChangeText(ByRef Str As String) As String
        Dim Retchr As String

        Retchr = ""
        Do While Len(Str) <> 0
            Select Case Strings.Left(Str, 1)
                Case "+", "%", "(", ")" 'SendKeysで使用できない文字を返還
                    Retchr = Retchr & "{" & Strings.Left(Str, 1) & "}"
                Case Else
                    Retchr = Retchr & Strings.Left(Str, 1)
            End Select

            Str = Strings.Right(Str, Len(Str) - 1)
        Loop

        Return Retchr

    End Function

    ''' <summary>
    ''' Saves settings and starts the one-shot timer on every click; the button caption then decides
    ''' whether to open or close the port.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        If Combo2.Text = "" Then
            MsgBox("Can not Open !" & vbCr & "Please Check Setting of Com Port !", vbCritical)
            Exit Sub
        End If

        Call SaveMySettings()
        Call StartTimer()

        ' The caption serves as the run state, which the configuration buttons also read and
        ' change.
        If Button7.Text = "Start" Then
            Button7.Text = "Stop"
            Menu_232C.Enabled = False 'checked = Trueである内容を利用するようにしないと、メニュー隠し操作で、制御出来なくなる
            ' If opening fails, RsOpen puts the caption and menu back itself.
            Call RsOpen()
        Else
            Button7.Text = "Start"
            Call RsClose()
            Menu_232C.Enabled = True 'checked = Trueである内容を利用するようにしないと、メニュー隠し操作で、制御出来なくなる
        End If

    End Sub

    Private Sub StartTimer()

        ErrorToCR = True
        Timer4.Interval = 708
        Timer4.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds the list each time it opens, so ports added since start-up appear.
    ''' </summary>
    Private Sub Combo2_DropDown(sender As Object, e As EventArgs) Handles Combo2.DropDown

        Dim PortStr1 As String
        Dim ports1() As String

        'シリアルポート取得

        ports1 = IO.Ports.SerialPort.GetPortNames()
        Combo2.Items.Clear()
        For Each PortStr1 In ports1
            Combo2.Items.Add(PortStr1)
        Next PortStr1

    End Sub

    Private Sub Combo2_DropDownClosed(sender As Object, e As EventArgs) Handles Combo2.DropDownClosed

        ' Selects the first port when the list closes with nothing chosen.
        If Combo2.SelectedIndex = -1 And Combo2.Items.Count <> 0 Then
            Combo2.SelectedIndex = 0
        End If

    End Sub


    ''' <summary>
    ''' Appends the line ending chosen by the terminator setting; when the port is closed, the
    ''' command is dropped without error.
    ''' </summary>
    Private Sub SendCom(ByVal T As String)

        T = T & vbCr
        If My.Settings.Terminator = 0 Then
            T = T & vbLf
        End If
        If SerialPort1.IsOpen() Then
            SerialPort1.Write(T)
        End If

    End Sub

    'Onflyの処理1　ボタン
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        SendCom("P")

    End Sub

    'Onflyの処理２　ボタン
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        SendCom("CAL")

    End Sub
    'Onflyの処理３　ボタン
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        SendCom("SMP")

    End Sub
    'Onflyの処理４　ボタン
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        SendCom("PRT")

    End Sub
    'Onflyの処理５　ボタン
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        SendCom("U")

    End Sub
    'Onflyの処理６　ボタン
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' After sending R, it also blanks the reading and the Label3 marker.
        SendCom("R")
        Label4.Text = ""
        Label3.Text = ""

    End Sub

    'データクリア
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        Dim message As Short

        ' Asks only when the log has text; Yes also clears FlagChange, so closing doesn't prompt
        ' to save an empty log.
        If RichTextBox1.Text <> "" Then
            message = MsgBox("Will you clear this data?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2)
            If message = vbYes Then
                RichTextBox1.Text = ""
                FlagChange = False
            End If
        End If

    End Sub

    'テキストファイル書き込み
    Private Sub SaveText()

        ' A failed save is reported; after it, or a cancelled dialog, FlagChange stays True, so
        ' closing asks again.
        On Error GoTo ErrorHandler
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Saved as plain text, so the file holds just the logged lines.
            RichTextBox1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.PlainText)
            FlagChange = False
        End If

' The normal path also reaches this label, but Err.Number is then 0 and no message appears.
ErrorHandler:
        If Err.Number <> 0 Then MsgBox("Can not Save !" & vbCr & Err.Description, vbCritical)

    End Sub

    'データをリッチテキストボックスに書き込む
    Private Sub DataLog(ByVal Str As String)

        ' Scrolls to the new line and marks the log as unsaved.
        RichTextBox1.AppendText(Str & vbCrLf)
        RichTextBox1.ScrollToCaret()
        FlagChange = True

    End Sub

    'データ保存
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        Call SaveText()

    End Sub

    'アプリケーション終了トリガー
    Private Sub Form1_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim message As Short

        ' The port closes before the prompt, even if the close is then cancelled.
        Call RsClose()
        'フォームが閉じられようとしているか調べる
        If FlagChange = True Then
            'メッセージボックスを表示する
            message = MsgBox("Will you save this data?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question)
            Select Case message
                Case vbCancel '[キャンセル]ボタンがクリックされた時
                    'イベントをキャンセルする
                    e.Cancel = True
                Case vbNo '[いいえ]ボタンがクリックされた時
                    Exit Sub
                Case vbYes '[はい]ボタンがクリックされた時
                    Call SaveText()
                    ' A cancelled or failed save keeps the form, and its data, open.
                    e.Cancel = FlagChange
            End Select
        End If

    End Sub

    'ボーレート書き込みボタン
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        Dim Baud As Integer
        Dim BPSt As String
        Dim EndTime As Double

        ' Stays disabled for the whole exchange, so the nested DoEvents loops can't start a second
        ' run; every exit path enables it again.
        Button11.Enabled = False

        ' While monitoring runs, the port stays open and only the caption changes; otherwise
        ' RsOpen opens it. Either way, the exchange then runs in FlagRST mode.
        If Button7.Text = "Stop" Then
            Menu_232C.Enabled = True 'checked = Trueである内容を利用するようにしないと、メニュー隠し操作で、制御出来なくなる
            Button7.Text = "Start"
        Else
            Call RsOpen()
        End If

        FlagRST = True

        Call SEG_AL(False)

        ' The sequence is RST, a one-second pause, FAM with a wait for ACK, BPSnn with a wait for
        ' ACK, then ?BPS with a wait for the BP reply. Each wait gives up after two seconds.
        Call SendCom("RST")

        Call Delay(1)
        Get_AK = False
        Call SendCom("FAM")

        'ACK受信確認
        EndTime = Today.ToOADate * 86400 + DateAndTime.Timer
        EndTime = EndTime + 2
        ' DoEvents lets Timer1_Tick run Monitor, which sets Get_AK when the ACK arrives.
        Do Until Get_AK = True
            Application.DoEvents()
            If EndTime < Today.ToOADate * 86400 + DateAndTime.Timer Then
                MsgBox("Time out Error !   ", vbCritical)
                Call RsClose()
                FlagRST = False
                Button11.Enabled = True
                Exit Sub
            End If
        Loop

        Call Delay(0.4)
        Get_AK = False

        ' The command carries the one-based index; for example, combo index 3 sends "BPS04".
        Baud = ComboBox1.SelectedIndex + 1
        BPSt = "BPS0" & CStr(Baud)
        Call SendCom(BPSt)
        'ACK受信確認
        EndTime = Today.ToOADate * 86400 + DateAndTime.Timer
        EndTime = EndTime + 2
        Do Until Get_AK = True
            Application.DoEvents()
            If EndTime < Today.ToOADate * 86400 + DateAndTime.Timer Then
                MsgBox("Time out Error !   ", vbCritical)
                Call SendCom("RST")
                Call RsClose()
                FlagRST = False
                Button11.Enabled = True
                Exit Sub
            End If
        Loop

        'EEP受信確認
        Get_EEP = False
        Flag_OK = False
        Call SendCom("?BPS")
        EndTime = Today.ToOADate * 86400 + DateAndTime.Timer
        EndTime = EndTime + 2
        Do Until Get_EEP = True
            Application.DoEvents()
            If EndTime < Today.ToOADate * 86400 + DateAndTime.Timer Then
                MsgBox("Time out Error !   ", vbCritical)
                Call RsClose()
                FlagRST = False
                Button11.Enabled = True
                Exit Sub
            End If
        Loop
        ' Monitor sets Flag_OK only if the BP reply matched ComboBox1, so the host settings change
        ' to the new rate only after the device confirms it.
        If Flag_OK = True Then
            MsgBox("Completed !")
            My.Settings.BaudRate = Baud - 1
            Call SetBPS(Baud - 1)
            Call SaveMySettings()
        Else
            MsgBox("Change Error !   ", vbCritical)
        End If

        ' Ends with RST and leaves the port closed.
        Call SendCom("RST")

        FlagRST = False
        Call RsClose()

        Button11.Enabled = True

    End Sub

    '読み込みボタン
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

        ' Handles the caption as Button11 does; Read_Func closes the port at the end.
        If Button7.Text = "Stop" Then
            Menu_232C.Enabled = True 'checked = Trueである内容を利用するようにしないと、メニュー隠し操作で、制御出来なくなる
            Button7.Text = "Start"
        Else
            Call RsOpen()
        End If

        Call Read_Func()

    End Sub

    Private Sub Read_Func()

        Dim Str(8) As String
        Dim i As Integer
        Dim EndTime As Double

        ' Eight queries: entries 0 to 6 fill ComboSet and entry 7 sets the radio buttons.
        Str(0) = "?TRC"
        Str(1) = "?TB"
        Str(2) = "?TT"
        Str(3) = "?RT"
        Str(4) = "?1B"
        Str(5) = "?1T"
        Str(6) = "?DF"
        Str(7) = "?FL"

        FlagRST = True

        Call SEG_AL(False)

        Flag_Write = False
        ' Old values are cleared first, so a timeout leaves unread fields blank rather than stale.
        For i = 0 To 6
            ComboSet(i).SelectedIndex = -1
        Next
        RadioButton1.Checked = False
        RadioButton2.Checked = False

        For i = 0 To 7

            Get_CMD = False
            ' The expected reply prefix is the two letters after "?"; for example, "?TRC" expects
            ' "TR," and "?1B" expects "1B,".
            Send_Command = Mid(Str(i), 2, 2) & ","

            Call SendCom(Str(i))

            EndTime = Today.ToOADate * 86400 + DateAndTime.Timer
            EndTime = EndTime + 2
            Do Until Get_CMD = True
                Application.DoEvents()
                If EndTime < Today.ToOADate * 86400 + DateAndTime.Timer Then
                    MsgBox("Time out Error !   ", vbCritical)
                    Call RsClose()
                    FlagRST = False
                    Exit Sub
                End If
            Loop


            If i = 7 Then
                ' A value of 1 checks RadioButton2; any other value checks RadioButton1.
                If GET_Value = 1 Then
                    RadioButton2.Checked = True
                Else
                    RadioButton1.Checked = True
                End If
            Else
                ' The reply value is used directly as the list index, so it must fall within the
                ' combo's items.
                ComboSet(i).SelectedIndex = GET_Value
            End If

        Next i

        FlagRST = False
        Call RsClose()

    End Sub

    '書き込みボタン
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        Dim Str(8) As String
        Dim EndTime As Double
        Dim i As Integer

        ' Write commands are a two-character code and a separator followed by two digits. The loop
        ' uses entries 1 to 6, while TRC and FL are written by Both_Set.
        Str(0) = "TRC"
        Str(1) = "TB:"
        Str(2) = "TT:"
        Str(3) = "RT:"
        Str(4) = "1B:"
        Str(5) = "1T:"
        Str(6) = "DF:"
        Str(7) = "FL:"

        If Button7.Text = "Stop" Then
            Menu_232C.Enabled = True 'checked = Trueである内容を利用するようにしないと、メニュー隠し操作で、制御出来なくなる
            Button7.Text = "Start"
        Else
            Call RsOpen()
        End If

        FlagRST = True
        Call SEG_AL(False)

        Flag_Write = True

        ' With RadioButton1, only TRC and FL are written through Both_Set. Otherwise all six
        ' detail values must be chosen first; then Both_Set runs, followed by each value.
        If RadioButton1.Checked = True Then
            ' Both_Set returns True only after it has reported the problem, closed the port and
            ' cleared FlagRST, so the caller just exits.
            If Both_Set() = True Then
                Exit Sub
            End If
        Else

            For i = 1 To 6
                If ComboSet(i).SelectedIndex = -1 Then
                    MsgBox("設定値を入力してください！", vbCritical)
                    Call RsClose()
                    FlagRST = False
                    Exit Sub
                End If
            Next i

            If Both_Set() = True Then
                Exit Sub
            End If

            For i = 1 To 6
                Send_Value = ComboSet(i).SelectedIndex
                Send_Command = Strings.Left(Str(i), 2) & ","

                ' Sends, for example, "TB:07" for index 7, then reads it back with "?TB"; Monitor
                ' sets Flag_OK when the reply "TB,07" carries the same value.
                Call SendCom(Str(i) & Format(Send_Value, "00"))


                ' Cleared before the pause and the read-back query, so the wait loop below reacts
                ' to the query's reply.
                Flag_OK = False
                Get_CMD = False

                Call Delay(0.05)

                Call SendCom("?" & Strings.Left(Str(i), 2))

                EndTime = Today.ToOADate * 86400 + DateAndTime.Timer
                EndTime = EndTime + 2
                Do Until Get_CMD = True
                    Application.DoEvents()
                    If EndTime < Today.ToOADate * 86400 + DateAndTime.Timer Then
                        MsgBox("Time out Error !   ", vbCritical)
                        Call RsClose()
                        FlagRST = False
                        Exit Sub
                    End If
                Loop

                If Flag_OK = False Then
                    MsgBox("Change Error !   ", vbCritical)
                    Call RsClose()
                    FlagRST = False
                    Exit Sub
                End If

            Next i
        End If

        MsgBox("Completed !")

        Call RsClose()
        FlagRST = False

    End Sub

    Private Function Both_Set()

        Dim EndTime As Double

        ' Returns True on any failure. It writes TRC from ComboBox2 and verifies it, then writes
        ' FL as 00 for RadioButton1 or 01 otherwise and verifies that too.
        Both_Set = False

        If ComboBox2.SelectedIndex = -1 Then
            MsgBox("設定値を入力してください！", vbCritical)
            FlagRST = False
            Call RsClose()
            Both_Set = True
            Exit Function
        End If

        Send_Value = ComboBox2.SelectedIndex
        Call SendCom("TRC" & Format(Send_Value, "00"))

        Flag_OK = False
        Get_CMD = False

        Call Delay(0.05)

        ' Send_Command is set before the query, so Monitor can match the "TR," reply.
        Send_Command = "TR,"

        Call SendCom("?TRC")

        EndTime = Today.ToOADate * 86400 + DateAndTime.Timer
        EndTime = EndTime + 2
        Do Until Get_CMD = True
            Application.DoEvents()
            If EndTime < Today.ToOADate * 86400 + DateAndTime.Timer Then
                MsgBox("Time out Error !   ", vbCritical)
                Call RsClose()
                FlagRST = False
                Both_Set = True
                Exit Function
            End If
        Loop

        If Flag_OK = False Then
            MsgBox("Change Error !   ", vbCritical)
            Call RsClose()
            FlagRST = False
            Both_Set = True
            Exit Function
        End If

        If RadioButton1.Checked = True Then
            Send_Value = 0
            Call SendCom("FL:00")
        Else
            Send_Value = 1
            Call SendCom("FL:01")
        End If

        Flag_OK = False
        Get_CMD = False
        Call Delay(0.05)

        Send_Command = "FL,"
        Call SendCom("?FL")

        EndTime = Today.ToOADate * 86400 + DateAndTime.Timer
        EndTime = EndTime + 2
        Do Until Get_CMD = True
            Application.DoEvents()
            If EndTime < Today.ToOADate * 86400 + DateAndTime.Timer Then
                MsgBox("Time out Error !   ", vbCritical)
                Call RsClose()
                FlagRST = False
                Both_Set = True
                Exit Function
            End If
        Loop

        If Flag_OK = False Then
            MsgBox("Change Error !   ", vbCritical)
            Call RsClose()
            FlagRST = False
            Both_Set = True
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Busy-waits D seconds on the combined clock. DoEvents keeps the form and Timer1 running, so
    ''' replies are still handled during the pause.
    ''' </summary>
    Private Sub Delay(ByVal D As Double)

        Dim EndTime As Double

        EndTime = Today.ToOADate * 86400 + DateAndTime.Timer
        EndTime = EndTime + D
        Do Until EndTime <= Today.ToOADate * 86400 + DateAndTime.Timer
            Application.DoEvents()
        Loop

    End Sub


    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so the combos follow whichever radio button
    ''' changed last. RadioButton1 leaves only ComboBox2 enabled, which matches the TRC and FL
    ''' values Button12 writes in that mode.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

        ComboBox3.Enabled = False
        ComboBox4.Enabled = False
        ComboBox5.Enabled = False
        ComboBox6.Enabled = False
        ComboBox7.Enabled = False
        ComboBox8.Enabled = False

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged

        ComboBox3.Enabled = True
        ComboBox4.Enabled = True
        ComboBox5.Enabled = True
        ComboBox6.Enabled = True
        ComboBox7.Enabled = True
        ComboBox8.Enabled = True

    End Sub

    '初期化
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click

        ' After CLR and a one-second pause, Read_Func fills the form with the values the device
        ' now holds.
        If Button7.Text = "Stop" Then
            Menu_232C.Enabled = True  'checked = Trueである内容を利用するようにしないと、メニュー隠し操作で、制御出来なくなる
            Button7.Text = "Start"
        Else
            Call RsOpen()
        End If

        FlagRST = True

        Call SEG_AL(False)

        SendCom("CLR")

        Call Delay(1)

        Call Read_Func()

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs) Handles GroupBox2.Enter

    End Sub

End Class
