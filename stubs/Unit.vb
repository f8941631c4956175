' Stand-in for the NV57H unit, a device these machines lack. It reads commands from "|" to "*" on
' standard input, answers on standard output (lines ended by CR LF, the first one the command as
' received) and writes each command it receives to standard error.
Module Unit
    ReadOnly Values As New Dictionary(Of String, String) From {
        {"OVT", "2.500"}, {"V1T", "0.500"}, {"V2T", "1.000"}, {"V3T", "1.500"}, {"SWV", "01.07"}}
    ReadOnly Config As New List(Of String)

    Sub Main()
        Dim command As String = ""
        Dim c As Integer = Console.In.Read()
        While c >= 0
            If ChrW(c) = "|" Then command = ""
            command &= ChrW(c)
            If ChrW(c) = "*" Then
                Console.Error.WriteLine(command)
                Console.Out.Write(String.Join("", Answer(command).Select(Function(line) line & vbCrLf)))
                Console.Out.Flush()
            End If
            c = Console.In.Read()
        End While
    End Sub

    ' The sum of the ASCII codes of text, as four uppercase hex digits.
    Function Checksum(text As String) As String
        Return Hex(text.Sum(Function(ch) AscW(ch))).PadLeft(4, "0"c)
    End Function

    Function ValueLine(name As String) As String
        Dim line As String = "|" & name & ":" & Values(name)
        Return line & Checksum(line) & "*"
    End Function

    Function Answer(command As String) As List(Of String)
        Dim reply As New List(Of String) From {command}
        Dim name As String = If(command.Length >= 5, command.Substring(1, 3), "")
        If command.Length < 10 OrElse command(0) <> "|" OrElse command(4) <> "~" Then
            reply.Add("Unknown command")
        ElseIf Checksum(command.Substring(0, command.Length - 5)) <> command.Substring(command.Length - 5, 4) Then
            reply.Add("Checksum error")
        ElseIf command = "|RPA~0000002CD*" Then
            reply.AddRange({"OVT", "V1T", "V2T", "V3T", "SWV"}.Select(AddressOf ValueLine))
        ElseIf command.Length = 15 AndAlso Values.ContainsKey(name) AndAlso name <> "SWV" Then
            Values(name) = command.Substring(5, 5)
            reply.Add(ValueLine(name))
        ElseIf command.Length = 18 Then
            Config.Add(command)
        Else
            reply.Add("Unknown command")
        End If
        Return reply
    End Function
End Module
