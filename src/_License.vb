Imports System.Threading
Imports System.Net.Sockets
Imports System.Text

Public Class _License
    ''' <summary>
    ''' Numeric request codes: every request StartClient sends begins with one of these, followed by
    ''' comma-separated arguments.
    ''' </summary>
    Public Const TERM = -1
    Public Const RELEASE_LICENSE = 0
    Public Const CHECK_CONNECTION = 10
    Public Const CHECK_PRODUCT = 20
    Public Const GENERATE_PRODUCTKEY = 30
    Public Const INSTALL_LICENSE = 40
    Public Const CHECK_LICENSE = 50
    Public Const GETLICENSE_INFO = 60
    Public Const RENEW_LICENSE = 70
    Public Const CHECK_BORROWED = 1000
    Public Const BORROW_LICENSE = 2000
    Public Const REGISTER_BORROW = 3000
    Public Const RETURN_BORROW = 4000
    ''' <summary>
    ''' Sends a fixed sequence of requests: connection check, product check, optional key generation
    ''' with the Install dialog, a renewal prompt, then the license check. It returns the last
    ''' server reply. Any reply containing "Error" stops the sequence and is returned unchanged, and
    ''' exceptions return their message, so callers must inspect the text.
    ''' </summary>
    Function CheckLicense(ByVal ProductName As String, ByVal ProductCode As Integer) As String
        'connect to license server
        Try
            Dim i As Integer, retvalue As String, cmdstr As String
            Dim r As String, cmdsent As Boolean

            ' With no server configured, it returns an error string without touching the network.
            if LicenseServer="" then
                CheckLicense = "Error, Environmental variable QUAROTO not defined"
                exit function
            end if

            'connect to license server
            cmdstr = CHECK_CONNECTION.ToString
            r = StartClient(LicenseServer, cmdstr, False)

            ' IndexOf is a case-sensitive substring test, so "Error" anywhere in the reply counts
            ' as failure.
            If r.IndexOf("Error") <> -1 then
                CheckLicense = r
                exit function
            End If

            'check product first
            cmdstr = CHECK_PRODUCT & "," & ProductName
            r = StartClient(LicenseServer, cmdstr, False)

            If r.IndexOf("Error") <> -1 then
                CheckLicense = r
                exit function

            end if

            ' Decode throws if the reply is not in its expected form; the outer Catch turns that
            ' into the returned message.
            if Decode(r)=22 then
                'product key does not exist. generate it first
                cmdstr = GENERATE_PRODUCTKEY & "," & ProductName & "," & ProductCode
                r = StartClient(LicenseServer, cmdstr, False)

                If r.IndexOf("Error") <> -1 then
                    CheckLicense = r
                    exit function
                End If

                ' The generated reply is placed in the dialog's key box, and Showmessage is
                ' cleared only while the modal dialog is open, then restored to True.
                Install.Prkey.text = R
                Install.Showmessage=False
                Install.ShowDialog()
                Install.Showmessage=True
            End If
            'ask for renewal if expired

            cmdstr = RENEW_LICENSE & "," & ProductName
            r = StartClient(LicenseServer, cmdstr, False)

            ' A renewal prompt appears only for replies that are neither errors nor the literal
            ' "Nil".
            If r.IndexOf("Error") = -1 And r <> "Nil" Then
                Dim opt As MsgBoxResult = MsgBox("License expired. Would you like to renew?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, ProductDesc)
                If opt = MsgBoxResult.Yes Then
                    Install.PrKey.Text = r
                    Install.Showmessage=false
                    Install.ShowDialog()
                    Install.Showmessage=True
                End If
            End If

            'check license
            cmdstr = CHECK_LICENSE & "," & ProductName & "," & ProductCode & "," & Environ("UserName")
            ' The current Windows user name from the environment is appended as the last argument.
            r = StartClient(LicenseServer, cmdstr, False)

            If r.IndexOf("Error") <> -1 then
                CheckLicense = r
                exit Function

            End if

            checklicense = r

        Catch ex As Exception
            checklicense=ex.Message.tostring
        End Try

    End Function

    'send service request to license server "server" and return result
    'if ContactLicServer is true then not able to send request is an error (set to true for internet access, default is false for LAN based license server
    Function StartClient(ByVal Server As String, ByVal Request As String, ByVal ContactLicServer As Boolean) As String
        ' VB array bounds are inclusive, so this buffer holds 1025 bytes, and a single Read fills
        ' at most that much.
        Dim data(1024) As Byte
        Dim scratch As String, start As Integer = 1, OutString As String = ""
        Dim Port As Integer = 12000
        Dim HostName As String = Server
        Dim myThread As Thread = Thread.CurrentThread
        Dim name As String = myThread.Name

        Dim objsocket As TcpClient = New TcpClient()
        Dim cmdbytes() As Byte

        Dim NotAbletoCont As String = "Error, Not able to contact remote machine " & Server & ". Possible causes are " & vbCrLf & "1. QUAROTO service is not running in server " & server & " or" & vbCrLf & "2. You might be running an old version of QUAROTO in the Server " & Server

        if ContactLicServer then notAbletoCont="Error, Not able to contact remote machine " & hostname & ". Possible causes are " & vbCrLf & "1. License Server is not running in server " & HostName & " or" & vbCrLf & "2. You do not have internet access to this machine"

        Try
            ' Connection failure on port 12000 is reported through the returned message instead of
            ' an exception.
            objsocket.Connect(HostName, Port)
        Catch ex As Exception
            SyncLock myThread
                StartClient = NotAbletoCont
            End SyncLock
            Exit Function
        End Try

        ' ",<EOF>" is appended to mark the end of the request, and the text is encoded with the
        ' system's default code page.
        Request = Request & ",<EOF>"
        cmdbytes = System.Text.Encoding.Default.GetBytes(Request.ToCharArray)
        objsocket.GetStream.Write(cmdbytes, 0, cmdbytes.Length)

        ' This loop pumps Windows messages until reply bytes arrive and exits no other way.
        Do While objSocket.GetStream.DataAvailable = False
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Read response
        If objsocket.GetStream.DataAvailable Then
            objsocket.GetStream.Read(data, 0, data.Length)
            scratch = System.Text.Encoding.Default.GetString(data)
            ' Characters are copied up to the first NUL. The buffer starts zeroed, so a reply "OK"
            ' yields "OK".
            Do
                If Asc(Mid(scratch, start, 1)) = 0 Then
                    SyncLock myThread
                    End SyncLock
                    Exit Do
                End If
                OutString = OutString + Mid(scratch, start, 1)
                start = start + 1
            Loop

        End If


        objsocket.Close()
        StartClient = OutString
    End Function


    ''' <summary>
    ''' This returns silently when no server is set. On failure it shows the error text with its
    ''' "Error, " prefix removed.
    ''' </summary>
    Function ReleaseLicense(ByVal ProductName As String)
        if LicenseServer="" then exit function
        Dim R As String
        Dim cmdstr As String = RELEASE_LICENSE & "," & ProductName & "," & Environ("UserName")

        R = StartClient(LicenseServer, cmdstr, False)
        If R.IndexOf("Error") <> -1 Then MsgBox(R.Replace("Error, ", ""), vbCritical + vbOKOnly, ProductDesc)
    End Function

    ''' <summary>
    ''' The last character gives the count of leading hex characters to parse. For example, "1F2"
    ''' reads "1F" = 31, and 31 - 23 = 8.
    ''' </summary>
    Function Decode(ByVal x As String) As Integer
        'decode error code from license server
        Dim ErrLen As Integer = CInt(Right(x, 1))
        Decode = CLng("&H" & Mid(x, 1, ErrLen)) - 23
    End Function

    Function DecodeRetVal(ByVal Ecode As String) As Boolean
        'return true if error code matched the product code that you send else return false
        Try
            'extract the error code. first find the length of error code
            '6 digit return value + 3 digit for length + digit for the length
            Dim k As Object, y As Object, l As Object, retVal As Object
            ' Indexes 1 to 3 hold the last three characters as digits. Only Length(3), the final
            ' character, sets how many leading hex characters are read.
            Dim Length(4) As Short, Tmp As Object

            Tmp = Right(Ecode, 3)
            For k = 1 To 3
                Length(k) = CShort(Mid(Tmp, k, 1))
            Next k

            ' For example, "0A0003" gives length 3, so "0A0" = 160 and 160 - 200 + 68 = 28, which
            ' is compared with pcode. A non-digit in the last three characters throws and returns
            ' False after a message box.
            RetVal = CInt("&H" & Mid(Ecode, 1, Length(3))) - 200 + 68
            If RetVal = pcode Then
                DecodeRetVal = True
            Else
                DecodeRetVal = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, ProductDesc)
            DecodeRetVal = False
        End Try
    End Function


End Class
