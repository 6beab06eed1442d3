' STAND-IN for an Exchange server, for the directory's calendar lookup through the replacement
' library in stubs/Microsoft.Exchange.WebServices. Not Exchange: it answers that library's GET
' requests from an appointments file, on 127.0.0.1 only.
'   ExchangeStandIn PORT USER PASSWORD APPOINTMENTS-FILE
' The file holds one appointment a line, fields separated by "|": mailbox, id, day offset from
' today, start (HH:mm), end (HH:mm), subject, free/busy (0 free, 1 tentative, 2 busy, 3 out of
' office), sensitivity (0 normal), all-day (True/False). Lines starting with "#" are skipped.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text

Module Program
    Private Const Stamp As String = "yyyy-MM-ddTHH:mm:ss"

    Sub Main(Args() As String)
        If Args.Length < 4 Then
            Console.Error.WriteLine("usage: ExchangeStandIn PORT USER PASSWORD APPOINTMENTS-FILE")
            Environment.Exit(2)
        End If
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & CInt(Args(0)) & "/")
        Listener.Start()
        Console.WriteLine("Exchange stand-in listening on http://127.0.0.1:" & Args(0) & "/")
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Try
                Answer(Context, Args(1), Args(2), Args(3))
            Catch ex As Exception
                Console.WriteLine("error: " & ex.Message)
                Context.Response.StatusCode = 400
            End Try
            Context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' 401 unless the Basic credentials are USER and PASSWORD; otherwise the mailbox's
    ''' appointments that overlap start..end, one a line.
    ''' </summary>
    Private Sub Answer(Context As HttpListenerContext, User As String, Password As String, FileName As String)
        Dim Request As HttpListenerRequest = Context.Request
        Dim Expected As String = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(User & ":" & Password))
        If Request.Headers("Authorization") <> Expected Then
            Console.WriteLine("refused " & Request.Url.Query)
            Context.Response.StatusCode = 401
            Return
        End If
        Dim Mailbox As String = Request.QueryString("mailbox")
        Dim RangeStart As Date = Date.ParseExact(Request.QueryString("start"), Stamp, CultureInfo.InvariantCulture)
        Dim RangeEnd As Date = Date.ParseExact(Request.QueryString("end"), Stamp, CultureInfo.InvariantCulture)
        Console.WriteLine("calendar of " & Mailbox & " (impersonating " & Request.QueryString("impersonate") & ") " & RangeStart & " - " & RangeEnd)
        Dim Text As New StringBuilder
        For Each Line As String In File.ReadAllLines(FileName)
            If Line.Trim = "" OrElse Line.StartsWith("#") Then Continue For
            Dim F() As String = Line.Split("|"c)
            If Not F(0).Trim.Equals(Mailbox, StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim Day As Date = Date.Today.AddDays(CInt(F(2)))
            Dim StartAt As Date = Day.Add(TimeSpan.Parse(F(3), CultureInfo.InvariantCulture))
            Dim EndAt As Date = Day.Add(TimeSpan.Parse(F(4), CultureInfo.InvariantCulture))
            If StartAt < RangeEnd AndAlso EndAt > RangeStart Then
                Text.Append(F(1).Trim & "|" & StartAt.ToString(Stamp, CultureInfo.InvariantCulture) & "|" & EndAt.ToString(Stamp, CultureInfo.InvariantCulture) & "|" & F(6).Trim & "|" & F(7).Trim & "|" & F(8).Trim & "|" & F(5).Trim & vbLf)
            End If
        Next
        Dim Body() As Byte = Encoding.UTF8.GetBytes(Text.ToString)
        Context.Response.ContentType = "text/plain; charset=utf-8"
        Context.Response.OutputStream.Write(Body, 0, Body.Length)
    End Sub
End Module
