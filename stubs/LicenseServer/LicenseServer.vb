' Stand-in for the licence server that _License talks to, which can't be had here. It grants
' nothing: it listens on port 12000 of this machine, reads one request up to ",<EOF>", answers
' "Error, " and a reason naming the refused command, and closes the connection.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module LicenseServer
    Sub Main()
        Dim Listener As New TcpListener(IPAddress.Loopback, 12000)
        Listener.Start()
        Console.WriteLine("Stand-in licence server on port 12000: it refuses every request.")
        Do
            Serve(Listener.AcceptTcpClient())
        Loop
    End Sub

    ''' <summary>
    ''' Reads one request from Client, answers with its refusal and closes the connection.
    ''' </summary>
    Public Sub Serve(ByVal Client As TcpClient)
        Using Client
            Dim Stream As NetworkStream = Client.GetStream()
            Dim Request As New StringBuilder
            Dim Buffer(1023) As Byte
            Do Until Request.ToString().EndsWith(",<EOF>")
                Dim Count As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                If Count = 0 Then Exit Do
                Request.Append(Encoding.UTF8.GetString(Buffer, 0, Count))
            Loop
            Dim Reply() As Byte = Encoding.UTF8.GetBytes("Error, the stand-in licence server refuses " & CommandName(Request.ToString().Split(","c)(0)))
            Stream.Write(Reply, 0, Reply.Length)
        End Using
    End Sub

    Private Function CommandName(ByVal Code As String) As String
        Select Case Code
            Case "0" : Return "RELEASE_LICENSE"
            Case "10" : Return "CHECK_CONNECTION"
            Case "20" : Return "CHECK_PRODUCT"
            Case "30" : Return "GENERATE_PRODUCTKEY"
            Case "40" : Return "INSTALL_LICENSE"
            Case "50" : Return "CHECK_LICENSE"
            Case "70" : Return "RENEW_LICENSE"
            Case Else : Return "command " & Code
        End Select
    End Function
End Module
