' Stand-in for the SIMBAD web service, which cannot be reached here. It serves as the HTTP proxy
' named in http_proxy: for a request of sim-id?Ident=NAME it answers with a page holding what
' frmMain.GetSimbadObject reads, from its own catalogue objects.txt (name|type|RA|DEC), and a
' page without "(ep=J2000)" for a name it does not know.
Imports System.Net
Imports System.Net.Sockets

Module Program
    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8099)
        Dim catalogue = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "objects.txt")).
            Select(Function(l) l.Split("|"c)).ToDictionary(Function(f) Normal(f(0)), Function(f) f)
        Dim server As New TcpListener(IPAddress.Loopback, port)
        server.Start()
        Console.WriteLine("SIMBAD stand-in on 127.0.0.1:" & port)
        Do
            Using client = server.AcceptTcpClient(), stream = client.GetStream()
                Dim request = New StreamReader(stream).ReadLine()
                Dim target = If(request, "").Split(" "c).ElementAtOrDefault(1)
                Dim ident = ""
                If target IsNot Nothing AndAlso target.Contains("Ident=") Then
                    ident = Uri.UnescapeDataString(target.Substring(target.IndexOf("Ident=") + 6).Split("&"c)(0).Replace("+", " "))
                End If
                Dim entry As String() = Nothing
                Dim page As String
                If catalogue.TryGetValue(Normal(ident), entry) Then
                    page = "<html><body><pre>Basic data :" & vbLf & entry(0) & " --  " & entry(1) & vbLf &
                        "ICRS coord. (ep=J2000) :" & vbLf & "<TT>" & vbLf & entry(2) & " " & entry(3) & " <SPAN>(Optical)</SPAN>" & vbLf &
                        "</TT></pre></body></html>"
                Else
                    page = "<html><body>Identifier not found in the database : " & WebUtility.HtmlEncode(ident) & "</body></html>"
                End If
                Console.WriteLine("sim-id " & ident & If(entry Is Nothing, " : not found", " : " & entry(2) & " " & entry(3)))
                Dim body = Text.Encoding.UTF8.GetBytes(page)
                Dim head = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf &
                    "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

    ''' <summary>SIMBAD ignores case and spacing in identifiers: "m  31" is "M 31".</summary>
    Function Normal(name As String) As String
        Return String.Join(" ", name.ToUpperInvariant().Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
    End Function
End Module
