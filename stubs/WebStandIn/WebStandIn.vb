' Stand-in for two web servers the add-in asks through http_proxy (requests arrive with absolute URLs):
' the central bank's daily rates page (daily.aspx?...&date_req=dd/MM/yyyy) and the licence server,
' which refuses every request. Start: mono WebStandIn.exe <port> <rates file>
' Rates file, one line per date: dd.MM.yyyy;USD;EUR  e.g. 15.12.2026;92,5058;99,1234
' (each rate exactly 7 characters, written as the add-in's culture reads it; lines starting with # are skipped).
Module WebStandIn
    Const Razdel As String = "</td>" & vbCrLf & "<td>"

    Sub Main(args As String())
        Dim kursy As New Dictionary(Of String, String())
        For Each stroka In IO.File.ReadAllLines(args(1))
            Dim chasti = stroka.Split(";"c)
            If chasti.Length = 3 AndAlso Not stroka.StartsWith("#") Then kursy(chasti(0).Trim()) = chasti
        Next
        Dim slushatel As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(args(0)))
        slushatel.Start()
        Do
            Using klient = slushatel.AcceptTcpClient(), potok = klient.GetStream()
                Dim chtenie As New IO.StreamReader(potok, Text.Encoding.ASCII)
                Dim zapros = chtenie.ReadLine()
                Do While chtenie.ReadLine() <> ""
                Loop
                Dim url = zapros.Split(" "c)(1)
                Console.WriteLine(url)
                Dim otvet As String
                If url.Contains("daily.aspx") Then
                    Dim data = Uri.UnescapeDataString(url.Substring(url.IndexOf("date_req=") + 9)).Replace("/", ".")
                    otvet = "<html><head><meta charset=""utf-8""><title>Курсы валют на " & data & "</title></head><body><table>" & vbCrLf
                    ' The add-in reads 7 characters at "USD"+47 and "EUR"+41: the cells between fall on those places.
                    If kursy.ContainsKey(data) Then otvet &= "<tr><td>840" & Razdel & "USD" & Razdel & "1" & Razdel & "Доллар США" & Razdel & kursy(data)(1) & "</td></tr>" & vbCrLf &
                        "<tr><td>978" & Razdel & "EUR" & Razdel & "1" & Razdel & "Евро" & Razdel & kursy(data)(2) & "</td></tr>" & vbCrLf
                    otvet &= "</table></body></html>"
                Else
                    otvet = "<response><error>11</error><error_desc>Сервер лицензий отклонил запрос.</error_desc></response>"
                End If
                Dim telo = Text.Encoding.UTF8.GetBytes(otvet)
                Dim zagolovok = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf &
                    "Content-Length: " & telo.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                potok.Write(zagolovok, 0, zagolovok.Length)
                potok.Write(telo, 0, telo.Length)
            End Using
        Loop
    End Sub
End Module
