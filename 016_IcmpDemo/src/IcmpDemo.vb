Module IcmpDemo
   Sub Main()


      ' Create an ICMP socket
      ' This is done just to check the ICMP control is
      ' present in the system
      ' ---------- Create Icmp ----------------
      Dim Icmp As New ASOCKETLib.Icmp
      ' ----------------------------------------


      Console.WriteLine("ActiveSocket " + Icmp.Build _
      + ", Module " + Icmp.Module)
      Console.WriteLine("Expiration Date: " + Icmp.ExpirationDate + Chr(13) + Chr(10))

      ' Read the server IPAddress or Name
      Dim Server2Connect As String
      Server2Connect = ReadHost()
      ' Set once before the loop, so all four pings use it; 255 is the largest value the 8-bit
      ' IP TTL field holds.
      Icmp.Ttl = 255
      Dim Counter As Integer

      ' ---------- Loop ----------------
      For Counter = 1 To 4

         ' ---------- Ping ----------------
         Icmp.Ping(Server2Connect, 5000)

         ' LastDuration and LastTtl are read only when LastError is zero.
         If Icmp.LastError <> 0 Then
            Console.WriteLine("Ping, result: " + _
               Icmp.LastError.ToString + " (" + _
               Icmp.GetErrorDescription(Icmp.LastError) _
               + ")")
         Else
            Console.WriteLine("Reply from " + Server2Connect _
            + "; time=" + Icmp.LastDuration.ToString + " TTL=" + Icmp.LastTtl.ToString)
            ' Failed pings skip this pause and retry at once.
            Threading.Thread.Sleep(1000)   ' Wait 1 second
         End If

      Next Counter
      ' ---------- Loop ----------------

      Console.WriteLine("")
      Console.WriteLine("Ready.")
      Threading.Thread.Sleep(5000)

   End Sub

   '=========================================================
   Private Function ReadHost() As String

      Dim Input As String = ""

      ' Get a server name or address
      Console.WriteLine("Enter host or IPaddress : ")
      ' Only an empty line is refused; a line of spaces is passed on as the host.
      While Input = ""
         Console.Write("  > ")
         Input = Console.ReadLine()
      End While
      Console.WriteLine("  Host: " + Input + Chr(13) + Chr(10))
      Return Input

   End Function

End Module
