' Stand-in for the balance, run under Mono on the other end of a pseudo-terminal pair from the
' program: Balance.exe DEVICE. It prints each command it receives and answers the function-table
' and baud-rate commands as the balance does; each line typed on its standard input goes to the
' port as the balance's output, byte for byte, ended by CR LF.
Module Balance

    ' The settings that the function-table commands write and read back, by their reply header.
    Private ReadOnly Names() As String = {"TR", "TB", "TT", "RT", "1B", "1T", "DF", "FL"}
    Private ReadOnly Kept As New Dictionary(Of String, String)
    Private Bps As String = "6"
    Private Port As IO.FileStream

    Sub Main(ByVal args() As String)
        Dim input As New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite, 1)
        Dim buffer(255) As Byte
        Dim count As Integer
        Dim command As String = ""

        Port = New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite, 1)
        Call New Threading.Thread(AddressOf Forward) With {.IsBackground = True}.Start()
        Do
            count = input.Read(buffer, 0, buffer.Length)
            For i As Integer = 0 To count - 1
                If buffer(i) = 13 Then
                    Answer(command)
                    command = ""
                ElseIf buffer(i) <> 10 Then
                    command = command & Chr(buffer(i))
                End If
            Next
        Loop While count > 0
    End Sub

    Private Sub Answer(ByVal command As String)
        Dim name As String

        Console.WriteLine(command)
        If command = "FAM" Then
            Reply(Chr(6))
        ElseIf command Like "BPS0#" Then
            Bps = Right(command, 1)
            Reply(Chr(6))
        ElseIf command = "?BPS" Then
            Reply("BP,0" & Bps)
        ElseIf command = "CLR" Then
            Kept.Clear()
        ElseIf command Like "TRC##" Then
            Kept("TR") = Right(command, 2)
        ElseIf command Like "??:##" AndAlso Array.IndexOf(Names, Left(command, 2)) > 0 Then
            Kept(Left(command, 2)) = Right(command, 2)
        ElseIf Left(command, 1) = "?" Then
            name = Mid(command, 2, 2)
            If Array.IndexOf(Names, name) >= 0 AndAlso command = "?" & name & If(name = "TR", "C", "") Then
                Reply(name & "," & If(Kept.ContainsKey(name), Kept(name), "00"))
            End If
        End If
    End Sub

    Private Sub Reply(ByVal line As String)
        Send(Text.Encoding.ASCII.GetBytes(line))
    End Sub

    Private Sub Send(ByVal bytes() As Byte)
        SyncLock Port
            Port.Write(bytes, 0, bytes.Length)
            Port.WriteByte(13)
            Port.WriteByte(10)
            Port.Flush()
        End SyncLock
    End Sub

    ' Sends each line of standard input, without its line end, as one line of the balance's output.
    Private Sub Forward()
        Dim typed As IO.Stream = Console.OpenStandardInput()
        Dim line As New List(Of Byte)
        Dim b As Integer = typed.ReadByte()

        Do While b >= 0
            If b = 10 Then
                Send(line.ToArray())
                line.Clear()
            ElseIf b <> 13 Then
                line.Add(CByte(b))
            End If
            b = typed.ReadByte()
        Loop
    End Sub

End Module
