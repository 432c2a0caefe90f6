' Stand-in for the wireless coordinator module, a device that is not to be had. It opens one end
' of a socat pseudo-terminal pair and answers the AT commands that the program sends on the other
' end with the lines that the program reads, each ending CR LF. Every line received is written to
' standard output as "< line".
'
'   mono WirelessModule.exe <pseudo-terminal> [number of units]
'
' Lines typed on standard input:
'   ECHGCH <channel, hex>     the module changes channel ("ECHGCH nn", then "OK")
'   OFF <short address>       switches a unit off (it no longer answers); ON switches it on
'   <short address> [data]    the unit sends a reading unasked (send number "_")
Imports System.IO
Imports System.Text
Imports System.Threading

Module WirelessModule

    Private Class Unit
        Public LongAddress As String
        Public ShortAddress As String
        Public Weight As Decimal
        Public IsOn As Boolean = True
    End Class

    Private Port As FileStream
    Private Channel As Integer = 11
    Private ReadOnly Units As New List(Of Unit)

    Sub Main(ByVal args() As String)
        Port = New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        For i As Integer = 1 To If(args.Length > 1, CInt(args(1)), 2)
            Units.Add(New Unit With {.LongAddress = "0013A200400000" & i.ToString("X2"), .ShortAddress = i.ToString("X4"), .Weight = 12.34D * i})
        Next
        Dim typed As New Thread(AddressOf ReadTyped)
        typed.IsBackground = True
        typed.Start()

        Dim line As New StringBuilder
        Dim buffer(255) As Byte
        Do
            Dim count As Integer = Port.Read(buffer, 0, buffer.Length)
            If count = 0 Then Exit Do
            For i As Integer = 0 To count - 1
                If buffer(i) = 10 Then
                    Answer(line.ToString.TrimEnd(ControlChars.Cr))
                    line.Clear()
                Else
                    line.Append(ChrW(buffer(i)))
                End If
            Next
        Loop
    End Sub

    Private Sub Answer(ByVal line As String)
        Console.WriteLine("< " & line)
        Dim word() As String = line.Split(" "c)
        Select Case word(0)
            Case "ATSTARTPAN"
                ' Units join a while after the network starts.
                Channel = Convert.ToInt32(word(1), 16)
                Send("OK")
                Later(1000, Units.Select(Function(u) "EJOINED " & u.LongAddress & " " & u.ShortAddress & " " & Channel.ToString("X2") & " 40").ToArray)
            Case "ATTXDATAU"
                ' ATTXDATAU 0 0 <short address> <length> <data>. The send has no acknowledgement, so
                ' the module takes it for a unit that joined, even one that is switched off.
                Dim u As Unit = Find(word(3))
                If u Is Nothing Then
                    Send("FAIL ER")
                Else
                    Dim data As String = String.Join(" ", word.Skip(5))
                    Send("OK")
                    If u.IsOn Then Later(150, {Reading(u, If(data <> "" AndAlso Char.IsDigit(data.Last), data.Last, "_"c), Nothing)})
                End If
            Case "ATTXEACK"
                ' A unit that joined but is switched off never acknowledges: the module gives up
                ' after 1.5 s, longer than the program waits, and then answers FAIL ER.
                Dim u As Unit = Find(word(1))
                If u Is Nothing Then
                    Send("FAIL ER")
                ElseIf u.IsOn Then
                    Send("OK")
                Else
                    Later(1500, {"FAIL ER"})
                End If
            Case "ATNETRECOVER"
                ' The recovery ends with a second OK.
                Send("OK")
                Later(500, {"OK"})
            Case "ATSREG"
                ' A register with no value is read; the channel register is the one asked for.
                If word.Length = 2 Then Send("ESREG " & Channel.ToString("X2"))
                Send("OK")
            Case Else
                Send("OK")
        End Select
    End Sub

    ''' <summary>
    ''' The unit that joined with this short address, switched on or off, or Nothing.
    ''' </summary>
    Private Function Find(ByVal shortAddress As String) As Unit
        Return Units.FirstOrDefault(Function(u) u.ShortAddress = shortAddress)
    End Function

    ''' <summary>
    ''' An ERXDATA line: short address at 12-15, length (17 plus that of the data) at 17-18, RSSI at
    ''' 20-21, the long address at 23-38, the send number at 39 and the data from 40. Without data,
    ''' the unit's reading, which moves on by 0.01 each time.
    ''' </summary>
    Private Function Reading(ByVal u As Unit, ByVal sendNo As Char, ByVal data As String) As String
        If data Is Nothing Then
            data = "ST," & If(u.Weight < 0, "-", "+") & Math.Abs(u.Weight).ToString("00000.00") & "  g"
            u.Weight += 0.01D
        End If
        Return "ERXDATA 00 " & u.ShortAddress & " " & (17 + data.Length).ToString("X2") & " 40 " & u.LongAddress & sendNo & data
    End Function

    Private Sub Send(ByVal line As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(line & vbCrLf)
        SyncLock Port
            Port.Write(bytes, 0, bytes.Length)
            Port.Flush()
        End SyncLock
    End Sub

    Private Sub Later(ByVal milliseconds As Integer, ByVal lines() As String)
        ThreadPool.QueueUserWorkItem(
            Sub()
                For Each l As String In lines
                    Thread.Sleep(milliseconds)
                    Send(l)
                Next
            End Sub)
    End Sub

    Private Sub ReadTyped()
        Do
            Dim line As String = Console.ReadLine()
            If line Is Nothing Then Exit Do
            Dim word() As String = line.Trim.Split(" "c)
            Select Case word(0).ToUpper
                Case "ECHGCH"
                    Channel = Convert.ToInt32(word(1), 16)
                    Send("ECHGCH " & Channel.ToString("X2"))
                    Send("OK")
                Case "OFF", "ON"
                    Units.First(Function(u) u.ShortAddress = word(1)).IsOn = (word(0).ToUpper = "ON")
                Case Else
                    Dim u As Unit = Find(word(0))
                    If u IsNot Nothing AndAlso u.IsOn Then Send(Reading(u, "_"c, If(word.Length > 1, String.Join(" ", word.Skip(1)), Nothing)))
            End Select
        Loop
    End Sub

End Module
